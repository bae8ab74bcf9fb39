' Handles the label designer's mouse and toolbar events: printing a single label from the
' recipient fields, selecting, dragging and inspecting placed elements, and adding new text and
' image elements. Each element is a TextBox or PictureBox on pbBack whose Tag holds '*'-separated
' fields, which CArray_MouseDown splits into the Akt* fields that the other handlers share. A left
' press sets fiXiert False and records the grab point. CArray_MouseMove then shifts the control,
' and CArray_MouseUp clamps it inside pbBack and calls FeldeigenschaftenSpeichern. A new element
' is first inserted as a row into the table named by aktAufkl in the Jet database aktDB, and the
' largest index read back becomes the first Tag field.
Imports System.Math
Imports System.IO

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the four recipient text boxes and offers to add the address to sysadr when no
    ''' identical 'e' row exists. It writes the values into the layout table and then opens FrmDruck
    ''' in single-label mode. When EmpfVorh is not True, all database work is skipped and only the
    ''' print dialog is prepared.
    ''' </summary>
    Private Sub CMDEinzDruck_Click(sender As Object, e As EventArgs) Handles CMDEinzDruck.Click
        'Soll ein beliebig adressierter Etikett, Brief o.ä. erstellt werden werden die Adressfelder für Empfänger
        'und Absender aus dem Adressfeld übertragen um dann in der Dialogbox ausgedruckt zu werden
        'überprüfen ob Adresse schon vorhanden
        Dim EmpfName As String = ""
        Dim EmpfZus As String = ""
        Dim EmpfStr As String = ""
        Dim EmpfOrt As String = ""
        If EmpfVorh = True Then
            ' Only TextBoxes whose name contains "Empf" are read; the exact names EmpfName,
            ' EmpfZusatz, EmpfStr and EmpfOrt pick the target variable, so any other Empf box is
            ' only cleared or left alone.
            For Each c As Control In pbBack.Controls
                If TypeOf c Is TextBox Then
                    If c.Name.Contains("Empf") Then
                        If Not c.Text Is Nothing Then
                            ' A text of "0" or one containing "ausgeblendet" counts as no value:
                            ' the box is emptied and its variable stays "", so the comparison and
                            ' the updates below use an empty string for that line.
                            If c.Text <> "0" And c.Text.Contains("ausgeblendet") = False Then
                                If c.Name = "EmpfName" Then EmpfName = Trim(c.Text)
                                If c.Name = "EmpfZusatz" Then EmpfZus = Trim(c.Text)
                                If c.Name = "EmpfStr" Then EmpfStr = (Trim(c.Text))
                                If c.Name = "EmpfOrt" Then EmpfOrt = Trim(c.Text)
                            Else
                                'hier könnte das Problem mit der Messagebox bei der zweiten Einzeletikettendruck herkommen!!!!!
                                c.Text = ""
                            End If
                        Else
                            c.Text = ""
                        End If
                    End If
                End If
            Next

            'EmpfAdr speichern
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
            cmd.Connection = con
            con.Open()
            ' All sysadr rows are read and compared in code; a match needs all four fields to be
            ' equal and adrart to be "e", so the same address stored under another kind does not
            ' count.
            cmd.CommandText = "select * from sysadr"
            Try
                reader = cmd.ExecuteReader
                'erstmal schauen, ob die Adresse schon vorhanden ist
                Treffer = False
                Do While reader.Read()
                    If reader("name").ToString = EmpfName And reader("zus").ToString = EmpfZus _
                      And reader("str").ToString = EmpfStr And reader("ort").ToString = EmpfOrt _
                      And reader("adrart").ToString = "e" Then
                        Treffer = True
                        Exit Do
                    End If
                Loop
                ' The reader is closed before the same command object is reused for the insert and
                ' the updates.
                reader.Close()
                If Treffer = False Then
                    'neuen Datensatz in sysadr anfügen
                    DialogResult = MessageBox.Show("Empfänger im Adressbuch speichern?", "Adressbuch", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' Only a Yes answer adds the row, but a No still leaves Treffer False, so the
                    ' refresh after the Try runs in both cases.
                    If DialogResult = Windows.Forms.DialogResult.Yes Then
                        cmd.Parameters.Clear()
                        ' OleDb binds '?' placeholders by position, so the AddWithValue calls must
                        ' follow the column order name, str, ort, zus.
                        cmd.CommandText = "insert into  sysadr (name, str, ort, zus, adrart) values (?, ?, ?, ?, 'e')"
                        cmd.Parameters.AddWithValue("?", EmpfName)
                        cmd.Parameters.AddWithValue("?", EmpfStr)
                        cmd.Parameters.AddWithValue("?", EmpfOrt)
                        cmd.Parameters.AddWithValue("?", EmpfZus)
                        cmd.ExecuteNonQuery()
                    End If
                End If

                ' Each of the four layout rows is updated on its own, and Parameters is cleared
                ' before each so that exactly one value is bound to the single placeholder.
                cmd.Parameters.Clear()
                cmd.CommandText = "update " & aktAufkl & " set textinh = ? where name = 'EmpfName'"
                cmd.Parameters.AddWithValue("?", EmpfName)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "update " & aktAufkl & " set textinh = ? where name = 'EmpfZusatz'"
                cmd.Parameters.AddWithValue("?", EmpfZus)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "update " & aktAufkl & " set textinh = ? where name = 'EmpfStr'"
                cmd.Parameters.AddWithValue("?", EmpfStr)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "update " & aktAufkl & " set textinh = ? where name = 'EmpfOrt'"
                cmd.Parameters.AddWithValue("?", EmpfOrt)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' On an error the remaining updates are skipped; the connection is closed here and
                ' again after the Try, and the print dialog still opens below.
                MessageBox.Show(ex.Message & Environment.NewLine & "Fehler beim Speichern der Empfängeradresse!")
                con.Close()
            End Try
            cmd.Parameters.Clear()
            con.Close()
            ' A recipient kept in the address book shows in its list.
            If Treffer = False Then
                ' Runs whenever no match was found, whether or not the row was inserted; both
                ' radio-button handlers are called with this click's sender and arguments.
                DBlesen()
                RBAbsender_CheckedChanged(sender, e)
                RBEmpfänger_CheckedChanged(sender, e)
            End If
        End If
        ' Hides the info box, zoom bar, tool box and grid before the print dialog is shown.
        RTBinfo.Visible = False
        TBarZoom.Visible = False
        GbWerkzeug.Visible = False
        Raster = False
        Einzeldruck = True  'da Druckprozedur identisch wird sie hiermit informiert, dass es sich um einen einzelnen Etikett handelt
        ' The count selector is enabled for single printing; FrmDruck is shown modeless, so this
        ' handler returns at once.
        FrmDruck.UPDAnzahl.Enabled = True
        FrmDruck.Show()

    End Sub

    ''' <summary>
    ''' End stops the whole application immediately, without closing forms or raising their closing
    ''' events.
    ''' </summary>
    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Not wired with Handles, so it runs only if attached with AddHandler. It casts AktControl to
    ''' TextBox, sets fiXiert so that dragging stops, and stores the sender in TextSender, which
    ''' makes CArray_MouseDown ignore later presses on that same control.
    ''' </summary>
    Private Sub CArray_Doubleclick(sender As Object, e As EventArgs)
        TBox = CType(AktControl, TextBox)
        fiXiert = True
        TextSender = sender
    End Sub

    ''' <summary>
    ''' Shared MouseDown handler for every placed element. It loads the element's Tag into the Akt*
    ''' fields, then either starts a drag (left button) or fills and positions the GbWerkzeug tool
    ''' box (right button).
    ''' </summary>
    Private Sub CArray_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        'Werkzeugleiste und Elementeigenschaften anzeigen, Beschrift im Gb anzeigen, akt. Werte für Breite, Höhe übergeben
        GbWerkzeug.Visible = False
        fiXiert = True
        ' A press on the control stored by CArray_Doubleclick returns here, after GbWerkzeug has
        ' been hidden and fiXiert set, so neither a drag nor the tool box starts for it.
        If sender Is TextSender Then Exit Sub
        AktControl = CType(sender, Control)
        AktControl.Select()
        NeuesBild = False
        ' The Tag must hold at least seven '*'-separated fields: index, name, kind, hidden flag
        ' ("0" or "1"), fore colour, back colour and image file; fewer fields raise an index error
        ' here. Example: "12*Bild*bild*0***logo.png" gives AktIndex 12, empty colours and
        ' AktGrafik "logo.png".
        Dim Tagsplit() As String = AktControl.Tag.ToString.Split("*"c)
        AktIndex = Tagsplit(0)
        AktContrName = Tagsplit(1)
        AktArt = Tagsplit(2)
        AktAusgeblendet = Tagsplit(3)
        MerkForeColor = Tagsplit(4)
        MerkBackColor = Tagsplit(5)
        AktGrafik = Tagsplit(6)

        'wird der Text gedrückt, das Markierungsobjekt setzen
        If e.Button = MouseButtons.Left Then
            ' fiXiert False is what lets CArray_MouseMove move the control and CArray_MouseUp save
            ' it.
            fiXiert = False
            Me.Cursor = Cursors.Hand
            ' The grab point is in control coordinates; MouseMove shifts the control by the
            ' difference between this point and the current pointer position.
            dragPosH = e.Location.X
            dragPosV = e.Location.Y
            'Durch Ziehen Textposition ändern
            ' Removed first, so that each click leaves the control with one MouseUp handler.
            RemoveHandler AktControl.MouseUp, AddressOf CArray_MouseUp
            AddHandler AktControl.MouseUp, AddressOf CArray_MouseUp
        Else

            'Mouseklick mit rechts ruft Wertkzeugleiste zum Markierungsobjekt
            If e.Button = MouseButtons.Right Then
                fiXiert = True
                ' Every control inside GbWerkzeug is switched off for a hidden element or on for a
                ' visible one, before individual buttons are set below.
                If AktAusgeblendet = "1" Then
                    GbWerkzeug.Text = AktContrName & ": " & "(ausgeblendet) " & AktIndex
                    For Each c As Control In GbWerkzeug.Controls
                        c.Enabled = False
                    Next
                Else
                    GbWerkzeug.Text = AktContrName & " " & AktIndex
                    For Each c As Control In GbWerkzeug.Controls
                        c.Enabled = True
                    Next
                End If
                ' einlesen is True while the up-down values are written below and is set back to
                ' False at the end of this method.
                einlesen = True
                EBreitePX = AktControl.Width
                ' Pixel sizes are turned into the MM fields by multiplying by 0.264583333333334
                ' and dividing by Zoom. Example: a width of 189 px at Zoom 2 gives 189 * 0.264583
                ' / 2 ≈ 25.0.
                EBreiteMM = AktControl.Width * 0.264583333333334 / Zoom
                ELinksPX = AktControl.Left
                ELinksMM = AktControl.Left * 0.264583333333334 / Zoom
                EObenPX = AktControl.Top
                EObenMM = AktControl.Top * 0.264583333333334 / Zoom
                EHöhePX = AktControl.Height
                EHöheMM = AktControl.Height * 0.264583333333334 / Zoom
                lblBreite.Text = ("Breite: ")
                lblHöhe.Text = ("Höhe:")
                ' NumericUpDown.Value throws when the value lies outside Minimum..Maximum, so
                ' sizes beyond those limits fail here.
                NuUpdBreite.Value = EBreiteMM
                NuUpdHöhe.Value = EHöheMM
                ' A negative position, from a control pushed past the left or top edge, is shown
                ' as 0.
                If ELinksPX > 0 Then
                    NuUpDLinks.Value = ELinksMM
                Else
                    NuUpDLinks.Value = 0
                End If
                If EObenPX > 0 Then
                    NuUpDOben.Value = EObenMM
                Else
                    NuUpDOben.Value = 0
                End If
                ChkProp.Checked = False
                ' CmdanglW, CmdanglS and CMDAusblend are enabled only for a visible element, and
                ' CMDeinblend only for a hidden one.
                If AktAusgeblendet = "0" Then
                    CmdanglW.Enabled = True
                    CmdanglS.Enabled = True
                    CMDAusblend.Enabled = True
                    CMDeinblend.Enabled = False
                Else
                    CmdanglW.Enabled = False
                    CmdanglS.Enabled = False
                    CMDAusblend.Enabled = False
                    CMDeinblend.Enabled = True
                End If

                ' For text elements the alignment buttons mirror TextAlign: the button for the
                ' current alignment is disabled and the other two are enabled.
                If AktArt = "text" Then
                    TBox = CType(AktControl, TextBox)
                    CMDNeuBild.Enabled = False
                    If AktAusgeblendet = "0" Then
                        If TBox.TextAlign = HorizontalAlignment.Left Then
                            Cmdlinks.Enabled = False
                            Cmdzentr.Enabled = True
                            Cmdrechts.Enabled = True
                        End If
                        If TBox.TextAlign = HorizontalAlignment.Right Then
                            Cmdlinks.Enabled = True
                            Cmdzentr.Enabled = True
                            Cmdrechts.Enabled = False
                        End If
                        If TBox.TextAlign = HorizontalAlignment.Center Then
                            Cmdlinks.Enabled = True
                            Cmdzentr.Enabled = False
                            Cmdrechts.Enabled = True
                        End If

                        CmdFont.Enabled = True
                        CmdForecolor.Enabled = True
                        CmdForecolor.ForeColor = AktControl.ForeColor
                        ChkProp.Checked = False
                        ChkProp.Enabled = False
                        ' Only names of four or more characters are checked for the "Empf" or
                        ' "Abs" prefix; a shorter name skips this block and leaves CMDAdrEinf as
                        ' it was.
                        If AktContrName.Length > 3 Then
                            If AktContrName.Substring(0, 4) = "Empf" Or AktContrName.Substring(0, 3) = "Abs" Then
                                CMDAdrEinf.Enabled = True
                                If AktContrName.Substring(0, 4) = "Empf" Then
                                    ToolTip1.SetToolTip(CMDAdrEinf, "Empfänger aus Datenbank übernehmen")
                                End If
                                If AktContrName.Substring(0, 3) = "Abs" Then
                                    ToolTip1.SetToolTip(CMDAdrEinf, "Absender aus Datenbank übernehmen")
                                End If
                            Else
                                CMDAdrEinf.Enabled = False
                            End If
                        End If
                        PBImage.Visible = False
                    End If
                Else
                    ' Any element whose kind is not "text" loses the address and text-formatting
                    ' buttons.
                    CMDAdrEinf.Enabled = False
                    Cmdlinks.Enabled = False
                    Cmdzentr.Enabled = False
                    Cmdrechts.Enabled = False
                    CmdFont.Enabled = False
                    CmdForecolor.Enabled = False
                End If
                'wenn die markierte Linie oder Box angeclickt wird
                If AktArt = "linie" Then
                    CMDBackcolor.Enabled = False
                    lblBreite.Text = ("Länge:")
                    lblHöhe.Text = ("Stärke:")
                    If AktAusgeblendet = "0" Then
                        CmdanglW.Enabled = True
                        CmdanglS.Enabled = True
                        Cmdlinks.Enabled = False
                        Cmdzentr.Enabled = False
                        Cmdrechts.Enabled = False
                        CmdFont.Enabled = False
                        CmdForecolor.Enabled = True
                        ' For a line the colour button shows the control's BackColor rather than
                        ' its ForeColor.
                        CmdForecolor.ForeColor = AktControl.BackColor
                        NuUpdBreite.Enabled = True
                        NuUpDLinks.Enabled = True
                        NuUpDOben.Enabled = True
                        CMDAdrEinf.Enabled = False
                        CMDNeuBild.Enabled = False
                        ChkProp.Enabled = False
                        ChkProp.Checked = False
                        ' Length always shows the longer side and thickness the shorter, whatever
                        ' the orientation. A 20 × 400 px control at Zoom 1 shows length ≈ 105.8
                        ' and thickness ≈ 5.3, and equal sides keep the values set above.
                        If EBreitePX > EHöhePX Then
                            NuUpdBreite.Value = (EBreitePX * 0.264583333333334 / Zoom)
                            NuUpdHöhe.Value = (EHöhePX * 0.264583333333334 / Zoom)
                        End If
                        If EBreitePX < EHöhePX Then
                            NuUpdBreite.Value = (EHöhePX * 0.264583333333334 / Zoom)
                            NuUpdHöhe.Value = (EBreitePX * 0.264583333333334 / Zoom)
                        End If
                        PBImage.Visible = False
                    End If
                End If

                ' Einstellung der Werkzeugleiste für Grafiken
                If TypeOf AktControl Is PictureBox Then
                    ' Image elements are recognised by control type rather than by AktArt.
                    CMDBackcolor.Enabled = False
                    PBox = CType(AktControl, PictureBox)
                    Dim bildmerk As Image = PBox.Image

                    lblBreite.Text = ("Breite:")
                    lblHöhe.Text = ("Höhe:")
                    If AktAusgeblendet = "0" Then
                        NuUpdBreite.Enabled = True
                        NuUpdHöhe.Enabled = True
                        NuUpDLinks.Enabled = True
                        NuUpDOben.Enabled = True
                        ' Keep-proportions starts checked for images, the only kind for which this
                        ' method enables ChkProp.
                        ChkProp.Checked = True
                        ChkProp.Enabled = True
                        CmdForecolor.Enabled = False
                        CmdFont.Enabled = False
                        Cmdlinks.Enabled = False
                        Cmdzentr.Enabled = False
                        Cmdrechts.Enabled = False
                        CMDAdrEinf.Enabled = False
                        CMDNeuBild.Enabled = True
                        'zum einen die bildbox Eigenschaften anzeigen, das Bild ...

                        If AktContrName = "Absenderlogo" Then CMDNeuBild.Enabled = False

                        '... und das Bild in die normale Bildbox kopieren (um groß anzeigen zu können)
                        PBImage.Image = bildmerk
                        ' The element's image is shown enlarged in PBImage with Zoom sizing, so
                        ' its aspect ratio is kept.
                        PBImage.SizeMode = PictureBoxSizeMode.Zoom
                        PBImage.Visible = True
                    Else
                        CMDNeuBild.Enabled = False
                    End If
                Else
                    CMDNeuBild.Enabled = False
                End If

                'GBoxWerkzeug einblenden und direkt über angeklicktes Werkzeugobjekt setzen
                If PanelEtikett.Top + pbBack.Top + AktControl.Top + GbWerkzeug.Height < Me.Height - 230 Then
                    'einblenden und direkt über angeklicktes Werkzeugobjekt setzen
                    GbWerkzeug.Top = PanelEtikett.Top + pbBack.Top + AktControl.Top
                Else
                    'Werte zu hoch. Deshalb ganz unten einsetzen
                    GbWerkzeug.Top = PanelEtikett.Top + pbBack.Top + AktControl.Top + AktControl.Height - GbWerkzeug.Height
                End If
                ' Horizontally the box is placed 5 px right of the element if it fits within the
                ' form width, otherwise 5 px to its left. Vertically it is aligned with the
                ' element's top while its bottom stays above Me.Height - 230, otherwise its bottom
                ' is aligned with the element's bottom.
                If PanelEtikett.Left + pbBack.Left + AktControl.Left + AktControl.Width + GbWerkzeug.Width < Me.Width Then
                    GbWerkzeug.Left = PanelEtikett.Left + pbBack.Left + AktControl.Left + AktControl.Width + 5
                Else
                    GbWerkzeug.Left = PanelEtikett.Left + pbBack.Left + AktControl.Left - 5 - GbWerkzeug.Width
                End If
                ' Verhältnis is width over height here and is left unchanged when either is 0,
                ' which avoids dividing by zero; TBGrafik_Click stores height over width in the
                ' same field.
                If NuUpdBreite.Value > 0 And NuUpdHöhe.Value > 0 Then Verhältnis = NuUpdBreite.Value / NuUpdHöhe.Value
                GbWerkzeug.Visible = True
                GbWerkzeug.Enabled = True
                GbWerkzeug.BringToFront()
            End If
            ' Also reached for other buttons, such as the middle button, which only refresh the
            ' Akt* fields.
            einlesen = False
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag. Only when a left press has set fiXiert False does it clamp the control inside
    ''' pbBack, set fiXiert back and save.
    ''' </summary>
    Private Sub CArray_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If e.Button = MouseButtons.Right Then Exit Sub
        'nach Ziehen der Objekt Lage im Speicher aktualisieren
        If fiXiert = False Then
            ' The PX fields receive millimetre values rounded by CInt (same factor and Zoom as in
            ' MouseDown), not pixel counts. Example: Left 378 at Zoom 1 gives ELinksPX = 100.
            EBreitePX = CInt(AktControl.Width * 0.264583333333334 / Zoom)
            EHöhePX = CInt(AktControl.Height * 0.264583333333334 / Zoom)
            ELinksPX = CInt(AktControl.Left * 0.264583333333334 / Zoom)
            EObenPX = CInt(AktControl.Top * 0.264583333333334 / Zoom)
            ' Each edge is clamped on its own: a control pushed left or up is set to 0, and one
            ' pushed past the right or bottom edge is moved so it ends at pbBack's edge.
            If AktControl.Left < 0 Then
                AktControl.Left = 0
                ELinksPX = 0
            End If
            If AktControl.Top < 0 Then
                AktControl.Top = 0
                EObenPX = 0
            End If
            If AktControl.Left + AktControl.Width > pbBack.Width Then
                AktControl.Left = pbBack.Width - AktControl.Width
                ' On the right and bottom edges the stored value comes from aktBreite or aktHöhe
                ' minus the rounded size, not from the new pixel position.
                ELinksPX = CInt(aktBreite - EBreitePX)
            End If
            If AktControl.Top + AktControl.Height > pbBack.Height Then
                AktControl.Top = pbBack.Height - AktControl.Height
                EObenPX = CInt(aktHöhe - EHöhePX)
            End If

            'nur wenn Objekt die Bildbox in alle Ecken nicht verläßt!
            fiXiert = True
            ' fiXiert is set before saving so that further mouse moves no longer shift the
            ' control.
            FeldeigenschaftenSpeichern()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves the pressed control by the pointer's offset from the grab point. Example: grabbed at X
    ''' 10 with the pointer now at X 25, Left -= (10 - 25) moves it 15 px right. Because the control
    ''' moves with the pointer, each offset is measured from the same grab point.
    ''' </summary>
    Private Sub CArray_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        'Objekt verschieben
        If fiXiert = True Then Exit Sub
        If e.Button = MouseButtons.Right Then Exit Sub
        ' Events from any control other than AktControl are ignored, so only the element pressed
        ' last can be dragged.
        If sender Is AktControl Then
            ELinksPX = AktControl.Left
            EObenPX = AktControl.Top
            AktControl.Left -= (dragPosH - e.Location.X)
            AktControl.Top -= (dragPosV - e.Location.Y)
            ' ELinksPX and EObenPX hold the pre-move pixel position only for this comparison;
            ' CArray_MouseUp overwrites them.
            If ELinksPX <> AktControl.Left Or EObenPX <> AktControl.Top Then
                Me.Cursor = Cursors.Hand
                pbBack.Cursor = Cursors.Hand
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every text change is saved while AktAusgeblendet is "0". The flag belongs to the element
    ''' pressed last, not necessarily to the sender.
    ''' </summary>
    Private Sub CArray_TextChanged(sender As Object, e As EventArgs)
        If AktAusgeblendet = "0" Then FeldeigenschaftenSpeichern()
    End Sub

    ''' <summary>
    ''' Adds a default text element: first a row in the layout table, then a matching TextBox on
    ''' pbBack.
    ''' </summary>
    Private Sub TbText_Click(sender As Object, e As EventArgs) Handles tbText.Click
        ' ForColor and BacColor are kept in HTML colour form, the same form written to the row and
        ' to the Tag.
        ForColor = ColorTranslator.ToHtml(Color.Black)
        BacColor = ColorTranslator.ToHtml(Color.White)
        AktAusgeblendet = "0"

        'neuen Textblock anzeigen
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Try
            ' The row stores 50 and 8 as width and height, matching the control's sizing below,
            ' and pbBack's own Top and Left as position.
            cmd.CommandText = "insert into " & aktAufkl & "(name, art, oben, links, breite, höhe, font, format, forecolor, backcolor, fontsize, align, ausblend) values 
                      ('Text', 'text', '" & pbBack.Top & "', '" & pbBack.Left & "', '50', '8', 'Arial', '1', '" & ForColor & "', '" & BacColor & "', '10', '0', '0')"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure no control is created, and the connection is closed before returning.
            MessageBox.Show(ex.Message & Environment.NewLine & "Textbox speichern fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try

        ' The new row is taken to be the one with the largest index, which assumes the index grows
        ' with every insert.
        prüfIndex = 0
        ' Every row is scanned; each index value must parse as an integer, or CInt throws.
        cmd.CommandText = "Select * from " & aktAufkl
        reader = cmd.ExecuteReader()
        Do While reader.Read
            If CInt(reader("index").ToString) > prüfIndex Then prüfIndex = CInt(reader("index").ToString)
        Loop
        reader.Close()
        con.Close()
        TBox = New TextBox
        With TBox
            .Parent = pbBack               'wg. BringToFont später, darf Box nicht über Bildbox lieben!
            .Parent.Controls.Add(TBox)
            .Name = "Text"
            ' Sizes convert back from millimetres: 50 / 0.264583 × Zoom ≈ 189 px wide, and 8 gives
            ' ≈ 30 px high at Zoom 1.
            .Width = 50 / 0.264583333333334 * Zoom
            .Height = 8 / 0.264583333333334 * Zoom
            .Text = "Text"
            .TextAlign = (HorizontalAlignment.Left)
            ' pbBack's own Left and Top are used as the offset inside pbBack, the same values
            ' written to the row.
            .Location = New Point(pbBack.Left, pbBack.Top)
            ' The font size scales with Zoom, and CInt rounds half to even: at Zoom 1.5, 16.5
            ' becomes 16.
            .Font = New Font("Arial", CInt(11 * Zoom), FontStyle.Regular)
            .ForeColor = Color.Black
            .BackColor = Color.White
            .Multiline = True
            .WordWrap = True
            .Visible = True
            .BringToFront()
            .BorderStyle = BorderStyle.FixedSingle
            .AutoSize = False
            .ShortcutsEnabled = False
            .Tag = prüfIndex & "*Text*text*0*" & ColorTranslator.ToHtml(Color.Black) & "*" & ColorTranslator.ToHtml(Color.White) & "*"
            ' These four handlers make the box selectable, draggable, and saved on each text
            ' change.
            AddHandler TBox.MouseDown, AddressOf CArray_MouseDown
            AddHandler TBox.TextChanged, AddressOf CArray_TextChanged
            AddHandler TBox.MouseMove, AddressOf CArray_MouseMove
            AddHandler TBox.MouseUp, AddressOf CArray_MouseUp
        End With

    End Sub

    ''' <summary>
    ''' Lets the user pick an image and copies it into the pics folder under Anwendungspfad. It then
    ''' stores a row for it and places a PictureBox 50 units wide whose height follows the image's
    ''' aspect ratio.
    ''' </summary>
    Private Sub TBGrafik_Click(sender As Object, e As EventArgs) Handles tbGrafik.Click
        'jetzt ein Bild in Image Box einfügen
        OpenFileDialog1.Title = ("Bilddatei auswählen")
        OpenFileDialog1.InitialDirectory = Anwendungspfad & "pics\"
        OpenFileDialog1.Filter = "Grafikdateien|*.jpg;*.gif;*.png;*.bmp;*.tif"

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Bildpfad = OpenFileDialog1.FileName
            AktGrafik = OpenFileDialog1.SafeFileName
            ' An existing file of the same name in pics is kept rather than overwritten, so a
            ' different picture with that name shows the stored one.
            If Not Directory.Exists(Anwendungspfad & "pics") Then MkDir(Anwendungspfad & "pics")
            If Not File.Exists(Anwendungspfad & "pics\" & AktGrafik) Then File.Copy(Bildpfad, Anwendungspfad & "pics\" & AktGrafik)
            'Falls Pfad anders ist, Dtei in Standardpfad pics kopieren

            Dim bildfile As PictureBox = New PictureBox With {
                    .SizeMode = PictureBoxSizeMode.Normal,
                    .Image = Image.FromFile((Anwendungspfad & "pics\" & AktGrafik).Replace("\", "/"))
                }
            ' Here Verhältnis is height over width, and the image is loaded only to read it and is
            ' then disposed. Example: 800 × 600 gives 0.75, so the height is Round(50 * 0.75, 1) =
            ' 37.5.
            Verhältnis = bildfile.Image.Height / bildfile.Image.Width
            bildfile.Image.Dispose()
            Dim BildBreite As Integer = 50
            Dim BildHöhe As Double = Round(50 * Verhältnis, 1)
            ' Format with "0.0" gives one decimal in the current culture, e.g. "50.0" or "50,0"
            ' with a decimal comma; these strings go into the row as text.
            Dim BreiteText As String = Format(BildBreite, "0.0")
            Dim HöheText As String = Format(BildHöhe, "0.0")

            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
            cmd.Connection = con
            con.Open()
            Try
                cmd.Parameters.Clear()
                ' The display name and the file name are bound to the two '?' placeholders in
                ' order, while geometry and flags are written as literals, with font and fontsize
                ' set to '0'.
                cmd.CommandText = "insert into " & aktAufkl & "(name, art, oben, links, breite, höhe,  grafik, align, ausblend, font, fontsize) values (?, 'bild', '" & pbBack.Top & "', '" & pbBack.Left & "', '" & BreiteText & " ', '" & HöheText & "', ?, '0', '0','0','0')"
                cmd.Parameters.AddWithValue("?", "Bild (" & AktGrafik & ")")
                cmd.Parameters.AddWithValue("?", AktGrafik)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Grafik speichern fehlgeschlagen!")
                ' Parameters are cleared on both paths so the next query on the shared command
                ' starts with none.
                cmd.Parameters.Clear()
                con.Close()
                Exit Sub
            End Try
            cmd.Parameters.Clear()

            cmd.CommandText = "select * from " & aktAufkl
            prüfIndex = 0
            reader = cmd.ExecuteReader()
            Do While reader.Read
                If CInt(reader("index").ToString) > prüfIndex Then prüfIndex = CInt(reader("index").ToString)
            Loop
            reader.Close()
            con.Close()
            PBox = New PictureBox
            With PBox
                .Parent = pbBack               'wg. BringToFont später, darf Box nicht über Bildbox lieben!
                .Parent.Controls.Add(PBox)
                .Name = "Bild"
                ' The size in pixels comes from millimetres as in TbText_Click: 50 gives ≈ 189 px
                ' at Zoom 1.
                .Width = BildBreite / 0.264583333333334 * Zoom
                .Height = BildHöhe / 0.264583333333334 * Zoom
                .Location = New Point(pbBack.Left, pbBack.Top)
                .Visible = True
                .SizeMode = PictureBoxSizeMode.StretchImage
                ' The image is loaded again and passed to AutoSizeImage with the box's pixel size;
                ' StretchImage then fills the box with the result.
                .Image = AutoSizeImage(Image.FromFile((Anwendungspfad & "pics\" & AktGrafik).Replace("\", "/")), PBox.Width, PBox.Height, False)
                .BringToFront()
                .BorderStyle = BorderStyle.FixedSingle
                .AutoSize = False
                ' Both colour fields are left empty, and the seventh field holds the file name,
                ' which CArray_MouseDown reads into AktGrafik.
                .Tag = prüfIndex & "*Bild*bild*0***" & AktGrafik
                AddHandler PBox.MouseDown, AddressOf CArray_MouseDown
                AddHandler PBox.MouseMove, AddressOf CArray_MouseMove
                AddHandler PBox.MouseUp, AddressOf CArray_MouseUp
            End With

        End If

    End Sub


End Class
