' Prints the address list as a four-column table, one page per PrintPage call. It also handles the
' menu entries that open the print form, or that pick, preview, print and cancel a series source.
' It saves the selected label form: measures and print settings go to sysetik, the print info text
' to the printer's row in sysdruinf, and single field properties to the table named by aktAufkl.
' The saving methods share con, cmd and the akt fields, so EtikettMaße must run first because it
' sets aktAufkl. After each successful update the new values are copied into DgvFormulare.
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Drawing
Imports System.Windows.Forms.VisualStyles


Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call draws exactly one page. The loop body either sets HasMorePages and returns, or it
    ''' is on the last page, after which the loop ends. With no pages the body does not run and the
    ''' printed page stays empty. Static newPage and DGVZeileX carry the page number and the next
    ''' grid row from one call to the next.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using strf As New StringFormat
            Using pn As New Pen(Color.Gray, 0.2)
                Using fnthead As New Font("Arial", 12, FontStyle.Bold)
                    Using fntNDS As New Font("Arial", 9, FontStyle.Regular)
                        Using fontAdrsHead As New Font("Sans Serif", 10, FontStyle.Bold)
                            Using fontAdrZell As New Font("Sans Serif", 9, FontStyle.Regular)
                                Using fontSeite As New Font("Arial", 8, FontStyle.Regular)
                                    Dim yStart As Integer = 20
                                    ' libgdiplus sets text straight on a printer at wrong places (as
                                    ' for the labels in FrmDruck), so the page is drawn as a picture
                                    ' first, with 300 dots an inch (100 dpi scaled by 3, so that
                                    ' font sizes stay right), and the picture is printed.
                                    Dim Seite As New Bitmap(e.PageBounds.Width * 3, e.PageBounds.Height * 3)
                                    ' PageBounds are in hundredths of an inch, so a page of 850 ×
                                    ' 1100 gives a 2550 × 3300 bitmap. At 100 dpi and scale 3,
                                    ' each drawing unit below is one hundredth of an inch on
                                    ' paper, so each 175-wide column is 1.75 inches and the four
                                    ' together are 7 inches.
                                    Seite.SetResolution(100, 100)
                                    Dim g As Graphics = Graphics.FromImage(Seite)
                                    g.ScaleTransform(3, 3)
                                    ' Alpha 116 of 255 makes the light gray stripe partly
                                    ' transparent over the white page.
                                    Dim Streifen As New SolidBrush(Color.FromArgb(116, 229, 229, 229))
                                    rect = New Rectangle(0, yStart, 200, 20)
                                    strf.Alignment = StringAlignment.Near
                                    'Hier wird der kleine Text oben links gedruckt
                                    g.DrawString("zendedor-Etiketten", fntNDS, Brushes.Black, rect, strf)
                                    rect = New Rectangle(100, yStart, 400, 30)
                                    strf.Alignment = StringAlignment.Center
                                    ' Druckauswahl picks the heading, and the same value picks the
                                    ' rows below by grid column 8; any value other than "e" or "a"
                                    ' prints no heading.
                                    If Druckauswahl = "e" Then g.DrawString("Adressen (Empfänger)", fnthead, Brushes.Black, rect, strf)
                                    If Druckauswahl = "a" Then g.DrawString("Adressen (Absender)", fnthead, Brushes.Black, rect, strf)


                                    ' The table starts 20 units below ÜberschrHöhe.
                                    yStart = ÜberschrHöhe + 20
                                    ' Static keeps the next page index between PrintPage calls; it
                                    ' is set back to 0 after the last page, so a new print run
                                    ' starts at page 1.
                                    Static newPage As New Integer
                                    Dim xStart As Integer = 0
                                    strf.Alignment = StringAlignment.Near
                                    strf.LineAlignment = StringAlignment.Center
                                    ' The loop starts at newPage, so the second call resumes at
                                    ' the second page, and so on.
                                    For iPage As Integer = newPage To pages.Count - 1

                                        ' The header row repeats on every page and shows the
                                        ' headers of grid columns 1 to 4; column 0 is not printed.
                                        ' A header cell with no value leaves its gray box empty.
                                        For j As Integer = 0 To 3 'Hier wird die Kopfzeile gedruckt
                                            rect = New Rectangle(xStart, yStart, 175, 25)
                                            DGVHeaderZelle = DGVAdressen.Columns(j + 1).HeaderCell
                                            g.FillRectangle(Brushes.LightGray, rect)
                                            g.DrawRectangle(Pens.Black, rect)
                                            If Not DGVHeaderZelle.Value Is Nothing Then
                                                ' The text box is 3 units lower and 18 high inside
                                                ' the 25 high cell, and LineAlignment Center centres
                                                ' the text vertically there.
                                                rect = New Rectangle(xStart, yStart + 3, 175, 18)

                                                g.DrawString(DGVHeaderZelle.Value.ToString, fontAdrsHead, Brushes.Black, rect, strf)
                                            End If
                                            xStart += 175
                                        Next j
                                        yStart += 30
                                        ' Static, so that each page goes on after the last address
                                        ' of the page before.
                                        Static DGVZeileX As Integer 'Zeilenindex, damit nur Zeile der Sollgruppe gedruckt wird.
                                        ' The first page always starts the search at grid row 0.
                                        If iPage = 0 Then DGVZeileX = 0
                                        ' The bounds are inclusive, so a page with startRow 0 and
                                        ' rows 24 prints 25 lines, i from 0 to 24. Because i
                                        ' counts lines over all pages, the stripe order runs on
                                        ' across page breaks.
                                        For i As Integer = pages(iPage).startRow To pages(iPage).startRow + pages(iPage).rows
                                            xStart = 0
                                            ' Each line takes the next grid row at or after
                                            ' DGVZeileX whose column 8 equals Druckauswahl; rows
                                            ' of the other kind are passed over. If no such row is
                                            ' left, the line stays blank and unstriped, but the
                                            ' next line still moves down 30 units.
                                            For x As Integer = DGVZeileX To DGVAdressen.Rows.Count - 1
                                                If Druckauswahl = DGVAdressen.Item(8, x).Value.ToString() Then
                                                    For j As Integer = 0 To 3
                                                        DGVZelle = DGVAdressen.Rows(x).Cells(j + 1)
                                                        rect = New Rectangle(xStart, yStart, 175, 30)
                                                        ' Lines with even i get the stripe, so for i = 0, 1,
                                                        ' 2 the first and third are shaded.
                                                        If i Mod 2 = 0 Then g.FillRectangle(Streifen, rect)
                                                        g.DrawString(DGVZelle.Value.ToString(), fontAdrZell, Brushes.Black, rect, strf)
                                                        xStart += 175
                                                    Next j
                                                    ' The next line's search starts after the row just
                                                    ' printed, so no address appears twice.
                                                    DGVZeileX = x + 1
                                                    Exit For
                                                End If
                                            Next x
                                            yStart += 30
                                        Next i

                                        'Ende Adressenausdruck.
                                        'die nächsten Zeilen für Objekt. Koordinaten = Links, Abstand = oben
                                        ' maxHeight is the printable height less the heading and
                                        ' the 30 line reserve.
                                        yStart = maxHeight + 30 + 10
                                        ' The page number is centred in a box from 300 to 480
                                        ' units; the date box ends 5 units short of maxWidth.
                                        rect = New Rectangle(300, yStart, 180, 15)
                                        strf.Alignment = StringAlignment.Center
                                        g.DrawString("Seite " & iPage + 1 & " von " & pages.Count, fontSeite, Brushes.Black, rect, strf)
                                        rect = New Rectangle(maxWidth - 180, yStart, 175, 15)
                                        strf.Alignment = StringAlignment.Near
                                        g.DrawString("Ausdruck am " & DateTime.Now.ToString("dd.MM.yyyy"), fontSeite, Brushes.Black, rect, strf)
                                        ' The graphics and the brush are disposed before the
                                        ' bitmap is copied to the printer graphics, scaled back to
                                        ' the page bounds. This runs once per call, since each
                                        ' call draws one page.
                                        g.Dispose()
                                        Streifen.Dispose()
                                        e.Graphics.DrawImage(Seite, 0, 0, e.PageBounds.Width, e.PageBounds.Height)
                                        Seite.Dispose()

                                        ' Returning after setting HasMorePages makes the print
                                        ' document raise PrintPage again, and that call picks up
                                        ' at newPage.
                                        If iPage < pages.Count - 1 Then
                                            newPage = iPage + 1
                                            e.HasMorePages = True
                                            Exit Sub
                                        End If
                                        ' Reached only for the last page; resetting newPage lets
                                        ' the next print run begin at the first page.
                                        newPage = 0

                                    Next iPage
                                End Using
                            End Using
                        End Using
                    End Using
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Raster and mitFelder are set before FrmDruck is shown; the next handler differs only in
    ''' setting mitFelder to True.
    ''' </summary>
    Private Sub NurFormulareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NurFormulareToolStripMenuItem.Click
        Raster = True
        mitFelder = False
        FrmDruck.Show()
    End Sub

    Private Sub FormulareUndFelderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormulareUndFelderToolStripMenuItem.Click
        Raster = True
        mitFelder = True
        FrmDruck.Show()
    End Sub

    Private Sub ExceltabelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExceltabelleToolStripMenuItem.Click
        ' Excel and Access sources exclude each other. The kind, Quelle and the locked positions
        ' are set only when the dialog is confirmed.
        OpenFileDialog1.Title = "Quelle für Serie auswählen"
        ' Quelle holds the chosen path when FrmQuelle is shown under the wait cursor.
        OpenFileDialog1.Filter = "Excel-Dateien|*.xls;*.xlsx"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Setting one flag and clearing the other keeps only one source kind active; the next
            ' handler does the reverse.
            ExcSerie = True
            AccSerie = False
            ' GBButtons stays disabled until SerieAbbrechenToolStripMenuItem_Click enables it
            ' again.
            GBButtons.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Quelle = OpenFileDialog1.FileName
            FrmQuelle.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the handler above, with the filter for database files and AccSerie set instead
    ''' of ExcSerie; a cancelled dialog changes no flag.
    ''' </summary>
    Private Sub AccessDatenbankToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccessDatenbankToolStripMenuItem.Click
        OpenFileDialog1.Title = "Quelle für Serie auswählen"
        OpenFileDialog1.Filter = "Access-Dateien|*.mdb;*.accdb"
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            AccSerie = True
            ExcSerie = False
            GBButtons.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Quelle = OpenFileDialog1.FileName
            FrmQuelle.Show()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub SerieDruckvorschauToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SerieDruckvorschauToolStripMenuItem.Click
        FrmDruck.Serienvorschau()

    End Sub

    Private Sub SerieDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SerieDruckenToolStripMenuItem.Click
        ' Blocks the UI thread for half a second before FrmQuelle is hidden and FrmDruck is shown.
        System.Threading.Thread.Sleep(500)
        'Dateidialog schließen
        FrmQuelle.Visible = False
        ' UPDAnzahl on FrmDruck is disabled before the form is shown.
        FrmDruck.UPDAnzahl.Enabled = False
        FrmDruck.Show()
    End Sub

    Private Sub HScrollBarSerie_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBarSerie.Scroll
        ' The scroll bar value is 1-based and the address arrays are 0-based, so value 1 shows
        ' AdrNam(0). Only fields whose Tag holds "*0*" change, the flag FeldeigenschaftenSpeichern
        ' writes when AktAusgeblendet is "0".
        LBLMin.Text = HScrollBarSerie.Value
        'Formularname ohne Feldinhalt ändern
        If SerieNam.Tag.ToString.Contains("*0*") Then SerieNam.Text = AdrNam(HScrollBarSerie.Value - 1)
        If SerieZus.Tag.ToString.Contains("*0*") Then SerieZus.Text = AdrZus(HScrollBarSerie.Value - 1)
        If SerieStr.Tag.ToString.Contains("*0*") Then SerieStr.Text = AdrStr(HScrollBarSerie.Value - 1)
        If SerieOrt.Tag.ToString.Contains("*0*") Then SerieOrt.Text = AdrOrt(HScrollBarSerie.Value - 1)
    End Sub

    Private Sub TbFormverw_Click(sender As Object, e As EventArgs) Handles tbFormverw.Click
        ' Index 1 is the second tab page.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TBFormularinfo_Click(sender As Object, e As EventArgs) Handles TBFormularinfo.Click
        RTBinfo.Visible = True
    End Sub

    Private Sub SerieAbbrechenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SerieAbbrechenToolStripMenuItem.Click
        ' Clearing both flags leaves no series source active, and the series preview and print
        ' entries are disabled.
        AccSerie = False
        ExcSerie = False
        ' FrmQuelle is closed only when FormIsLoaded reports it as loaded.
        If FormIsLoaded("FrmQuelle") Then FrmQuelle.Close()
        SerieDruckvorschauToolStripMenuItem.Enabled = False
        SerieDruckenToolStripMenuItem.Enabled = False
        CMDDruck.Text = "drucken"
        CMDEinzDruck.Visible = False
        CMDDruck.Enabled = False
        CMDansehen.Enabled = False
        LBLMin.Text = ""
        LBLMax.Text = ""
        PanelSerie.Visible = False
        PanelEtikett.BackColor = Color.PapayaWhip
        ' Cancelling the series re-enables the button group that was disabled when a source was
        ' chosen, and shows "alle auswählen" again where the sheet has several positions.
        GBButtons.Enabled = True
        chkAlles.Visible = aktAufklanz > 1
    End Sub

    Private Sub CMDKopier_Click(sender As Object, e As EventArgs) Handles CMDKopier.Click
        Clipboard.Clear()
        ' row is not declared here, so the copied text stays in that field after the click.
        row = RTBDruInf.Text
        ' SetText refuses an empty text; the cleared clipboard stands for it.
        If row <> "" Then Clipboard.SetText(row)
    End Sub

    Private Sub CMDEinfügen_Click(sender As Object, e As EventArgs) Handles CMDEinfügen.Click
        ' With no text on the clipboard, GetText gives an empty string, which clears RTBDruInf.
        RTBDruInf.Text = Clipboard.GetText
    End Sub

    Private Sub CMDFormularspeichern_Click(sender As Object, e As EventArgs) Handles CMDFormularspeichern.Click
        ' The order matters: EtikettMaße sets aktAufkl from the selected form row, which
        ' DruckEinst uses in its where clause and DruInfSave as a column name. EtikettMaße also
        ' writes hoch from the aktHochkant value left from before; DruckEinst then sets it from
        ' optHoch and writes hoch again, so the stored value ends up as the radio button shows.
        EtikettMaße()
        DruckEinst()
        DruInfSave()
        CMDFormularspeichern.Image = PBOK.Image
        CMDFormularspeichern.BackColor = Color.Yellow
        Timer1Sec.Start()
        GBButtons_einst()
    End Sub


    ''' <summary>
    ''' Reads the measures of the selected form from the controls into the akt fields, writes them
    ''' into the sysetik row whose etik is aktAufkl, and mirrors them into the current DgvFormulare
    ''' row. It needs a current row in DgvFormulare and a selected item in lstBilder. Open is
    ''' outside the Try, so a failure to open goes to the caller.
    ''' </summary>
    Private Sub EtikettMaße()
        aktAufkl = DgvFormulare.Item(1, DgvFormulare.CurrentRow.Index).Value.ToString
        aktHöhe = updHöhe.Value
        aktBreite = UPDBreite.Value
        ' The count of labels per sheet is rows times columns, so 8 rows and 3 columns give 24.
        aktAufklanz = UPDAnzZeile.Value * UPDAnzSpalte.Value
        aktinZei = UPDAnzZeile.Value
        aktinSpa = UPDAnzSpalte.Value
        aktRdoben = updrdOben.Value
        aktRdlinks = updrdLinks.Value
        aktzwSpalt = updzwSpalt.Value
        aktzwZeil = updzwZeil.Value
        ' "0" is stored when CMDAusblend is enabled and "1" when it is disabled.
        If CMDAusblend.Enabled Then AktAusgeblendet = "0" Else AktAusgeblendet = "1"
        ' "0" stands for no background colour; otherwise the colour of CMDBackFarbe, as set by
        ' CMDBackFarbe_Click, is stored as an HTML string.
        If CHKHintergrund.Checked Then
            aktbackColor = ColorTranslator.ToHtml(CMDBackFarbe.BackColor)
        Else
            aktbackColor = "0"
        End If
        ' The list entry "ohne Bild" is stored as "0", and any other entry as the picture name.
        If lstBilder.SelectedItem.ToString <> "ohne Bild" Then
            aktbackbild = lstBilder.SelectedItem.ToString
        Else
            aktbackbild = "0"
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + aktDB
        cmd.Connection = con
        con.Open()
        Try
            ' All values are written as quoted text; apostrophes in the picture name are doubled
            ' so that a name containing ' keeps the statement valid.
            cmd.CommandText = "update sysetik set höhe = '" & aktHöhe & "', breite = '" & aktBreite & "', bild = '" & Replace(aktbackbild, "'", "''") & "',  hoch = '" & aktHochkant & "', inzei = '" & aktinZei & "', inspa = '" & aktinSpa & "', aufklanz = '" & aktAufklanz & "',  rdoben = '" & aktRdoben & "',  rdlinks = '" & aktRdlinks & "',  zwzeil = '" & aktzwZeil & "',  zwspalt= '" & aktzwSpalt & "', backcolor = '" & aktbackColor & "' where etik = '" & aktAufkl & "'"
            cmd.ExecuteNonQuery()
            con.Close()
            ' Reached only after the update succeeded. Cells 2 to 12 and 15 take the new values,
            ' and cell 8 takes the previous aktHochkant.
            DgvFormulare.Item(2, DgvFormulare.CurrentRow.Index).Value = aktHöhe
            DgvFormulare.Item(3, DgvFormulare.CurrentRow.Index).Value = aktBreite
            DgvFormulare.Item(4, DgvFormulare.CurrentRow.Index).Value = aktAufklanz
            DgvFormulare.Item(5, DgvFormulare.CurrentRow.Index).Value = aktinZei
            DgvFormulare.Item(6, DgvFormulare.CurrentRow.Index).Value = aktinSpa
            DgvFormulare.Item(7, DgvFormulare.CurrentRow.Index).Value = aktbackbild
            DgvFormulare.Item(8, DgvFormulare.CurrentRow.Index).Value = aktHochkant
            DgvFormulare.Item(9, DgvFormulare.CurrentRow.Index).Value = aktRdoben
            DgvFormulare.Item(10, DgvFormulare.CurrentRow.Index).Value = aktRdlinks
            DgvFormulare.Item(11, DgvFormulare.CurrentRow.Index).Value = aktzwZeil
            DgvFormulare.Item(12, DgvFormulare.CurrentRow.Index).Value = aktzwSpalt
            DgvFormulare.Item(15, DgvFormulare.CurrentRow.Index).Value = aktbackColor
        Catch ex As Exception
            ' On failure the grid keeps its old values and the connection is closed.
            MessageBox.Show(ex.Message + Environment.NewLine + "Eintragung in 'sysetik' fehlgeschlagen!")
            con.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Turns the print controls into aktDrucker, aktPapiergröße, aktDruckqualität, aktHochkant and
    ''' aktLiReBü. It writes them into the sysetik row of aktAufkl and mirrors them into
    ''' DgvFormulare cells 8, 13, 14, 16 and 18. aktAufkl must be set first, as EtikettMaße does.
    ''' </summary>
    Sub DruckEinst()
        If DGVDrucker.Rows.Count = 0 Then
            ' "0" stands for no printer, and likewise below for no paper size and no quality when
            ' nothing is selected.
            aktDrucker = "0"
        Else
            aktDrucker = DGVDrucker.Item(0, DGVDrucker.CurrentRow.Index).Value.ToString
            LBLDrucker.Text = "Drucker: " & aktDrucker
        End If
        If CBPapierformat.SelectedIndex = -1 Then
            aktPapiergröße = "0"
        Else
            aktPapiergröße = CBPapierformat.SelectedItem.ToString
        End If
        If CBDruckqualität.SelectedIndex = -1 Then
            aktDruckqualität = "0"
        Else
            aktDruckqualität = CBDruckqualität.SelectedItem.ToString
        End If
        ' aktHochkant is 1 for optHoch and 0 otherwise. aktLiReBü is set only in the second case:
        ' 2 for RBRechtsbündig, 1 otherwise. With optHoch it keeps its earlier value, which is
        ' still written.
        If optHoch.Checked Then
            aktHochkant = 1
        Else
            aktHochkant = 0
            If RBRechtsbündig.Checked Then
                aktLiReBü = "2"
            Else
                aktLiReBü = "1"
            End If
        End If
        'Eintragung in sysetik
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + aktDB
        cmd.Connection = con
        con.Open()
        Try
            ' Apostrophes in paper size, printer and quality are doubled; hoch and lire hold only
            ' digits.
            cmd.CommandText = "update sysetik set papiergröße = '" & Replace(aktPapiergröße, "'", "''") & "', ltztdrucker = '" & Replace(aktDrucker, "'", "''") & "', druckqualität = '" & Replace(aktDruckqualität, "'", "''") & "',  hoch = '" & aktHochkant & "',  lire = '" & aktLiReBü & "' where etik = '" & aktAufkl & "'"
            cmd.ExecuteNonQuery()
            con.Close()
            DgvFormulare.Item(8, DgvFormulare.CurrentRow.Index).Value = aktHochkant
            DgvFormulare.Item(13, DgvFormulare.CurrentRow.Index).Value = aktPapiergröße
            DgvFormulare.Item(14, DgvFormulare.CurrentRow.Index).Value = aktDrucker
            DgvFormulare.Item(16, DgvFormulare.CurrentRow.Index).Value = aktDruckqualität
            DgvFormulare.Item(18, DgvFormulare.CurrentRow.Index).Value = aktLiReBü
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine + "Eintragung in 'sysetik' oder 'sysdruinf' fehlgeschlagen!")
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' sysdruinf holds one row per printer name, with one column per label form named like
    ''' aktAufkl. The method finds or inserts the row for the printer selected in DGVDrucker, then
    ''' writes RTBDruInf's text into column aktAufkl. For a new printer name two statements run: the
    ''' insert creating the row, then the update filling the column. The connection stays open
    ''' across the commands and is closed at each exit.
    ''' </summary>
    Private Sub DruInfSave()
        Dim DruckVorhanden As Boolean

        'erst mal prüfen, ob Druckername schon vorhanden ist:
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + aktDB
        cmd.Connection = con
        con.Open()
        Try
            cmd.CommandText = "select * from sysdruinf"
            reader = cmd.ExecuteReader()
            ' DruckVorhanden stays False unless a row with the current printer name is found. An
            ' empty table therefore leads to an insert. Without a current printer nothing is saved.
            While reader.Read
                ' The first match ends the scan.
                If reader.Item("drucker").ToString = DGVDrucker.Item(0, DGVDrucker.CurrentRow.Index).Value.ToString Then
                    DruckVorhanden = True
                    Exit While
                Else
                    DruckVorhanden = False
                End If
            End While
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine + "Speichern der Druckinfo fehlgeschlagen!")
            reader.Close()
            con.Close()
            Exit Sub
        End Try
        ' The insert fills only the drucker column, so the update below finds a row for this
        ' printer.
        If DruckVorhanden = False Then
            Try
                cmd.CommandText = "insert into sysdruinf (drucker) values ('" + Replace(DGVDrucker.Item(0, DGVDrucker.CurrentRow.Index).Value.ToString, "'", "''") + "')"
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message + Environment.NewLine + "Eintragen eines neuen Druckers fehlgeschlagen!")
                con.Close()
                Exit Sub
            End Try
        End If
        Try
            ' aktAufkl goes into the statement unquoted as a column name; apostrophes in the text
            ' and the printer name are doubled. A failure here shows a message, and the connection
            ' is still closed below.
            cmd.CommandText = "update sysdruinf set " + aktAufkl + " = '" + Replace(RTBDruInf.Text, "'", "''") + "' where drucker = '" + Replace(DGVDrucker.Item(0, DGVDrucker.CurrentRow.Index).Value.ToString, "'", "''") + "'"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine + "Speichern der Druckinfo fehlgeschlagen!")
        End Try
        con.Close()
    End Sub

    Private Sub CMDBackFarbe_Click(sender As Object, e As EventArgs) Handles CMDBackFarbe.Click
        ' The dialog opens on the colour held in aktbackColor. The chosen colour is not saved here
        ' but kept on CMDBackFarbe, where EtikettMaße reads it when CHKHintergrund is checked.
        ColorDialog1.Color = ColorTranslator.FromHtml(aktbackColor)
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            ' lstBilder is disabled and the pbBack image is cleared, so the chosen colour replaces
            ' a background picture.
            lstBilder.Enabled = False
            ' PanelVerw holds one control per label that the sheet preview shows, also before the
            ' count is saved, GBButtons one per saved position. GBButtons is recoloured only when
            ' a sheet has more than one label.
            For i = 0 To PanelVerw.Controls.Count - 1
                PanelVerw.Controls.Item(i).BackColor = ColorDialog1.Color
            Next
            For i = 0 To GBButtons.Controls.Count - 1
                If aktAufklanz > 1 Then GBButtons.Controls.Item(i).BackColor = ColorDialog1.Color
            Next
            pbBack.Image = Nothing
            pbBack.BackColor = ColorDialog1.Color
            ' Only TextBox children of pbBack take the colour; other controls there keep theirs.
            For i = 0 To pbBack.Controls.Count - 1
                If TypeOf (pbBack.Controls.Item(i)) Is TextBox Then
                    pbBack.Controls.Item(i).BackColor = ColorDialog1.Color
                End If
            Next
            CMDBackFarbe.BackColor = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Stores the position, size and kind-specific properties of AktControl in the row of table
    ''' aktAufkl whose index is AktIndex, and rewrites the control's Tag in the same layout. It then
    ''' resets the cursors and decides whether the print and view buttons are enabled.
    ''' </summary>
    Sub FeldeigenschaftenSpeichern()
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + aktDB
        cmd.Connection = con
        con.Open()
        ' These are the defaults for all kinds. Lines and pictures store an empty font and text,
        ' and "0" for format and size; a picture also stores both colours empty.
        Fon = ""
        Forma = "0"
        ForColor = ""
        BacColor = ""
        Siz = "0"
        Alig = ""
        Tex = ""
        ELinksPX = AktControl.Left
        ' 0.264583… is 25.4 / 96, millimetres per pixel at 96 dpi; the result is divided by Zoom
        ' and rounded to 0.1 mm. Left 200 at Zoom 2 gives 200 × 0.264583 / 2 = 26.46, stored as
        ' 26.5.
        ELinksMM = Math.Round((AktControl.Left * 0.264583333333334 / Zoom), 1)
        EObenPX = AktControl.Top
        EObenMM = Math.Round((AktControl.Top * 0.264583333333334 / Zoom), 1)
        EBreitePX = AktControl.Width
        EBreiteMM = Math.Round((AktControl.Width * 0.264583333333334 / Zoom), 1)
        EHöhePX = AktControl.Height
        EHöheMM = Math.Round((AktControl.Height * 0.264583333333334 / Zoom), 1)
        If AktArt = "text" Then
            TBox = AktControl
            Fon = TBox.Font.Name
            Forma = TBox.Font.Style
            ' The table holds the size at zoom 1; the screen shows it times Zoom.
            Siz = Math.Round(TBox.Font.Size / Zoom, 2)
            Alig = TBox.TextAlign
            Tex = TBox.Text
            AktGrafik = ""
            ' For a shown field the control's own colours are stored, for a hidden one
            ' MerkForeColor and MerkBackColor. The Tag parts, separated by *, are index, name,
            ' kind, the AktAusgeblendet flag, then fore and back colour.
            If AktAusgeblendet = "0" Then
                BacColor = ColorTranslator.ToHtml(AktControl.BackColor)
                ForColor = ColorTranslator.ToHtml(AktControl.ForeColor)
                TBox.Tag = AktIndex & "*" & AktContrName & "*" & "text" & "*0*" & MerkForeColor & "*" & MerkBackColor & "*"
            End If
            If AktAusgeblendet = "1" Then
                BacColor = MerkBackColor
                ForColor = MerkForeColor
                TBox.Tag = AktIndex & "*" & AktContrName & "*" & "text" & "*1*" & MerkForeColor & "*" & MerkBackColor & "*"
            End If
        End If
        If AktArt = "linie" Then
            Linie = AktControl
            ' A line's Tag leaves the fore colour part empty and keeps MerkBackColor in the back
            ' colour part.
            If AktAusgeblendet = "0" Then
                BacColor = ColorTranslator.ToHtml(Linie.BackColor)
                Linie.Tag = AktIndex & "*" & AktContrName & "*" & "linie" & "*0**" & MerkBackColor & "*"
            End If
            If AktAusgeblendet = "1" Then
                BacColor = MerkBackColor
                Linie.Tag = AktIndex & "*" & AktContrName & "*" & "linie" & "*1**" & MerkBackColor & "*"
            End If
            AktGrafik = ""
        End If
        If AktArt = "bild" Then
            PBox = AktControl
            ' Pictures other than Absenderlogo are renamed to "Bild (" & AktGrafik & ")", both in
            ' AktContrName, which is stored, and on the control.
            If AktContrName <> "Absenderlogo" Then
                AktContrName = "Bild (" & AktGrafik & ")"
                PBox.Name = "Bild (" & AktGrafik & ")"
            End If
            ' The picture Tag leaves both colour parts empty and puts AktGrafik in the last part.
            If AktAusgeblendet = "0" Then PBox.Tag = AktIndex & "*" & AktContrName & "*" & "bild" & "*0***" & AktGrafik
            If AktAusgeblendet = "1" Then PBox.Tag = AktIndex & "*" & AktContrName & "*" & "bild" & "*1***" & AktGrafik
        End If
        Try
            ' The table name is aktAufkl, and apostrophes in the texts are doubled. AktIndex must
            ' convert to an integer for the where clause.
            cmd.CommandText = "update " & aktAufkl & " set name = '" & Replace(AktContrName, "'", "''") & "', links='" & ELinksMM & "', oben='" & EObenMM & "', textinh='" & Replace(Tex, "'", "''") & "', ausblend = '" & AktAusgeblendet & "', breite='" & EBreiteMM & "', höhe='" & EHöheMM & "', font='" & Replace(Fon, "'", "''") & "', format='" & Forma & "', forecolor='" & ForColor & "', backcolor='" & BacColor & "', fontsize='" & Siz & "', align='" & Alig & "', grafik='" & Replace(AktGrafik, "'", "''") & "' where index = " & CInt(AktIndex)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine + "Fehler beim Speichern des Formulars!")
        End Try
        ' The connection is closed after both success and failure; Open above is outside the Try.
        con.Close()
        TextSender = ""
        Me.Cursor = Cursors.Default
        pbBack.Cursor = Cursors.Default
        PanelEtikett.Cursor = Cursors.Default
        ' Both buttons start disabled. When GBButtons is hidden they are enabled; otherwise they
        ' are enabled only when some Button in GBButtons has an image, so with no image set they
        ' stay disabled.
        CMDansehen.Enabled = False
        CMDDruck.Enabled = False
        If GBButtons.Visible = False Then
            'Wenn auf Druck- und Serienebene
            CMDDruck.Enabled = True
            CMDansehen.Enabled = True
        Else
            'Wenn auf Adressenebene, überprüfen ob Graphikbuttons. belegt sind
            For z = 0 To GBButtons.Controls.Count - 1
                Dim aktUSC As Control = GBButtons.Controls.Item(z)
                If TypeOf aktUSC Is Button Then
                    Dim but As Button = aktUSC
                    If Not but.Image Is Nothing Then
                        CMDDruck.Enabled = True
                        CMDansehen.Enabled = True
                        Exit For
                    End If
                End If
            Next z
        End If
        PanelEtikett.BackColor = Color.PapayaWhip
    End Sub


End Class
