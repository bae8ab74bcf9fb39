' Loads the address source chosen elsewhere (Quelle) into the grid Dgv1 so the user can pick
' recipient rows for a series print. The source is either an Excel workbook read through Office
' interop (ExcSerie) or an Access database read through Jet OLE DB (AccSerie). Load lists the
' sheets or tables, picking one in lstTab fills the grid, and the four column buttons record which
' grid column holds each address part. CMDWeiter then copies the marked rows into the shared
' arrays AdrNam, AdrZus, AdrStr and AdrOrt and switches FrmDeck into series mode. State passes
' through shared globals, so this order of steps is required.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core


Public Class FrmQuelle
    Dim xlFile As String
    ''' <summary>
    ''' Excel objects used by both Load and the list handler; each handler opens its own instance,
    ''' reads the workbook and quits it again.
    ''' </summary>
    Dim xlApp As Excel.Application = Nothing
    Dim xlWorkBooks As Excel.Workbooks = Nothing
    Dim xlWorkBook As Excel.Workbook = Nothing
    Dim xlWorkSheet As Excel.Worksheet = Nothing
    ''' <summary>
    ''' Current sheet row of the row scan, kept as a field because NächsteZeile reads it to know
    ''' where an empty stretch begins.
    ''' </summary>
    Dim CC As Integer

    ''' <summary>
    ''' Fills lstTab with the source's sheet or table names and enables each address button only if
    ''' the matching FrmDeck text box carries "*0*" in its Tag.
    ''' </summary>
    Private Sub FrmQuelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.lblltztAufkl.Text = aktAufkl & " - Serienzellen auswählen"
        Me.lblDatbank.Text = "gewählte Datenbank: " & Quelle
        Me.lstTab.Items.Clear()

        If ExcSerie Then
            ' Ends every running process named EXCEL, not only instances this form started, before
            ' opening a fresh one.
            For Each pp As Process In Process.GetProcessesByName("EXCEL")
                pp.Kill()
            Next

            Me.Cursor = Cursors.WaitCursor

            xlFile = Quelle


            xlApp = New Excel.Application
            xlWorkBooks = xlApp.Workbooks
            xlWorkBook = xlWorkBooks.Open(xlFile)

            ' Sheets are indexed from 1, so the names are listed in workbook order.
            Dim Blattzahl = xlWorkBook.Sheets.Count
            i = 1
            While i <= Blattzahl
                xlWorkSheet = xlWorkBook.Sheets(i)
                lstTab.Items.Add(xlWorkSheet.Name)
                i += 1
            End While
            ' Alerts are switched off so closing the workbook that was only read raises no save
            ' prompt.
            xlWorkBooks.Application.DisplayAlerts = False
            xlWorkBooks.Close()
            xlApp.Quit()
            xlApp = Nothing
        End If

        If AccSerie Then
            prüfDB = Quelle
            Tableprüf()
            ' TabAnz is the count of tables in Tabs, so the loop ends before it.
            For ab = 0 To TabAnz - 1
                lstTab.Items.Add(Tabs(ab))
            Next


        End If

        ' Scans every control on FrmDeck.pbBack by name; a button whose text box is not found
        ' keeps its designer state.
        For i As Integer = 0 To FrmDeck.pbBack.Controls.Count - 1
            If FrmDeck.pbBack.Controls(i).Name = "EmpfName" Then
                If FrmDeck.pbBack.Controls(i).Tag.ToString.Contains("*0*") Then
                    cmdName.Enabled = True
                Else
                    cmdName.Enabled = False
                End If
            End If

            If FrmDeck.pbBack.Controls(i).Name = "EmpfZusatz" Then
                If FrmDeck.pbBack.Controls(i).Tag.ToString.Contains("*0*") Then
                    cmdZus.Enabled = True
                Else
                    cmdZus.Enabled = False
                End If
            End If

            If FrmDeck.pbBack.Controls(i).Name = "EmpfStr" Then
                If FrmDeck.pbBack.Controls(i).Tag.ToString.Contains("*0*") Then
                    cmdStr.Enabled = True
                Else
                    cmdStr.Enabled = False
                End If
            End If

            If FrmDeck.pbBack.Controls(i).Name = "EmpfOrt" Then
                If FrmDeck.pbBack.Controls(i).Tag.ToString.Contains("*0*") Then
                    cmdOrt.Enabled = True
                Else
                    cmdOrt.Enabled = False
                End If
            End If
        Next

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the chosen sheet or table, marks every row and clears any earlier
    ''' column choice.
    ''' </summary>
    Private Sub LstTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTab.SelectedIndexChanged
        ' Under Mono the list keeps the mouse captured while its click raises this, so a click on
        ' cancel during the load would reach the list and start the load again: it lets go first.
        lstTab.Capture = False

        ' Zero means "no column chosen"; CMDWeiter only takes indexes above 1, because columns 0
        ' and 1 are the running number and the mark column.
        NamSpalte = 0
        ZusSpalte = 0
        StrSpalte = 0
        OrtSpalte = 0

        Dgv1.Rows.Clear()
        Dgv1.Columns.Clear()
        lblAnz.Text = "0 Datensätze"
        lblAnz.Refresh()

        Dim Tabelle As String = lstTab.SelectedItem.ToString

        ' Column 0 holds the running number and column 1 the "X" mark; source data starts at grid
        ' column 2.
        Dgv1.Columns.Add("", "lfd.")
        Dgv1.Columns.Add("", "")

        Dgv1.Columns(0).Width = 40
        Dgv1.Columns(1).Width = 30
        Me.Cursor = Cursors.WaitCursor

        If ExcSerie Then
            '********* Excel einlesen

            xlFile = Quelle


            xlApp = New Excel.Application
            xlWorkBooks = xlApp.Workbooks
            xlWorkBook = xlWorkBooks.Open(xlFile)

            xlWorkSheet = xlWorkBook.Sheets(Tabelle)

            FrmProgress.lblTitel.Text = "Excel - Datenbank einlesen"
            FrmProgress.lblMeldung.Text = "Zeilen- und Spaltenzahl ermitteln ..." & vbCrLf & "Bitte einen Moment Geduld."
            FrmProgress.ProgressBar1.Minimum = 0
            FrmProgress.ProgressBar1.Maximum = 500
            FrmProgress.ProgressBar1.Value = 0
            FrmProgress.Show()

            ' A column A that runs on to the limit keeps 10000.
            letzteZeile = 10000
            letzteSpalte = 1

            ' Walks column A until an empty cell, then lets NächsteZeile look ahead. Example: rows
            ' 1 to 5 filled and rows 6 to 26 empty in columns A to AY gives NächsteZeile = 6 = CC,
            ' so letzteZeile = 5.
            CC = 1
            Do
                If xlWorkSheet.Range("A" & CC).Value Is Nothing Then
                    Dim R As Integer = NächsteZeile()
                    If R = CC Then
                        letzteZeile = CC - 1
                        Exit Do
                    Else
                        ' Set to one less because the CC += 1 below moves the scan on to row R.
                        CC = R - 1
                        FrmProgress.lblMeldung.Text = "Zeilenzahl ermitteln ..." & vbCrLf & "Bitte einen Moment Geduld (Zeile " & CC & ")."
                        FrmProgress.lblMeldung.Refresh()
                    End If
                End If

                CC += 1
            Loop Until CC > 10000

            ' Finds the widest used column, up to 50, across all counted rows.
            Dim XX As Integer = 1
            For i = 1 To letzteZeile
                CC = XX
                While CC <= 50
                    If Not xlWorkSheet.Cells(i, CC).Value Is Nothing Then
                        If CC > letzteSpalte Then
                            letzteSpalte = CC
                            FrmProgress.lblMeldung.Text = "Spaltenzahl ermitteln ..." & vbCrLf & "Bitte einen Moment Geduld (Spalte " & CC & ")."
                            FrmProgress.lblMeldung.Refresh()
                        End If
                    End If
                    CC += 1
                End While
                ' Later rows start scanning at the widest column found so far, since columns left
                ' of it cannot raise the maximum. Example: row 1 fills A to D, so row 2 is scanned
                ' from column 4 on.
                XX = letzteSpalte
            Next


            ' An empty sheet ends the series setup: Excel is shut, the form closes and FrmDeck's
            ' buttons are usable again.
            If letzteZeile = 0 Then
                xlWorkBooks.Application.DisplayAlerts = False
                xlWorkBooks.Close()
                xlApp.Quit()
                MessageBox.Show("Die Tabelle '" & lstTab.SelectedItem.ToString & "' ist leer!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                FrmProgress.Close()
                ' Without a series the main window is as before: its positions can be picked again.
                ExcSerie = False
                FrmDeck.GBButtons.Enabled = True
                Me.Cursor = Cursors.Default
                Me.Close()
                Exit Sub
            End If

            FrmProgress.ProgressBar1.Value = 10
            FrmProgress.Refresh()


            For i = 1 To letzteSpalte
                Dgv1.Columns.Add("", "")
            Next

            FrmProgress.ProgressBar1.Value = 20
            ' The bar stands at 20 and gains 1 per row, so it ends at most at 20 + letzteZeile,
            ' below the maximum of 30 + letzteZeile.
            FrmProgress.ProgressBar1.Maximum = 30 + letzteZeile
            FrmProgress.ProgressBar1.Refresh()

            ' Grid row i shows sheet row i + 1, and grid column z + 2 shows sheet column z + 1.
            For i = 0 To letzteZeile - 1
                Dgv1.Rows.Add(1)
                Dgv1.Item(0, i).Value = i + 1
                Dgv1.Item(1, i).Value = "X"
                With Dgv1.Rows(i).Cells(1)
                    .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Style.Font = New Font(Dgv1.Font, FontStyle.Bold)
                    .Style.ForeColor = Color.Maroon
                End With
                For z = 0 To letzteSpalte - 1
                    ' Text gives the cell as Excel displays it, with its number and date formats,
                    ' rather than the raw value.
                    Dgv1.Item(z + 2, i).Value = xlWorkSheet.Cells(i + 1, z + 1).Text
                Next z


                FrmProgress.lblMeldung.Text = "Datensatz " & i & " von " & letzteZeile & " einfügen ..."
                FrmProgress.lblMeldung.Refresh()
                FrmProgress.ProgressBar1.Value += 1
                FrmProgress.ProgressBar1.Refresh()
                FrmProgress.Refresh()
                ' A cancel request ends the load early; the rows read so far stay in the grid, and
                ' the flag is reset for the next load.
                If Abbruch Then
                    Abbruch = False
                    Exit For
                End If
                ' Lets pending window messages run so a cancel click can set Abbruch during the
                ' loop.
                Application.DoEvents()
            Next
            'Release Excel object
            xlWorkBooks.Application.DisplayAlerts = False
            xlWorkBooks.Close()
            xlApp.Quit()
            '*******************

        End If
        If AccSerie Then
            prüfDB = Quelle
            aktTab = Tabelle
            Spaltennamen_auslesen()
            ' One grid column per table column, placed after the two fixed columns.
            For x = 0 To Spaltanz - 1
                Dgv1.Columns.Add("", "")
            Next
            con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Quelle
            cmd.Connection = con
            ' The brackets let table names with spaces or special characters pass as one
            ' identifier.
            cmd.CommandText = "select * from [" & Tabelle & "]"
            Try

                con.Open()
                reader = cmd.ExecuteReader()

                zähler = 1

                While reader.Read

                    ' The first three cells are the running number, the mark and the field
                    ' SpaNam(0). Example: with Spaltanz = 4, grid columns 2 to 5 take SpaNam(0) to
                    ' SpaNam(3).
                    Dgv1.Rows.Add(zähler.ToString, "X", reader.Item(SpaNam(0)).ToString)
                    With Dgv1.Rows(Dgv1.Rows.Count - 1).Cells(1)
                        .Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Style.Font = New Font(Dgv1.Font, FontStyle.Bold)
                        .Style.ForeColor = Color.Maroon
                    End With
                    ' Grid column x takes field SpaNam(x - 2), continuing after the first field
                    ' set above.
                    For x = 3 To Spaltanz + 1
                        Dgv1.Item(x, Dgv1.Rows.Count - 1).Value = reader.Item(SpaNam(x - 2)).ToString
                    Next
                    zähler += 1
                End While
                reader.Close()
                con.Close()

            Catch ex As Exception
                ' On a failed read the handler leaves before the column styling and counts below.
                MessageBox.Show(ex.Message & Environment.NewLine & "Laden der Adressen fehlgeschlagen!")
                con.Close()
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If

        Dgv1.Columns(0).DefaultCellStyle.ForeColor = Color.Gray
        Dgv1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dgv1.Columns(0).Width = 40
        Dgv1.Columns(1).Width = 40
        For i = 2 To Dgv1.Columns.Count - 1
            Dgv1.Columns(i).Width = 200
        Next
        FrmProgress.ProgressBar1.Value = FrmProgress.ProgressBar1.Maximum
        FrmProgress.ProgressBar1.Refresh()
        ' Every loaded row starts marked, so the count equals the row count and "select all" has
        ' nothing to do.
        If Dgv1.RowCount > 0 Then
            lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - " & Dgv1.RowCount & " ausgewählt"
            ausgewählt = Dgv1.RowCount
            cmdAlle.Enabled = False
            cmdKeine.Enabled = True
        Else
            lblAnz.Text = "0 Datensätze" & " - " & "0 ausgewählt"
            ausgewählt = 0
            cmdAlle.Enabled = False
        End If

        Me.Cursor = Cursors.Default
        FrmProgress.Close()


    End Sub

    ''' <summary>
    ''' Looks at rows CC to CC + 20. It returns the first row whose column A is filled, or the next
    ''' row when only columns B to AY of a row hold data. It returns CC itself when all 21 rows are
    ''' empty, which the caller takes as the end of the data.
    ''' </summary>
    Private Function NächsteZeile() As Integer
        ' Prüfen ob nach 20 leeren Zeilen
        ' wieder Daten vorhanden sind

        For i = CC To CC + 20
            If Not xlWorkSheet.Range("A" & i).Value Is Nothing Then Return i

            For tt = 1 To 50
                ' Returns i + 1 so the caller skips row i, whose column A is empty.
                If Not xlWorkSheet.Cells(i, tt + 1).Value Is Nothing Then
                    Return i + 1
                End If

            Next

        Next
        Return CC
    End Function

    Private Sub CmdZeileintr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeileintr.Click

        ' The button is enabled only after both boxes parse as integers. Example: 3 to 5 marks the
        ' rows numbered 3, 4 and 5 (grid indexes 2..4), giving a count of 3; only existing rows
        ' are marked and counted.
        zz = CInt(tbVon.Text)
        tt = CInt(tbBis.Text)
        ausgewählt = 0
        For i = 0 To Dgv1.RowCount - 1
            If (i + 1 >= zz And i + 1 <= tt) Then
                Dgv1.Item(1, i).Value = "X"
                ausgewählt += 1
            Else
                Dgv1.Item(1, i).Value = ""
            End If
        Next
        lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - " & ausgewählt & " ausgewählt"
        cmdAlle.Enabled = True
        cmdKeine.Enabled = True
    End Sub

    ''' <summary>
    ''' Needs a current cell in a data column; records that column as the name column and tints it
    ''' in every row. A later pick moves the index but leaves the earlier tint.
    ''' </summary>
    Private Sub CmdName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdName.Click
        If Dgv1.RowCount = 0 Then
            Exit Sub
        End If
        If Dgv1.CurrentCell.ColumnIndex < 2 Then
            Exit Sub
        End If
        NamWahl = True
        NamSpalte = Dgv1.CurrentCell.ColumnIndex

        For i = 0 To Dgv1.Rows.Count - 1
            Dgv1.Rows(i).Cells(NamSpalte).Style.BackColor = Color.Khaki
        Next
        CMDWeiter.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as the name button, recorded as the addition column with its own tint.
    ''' </summary>
    Private Sub CmdZus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZus.Click
        If Dgv1.RowCount = 0 Then
            Exit Sub
        End If
        If Dgv1.CurrentCell.ColumnIndex < 2 Then
            Exit Sub
        End If
        ZusWahl = True
        ZusSpalte = Dgv1.CurrentCell.ColumnIndex

        For i = 0 To Dgv1.Rows.Count - 1
            Dgv1.Rows(i).Cells(ZusSpalte).Style.BackColor = Color.DarkKhaki
        Next

        CMDWeiter.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as the name button, recorded as the street column.
    ''' </summary>
    Private Sub CmdStr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStr.Click
        If Dgv1.RowCount = 0 Then
            Exit Sub
        End If
        If Dgv1.CurrentCell.ColumnIndex < 2 Then
            Exit Sub
        End If
        StrWahl = True
        StrSpalte = Dgv1.CurrentCell.ColumnIndex

        For i = 0 To Dgv1.Rows.Count - 1
            Dgv1.Rows(i).Cells(StrSpalte).Style.BackColor = Color.Gold
        Next

        CMDWeiter.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as the name button, recorded as the place column.
    ''' </summary>
    Private Sub CmdOrt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrt.Click
        If Dgv1.RowCount = 0 Then
            Exit Sub
        End If
        If Dgv1.CurrentCell.ColumnIndex < 2 Then
            Exit Sub
        End If
        OrtWahl = True
        OrtSpalte = Dgv1.CurrentCell.ColumnIndex

        For i = 0 To Dgv1.Rows.Count - 1
            Dgv1.Rows(i).Cells(OrtSpalte).Style.BackColor = Color.Goldenrod
        Next
        CMDWeiter.Enabled = True
    End Sub

    Private Sub Dgv1_Click(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        ' Only clicks on a cell of the mark column toggle a row, not those on a header or on the
        ' empty grid. ausgewählt is kept in step with the number of "X" marks.
        If e.RowIndex < 0 Or e.ColumnIndex <> 1 Then Exit Sub

        If Dgv1.Item(1, Dgv1.CurrentRow.Index).Value.ToString = "X" Then

            Dgv1.Item(1, Dgv1.CurrentRow.Index).Value = ""
            cmdAlle.Enabled = True
            ausgewählt -= 1
            lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - " & ausgewählt & " ausgewählt"
        Else

            Dgv1.Item(1, Dgv1.CurrentRow.Index).Value = "X"
            cmdKeine.Enabled = True
            ausgewählt += 1
            lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - " & ausgewählt & " ausgewählt"
        End If


    End Sub

    ''' <summary>
    ''' The range button is disabled first, so any parse failure leaves it off; it comes back on
    ''' only when both boxes parse. Clearing 'von' also fails CInt and shows the message.
    ''' </summary>
    Private Sub TbVon_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbVon.TextChanged
        cmdZeileintr.Enabled = False

        Try
            i = CInt(tbVon.Text)
        Catch ex As Exception
            MessageBox.Show("Falsches Format in 'von'")
            Exit Sub
        End Try

        If tbBis.Text.Length > 0 Then
            Try
                i = CInt(tbBis.Text)
            Catch ex As Exception
                MessageBox.Show("Falsches Format in 'bis'")
                Exit Sub
            End Try
            cmdZeileintr.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the 'von' handler with the two boxes swapped.
    ''' </summary>
    Private Sub TbBis_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbBis.TextChanged
        cmdZeileintr.Enabled = False

        Try
            i = CInt(tbBis.Text)
        Catch ex As Exception
            MessageBox.Show("Falsches Format in 'bis'")
            Exit Sub
        End Try

        If tbVon.Text.Length > 0 Then
            Try
                i = CInt(tbVon.Text)
            Catch ex As Exception
                MessageBox.Show("Falsches Format in 'von'")
                Exit Sub
            End Try
            cmdZeileintr.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Marks every row and keeps ausgewählt equal to the row count.
    ''' </summary>
    Private Sub CmdAlle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlle.Click

        For i = 0 To Dgv1.RowCount - 1
            Dgv1.Item(1, i).Value = "X"
        Next
        lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - " & Dgv1.RowCount & " ausgewählt"
        ausgewählt = Dgv1.RowCount
        cmdKeine.Enabled = True
        cmdAlle.Enabled = False
    End Sub

    ''' <summary>
    ''' Clears every mark; CMDWeiter refuses to go on while the count is 0.
    ''' </summary>
    Private Sub CmdKeine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeine.Click

        For i = 0 To Dgv1.RowCount - 1
            Dgv1.Item(1, i).Value = ""
        Next
        lblAnz.Text = Dgv1.RowCount & " Datensätze" & " - keine Zeile ausgewählt"
        ausgewählt = 0
        cmdAlle.Enabled = True
        cmdKeine.Enabled = False

    End Sub

    Private Sub CMDWeiter_Click(sender As Object, e As EventArgs) Handles CMDWeiter.Click
        ' A series needs at least one marked row; the scroll bar below starts at 1.
        If ausgewählt = 0 Then
            MessageBox.Show("Keine Zeile ausgewählt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The bar runs over grid indexes, so its value c stays within 0 to Rows.Count - 1.
        FrmProgress.ProgressBar1.Maximum = Dgv1.Rows.Count - 1
        FrmProgress.ProgressBar1.Minimum = 0
        FrmProgress.ProgressBar1.Value = 0

        FrmProgress.Show()
        ' Adresse auslesen
        zähler = 0
        ' Marked rows are packed into the address arrays in grid order. Example: with rows 0 and 2
        ' marked, index 0 takes row 0 and index 1 takes row 2.
        For c As Integer = 0 To Dgv1.Rows.Count - 1

            If Dgv1.Item(1, c).Value.ToString = "X" Then
                ' A column index of 0 or 1 means no column was chosen for this part, which then
                ' stays empty.
                If NamSpalte > 1 Then
                    AdrNam(zähler) = Dgv1.Item(NamSpalte, c).Value.ToString
                Else
                    AdrNam(zähler) = ""
                End If
                If ZusSpalte > 1 Then
                    AdrZus(zähler) = Dgv1.Item(ZusSpalte, c).Value.ToString
                Else
                    AdrZus(zähler) = ""
                End If
                If StrSpalte > 1 Then
                    AdrStr(zähler) = Dgv1.Item(StrSpalte, c).Value.ToString
                Else
                    AdrStr(zähler) = ""
                End If
                If OrtSpalte > 1 Then
                    AdrOrt(zähler) = Dgv1.Item(OrtSpalte, c).Value.ToString
                Else
                    AdrOrt(zähler) = ""
                End If


                FrmProgress.lblMeldung.Text = "Adresse" & c & " von " & letzteZeile & " auslesen ..."
                FrmProgress.lblMeldung.Refresh()
                FrmProgress.ProgressBar1.Value = c
                FrmProgress.ProgressBar1.Refresh()

                zähler += 1
            End If
        Next

        ' Keeps references to the four recipient text boxes in SerieNam to SerieOrt, and shows the
        ' first address in each one whose Tag contains "*0*".
        For t As Integer = 0 To FrmDeck.pbBack.Controls.Count - 1
            If TypeOf FrmDeck.pbBack.Controls(t) Is TextBox Then
                TBox = FrmDeck.pbBack.Controls(t)

                If TBox.Name = "EmpfName" Then
                    SerieNam = TBox
                    If SerieNam.Tag.ToString.Contains("*0*") Then
                        SerieNam.Text = AdrNam(0)
                    End If
                End If

                If TBox.Name = "EmpfZusatz" Then
                    SerieZus = TBox
                    If SerieZus.Tag.ToString.Contains("*0*") Then
                        SerieZus.Text = AdrZus(0)
                    End If
                End If

                If TBox.Name = "EmpfStr" Then
                    SerieStr = TBox
                    If SerieStr.Tag.ToString.Contains("*0*") Then
                        SerieStr.Text = AdrStr(0)
                    End If
                End If

                If TBox.Name = "EmpfOrt" Then
                    SerieOrt = TBox
                    If SerieOrt.Tag.ToString.Contains("*0*") Then
                        SerieOrt.Text = AdrOrt(0)
                    End If
                End If
            End If

        Next
        FrmProgress.Close()

        ' im Einzeldruck verfügbar machen
        FrmDeck.SerieDruckvorschauToolStripMenuItem.Enabled = True
        FrmDeck.SerieDruckenToolStripMenuItem.Enabled = True
        FrmDeck.SerieAbbrechenToolStripMenuItem.Enabled = True
        FrmDeck.CMDDruck.Text = "Serie drucken"
        FrmDeck.CMDEinzDruck.Left = FrmDeck.CMDDruck.Left
        FrmDeck.CMDEinzDruck.Top = FrmDeck.CMDDruck.Top + FrmDeck.CMDDruck.Height + 1
        FrmDeck.CMDEinzDruck.Visible = True


        FrmDeck.CMDDruck.Enabled = True
        FrmDeck.CMDansehen.Enabled = True
        FrmDeck.CMDEinzDruck.Enabled = True
        ' The scroll bar runs from 1 to the number of marked rows, one step per address.
        FrmDeck.LBLMin.Text = "1"
        FrmDeck.LBLMax.Text = ausgewählt
        FrmDeck.HScrollBarSerie.Maximum = ausgewählt
        FrmDeck.HScrollBarSerie.Value = 1
        FrmDeck.PanelSerie.Width = FrmDeck.PanelEtikett.Width
        ' Centres the bar in the panel. Example: panel width 400 and bar width 200 give Left =
        ' 100, with the labels 5 pixels off each end.
        FrmDeck.HScrollBarSerie.Left = FrmDeck.PanelSerie.Width / 2 - FrmDeck.HScrollBarSerie.Width / 2
        FrmDeck.LBLMin.Left = FrmDeck.HScrollBarSerie.Left - FrmDeck.LBLMin.Width - 5
        FrmDeck.LBLMax.Left = FrmDeck.HScrollBarSerie.Left + FrmDeck.HScrollBarSerie.Width + 5
        FrmDeck.PanelSerie.Visible = True
        FrmDeck.PanelEtikett.BackColor = Color.Red
        ' Recounts the marks in the grid so ausgewählt matches them, independent of the running
        ' total kept by the click handlers.
        ausgewählt = 0
        For i = 0 To Dgv1.Rows.Count - 1
            If Dgv1.Item(1, i).Value.ToString = "X" Then
                ausgewählt += 1
            End If
        Next
        FrmDeck.chkAlles.Visible = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets the flag that the Excel load loop checks after each row.
    ''' </summary>
    Private Sub CMDAbbruch_Click(ByVal sender As Object, ByVal e As EventArgs)
        Abbruch = True
    End Sub
End Class
