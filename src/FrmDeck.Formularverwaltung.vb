' Loads every label form from the sysetik table of the Access file aktDB into the DgvFormulare
' grid, the CBEtiketten list and the Formular, Formularhöhe and Formularbreite arrays, and lists
' the background pictures of the hintergr folder. The handlers of the layout controls move or
' resize the preview labels in AnzArray on PanelVerw, and Panel_einst rebuilds that grid of labels
' from the up-down values. After Formular_geladen is True, every layout change turns
' CMDFormularspeichern orange-red to mark unsaved settings. Saving as a new form inserts a sysetik
' row, adds a grid row, calls Tablekop and can empty the table named after the new form. The
' handlers share the fields con, cmd, reader, i, zähler and the akt… values.
Imports System.Data.OleDb

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>auslesen eine Etiketts</summary>
    Private Sub FormulareinstellungenLaden()
        'öffnen Access-Datenbank und Lesen der kpl. Formularparameter in Datagridview
        '---------------------------------------------------------
        DgvFormulare.Columns.Item(1).Width = 300
        ' Reset so that the loop can leave it at the highest Auto value plus one, the proposal for
        ' the next record; for Auto values 3, 7 and 5 it ends at 8.
        NächstEtikIndex = 0
        ' The Jet OLE DB provider opens the Access file whose path is held in aktDB; the same
        ' connection object is reused by the save routine.
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        ' Sorting by name keeps the grid rows, the CBEtiketten entries and the array slots in the
        ' same order, so index i means the same form in all of them.
        cmd.CommandText = "select * from sysetik order by etik asc"
        Try
            con.Open()
            reader = cmd.ExecuteReader
            ' i is a shared field, not a local, and is reset here because it is the slot index for
            ' the Formular arrays.
            i = 0
            Do While reader.Read
                ' A database null turns into an empty string through ToString, so both null and
                ' empty paper sizes fall back to A4.
                If reader("papiergröße").ToString <> "" Then
                    aktPapiergröße = reader("papiergröße").ToString
                Else
                    aktPapiergröße = "A4"
                End If
                ' The values are passed in the grid's column order, which puts zwzeil before
                ' zwspalt; the save routine adds its grid row in the same order.
                DgvFormulare.Rows.Add(reader("Auto").ToString, reader("etik").ToString,
                    reader("höhe").ToString, reader("breite").ToString,
                        reader("aufklanz").ToString, reader("inzei").ToString,
                        reader("inspa").ToString, reader("bild").ToString,
                        reader("hoch").ToString, reader("rdoben").ToString,
                        reader("rdlinks").ToString, reader("zwzeil").ToString,
                        reader("zwspalt").ToString, aktPapiergröße,
                        reader("ltztdrucker").ToString, reader("backcolor").ToString,
                        reader("druckqualität").ToString, reader("zoom").ToString,
                        reader("lire").ToString)
                ' The name, height and width are also kept in arrays so they can be read by index
                ' without going through the grid.
                Formular(i) = reader("etik").ToString
                ' CType throws when the height or width text is not a number; control then jumps
                ' to the Catch block, which keeps the rows added so far and skips filling the
                ' picture list.
                Formularhöhe(i) = CType(reader("höhe").ToString, Single) 'alle Formularhöhen in Array ablegen
                Formularbreite(i) = CType(reader("breite").ToString, Single)


                ' The names are added in the sorted order of the query.
                Me.CBEtiketten.Items.Add(reader("etik").ToString)

                i = i + 1
                ' Auto is converted with CLng, so a non-numeric Auto also ends in the Catch block.
                If NächstEtikIndex <= CLng(reader("Auto").ToString) Then
                    'Code-Vorschläge für den Autowert für neuen Datensatz ermitteln
                    NächstEtikIndex = CLng(reader("auto").ToString) + 1
                End If

            Loop
            ' The reader is closed before the connection, so cmd and con can be reused by later
            ' database calls.
            reader.Close()
            con.Close()
        Catch ex As Exception
            ' After a failure the cursor is reset and the method returns at once, so lstBilder is
            ' not filled.
            MessageBox.Show(ex.Message & Environment.NewLine & "Laden der Formulareigenschaften fehlgeschlagen!")

            Me.Cursor = Cursors.Default
            con.Close()
            Exit Sub
        End Try
        'Dropdown-Liste mit Bildern ergänzen, mit Erstbild (kein) vorbelegen
        'und Bildum-benung nach letztem \-Zeichen
        Me.lstBilder.Items.Add("ohne Bild")
        ' The list shows file names only; LstBilder_SelectedIndexChanged rebuilds the full path
        ' from Anwendungspfad and the selected name.
        Dim lauf As String = Anwendungspfad & "\Daten\hintergr"
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(lauf)
            Dim Poslm As Integer
            ' Both kinds of path separator are searched, so the prefix up to the last separator is
            ' found either way; for "C:\App\Daten\hintergr\holz.jpg" only "holz.jpg" is added.
            Poslm = foundFile.LastIndexOfAny("\/".ToCharArray)
            Me.lstBilder.Items.Add(foundFile.Replace(foundFile.Substring(0, Poslm + 1), ""))
        Next
    End Sub


    ''' <summary>
    ''' The menu item and the toolbar button for a new form both call the same ModFormeinst routine,
    ''' as do the two delete controls below.
    ''' </summary>
    Private Sub NeuesFormularToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuesFormularToolStripMenuItem.Click
        ModFormeinst.NeuesFormular()
    End Sub

    Private Sub AusgewähltesFormularLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AusgewähltesFormularLöschenToolStripMenuItem.Click
        ModFormeinst.AusgewähltesFormularLöschen()
    End Sub

    Private Sub ToolStripButtonneuForm_Click(sender As Object, e As EventArgs) Handles ToolStripButtonneuForm.Click
        ModFormeinst.NeuesFormular()
    End Sub

    Private Sub ToolStripButtonFormlösch_Click(sender As Object, e As EventArgs) Handles ToolStripButtonFormlösch.Click
        ModFormeinst.AusgewähltesFormularLöschen()
    End Sub

    ''' <summary>
    ''' The toolbar button reuses the menu handler and passes its own sender and event arguments.
    ''' </summary>
    Private Sub ToolStripButtonAlsNeuform_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAlsNeuform.Click
        AlsNeuesFormularSpeichernToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' In portrait the panel takes the sheet height as its height, and the left/right alignment
    ''' group is disabled, as it is only used in landscape.
    ''' </summary>
    Private Sub OptHoch_CheckedChanged(sender As Object, e As EventArgs) Handles optHoch.CheckedChanged
        If optHoch.Checked Then
            'Beim ersten Laden die Reihenfolge vertauschen, da PanelVerw mit Höhe aufgerufen wird.
            PanelVerw.Height = aktBlattH 'vertauscht
            PanelVerw.Width = aktBlattB
            PanelVerw.Refresh()
            GBLRBündig.Enabled = False
        End If
        ' The orange-red button marks settings not yet saved; it is skipped while the form is
        ' still being loaded.
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub

    ''' <summary>
    ''' Landscape swaps the sheet sides on the panel and restores the stored alignment: aktLiReBü
    ''' "2" selects right-aligned, any other value selects left-aligned.
    ''' </summary>
    Private Sub OptQuer_CheckedChanged(sender As Object, e As EventArgs) Handles optQuer.CheckedChanged
        If optQuer.Checked Then
            PanelVerw.Width = aktBlattH
            PanelVerw.Height = aktBlattB
            PanelVerw.Refresh()
            GBLRBündig.Enabled = True
            If aktLiReBü = "2" Then
                RBRechtsbündig.Checked = True
            Else
                RBlinksbündig.Checked = True
            End If
        End If

        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub


    ''' <summary>
    ''' The top margin is set by moving every label by the distance between the new value and the
    ''' first label's Top, so the labels keep their positions relative to each other; with Top 10
    ''' and a new value of 15 every label moves down 5 pixels.
    ''' </summary>
    Private Sub UpdrdOben_ValueChanged(sender As Object, e As EventArgs) Handles updrdOben.ValueChanged
        'rechten rand oben wurde geändert, Offset für alle Etiketten übernehmen
        If Formular_geladen = False Then Exit Sub

        Dim aktDelta As Single
        If updrdOben.Value >= AnzArray(0).Top Then
            aktDelta = updrdOben.Value - AnzArray(0).Top
            ' lblanzBlatt holds the number of labels per sheet, set when the row or column count
            ' changes, and bounds the loop over AnzArray.
            For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
                AnzArray(i).Top += CInt(aktDelta)
            Next
        Else
            aktDelta = AnzArray(0).Top - updrdOben.Value
            For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
                AnzArray(i).Top -= CInt(aktDelta)
            Next
        End If

        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If

    End Sub


    ''' <summary>
    ''' Same as the top margin but horizontal: every label's Left moves by the difference between
    ''' the new value and the first label's Left.
    ''' </summary>
    Private Sub UpdrdLinks_ValueChanged(sender As Object, e As EventArgs) Handles updrdLinks.ValueChanged
        'rechten rand links wurde geändert, Offset für alle Etiketten übernehmen
        If Formular_geladen = False Then Exit Sub

        Dim aktDelta As Single
        If updrdLinks.Value >= AnzArray(0).Left Then
            aktDelta = updrdLinks.Value - AnzArray(0).Left
            For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
                AnzArray(i).Left += CInt(aktDelta)
            Next
        Else
            aktDelta = AnzArray(0).Left - updrdLinks.Value
            For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
                AnzArray(i).Left -= CInt(aktDelta)
            Next
        End If

        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If

    End Sub


    ''' <summary>
    ''' The labels are stored row by row, with UPDAnzZeile labels in each row and UPDAnzSpalte rows;
    ''' starting with the second row, each label is placed below the label directly above it, that
    ''' label's Top plus its Height plus the gap.
    ''' </summary>
    Private Sub UpdzwZeil_ValueChanged(sender As Object, e As EventArgs) Handles updzwZeil.ValueChanged
        'ändern der Zwischenzeilen, alle Zeilen gleichmacen
        If Formular_geladen = False Then Exit Sub

        Dim i1 As Integer
        For ig = 2 To UPDAnzSpalte.Value
            ' i1 is the first index of row ig; with 3 labels per row, row 2 covers indices 3 to 5
            ' and each takes its Top from index 0, 1 or 2.
            i1 = CInt((ig - 1) * CInt(UPDAnzZeile.Value))
            For y = i1 To i1 + CInt(UPDAnzZeile.Value) - 1
                AnzArray(y).Top = AnzArray(y - (CInt(UPDAnzZeile.Value))).Top + AnzArray(y - (CInt(UPDAnzZeile.Value))).Height + CInt(updzwZeil.Value)
            Next
        Next
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub

    ''' <summary>
    ''' In each row, the labels from the second to the last are placed right of their left neighbour
    ''' at its Left plus Width plus the gap; the first label of each row keeps its Left.
    ''' </summary>
    Private Sub UpdzwSpalt_ValueChanged(sender As Object, e As EventArgs) Handles updzwSpalt.ValueChanged
        If Formular_geladen = False Then Exit Sub

        Dim i1 As Integer
        For ig = 1 To UPDAnzSpalte.Value
            ' With 3 labels per row, row 1 changes indices 1 and 2, and row 2 changes indices 4
            ' and 5.
            i1 = CInt((ig - 1) * CInt(UPDAnzZeile.Value) + 1)
            For y = i1 To i1 + CInt(UPDAnzZeile.Value) - 2
                AnzArray(y).Left = AnzArray(y - 1).Left + AnzArray(y - 1).Width + CInt(updzwSpalt.Value)
            Next
        Next
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub


    ''' <summary>
    ''' The comparison is against the stored aktHöhe after rounding both to whole numbers, so only a
    ''' real change rebuilds the rows.
    ''' </summary>
    Private Sub UpdHöhe_ValueChanged(sender As Object, e As EventArgs) Handles updHöhe.ValueChanged
        'Höhe verändert, alle Tiketten anpassen

        If Formular_geladen = False Then Exit Sub
        If CInt(aktHöhe) = CInt(updHöhe.Value) Then Exit Sub
        'Höhe alle auf updhöhe setzen
        For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
            AnzArray(i).Height = updHöhe.Value
        Next
        'alle Zeilen nach oben setzen
        For j = 0 To CInt(UPDAnzSpalte.Value) - 1
            For i As Integer = 0 To CInt(UPDAnzZeile.Value) - 1
                AnzArray((j * CInt(UPDAnzZeile.Value)) + i).Top = AnzArray(0).Top + (AnzArray(0).Height * j) + (CInt(updzwZeil.Value) * j)
            Next
        Next

        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub

    ''' <summary>
    ''' Like the height handler, this works only for a width that differs from aktBreite after
    ''' rounding.
    ''' </summary>
    Private Sub UPDBreite_ValueChanged(sender As Object, e As EventArgs) Handles UPDBreite.ValueChanged
        If Formular_geladen = False Then Exit Sub
        If CInt(aktBreite) = CInt(UPDBreite.Value) Then Exit Sub
        'breite alle auf updbreite setzen
        For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
            AnzArray(i).Width = UPDBreite.Value
        Next
        ' In each row, label i is placed at the first label's Left plus i widths and i gaps, so
        ' all rows line up under row one; with Left 8, width 50 and gap 2, label 2 of a row gets
        ' Left 112. The first label of each row is not moved.
        For j = 0 To CInt(UPDAnzSpalte.Value) - 1
            For i As Integer = 1 To CInt(UPDAnzZeile.Value) - 1
                AnzArray((j * CInt(UPDAnzZeile.Value)) + i).Left = AnzArray(0).Left + (AnzArray(0).Width * i) + (CInt(updzwSpalt.Value) * i)

            Next
        Next
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub


    Private Sub UPDAnzZeile_ValueChanged(sender As Object, e As EventArgs) Handles UPDAnzZeile.ValueChanged
        If Formular_geladen = False Then Exit Sub
        ' A sheet holds at most 300 labels; lowering the value by one fires this handler again
        ' with the smaller count.
        If UPDAnzZeile.Value * UPDAnzSpalte.Value > 300 Then
            MessageBox.Show("Maximal 300 Etiketten/Blatt!", "Etikettenanzahl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            UPDAnzZeile.Value -= 1
            Exit Sub
        End If
        ' The column gap only matters when a row holds more than one label.
        If UPDAnzZeile.Value > 1 Then
            updzwSpalt.Enabled = True
        Else
            updzwSpalt.Enabled = False
        End If
        ' The new count is written before Panel_einst, which reads lblanzBlatt to know how many
        ' labels to create.
        lblanzBlatt.Text = CStr(UPDAnzZeile.Value * UPDAnzSpalte.Value)
        PanelVerw.Controls.Clear()
        ' While Etikett_laden is set, the panel is only cleared and not rebuilt here.
        If Not Etikett_laden Then Call Panel_einst()
        CMDFormularspeichern.BackColor = Color.OrangeRed

    End Sub

    ''' <summary>
    ''' Same as for the labels per row; here the row gap is enabled only when there is more than one
    ''' row.
    ''' </summary>
    Private Sub UPDAnzSpalte_ValueChanged(sender As Object, e As EventArgs) Handles UPDAnzSpalte.ValueChanged
        If Formular_geladen = False Then Exit Sub
        If UPDAnzZeile.Value * UPDAnzSpalte.Value > 300 Then
            MessageBox.Show("Maximal 300 Etiketten/Blatt!", "Etikettenanzahl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            UPDAnzSpalte.Value -= 1
            Exit Sub
        End If
        If UPDAnzSpalte.Value > 1 Then
            updzwZeil.Enabled = True
        Else
            updzwZeil.Enabled = False
        End If
        lblanzBlatt.Text = CStr(UPDAnzZeile.Value * UPDAnzSpalte.Value)
        PanelVerw.Controls.Clear()
        If Not Etikett_laden Then Call Panel_einst()
        CMDFormularspeichern.BackColor = Color.OrangeRed
    End Sub


    ''' <summary>
    ''' A background picture is applied to the first aktAufklanz preview labels and, when there is
    ''' more than one, to the same-index controls in GBButtons; hBild keeps the path so that
    ''' Panel_einst can give rebuilt labels the same picture.
    ''' </summary>
    Private Sub LstBilder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstBilder.SelectedIndexChanged
        If Formular_geladen = False Then Exit Sub
        If Me.lstBilder.SelectedItem.ToString = "ohne Bild" Then
            hBild = ""
            Me.pbBack.Image = Nothing
            ' Labels are also made visible and brought to the front so that they stay on top of
            ' the pbBack picture.
            For i = 0 To aktAufklanz - 1
                With AnzArray(i)
                    .BackgroundImage = Nothing
                    .Visible = True
                    .BringToFront()
                End With
                If aktAufklanz > 1 Then
                    With GBButtons.Controls(i)
                        .BackgroundImage = Nothing
                    End With
                End If
            Next
        Else
            hBild = Anwendungspfad & "Daten\hintergr\" & Me.lstBilder.SelectedItem.ToString
            ' Each Image.FromFile call loads its own copy of the file, so every label and button
            ' gets a separate Image object.
            Me.pbBack.Image = Image.FromFile((hBild).Replace("\", "/"))
            For i = 0 To aktAufklanz - 1
                With AnzArray(i)
                    .BackgroundImage = Image.FromFile((hBild).Replace("\", "/"))
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .Visible = True
                    .BringToFront()
                End With
                If aktAufklanz > 1 Then
                    With GBButtons.Controls(i)
                        .BackgroundImage = Image.FromFile((hBild).Replace("\", "/"))
                        .BackgroundImageLayout = ImageLayout.Stretch
                    End With
                End If
            Next
        End If
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub


    Private Sub CBPapierformat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBPapierformat.SelectedIndexChanged
        'ändern der Papierausrichtung in Papierformatfeld
        Dim size1 As System.Drawing.Printing.PaperSize
        ' The first paper size of the printer whose name matches the selected entry is used; if
        ' none matches, the sheet size and panel stay as they were, but aktPapiergröße still takes
        ' the selected name.
        For Each size1 In PrintDocument1.PrinterSettings.PaperSizes
            If size1.PaperName = Me.CBPapierformat.SelectedItem.ToString Then
                ' PaperSize gives hundredths of an inch, turned into millimetres here; A4 with 827
                ' x 1169 gives 210 mm wide and 297 mm high after rounding.
                aktBlattH = CInt(size1.Height / 100 * 25.4)
                aktBlattB = CInt(size1.Width / 100 * 25.4)
                Me.LBLBlattgröße.Text = aktBlattH & " mm x " & aktBlattB & " mm"
                'Vergrössern oder Verkleinern des Anzeigefensters
                If Me.optHoch.Checked Then
                    PanelVerw.Width = aktBlattB
                    PanelVerw.Height = aktBlattH
                Else
                    PanelVerw.Width = aktBlattH
                    PanelVerw.Height = aktBlattB
                End If

                Exit For
            End If
        Next
        ' The combo box is reset to normal colours once a selection is made.
        CBPapierformat.BackColor = Color.Linen
        CBPapierformat.ForeColor = Color.Black
        aktPapiergröße = Me.CBPapierformat.SelectedItem.ToString
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub

    ''' <summary>
    ''' The quality value itself is not stored here; only the colours are reset and the save button
    ''' is marked.
    ''' </summary>
    Private Sub CBDruckqualität_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBDruckqualität.SelectedIndexChanged
        CBDruckqualität.BackColor = Color.Linen
        CBDruckqualität.ForeColor = Color.Black

        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
    End Sub

    Private Sub AlsNeuesFormularSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlsNeuesFormularSpeichernToolStripMenuItem.Click
        'Inputbox für neuen Formularnamen öffnen...
        NeuAufkl = InputBox("Bitte Namen für das neue Formular eingeben (max. 25 Zeichen, einzelne Wörter durch _ trennen)!", "Als neues Formular speichern", "neuer Formularname")
        ' A cancelled InputBox returns an empty string, which equals Nothing in a Visual Basic
        ' string comparison, so cancel, an empty entry and the unchanged default text all end the
        ' method.
        If NeuAufkl = Nothing Or NeuAufkl = "neuer Formularname" Then
            Exit Sub
        ElseIf NeuAufkl.Length > 25 Then
            MessageBox.Show("Name ist länger als 25 Zeichen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The name limit of 25 characters is checked before any database change.
            NeuesFormularToolStripMenuItem.Enabled = True
            Exit Sub
        End If

        'neuen datensatz in Tabelle Sysetik eintragen
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        Try
            con.Open()
            ' OLE DB matches the ? placeholders by position and not by name, so the AddWithValue
            ' calls must keep the order of the column list; Auto is not supplied.
            Using insertCmd As New OleDbCommand("insert into sysetik (etik, höhe, breite, aufklanz, inzei, inspa, bild, hoch, rdoben, rdlinks, zwspalt, zwzeil, papiergröße, ltztdrucker,
                    backcolor, druckqualität, zoom, lire) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", con)
                insertCmd.Parameters.AddWithValue("etik", NeuAufkl)
                insertCmd.Parameters.AddWithValue("höhe", aktHöhe)
                insertCmd.Parameters.AddWithValue("breite", aktBreite)
                insertCmd.Parameters.AddWithValue("aufklanz", aktAufklanz)
                insertCmd.Parameters.AddWithValue("inzei", aktinZei)
                insertCmd.Parameters.AddWithValue("inspa", aktinSpa)
                insertCmd.Parameters.AddWithValue("bild", aktbackbild)
                insertCmd.Parameters.AddWithValue("hoch", aktHochkant)
                insertCmd.Parameters.AddWithValue("rdoben", aktRdoben)
                insertCmd.Parameters.AddWithValue("rdlinks", aktRdlinks)
                insertCmd.Parameters.AddWithValue("zwspalt", aktzwSpalt)
                insertCmd.Parameters.AddWithValue("zwzeil", aktzwZeil)
                insertCmd.Parameters.AddWithValue("papiergröße", aktPapiergröße)
                insertCmd.Parameters.AddWithValue("ltztdrucker", aktDrucker)
                insertCmd.Parameters.AddWithValue("backcolor", aktbackColor)
                insertCmd.Parameters.AddWithValue("druckqualität", aktDruckqualität)
                insertCmd.Parameters.AddWithValue("zoom", aktZoom)
                insertCmd.Parameters.AddWithValue("lire", aktLiReBü)

                insertCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' If the insert fails, no grid row is added and no table is copied.
            MessageBox.Show(ex.Message & Environment.NewLine & "Eintragung in 'sysetik' fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        con.Close()

        'neuen Formlareintrag in Dataview ergänzen
        DgvFormulare.Rows.Add("", NeuAufkl, aktHöhe, aktBreite, aktAufklanz, aktinZei, aktinSpa, aktbackbild, aktHochkant,
                              aktRdoben, aktRdlinks, aktzwZeil, aktzwSpalt, aktPapiergröße, aktDrucker, aktbackColor, aktDruckqualität,
                              aktZoom, aktLiReBü)
        ' Sorting by the name column puts the new row where a fresh load would place it.
        DgvFormulare.Sort(DgvFormulare.Columns.Item(1), System.ComponentModel.ListSortDirection.Ascending)

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Neuen Formularnamen und Parameter in Accessdatei übertragen...
        'Neuesten Sequenzwert auslesen und neues Formular abspeichern...
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Fehler = False
        ' Meldung keeps the new name for the final success message.
        Meldung = NeuAufkl
        ' Tablekop is called with the current form name; if it fails, the method stops after the
        ' sysetik row and the grid row have already been added.
        If Not Tablekop(aktAufkl) Then
            MessageBox.Show("Fehler beim Kopieren der Access-Tabelle!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Answering No deletes all rows of the table named after the new form and keeps only its
        ' structure; Yes leaves its contents as Tablekop left them.
        If MessageBox.Show("Sollen die Felder von '" & aktAufkl & "' in das neue Formular '" & NeuAufkl & "' übernommen werden?", "Felder übernehmen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
            cmd.Connection = con
            con.Open()
            Try
                ' The brackets let the table name be used even when it is not a plain identifier.
                cmd.CommandText = "delete * from [" & NeuAufkl & "]"
                cmd.ExecuteNonQuery()
                con.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Felder aus der neuen Tabelle löschen fehlgeschlagen!")
                con.Close()
                Exit Sub
            End Try
        End If

        ' Only after the table step is the new name added to CBEtiketten and selected.
        Call Druinf_übern()
        Me.CBEtiketten.Items.Add(NeuAufkl)
        Me.CBEtiketten.SelectedItem = NeuAufkl
        MessageBox.Show("Speichern von '" & Meldung & "' erfolgreich!", "Neues Formular", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Labels are laid out row by row: zähler is the current row, starting at 1, and when i + 1
    ''' reaches labels-per-row times zähler the row is full. With 3 per row, labels 0 and 1 each
    ''' step right by width plus column gap, and after label 2 the next one starts again at the left
    ''' margin, one height plus row gap lower.
    ''' </summary>
    Sub Panel_einst()
        '++++++++++++++++++++++++++++++++++++++++++++++++++++
        'geändertes Papierformat wurde aktiviert.
        'Panel an neue Papiergröße anpassen (neue Beschriftung...)
        'Enthält Kopie von "druvor"
        '++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Panel löschen, neu aufbauen
        PanelVerw.Controls.Clear()

        Dim VonLi As Integer
        Dim VonOb As Integer
        VonLi = CInt(updrdLinks.Value)
        VonOb = CInt(updrdOben.Value)
        ' zähler is a shared field and is reset before each rebuild.
        zähler = 1
        'Label-Feld auf Druckpanel erzeugen
        'Bez, startposition linker und oberer Rand 

        For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
            'Instanzieren des Arraylabels
            AnzArray(i) = New Label
            With AnzArray(i)
                ' Setting Parent already places the label on PanelVerw, so it is shown and later
                ' removed with the panel's controls.
                .Parent = PanelVerw
                .Parent.Controls.Add(AnzArray(i))
                .TabIndex = i
                .Size = New Size(CInt(UPDBreite.Value), CInt(updHöhe.Value))
                .Location = New Point(VonLi, VonOb)
                ' When hBild is Nothing, the label is left without any background picture.
                If hBild IsNot Nothing Then
                    If hBild.Length > 0 Then
                        .BackgroundImage = Image.FromFile((hBild).Replace("\", "/"))
                        .BackgroundImageLayout = ImageLayout.Stretch
                    Else
                        .BackgroundImage = Nothing
                    End If
                End If
                ' The background colour comes from the colour button and is used only while
                ' CHKHintergrund is checked.
                If CHKHintergrund.Checked Then
                    .BackColor = CMDBackFarbe.BackColor
                End If
                .BorderStyle = BorderStyle.FixedSingle
                .Visible = True
            End With
            'Umbruch in neue Zeile
            If i + 1 < UPDAnzZeile.Value * zähler Then
                VonLi = VonLi + CInt(UPDBreite.Value + updzwSpalt.Value)
            Else
                VonLi = CInt(updrdLinks.Value)
                VonOb = VonOb + CInt(updHöhe.Value + updzwZeil.Value)
                zähler = zähler + 1
            End If
        Next

    End Sub

End Class
