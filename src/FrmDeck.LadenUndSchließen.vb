' Handles start-up and shutdown of the main form. On load it finds the data folder, reads the
' saved user row from sysnutzer, builds a five-entry recently-opened menu and reselects the last
' template. On close it writes that state back and compacts the database. The shared fields
' aktAufkl, Letzte, Formhöhe and Formbreite carry this state from load, through template
' selection, to close. Selecting a template in CBEtiketten resets the editing controls and moves
' the template to the top of the recent list, unless the load routine made the selection, which it
' signals through Etikett_laden.
Imports JRO

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    Dim d As Integer

    ''' <summary>
    ''' On closing, a waiting Temp\Etikstart.exe replaces the one in the application folder, the
    ''' window size and user row are saved, and the database is compacted into neuDB.accdb and
    ''' copied back over aktDB.
    ''' </summary>
    Private Sub FrmDeck_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If System.IO.File.Exists(Anwendungspfad & "Temp\Etikstart.exe") Then
            System.IO.File.Copy(Anwendungspfad & "Temp\Etikstart.exe", Anwendungspfad & "Etikstart.exe", True)
            System.Threading.Thread.Sleep(1000)
            System.IO.File.Delete(Anwendungspfad & "Temp\Etikstart.exe")
        End If
        ' The current size is stored so that Nutzerspeichern writes it to the höhe and breite
        ' columns, which the next load reads back.
        Formhöhe = Me.Height
        Formbreite = Me.Width
        ' Nutzerspeichern ends by closing con, so this form's connection does not hold the file
        ' open while it is compacted below.
        Nutzerspeichern()
        NewFilename = Anwendungspfad & "Daten\neuDB.accdb"
        Dim AlteVerbindung As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & aktDB & " ;"
        Dim NeueVerbindung As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & NewFilename & " ;"
        Dim Jet As JRO.JetEngine = New JRO.JetEngine

        ' Compaction writes a new file at NewFilename and leaves aktDB as it is; the swap below
        ' runs only if that file appeared.
        Jet.CompactDatabase(AlteVerbindung, NeueVerbindung)

        If System.IO.File.Exists(NewFilename) Then
            ' aktDB is deleted first because File.Copy without the overwrite flag throws when the
            ' target exists; the compacted file then takes its name and the temporary copy is
            ' removed.
            System.IO.File.Delete(aktDB)
            System.IO.File.Copy(NewFilename, aktDB)
            System.IO.File.Delete(NewFilename)
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: the database path is fixed before sysnutzer is read, and the five
    ''' recent-menu entries exist before CBEtiketten is selected, because the selection handler
    ''' indexes them.
    ''' </summary>
    Private Sub FrmDeck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Anwendungspfad = "C:\zendedor - Etiketten\"
        Zoom = 1
        Start = True
        ExePfad = Application.ExecutablePath.Replace("/", "\")
        ' IndexOf > 0 means a build running from a path containing \Debug\ uses its own exe folder
        ' instead of the fixed folder; both paths end in a backslash, so subfolder names append
        ' directly.
        If ExePfad.IndexOf("\Debug\") > 0 Then
            Anwendungspfad = ExePfad.Substring(0, ExePfad.LastIndexOf("\") + 1)
        End If
        If Not System.IO.File.Exists(Anwendungspfad & "Daten\etik.accdb") Then
            ' Without the database the process ends here, so no later step runs without aktDB.
            MessageBox.Show("Die Datenbank 'etik.accdb' konnte nicht gefunden werden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        Else
            aktDB = Anwendungspfad & "Daten\etik.accdb"
        End If
        Me.Top = 20
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        cmd.CommandText = "select * from sysnutzer"
        Try
            con.Open()
            reader = cmd.ExecuteReader
            ' Every row is read, and each row overwrites the same fields, so with several rows the
            ' last one wins; an empty table leaves the fields as they were.
            While reader.Read
                aktAufkl = reader.Item("aktaufkl").ToString
                Version = reader.Item("version").ToString
                ' DBNull converts to an empty string, so missing sizes are skipped; the Length > 1
                ' test also ignores single-digit values such as "5".
                If reader.Item("höhe").ToString.Length > 1 Then Formhöhe = CInt(reader.Item("höhe").ToString)
                If reader.Item("breite").ToString.Length > 1 Then Formbreite = CInt(reader.Item("breite").ToString)
                Letzte(0) = reader.Item("letzte1").ToString
                Letzte(1) = reader.Item("letzte2").ToString
                Letzte(2) = reader.Item("letzte3").ToString
                Letzte(3) = reader.Item("letzte4").ToString
                Letzte(4) = reader.Item("letzte5").ToString
            End While
            reader.Close()
            con.Close()
        Catch ex As Exception
            ' On failure Load stops here, so the recent menu, template list, printers and title
            ' are not set up.
            MessageBox.Show(ex.Message & Environment.NewLine & "Nutzer nicht gefunden!")
            con.Close()
            Exit Sub
        End Try

        AlsNeuesFormularSpeichernToolStripMenuItem.Text = "'" & aktAufkl & "' als neues Formular speichern"
        ' The saved size is capped 30 pixels below the screen size, for example 1050 on a screen
        ' 1080 pixels high.
        If Formhöhe > My.Computer.Screen.Bounds.Height - 30 Then Formhöhe = My.Computer.Screen.Bounds.Height - 30
        If Formbreite > My.Computer.Screen.Bounds.Width - 30 Then Formbreite = My.Computer.Screen.Bounds.Width - 30
        ' Entries Letzte0 to Letzte4 mirror Letzte(0) to Letzte(4) in that order;
        ' CBEtiketten_SelectedIndexChanged reads and writes them as DropDownItems 0 to 4.
        Dim newItem As New ToolStripMenuItem
        newItem.Text = Letzte(0)
        newItem.Name = "Letzte0"
        newItem.BackColor = Color.PaleGoldenrod
        AddHandler newItem.Click, AddressOf Letzte_öffnen
        ZuletztGeöffnetToolStripMenuItem.DropDownItems.Add(newItem)
        Dim newItem_1 As New ToolStripMenuItem
        newItem_1.Text = Letzte(1)
        newItem_1.Name = "Letzte1"
        newItem_1.BackColor = Color.PaleGoldenrod
        AddHandler newItem_1.Click, AddressOf Letzte_öffnen
        ZuletztGeöffnetToolStripMenuItem.DropDownItems.Add(newItem_1)
        Dim newItem_2 As New ToolStripMenuItem
        newItem_2.Text = Letzte(2)
        newItem_2.Name = "Letzte2"
        newItem_2.BackColor = Color.PaleGoldenrod
        AddHandler newItem_2.Click, AddressOf Letzte_öffnen
        ZuletztGeöffnetToolStripMenuItem.DropDownItems.Add(newItem_2)
        Dim newItem_3 As New ToolStripMenuItem
        newItem_3.Text = Letzte(3)
        newItem_3.Name = "Letzte3"
        newItem_3.BackColor = Color.PaleGoldenrod
        AddHandler newItem_3.Click, AddressOf Letzte_öffnen
        ZuletztGeöffnetToolStripMenuItem.DropDownItems.Add(newItem_3)
        Dim newItem_4 As New ToolStripMenuItem
        newItem_4.Text = Letzte(4)
        newItem_4.Name = "Letzte4"
        newItem_4.BackColor = Color.PaleGoldenrod
        AddHandler newItem_4.Click, AddressOf Letzte_öffnen
        ZuletztGeöffnetToolStripMenuItem.DropDownItems.Add(newItem_4)

        aktTab = "sysetik"
        aktCol = "lire"
        ' Adds the lire column to sysetik if it is missing; if that fails, only a message is shown
        ' and loading continues.
        If Not Spalte_vorhanden(aktCol) Then
            If Not NeueSpalte(aktCol) Then
                MessageBox.Show("Die Spalte '" & aktCol & "' konnte nicht angelegt werden!")
            End If
        End If
        FormulareinstellungenLaden()
        DBlesen()

        ToolStripButtonAdrLösch.Enabled = True
        ToolStripButtonAlleAdrLösch.Enabled = True
        ToolStripButtonAdrKop.Enabled = True
        ToolstripbuttonNeueAdr.Enabled = True
        GBAdresse.Enabled = True
        AdressenToolStripMenuItem.Enabled = True
        DruckToolStripMenuItem.Enabled = True
        Drucker_einlesen()

        Me.Text = "zendedor - Etiketten          Version:  " & Version
        Start = False
        ' A saved size of 100 or less in either direction keeps the designer size.
        If Formbreite > 100 And Formhöhe > 100 Then
            Me.Width = Formbreite
            Me.Height = Formhöhe
        End If
        If aktAufkl.Length > 0 Then
            For tt = 0 To CBEtiketten.Items.Count - 1
                If CBEtiketten.Items(tt).ToString = aktAufkl Then
                    ' Etikett_laden marks this as the start-up restore, so the selection handler
                    ' leaves the recent list unchanged; the handler resets the flag afterwards.
                    Etikett_laden = True
                    CBEtiketten.SelectedIndex = tt
                    Exit For
                End If
            Next
        End If
        DGVAdressen.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Every position is an offset from the current form size, so the tab control, print buttons,
    ''' logo and address grid follow the window; CMDansehen sits directly above CMDDruck.
    ''' </summary>
    Private Sub FrmDeck_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        TabControl1.Width = Me.Width - 50
        TabControl1.Height = Me.Height - 100
        Me.Panel1.AutoScroll = True
        CMDDruck.Left = Me.Width - CMDDruck.Width - 100
        CMDansehen.Left = Me.Width - CMDansehen.Width - 100
        CMDDruck.Top = Me.Height - CMDDruck.Height - 170
        CMDansehen.Top = Me.Height - CMDDruck.Height - 170 - CMDansehen.Height
        pbLogo.Left = Me.Width - pbLogo.Width - 100

        ' The grid is 160 pixels shorter than the tab control, and the tool strips take the grid's
        ' height.
        DGVAdressen.Height = TabControl1.Height - 160
        ToolStripAdr.Height = DGVAdressen.Height
        ToolStrip1.Height = DGVAdressen.Height
        ToolStrip2.Height = DGVAdressen.Height
    End Sub

    ''' <summary>
    ''' Writes the session state into the sysnutzer row with ID 1, and inserts that row first when
    ''' the table is empty.
    ''' </summary>
    Private Sub Nutzerspeichern()
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Try
            cmd.CommandText = "select * from sysnutzer"
            reader = cmd.ExecuteReader
            If Not reader.HasRows Then
                reader.Close()
                ' An empty table gets the row with ID 1 that the update below fills.
                cmd.CommandText = "insert into sysnutzer (ID) values (1)"
                cmd.ExecuteNonQuery()
            End If
            reader.Close()
            ' Single quotes are doubled so that template names can contain them; letzte1 takes
            ' aktAufkl rather than Letzte(0), and the sizes are stored as quoted text.
            cmd.CommandText = "update sysnutzer set aktaufkl = '" & Replace(aktAufkl, "'", "''") & "', höhe = '" & Formhöhe.ToString & "', breite = '" & Formbreite.ToString & "', letzte1 = '" & Replace(aktAufkl, "'", "''") & "', letzte2 = '" & Replace(Letzte(1), "'", "''") & "', letzte3 = '" & Replace(Letzte(2), "'", "''") & "', letzte4 = '" & Replace(Letzte(3), "'", "''") & "', letzte5 = '" & Replace(Letzte(4), "'", "''") & "' where ID = 1"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Nutzer speichern fehlgeschlagen!")
        End Try
        con.Close()
    End Sub

    ''' <summary>
    ''' Runs for every selection change, including the one made by FrmDeck_Load; it clears the
    ''' button and background controls of the previous template before calling Formularauswählen.
    ''' </summary>
    Public Sub CBEtiketten_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CBEtiketten.SelectedIndexChanged
        GBButtons.Controls.Clear()
        pbBack.Controls.Clear()
        GbWerkzeug.Visible = False
        chkAlles.Checked = False
        TBarZoom.Visible = False
        SerieDruckvorschauToolStripMenuItem.Enabled = False
        SerieDruckenToolStripMenuItem.Enabled = False
        PanelSerie.Visible = False
        PanelEtikett.BackColor = Color.PapayaWhip
        aktAufkl = Me.CBEtiketten.SelectedItem.ToString
        AlsNeuesFormularSpeichernToolStripMenuItem.Text = "'" & aktAufkl & "' als neues Formular speichern"
        Formularauswählen()
        ' An open FrmQuelle is closed and both Serie flags are reset, so they do not carry over to
        ' the new template.
        If FormIsLoaded("FrmQuelle") Then
            FrmQuelle.Close()
            ExcSerie = False
            AccSerie = False
        End If
        If Not Etikett_laden Then
            Treffer = False
            ' Slot 0 always holds the current template. If it is already in the list, the entries
            ' before its slot move down one, so the template left comes second and none appears
            ' twice.
            For tt As Integer = 0 To 4
                If ZuletztGeöffnetToolStripMenuItem.DropDownItems(tt).Text = aktAufkl Then
                    ' Example: with A,B,C,D,E and C selected (tt = 2), slot 2 takes B, slot 1
                    ' takes A and slot 0 takes C, which gives C,A,B,D,E.
                    For k As Integer = tt To 1 Step -1
                        ZuletztGeöffnetToolStripMenuItem.DropDownItems(k).Text = ZuletztGeöffnetToolStripMenuItem.DropDownItems(k - 1).Text
                    Next
                    ZuletztGeöffnetToolStripMenuItem.DropDownItems(0).Text = aktAufkl
                    Letzte(0) = aktAufkl
                    Letzte(1) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).Text
                    Letzte(2) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(2).Text
                    Letzte(3) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(3).Text
                    Letzte(4) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(4).Text
                    Treffer = True
                    Exit For
                End If
            Next
            ' A template not in the list goes into slot 0 and the others move down one; from
            ' A,B,C,D,E, selecting F gives F,A,B,C,D and E drops out.
            If Treffer = False Then
                ZuletztGeöffnetToolStripMenuItem.DropDownItems(0).Text = aktAufkl
                ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).Text = Letzte(0)
                ZuletztGeöffnetToolStripMenuItem.DropDownItems(2).Text = Letzte(1)
                ZuletztGeöffnetToolStripMenuItem.DropDownItems(3).Text = Letzte(2)
                ZuletztGeöffnetToolStripMenuItem.DropDownItems(4).Text = Letzte(3)
                Letzte(0) = aktAufkl
                Letzte(1) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).Text
                Letzte(2) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(2).Text
                Letzte(3) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(3).Text
                Letzte(4) = ZuletztGeöffnetToolStripMenuItem.DropDownItems(4).Text
            End If
        End If
        ' Only ToolStripButtons are enabled here; other item kinds in ToolStripAdr keep their
        ' state.
        For Each item As ToolStripItem In ToolStripAdr.Items
            If TypeOf item Is ToolStripButton Then
                item.Enabled = True
            End If
        Next
        ' The typed loop variable means every item in these menus must be a ToolStripMenuItem,
        ' otherwise the cast throws.
        For Each item As ToolStripMenuItem In MenuStripAdressen.Items
            item.Enabled = True
        Next
        For Each item As ToolStripMenuItem In AdressenToolStripMenuItem.DropDownItems
            item.Enabled = True
        Next

        GBAdresse.Enabled = True
        ' The flag is cleared so that later selections by the user update the recent list again.
        Etikett_laden = False
        Me.Cursor = Cursors.Default

    End Sub

End Class
