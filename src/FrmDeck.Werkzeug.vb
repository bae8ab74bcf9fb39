' Handles the tool panel of the label designer: zooming the label, moving, sizing, aligning,
' colouring, hiding and showing the selected field, swapping its picture, dragging the background
' and deleting fields. The handlers share the form's state for the current field (AktContrName,
' AktArt, AktIndex, AktControl, AktGrafik) and the einlesen flag, which makes every edit handler
' return at once while it is set. Each edit turns off preview and print and then calls
' FeldeigenschaftenSpeichern last, so what gets saved is the field after the change. Database work
' reuses the shared con and cmd objects: each time they are pointed at aktDB, opened for one
' statement and closed again.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Windows

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Zoom is the track bar value divided by five. A value of 5 gives 1, shown as "100 %", and a
    ''' value of 10 gives 2, shown as "200 %". The percent text is built from the same number.
    ''' </summary>
    Private Sub TBarZoom_Scroll(sender As Object, e As EventArgs) Handles TBarZoom.Scroll
        Zoom = TBarZoom.Value / 5
        tbZoom.Text = "Zoom" & Environment.NewLine & Zoom * 100 & " %"

        ' ZoomGeändert is set before Formularauswählen rebuilds the form, so it is already true
        ' during that rebuild.
        ZoomGeändert = True
        ' Column 1 of the grid holds the label name. Only the first matching row gets the new
        ' zoom in column 17, before the form is built again, so that its text takes the new zoom.
        For zeile = 0 To DgvFormulare.Rows.Count - 1
            If DgvFormulare(1, zeile).Value.ToString = aktAufkl Then
                DgvFormulare(17, zeile).Value = Zoom
                Exit For
            End If
        Next
        Formularauswählen()

        'Neuen Zoomfaktor in sysetik hinzufügen
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB 'Datenbank festlegen
        cmd.Connection = con
        con.Open()

        Try
            cmd.CommandText = "update sysetik set zoom=? where etik=?"
            cmd.Parameters.Clear()
            ' OLE DB placeholders are positional, so these AddWithValue calls must stay in the
            ' order zoom, then etik, whatever names they carry. The zoom is stored as its text
            ' form.
            cmd.Parameters.AddWithValue("@zoom", CStr(Zoom))
            cmd.Parameters.AddWithValue("@etik", aktAufkl)
            cmd.ExecuteNonQuery()
            ' Parameters are cleared and the connection is closed on both the success path and the
            ' error path. This leaves the shared command empty for the next query.
            cmd.Parameters.Clear()
            con.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Fehler beim Speichern des Formulars!")
            cmd.Parameters.Clear()
            con.Close()
        End Try

    End Sub

    Private Sub CBEtiketten_MouseMove(sender As Object, e As MouseEventArgs) Handles CBEtiketten.MouseMove
        ' The tooltip is refreshed on every mouse move, so it always shows the full text of the
        ' current entry.
        CBEtiketten.ToolTipText = CBEtiketten.Text
    End Sub

    Private Sub CMDansehen_Click(sender As Object, e As EventArgs) Handles CMDansehen.Click
        ' FürDruckPrüfen sets Fehler, and on an error nothing more happens. A serial job (Excel or
        ' Access source) gets the series preview. Otherwise the floating info box, zoom bar and
        ' tool panel are hidden before the single preview opens.
        FürDruckPrüfen()
        If Fehler Then
            Exit Sub
        Else
            If ExcSerie Or AccSerie Then
                FrmDruck.Serienvorschau()
            Else
                RTBinfo.Visible = False
                TBarZoom.Visible = False
                GbWerkzeug.Visible = False
                FrmDruck.Ansehen()
            End If
        End If
    End Sub

    Private Sub NuUpdBreite_ValueChanged(sender As Object, e As EventArgs) Handles NuUpdBreite.ValueChanged
        ' While einlesen is set the handler does nothing, so values put into the control by code
        ' neither resize the field nor save. Otherwise the width is changed, preview and print are
        ' disabled, and the field properties are saved with the new size.
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.BreiteÄndern()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub NuUpdHöhe_ValueChanged(sender As Object, e As EventArgs) Handles NuUpdHöhe.ValueChanged
        If einlesen Then
            Exit Sub
        Else
            ' Works the same way as the width handler, but for the height.
            Feldeinstellen.HöheÄndern()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub NuUpDLinks_ValueChanged(sender As Object, e As EventArgs) Handles NuUpDLinks.ValueChanged
        If einlesen Then
            Exit Sub
        Else
            ' 0.2645833 is the number of millimetres in one pixel at 96 dpi. For example, 10 mm /
            ' 0.2645833 ≈ 37.8 px; at zoom 1.5 that is 56.7, which CInt rounds to 57 as the new
            ' Left.
            pbBack.Controls(AktContrName).Left = CInt((CDbl(NuUpDLinks.Value) / 0.264583333333334) * Zoom) 'Konvertierung mm in Pixel
            ' ELinksPX receives the millimetre value from the control, not the pixel position
            ' computed above.
            ELinksPX = CDbl(NuUpDLinks.Value)
            ' The tool panel is brought back to the front of the z-order after the field has
            ' moved.
            GbWerkzeug.BringToFront()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub NuUpDOben_ValueChanged(sender As Object, e As EventArgs) Handles NuUpDOben.ValueChanged
        If einlesen Then
            Exit Sub
        Else
            ' Uses the same conversion for the top edge. For example, 5 mm gives about 18.9 px,
            ' and at zoom 1 CInt rounds this to 19.
            pbBack.Controls(AktContrName).Top = CInt((CDbl(NuUpDOben.Value) / 0.264583333333334) * Zoom) 'Konvertierung mm in Pixel
            EObenPX = CDbl(NuUpDOben.Value)
            GbWerkzeug.BringToFront()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub Cmdlösch_Click(sender As Object, e As EventArgs) Handles Cmdlösch.Click
        Feldlöschen()
    End Sub

    Private Sub Cmdlinks_Click(sender As Object, e As EventArgs) Handles Cmdlinks.Click
        If einlesen Then
            Exit Sub
        Else
            ' All alignment, font and colour buttons follow one pattern. They ignore clicks while
            ' einlesen is set, apply one Feldeinstellen action to the selected field, disable
            ' preview and print, show the hand cursor on the form and on pbBack, and save the
            ' field properties.
            Feldeinstellen.LinksBündig()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDzentr_Click(sender As Object, e As EventArgs) Handles Cmdzentr.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.Zentriert()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDrechts_Click(sender As Object, e As EventArgs) Handles Cmdrechts.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.Rechtsbündig()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDzentrW_Click(sender As Object, e As EventArgs) Handles CmdzentrW.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.WaagrZentrieren()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CmdzentrS_Click(sender As Object, e As EventArgs) Handles CmdzentrS.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.SenkrZentrieren()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CmdanglW_Click(sender As Object, e As EventArgs) Handles CmdanglW.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.WaagrAngleichen()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CmdanglS_Click(sender As Object, e As EventArgs) Handles CmdanglS.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.SenkrAngleichen()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CmdFont_Click(sender As Object, e As EventArgs) Handles CmdFont.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.Fontwählen()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CmdForecolor_Click(sender As Object, e As EventArgs) Handles CmdForecolor.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.Forecolor()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDBackcolor_Click(sender As Object, e As EventArgs) Handles CMDBackcolor.Click
        If einlesen Then
            Exit Sub
        Else
            Feldeinstellen.Backcolor()
            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDAusblend_Click(sender As Object, e As EventArgs) Handles CMDAusblend.Click
        If einlesen Then
            Exit Sub
        Else
            ' AktAusgeblendet becomes "1" and the panel title shows the hidden state. Every size,
            ' position, alignment, font and delete control is disabled, so a hidden field cannot
            ' be edited, and the show button is enabled in their place.
            AktAusgeblendet = "1"
            GbWerkzeug.Text = AktContrName & ": (ausgeblendet)"
            CMDAusblend.Enabled = False
            CMDeinblend.Enabled = True
            NuUpdBreite.Enabled = False
            NuUpdHöhe.Enabled = False
            NuUpDLinks.Enabled = False
            NuUpDOben.Enabled = False
            lblBreite.Enabled = False
            lblHöhe.Enabled = False
            lblLinks.Enabled = False
            lblOben.Enabled = False
            ChkProp.Enabled = False
            Cmdlösch.Enabled = False
            CmdzentrW.Enabled = False
            CmdzentrS.Enabled = False
            CmdanglW.Enabled = False
            CmdanglS.Enabled = False
            Cmdlinks.Enabled = False
            Cmdrechts.Enabled = False
            Cmdzentr.Enabled = False
            CMDAdrEinf.Enabled = False
            CmdFont.Enabled = False
            CmdForecolor.Enabled = False

            'markiertes Feld wird ausgeblendet
            '**********************************************
            If AktArt = "text" Then
                TBox = CType(AktControl, TextBox)
                ' The colours are kept as HTML strings in MerkForeColor and MerkBackColor before
                ' the grey look replaces them. Showing the field later reads them back from there.
                MerkForeColor = ColorTranslator.ToHtml(TBox.ForeColor)
                MerkBackColor = ColorTranslator.ToHtml(TBox.BackColor)
                TBox.ForeColor = Color.Gray
                TBox.BackColor = Color.LightGray
                TBox.BorderStyle = BorderStyle.None
                ' The tag is a star-separated record: index, name, kind, hidden flag ("1" here,
                ' "0" once shown again), foreground colour and background colour, followed by a
                ' trailing star. row receives the same text.
                TBox.Tag = AktIndex & "*" & AktContrName & "*" & "text" & "*1*" & MerkForeColor & "*" & MerkBackColor & "*"
                row = TBox.Tag.ToString
                ToolTip1.SetToolTip(TBox, "ausgeblendet")
            End If

            If AktArt = "bild" Then
                PBox = AktControl
                ' Only a box that holds an image gets a grey copy. An empty box only gets the new
                ' tag, border and tooltip.
                If PBox.Image IsNot Nothing Then
                    PBox.Image = GrayScale(PBox.Image)
                End If
                ' For pictures both colour fields stay empty, and the file name from AktGrafik is
                ' the last field of the record. Showing the picture again reloads that file by
                ' this name.
                PBox.Tag = AktIndex & "*" & AktContrName & "*" & "bild" & "*1***" & AktGrafik
                PBox.BorderStyle = BorderStyle.None
                ToolTip1.SetToolTip(PBox, "ausgeblendet")
            End If

            If AktArt = "linie" Then
                Linie = AktControl
                Linie.BackColor = Color.Gray
                Linie.BorderStyle = BorderStyle.FixedSingle
                If Linie.Width > Linie.Height Then
                    Linie.Tag = AktIndex & "*" & "Linie--" & "*" & "linie" & "*1**" & MerkBackColor & "*"
                Else
                    Linie.Tag = AktIndex & "*" & "Linie|" & "*" & "linie" & "*1**" & MerkBackColor & "*"
                End If
                ToolTip1.SetToolTip(Linie, "ausgeblendet")
            End If
            '***********************************************

            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDeinblend_Click(sender As Object, e As EventArgs) Handles CMDeinblend.Click
        If einlesen Then
            Exit Sub
        Else
            ' Reverses the hide handler: the edit controls are enabled again, the flag goes back
            ' to "0" and the title loses its hidden marker. Then each kind of field gets its own
            ' look back.
            NuUpdBreite.Enabled = True
            NuUpdHöhe.Enabled = True
            NuUpDLinks.Enabled = True
            NuUpDOben.Enabled = True
            lblBreite.Enabled = True
            lblHöhe.Enabled = True
            lblLinks.Enabled = True
            lblOben.Enabled = True
            ChkProp.Enabled = True
            CMDeinblend.Enabled = False
            CMDAusblend.Enabled = True
            Cmdlösch.Enabled = True
            CmdzentrW.Enabled = True
            CmdzentrS.Enabled = True
            CmdanglW.Enabled = True
            CmdanglS.Enabled = True
            Cmdlinks.Enabled = True
            Cmdrechts.Enabled = True
            Cmdzentr.Enabled = True
            CMDAdrEinf.Enabled = True
            CmdFont.Enabled = True
            CmdForecolor.Enabled = True

            AktAusgeblendet = "0"
            GbWerkzeug.Text = AktContrName

            'markiertes Feld wird eingeblendet
            '************************************************
            If AktArt = "text" Then
                TBox = pbBack.Controls(AktContrName)
                ' Removes the text "(ausgeblendet)" from the field if it is there.
                TBox.Text = TBox.Text.Replace("(ausgeblendet)", "")
                TBox.BorderStyle = BorderStyle.FixedSingle
                TBox.Tag = AktIndex & "*" & AktContrName & "*" & "text" & "*0*" & MerkForeColor & "*" & MerkBackColor & "*"
                ' The remembered colours are applied first, but the background is then replaced.
                ' Names beginning with Abs or Empf get Ivory and all others get White, so the
                ' final back colour depends only on the name.
                TBox.ForeColor = ColorTranslator.FromHtml(MerkForeColor)
                TBox.BackColor = ColorTranslator.FromHtml(MerkBackColor)
                If AktContrName.Substring(0, 3) = "Abs" Or AktContrName.Substring(0, 4) = "Empf" Then
                    TBox.BackColor = Color.Ivory
                Else
                    TBox.BackColor = Color.White
                End If
                ToolTip1.SetToolTip(TBox, TBox.Name)
                Cmdlinks.Enabled = True
                Cmdrechts.Enabled = True
                Cmdzentr.Enabled = True
                CMDAdrEinf.Enabled = True
                CmdFont.Enabled = True
                CmdForecolor.Enabled = True
                CmdForecolor.ForeColor = TBox.ForeColor
            End If

            If AktArt = "bild" Then
                ' The original file is read again from the pics folder, with backslashes turned
                ' into forward slashes. Image.FromFile keeps that file open for as long as this
                ' image is in use.
                Dim Originalbild As Image = System.Drawing.Image.FromFile((Anwendungspfad & "pics\" & AktGrafik).Replace("\", "/"))
                PBox = pbBack.Controls(AktContrName)
                ' The greyscale copy that hiding made is let go.
                If PBox.Image IsNot Nothing Then PBox.Image.Dispose()
                PBox.Image = Originalbild
                PBox.Refresh()
                ' The hidden flag in the tag goes back to "0". The file name stays the last field,
                ' so the record has the same shape as when the field was hidden.
                PBox.Tag = AktIndex & "*" & AktContrName & "*" & "bild" & "*0***" & AktGrafik
                PBox.BorderStyle = BorderStyle.FixedSingle
                ToolTip1.SetToolTip(PBox, PBox.Name)
                CMDNeuBild.Enabled = True
            End If

            If AktArt = "linie" Then
                Linie = pbBack.Controls(AktContrName)
                ' The line takes back its remembered colour, and the colour button's text shows
                ' that same colour.
                Linie.BackColor = ColorTranslator.FromHtml(MerkBackColor)
                Linie.BorderStyle = BorderStyle.FixedSingle
                If Linie.Width > Linie.Height Then
                    Linie.Tag = AktIndex & "*" & "Linie--" & "*" & "linie" & "*0**" & MerkBackColor & "*"
                Else
                    Linie.Tag = AktIndex & "*" & "Linie|" & "*" & "linie" & "*0**" & MerkBackColor & "*"
                End If
                ToolTip1.SetToolTip(Linie, Linie.Name)
                CmdForecolor.ForeColor = Linie.BackColor
            End If
            '**************************************************

            CMDansehen.Enabled = False
            CMDDruck.Enabled = False
            Cursor = Cursors.Hand
            pbBack.Cursor = Cursors.Hand
            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub CMDNeuBild_Click(sender As Object, e As EventArgs) Handles CMDNeuBild.Click
        OpenFileDialog1.InitialDirectory = Anwendungspfad & "pics\"
        OpenFileDialog1.Title = "neues Bild auswählen"
        OpenFileDialog1.Filter = "Grafik-Dateien|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.tif;*.tiff;*.ico"
        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Quelle = OpenFileDialog1.FileName
            AktGrafik = OpenFileDialog1.SafeFileName
            ' A file is copied into the pics folder only when no file of that name is there yet.
            ' If one already exists, that existing file is what gets loaded below, not the chosen
            ' source.
            If Not System.IO.File.Exists(Anwendungspfad & "pics\" & AktGrafik) Then  'Datei ist nicht vorhanden - kopieren
                System.IO.File.Copy(Quelle, Anwendungspfad & "pics\" & AktGrafik)  'Datei auf Laufwerk kopieren
            End If

            PBox = pbBack.Controls(AktContrName)
            With PBox
                ' The file is read for the fitted copy only and let go at once.
                Using Quellbild As Image = Image.FromFile((Anwendungspfad & "pics\" & AktGrafik).Replace("\", "/"))
                    ' The fitted copy is sized from the box's current width and height, so the box
                    ' keeps its size and the picture is scaled into it.
                    .Image = AutoSizeImage(Quellbild, PBox.Width, PBox.Height, False)
                End Using
                .SizeMode = PictureBoxSizeMode.Zoom
                .BringToFront()
                .BorderStyle = BorderStyle.FixedSingle
                .AutoSize = False
                ' The name field of the tag is written as "Bild" here rather than AktContrName.
                ' The flag is 0, so a newly chosen picture is always in the shown state.
                .Tag = AktIndex & "*" & "Bild" & "*" & "bild" & "*0***" & AktGrafik
            End With
            ' PBImage gets its own full-size load of the file, separate from the fitted copy in
            ' the field.
            PBImage.Image = Image.FromFile((Anwendungspfad & "pics\" & AktGrafik).Replace("\", "/"))

            FeldeigenschaftenSpeichern()
        End If
    End Sub

    Private Sub Timer1sec_Tick(sender As Object, e As EventArgs) Handles Timer1Sec.Tick
        ' The timer fires only once: it stops itself on the first tick. It then sets the save
        ' buttons here and on FrmDruck back to green with the PbSave image.
        Timer1Sec.Stop()
        ToolStripButtonAdrSpeich.BackColor = Color.PaleGreen
        ToolStripButtonAdrSpeich.Image = PbSave.Image
        CMDFormularspeichern.Image = PbSave.Image
        CMDFormularspeichern.BackColor = Color.PaleGreen
        FrmDruck.cmdDruinfSpeich.BackColor = Color.PaleGreen
        FrmDruck.cmdDruinfSpeich.Image = PbSave.Image
    End Sub

    Private Sub PbBack_Click(sender As Object, e As EventArgs) Handles pbBack.Click
        ' A click on the empty background ends any drag and hides the tool panel, zoom bar and
        ' info box. It also restores the default cursor. The panel click below does the same.
        fiXiert = True
        DragMe = False
        If GbWerkzeug.Visible = True Then GbWerkzeug.Visible = False
        TBarZoom.Visible = False
        RTBinfo.Visible = False
        Cursor = Cursors.Default
    End Sub

    Private Sub PanelEtikett_Click(sender As Object, e As EventArgs) Handles PanelEtikett.Click
        fiXiert = True
        DragMe = False
        If GbWerkzeug.Visible = True Then GbWerkzeug.Visible = False
        TBarZoom.Visible = False
        RTBinfo.Visible = False
        Cursor = Cursors.Default
    End Sub

    Private Sub Pbback_MouseDown(sender As Object, e As MouseEventArgs) Handles pbBack.MouseDown
        fiXiert = True
        ' The timer starts on any button, but only a left press arms dragging at once. The grab
        ' point is stored in pbBack's own coordinates for the move handler.
        TimerGBBack.Enabled = True
        If e.Button = MouseButtons.Left Then
            DragMe = True
            dragPosH = e.Location.X
            dragPosV = e.Location.Y
        End If
    End Sub

    Private Sub TimerGBBack_Tick(sender As Object, e As EventArgs) Handles TimerGBBack.Tick
        ' Sets DragMe and turns itself off, so it acts at most once per press. The mouse-up
        ' handler stops it if the button is released first.
        DragMe = True
        TimerGBBack.Enabled = False
        TimerGBBack.Stop()
    End Sub

    Private Sub PbBack_MouseMove(sender As Object, e As MouseEventArgs) Handles pbBack.MouseMove
        Dim ctl As Control = sender
        If DragMe Then
            With ctl
                ' Bewegung auf die Position relativ zur Maus-Position beziehen
                ctl.Left -= (dragPosH - e.Location.X)
                ctl.Top -= (dragPosV - e.Location.Y)
            End With
        End If
    End Sub

    Private Sub Pbback_MouseUp(sender As Object, e As MouseEventArgs) Handles pbBack.MouseUp
        ' A timer not yet ticked would start dragging after the button is up.
        TimerGBBack.Stop()
        DragMe = False
        fiXiert = True
    End Sub


    ''' <summary>
    ''' Deletes the selected field from the label table named by aktAufkl and from the form. The
    ''' name prefix picks the case: Empf removes the whole receiver block, Abs without "logo"
    ''' removes the sender block, an Abs logo removes only the logo row, and any other field is
    ''' removed by its index. Every case except the logo asks for confirmation first.
    ''' </summary>
    Sub Feldlöschen()
        If AktContrName.Substring(0, 4) = "Empf" Then
            If MessageBox.Show("Wollen Sie den Empfängerblock wirklich löschen?", "löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB 'Datenbank festlegen
            cmd.Connection = con
            con.Open()
            Try
                ' The four named rows make up the receiver block and are removed together in one
                ' statement.
                cmd.CommandText = "delete from " & aktAufkl & " where name = 'EmpfName' or name = 'EmpfZusatz' or name = 'EmpfStr' or name = 'EmpfOrt'"
                cmd.ExecuteNonQuery()
                EmpfVorh = False
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Element '" & AktContrName & "' löschen fehlgeschlagen!")
            End Try
            con.Close()

            ' The loop walks backwards because RemoveAt shifts the later controls down. Every
            ' TextBox whose name starts with Empf is removed, whether or not the database delete
            ' worked.
            For ctl As Integer = pbBack.Controls.Count - 1 To 0 Step -1
                If TypeOf (pbBack.Controls(ctl)) Is TextBox Then
                    If pbBack.Controls(ctl).Name.Substring(0, 4) = "Empf" Then pbBack.Controls.RemoveAt(ctl)
                End If
            Next

            GbWerkzeug.Visible = False
            ' Once the block is gone, Empfblock is enabled and QuelleAuswählenToolStripMenuItem is
            ' disabled.
            Empfblock.Enabled = True
            QuelleAuswählenToolStripMenuItem.Enabled = False
            Exit Sub
        End If

        If AktContrName.Substring(0, 3) = "Abs" Then
            If Not AktContrName.Contains("logo") Then
                If MessageBox.Show("Wollen Sie den Absenderblock wirklich löschen?", "löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB 'Datenbank festlegen
                cmd.Connection = con
                con.Open()
                Try
                    ' Removes the four sender rows by name in one statement, the same way the
                    ' receiver block is removed.
                    cmd.CommandText = "delete from " & aktAufkl & " where name = 'AbsName' or name = 'AbsZusatz' or name = 'AbsStraße' or name = 'AbsOrt'"
                    cmd.ExecuteNonQuery()
                    AbsVorh = False
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Element '" & AktContrName & "' löschen fehlgeschlagen!")
                End Try
                con.Close()

                ' Walks backwards for the same reason as the receiver loop. It removes every
                ' TextBox whose name starts with Abs, and the logo is not a TextBox, so it stays.
                For ctl As Integer = pbBack.Controls.Count - 1 To 0 Step -1
                    If TypeOf (pbBack.Controls(ctl)) Is TextBox Then
                        If pbBack.Controls(ctl).Name.Substring(0, 3) = "Abs" Then pbBack.Controls.RemoveAt(ctl)
                    End If
                Next

                GbWerkzeug.Visible = False
                ABlock.Enabled = True
                Exit Sub
            Else
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB 'Datenbank festlegen
                cmd.Connection = con
                con.Open()
                Try
                    ' The logo row is deleted without asking first.
                    cmd.CommandText = "delete from " & aktAufkl & " where name = 'Absenderlogo'"
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' If the delete fails, the connection is closed and the method returns, so the
                    ' logo stays on the form.
                    MessageBox.Show(ex.Message & Environment.NewLine & "'Absenderlogo' löschen fehlgeschlagen!")
                    con.Close()
                    Exit Sub
                End Try
                con.Close()

                ' A forward walk is enough here because the loop stops right after the single
                ' matching control is removed.
                For ctl = 0 To pbBack.Controls.Count - 1
                    If pbBack.Controls(ctl).Name = AktContrName Then
                        pbBack.Controls.RemoveAt(ctl)
                        Exit For
                    End If
                Next

            End If
            Exit Sub
        Else
            If Not AktContrName.Substring(0, 4) Is "Empf" And Not AktContrName.Substring(0, 3) Is "Abs" Then
                DialogResult = MessageBox.Show("Wollen Sie das Element '" & AktContrName & "' wirklich löschen?", "löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If DialogResult = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB 'Datenbank festlegen
                cmd.Connection = con
                con.Open()
                Try
                    ' Any other field is deleted by its index. The control leaves the form only if
                    ' that delete ran without error, so the form and the table stay in step.
                    cmd.CommandText = "delete from " & aktAufkl & " where index = " & CInt(AktIndex)
                    cmd.ExecuteNonQuery()
                    pbBack.Controls.Remove(pbBack.Controls(AktContrName))
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Element '" & AktContrName & "' löschen fehlgeschlagen!")
                End Try
                con.Close()
                GbWerkzeug.Visible = False
            End If
        End If

    End Sub

End Class
