' Manages the address side of the form: DBlesen loads every row of the sysadr table into
' DGVAdressen as hidden text rows and fills LogoListBox from the Logos folder. The sender and
' recipient radio buttons then show only rows whose column 8 matches, and select the first of
' them. DgvAdressen_cellClick copies that row into the edit boxes, logo controls, tooltips and
' menu texts. Toolbar buttons and menu items share handlers or forward to Adressverwaltung, and
' the transfer handler re-enables what new-address mode disables. GBButtons_einst lays out a
' button grid for multi-label sheets, and PrintDocument1_BeginPrint splits the chosen kind of rows
' into pages held in the shared pages dictionary.
Imports System.IO
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When aktAufklanz is above 1, rebuilds GBButtons as a grid of one button per label on the
    ''' sheet and disables printing and preview; otherwise it hides the grid and enables both.
    ''' </summary>
    Public Sub GBButtons_einst()
        Dim wB As Integer
        Dim wH As Integer
        Dim iX As Integer
        Dim iY As Integer
        If aktAufklanz > 1 Then
            ' Clearing first discards the buttons of the previous layout before BtnArray is
            ' refilled from index 0.
            GBButtons.Controls.Clear()
            GBButtons.Left = PanelEtikett.Left + pbBack.Left + pbBack.Width + 100
            GBButtons.Top = PanelEtikett.Top + 10
            wB = CInt(aktRdlinks)
            wH = CInt(aktRdoben)
            ' The box spans two margins plus the label widths and gaps times the count. For
            ' example, aktRdlinks 10, aktBreite 70, aktzwSpalt 5 and aktinZei 3 give 20 + 210 + 15
            ' = 245.
            iX = wB * 2 + CInt(aktBreite * aktinZei) + CInt(aktzwSpalt * aktinZei)
            iY = wH * 2 + CInt(aktHöhe * aktinSpa) + CInt(aktzwZeil * aktinSpa)
            GBButtons.Width = iX
            GBButtons.Height = iY
            '-----------------------------------------
            Dim X As Integer = CInt(updrdLinks.Value)
            Dim Y As Integer = CInt(updrdOben.Value)
            zähler = 1
            ' The button count is read from the text of lblanzBlatt, and BtnArray must have at
            ' least that many slots.
            For i As Integer = 0 To CInt(lblanzBlatt.Text) - 1
                BtnArray(i) = New Button
                With BtnArray(i)
                    .Parent = GBButtons
                    .Parent.Controls.Add(BtnArray(i))
                    .TabIndex = i
                    .Size = New System.Drawing.Size(CInt(UPDBreite.Value), CInt(updHöhe.Value))
                    .Location = New System.Drawing.Point(X, Y)
                    .Visible = True
                    AddHandler .Click, AddressOf BtnArray_Click
                End With
                ' zähler is the 1-based number of the current grid row. With UPDAnzZeile 3,
                ' buttons 0 and 1 move right, button 2 fails 3 < 3 and wraps to the next row, and
                ' button 5 fails 6 < 6 and wraps again, giving three per row.
                If i + 1 < UPDAnzZeile.Value * zähler Then
                    X = X + CInt(UPDBreite.Value + updzwSpalt.Value)
                Else
                    X = CInt(updrdLinks.Value)
                    Y = Y + CInt(updHöhe.Value + updzwZeil.Value)
                    zähler = zähler + 1
                End If
            Next
            ' The select-all box is placed 10 pixels under the grid and aligned with its left
            ' edge.
            chkAlles.Top = GBButtons.Top + GBButtons.Height + 10
            chkAlles.Left = GBButtons.Left
            chkAlles.Visible = True
            CMDDruck.Enabled = False
            CMDansehen.Enabled = False
            GBButtons.Visible = True
        Else
            chkAlles.Visible = False
            CMDDruck.Enabled = True
            CMDansehen.Enabled = True
            GBButtons.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Portrait (optHoch) uses aktBlattB as width and aktBlattH as height; any other choice swaps
    ''' them for the panel and the button box.
    ''' </summary>
    Private Sub AnzeigegrößeÄndern()
        If optHoch.Checked = True Then
            PanelVerw.Width = aktBlattB
            PanelVerw.Height = aktBlattH
            GBButtons.Width = aktBlattB
            GBButtons.Height = aktBlattH
        Else
            PanelVerw.Width = aktBlattH
            PanelVerw.Height = aktBlattB
            GBButtons.Width = aktBlattH
            GBButtons.Height = aktBlattB
        End If
    End Sub
    ''' <summary>
    ''' Each row is stored as text through ToString, so database nulls become empty strings. The
    ''' columns are 0 auto, 1 name, 2 zus, 3 str, 4 ort, 5 logo, 6 grafikh, 7 grafikb, 8 adrart, 9
    ''' logoverw and 10 mittext, and the other handlers rely on these indices.
    ''' </summary>
    Public Sub DBlesen()
        'ohne Rückgabewert
        Dim AllFiles() As String
        Dim shortline As String
        DGVAdressen.Rows.Clear()
        DGVAdressen.Columns(1).Width = 250
        ' con, cmd and reader are shared form fields, reused here on every reload with the
        ' database path in aktDB.
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + aktDB
        cmd.Connection = con
        cmd.CommandText = "select * from sysadr order by name asc"
        ' The connection is opened before the Try, so a failure to open reaches the caller instead
        ' of the message box.
        con.Open()
        Try
            reader = cmd.ExecuteReader() 'für nur lesen
            Do While reader.Read
                DGVAdressen.Rows.Add(reader.Item("auto").ToString, reader.Item("name").ToString, reader.Item("zus").ToString, reader.Item("str").ToString, reader.Item("ort").ToString, reader.Item("logo").ToString, reader.Item("grafikh").ToString, reader.Item("grafikb").ToString, reader.Item("adrart").ToString, reader.Item("logoverw").ToString, reader.Item("mittext").ToString)
                ' Every row starts hidden; only the sender or recipient handlers make rows of one
                ' kind visible.
                DGVAdressen.Rows(DGVAdressen.Rows.Count - 1).Visible = False
            Loop
            reader.Close()
            con.Close()
        Catch ex As Exception
            ' After a read error the method returns early, so the logo list is left as it was.
            MessageBox.Show(ex.Message & Environment.NewLine & "Laden der Adressen fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        '-----------logos einlesen
        LogoListBox.Items.Clear()
        ' GetFiles throws if the Logos folder under Anwendungspfad does not exist.
        AllFiles = Directory.GetFiles(Anwendungspfad & "Logos\")
        For Each s As String In AllFiles
            ' Keeps the text after the last slash or backslash, so "C:\App\Logos\firma.png"
            ' becomes "firma.png"; a path with neither slash is kept whole, since LastIndexOfAny
            ' returns -1.
            shortline = s.Substring(s.LastIndexOfAny("\/".ToCharArray) + 1, s.Length - s.LastIndexOfAny("\/".ToCharArray) - 1)
            ' Skips any file whose name contains "Thumbs", such as the Windows thumbnail cache.
            If shortline.Contains("Thumbs") = False Then
                LogoListBox.Items.Add(shortline)
            End If
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so the work runs only for the newly
    ''' checked button. Without a recipient block it warns and leaves the grid as it was.
    ''' </summary>
    Public Sub RBEmpfänger_CheckedChanged(sender As Object, e As EventArgs) Handles RBEmpfänger.CheckedChanged
        If RBEmpfänger.Checked = True Then
            If EmpfVorh = False Then
                MessageBox.Show("Kein Empfängerblock angelegt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            EmpfZahl = 0
            AdrArt = "e"
            For zeile = 0 To DGVAdressen.Rows.Count - 1
                ' Reveals only rows of kind "e" and counts them into EmpfZahl, which cellClick
                ' shows in LBLAdrAnz.
                If DGVAdressen.Rows(zeile).Cells(8).Value.ToString = "e" Then
                    DGVAdressen.Rows(zeile).Visible = True
                    EmpfZahl = EmpfZahl + 1
                Else
                    DGVAdressen.Rows(zeile).Visible = False
                End If
            Next
            ' With at least one visible row, the grid is sorted by name, the alphabetically first
            ' visible row becomes current, and cellClick fills the edit boxes from it.
            If DGVAdressen.Rows.GetRowCount(DataGridViewElementStates.Visible) > 0 Then
                DGVAdressen.Sort(DGVAdressen.Columns(1), ListSortDirection.Ascending)
                DGVAdressen.CurrentCell = DGVAdressen.Rows(DGVAdressen.Rows.GetFirstRow(DataGridViewElementStates.Visible)).Cells(1)
                DgvAdressen_cellClick(sender, e)
            End If
            ' Recipients carry no logo, so the logo box is unchecked and disabled and the preview
            ' is hidden after cellClick has run.
            GBAbslogo.Enabled = False
            CHKLogo.Checked = False
            CHKLogo.Enabled = False
            PBAbsLogo.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the recipient handler for kind "a", counting into AbsZahl, but leaves CHKLogo
    ''' enabled and the logo preview visible.
    ''' </summary>
    Public Sub RBAbsender_CheckedChanged(sender As Object, e As EventArgs) Handles RBAbsender.CheckedChanged
        If RBAbsender.Checked = True Then
            If AbsVorh = False Then
                MessageBox.Show("Kein Absenderblock angelegt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            AbsZahl = 0
            AdrArt = "a"
            For zeile = 0 To DGVAdressen.Rows.Count - 1
                If DGVAdressen.Rows(zeile).Cells(8).Value.ToString = "a" Then
                    DGVAdressen.Rows(zeile).Visible = True
                    AbsZahl = AbsZahl + 1
                Else
                    DGVAdressen.Rows(zeile).Visible = False
                End If
            Next
            If DGVAdressen.Rows.GetRowCount(DataGridViewElementStates.Visible) > 0 Then
                i = DGVAdressen.DisplayedRowCount(False)
                DGVAdressen.Sort(DGVAdressen.Columns(1), ListSortDirection.Ascending)
                DGVAdressen.CurrentCell = DGVAdressen.Rows(DGVAdressen.Rows.GetFirstRow(DataGridViewElementStates.Visible)).Cells(1)
                DgvAdressen_cellClick(sender, e)
            End If
            ' This runs after the cellClick call above, so the logo group ends disabled here even
            ' though cellClick enables it for senders.
            GBAbslogo.Enabled = False
            CHKLogo.Enabled = True
            CHKLogo.Checked = False
            PBAbsLogo.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Runs on a real cell click and is also called directly by both radio handlers. It leaves
    ''' new-address mode and loads the current row into the editor.
    ''' </summary>
    Public Sub DgvAdressen_cellClick(sender As Object, e As EventArgs) Handles DGVAdressen.CellClick
        Neu = False
        ' Stops when no row is fully displayed, so CurrentRow is not read for an empty view.
        If DGVAdressen.DisplayedRowCount(False) = 0 Then
            Exit Sub
        End If

        ' MouseClicked suppresses the hover preview in CellMouseMove until the mouse leaves the
        ' grid; it is not set while Start is True.
        If Start = False Then
            MouseClicked = True
        End If
        rowmerker = DGVAdressen.CurrentRow.Index
        ' Keeps the row index and the auto id from column 0; CLng fails if that cell is not
        ' numeric.
        AdrMerkIndex = CLng(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(0).Value)
        ' The logo preview, selection and sizes are reset to the defaults of 30 by 15 before the
        ' row's own values are applied.
        PBAbsLogo.Image = Nothing
        LBLAdrInfo.Visible = False
        LogoListBox.SelectedIndex = -1
        UPDLogoB.Value = 30
        UPDLogoH.Value = 15
        tbName.Text = DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString
        tbZus.Text = DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(2).Value.ToString
        tbStr.Text = DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(3).Value.ToString
        tbOrt.Text = DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(4).Value.ToString
        If AdrArt = "a" Then
            ' A logo counts as set when column 5 is neither empty nor "0". Selecting the matching
            ' list entry fires LogoListBox_SelectedIndexChanged, which loads the picture and
            ' writes columns 5 and 9 of this row.
            If DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(5).Value.ToString.Length > 0 And DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(5).Value.ToString <> "0" Then
                For i = 0 To LogoListBox.Items.Count - 1
                    If LogoListBox.Items(i).ToString = DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(5).Value.ToString Then
                        LogoListBox.SelectedIndex = i
                        ' DBlesen fills the cells with text, so a size missing in the table is "".
                        If CStr(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(6).Value) <> "" And CStr(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(7).Value) <> "" Then
                            If CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(6).Value) >= UPDLogoH.Minimum And CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(6).Value) <= UPDLogoH.Maximum Then
                                UPDLogoH.Value = CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(6).Value)
                            End If
                            If CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(7).Value) >= UPDLogoB.Minimum And CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(7).Value) <= UPDLogoB.Maximum Then
                                UPDLogoB.Value = CDec(DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(7).Value)
                            End If
                        Else
                            UPDLogoB.Value = 30
                            UPDLogoH.Value = 15
                        End If
                        ' A mittext value of "1" selects address with graphic; any other value, ""
                        ' included, selects graphic only.
                        If DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(10).Value IsNot Nothing Then
                            If DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(10).Value.ToString = "1" Then
                                RBmitAdresse.Checked = True
                            Else
                                RBnurGrafik.Checked = True
                            End If
                        End If
                        Exit For
                    Else
                        ' Each list entry before the match resets the sizes, and Exit For stops
                        ' after the match. If nothing matches, no logo is selected and the sizes
                        ' stay at 30 by 15.
                        UPDLogoB.Value = 30
                        UPDLogoH.Value = 15
                    End If
                Next
            Else
                LogoListBox.SelectedIndex = -1
                PBAbsLogo.Image = Nothing
                UPDLogoB.Value = 30
                UPDLogoH.Value = 15
            End If
            ' In the sender view the texts offer a move or copy to the recipients, and the count
            ' comes from AbsZahl.
            GBAbslogo.Enabled = True
            Me.Text = "Adressenverwaltung - Absender"
            AdrNachVerschiebenToolStripMenuItem.Text = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Empfänger' verschieben"
            AlleAdrLöschenToolStripMenuItem.Text = "alle Absender löschen"
            ToolStripButtonAdrKop.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Empfänger' kopieren"
            ToolstripbuttonNeueAdr.ToolTipText = "neue Absenderadresse"
            ToolStripButtonAdrLösch.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' löschen"
            ToolStripButtonAlleAdrLösch.ToolTipText = "alle Absenderadressen löschen"
            ToolStripButtonAdrSchieb.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Empfänger'verschieben"
            ToolStripButtonAdrSpeich.ToolTipText = "'" & tbName.Text & "'" & " speichern"
            LBLAdrAnz.Text = AbsZahl & " gespeicherte Absender"
        Else
            ' Any AdrArt other than "a" is treated as the recipient view, with the texts pointing
            ' the other way and the count from EmpfZahl.
            GBAbslogo.Enabled = False
            Me.Text = "Adressenverwaltung - Empfänger"
            AdrNachVerschiebenToolStripMenuItem.Text = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Absender' verschieben"
            AlleAdrLöschenToolStripMenuItem.Text = "alle Empfänger löschen"
            ToolStripButtonAdrKop.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Absender' kopieren"
            ToolstripbuttonNeueAdr.ToolTipText = "neue Empfängeradresse"
            ToolStripButtonAdrLösch.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' löschen"
            ToolStripButtonAlleAdrLösch.ToolTipText = "alle Empfängeradressen löschen"
            ToolStripButtonAdrSchieb.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' nach 'Absender'verschieben"
            ToolStripButtonAdrSpeich.ToolTipText = "'" & tbName.Text & "'" & " speichern"
            LBLAdrAnz.Text = EmpfZahl & " gespeicherte Empfänger"
        End If
        ToolStripButtonAdrÜbern.ToolTipText = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' in Formular übernehmen"
        AdresseInFormularÜbernehmenToolStripMenuItem.Text = "'" & DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(1).Value.ToString & "' in Formular übernehmen"
    End Sub

    ''' <summary>
    ''' Shows the four address lines of the row under the pointer while no click has happened since
    ''' the pointer entered the grid. A RowIndex of -1 is the header, so the label is hidden there.
    ''' </summary>
    Private Sub DGVAdressen_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVAdressen.CellMouseMove
        Dim LBLText As String
        If Not MouseClicked = True And e.RowIndex >= 0 Then
            LBLText = DGVAdressen.Rows(e.RowIndex).Cells(1).Value.ToString & Environment.NewLine & DGVAdressen.Rows(e.RowIndex).Cells(2).Value.ToString & Environment.NewLine & DGVAdressen.Rows(e.RowIndex).Cells(3).Value.ToString & Environment.NewLine & DGVAdressen.Rows(e.RowIndex).Cells(4).Value.ToString
            LBLAdrInfo.Text = LBLText
            ' MousePosition is in screen coordinates, so subtracting the form position gives a
            ' place relative to the form, 150 pixels up. For example, the cursor at (600, 500)
            ' with the form at (100, 100) puts the label at (500, 250).
            LBLAdrInfo.Left = MousePosition.X - Me.Left
            LBLAdrInfo.Top = MousePosition.Y - Me.Top - 150
            LBLAdrInfo.Visible = True
        Else
            LBLAdrInfo.Visible = False
        End If
    End Sub

    Private Sub DGVAdressen_MouseLeave(sender As Object, e As EventArgs) Handles DGVAdressen.MouseLeave
        ' Re-arms the hover preview for the next time the pointer enters the grid.
        MouseClicked = False
    End Sub
    Private Sub CMDneuLogo_Click(sender As Object, e As EventArgs) Handles CMDneuLogo.Click
        Adressverwaltung.NeuesLogo()
    End Sub
    Private Sub CmdLogolösch_Click(sender As Object, e As EventArgs) Handles CmdLogolösch.Click
        ' Does nothing without a selected logo; after confirmation the preview is cleared, the
        ' file is deleted from the Logos folder and the list entry is removed.
        If LogoListBox.SelectedIndex = -1 Then Exit Sub
        If MessageBox.Show("Logo '" & LogoListBox.SelectedItem.ToString & "' löschen?", "Logo löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            PBAbsLogo.Image = Nothing
            File.Delete(Anwendungspfad & "Logos\" & LogoListBox.SelectedItem.ToString)
            LogoListBox.Items.RemoveAt(LogoListBox.SelectedIndex)
        End If
    End Sub
    Private Sub CmdalleLogoslösch_Click(sender As Object, e As EventArgs) Handles CmdalleLogoslösch.Click
        If MessageBox.Show("Alle Logos löschen?", "Logos löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            PBAbsLogo.Image = Nothing
            ' Deletes every listed file; files skipped by DBlesen because their name contains
            ' "Thumbs" stay on disk.
            For Each Logo As String In LogoListBox.Items
                File.Delete(Anwendungspfad & "Logos\" & Logo)
            Next
            LogoListBox.Items.Clear()
        End If
    End Sub
    Private Sub NeueAdresseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeueAdrToolStripMenuItem.Click
        ToolstripbuttonNeueAdr_Click(sender, e)
    End Sub
    Private Sub AlleAdressenLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleAdrLöschenToolStripMenuItem.Click
        Adressverwaltung.AlleAdrLöschen()
    End Sub
    Private Sub AdrNachVerschiebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdrNachVerschiebenToolStripMenuItem.Click
        Adressverwaltung.AdrVerschieben()
    End Sub

    Private Sub AdrKopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdrKopierenToolStripMenuItem.Click
        ' Copies the four edit boxes, not the grid row, as four lines, with empty fields giving
        ' empty lines.
        Clipboard.SetText(tbName.Text & Environment.NewLine & tbZus.Text & Environment.NewLine & tbStr.Text & Environment.NewLine & tbOrt.Text)
    End Sub
    Private Sub AdresseInFormularÜbernehmenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdresseInFormularÜbernehmenToolStripMenuItem.Click
        ToolStripButtonAdrÜbern_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Starts new-address mode: the fields are emptied, and save plus the row-bound buttons are
    ''' disabled. The LostFocus handlers enable save again, and the transfer handler restores the
    ''' rest.
    ''' </summary>
    Private Sub ToolstripbuttonNeueAdr_Click(sender As Object, e As EventArgs) Handles ToolstripbuttonNeueAdr.Click
        Neu = True
        tbName.Text = ""
        tbZus.Text = ""
        tbStr.Text = ""
        tbOrt.Text = ""
        ToolStripButtonAdrSpeich.Enabled = False
        ToolstripbuttonNeueAdr.Enabled = False
        ToolStripButtonAdrLösch.Enabled = False
        ToolStripButtonAlleAdrLösch.Enabled = False
        ToolStripButtonAdrKop.Enabled = False
        ToolStripButtonAdrSchieb.Enabled = False
        tbName.Select()
    End Sub
    Private Sub ToolStripButtonAdrLösch_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdrLösch.Click, AdrLöschenToolStripMenuItem.Click
        Adressverwaltung.AdresseLöschen()
    End Sub
    Private Sub ToolStripButtonAlleAdrLösch_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAlleAdrLösch.Click
        Adressverwaltung.AlleAdrLöschen()
    End Sub
    Private Sub ToolStripButtonAdrKop_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdrKop.Click
        Clipboard.SetText(tbName.Text & Environment.NewLine & tbZus.Text & Environment.NewLine & tbStr.Text & Environment.NewLine & tbOrt.Text)
    End Sub
    Private Sub ToolStripButtonAdrSchieb_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdrSchieb.Click
        Adressverwaltung.AdrVerschieben()
    End Sub
    ''' <summary>
    ''' Besides saving, the button turns gold with the PBOK image and Timer1Sec is started.
    ''' </summary>
    Private Sub ToolStripButtonAdrSpeich_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdrSpeich.Click, AdresseSpeichernToolStripMenuItem.Click
        ' The menu item saves only what the button would save.
        If ToolStripButtonAdrSpeich.Enabled = False Then Exit Sub
        Adressverwaltung.AdresseSpeichern()
        Timer1Sec.Start()
        ToolStripButtonAdrSpeich.BackColor = Color.Gold
        ToolStripButtonAdrSpeich.Image = PBOK.Image
    End Sub
    ''' <summary>
    ''' Also handles a double click on a grid cell.
    ''' </summary>
    Private Sub ToolStripButtonAdrÜbern_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAdrÜbern.Click, DGVAdressen.CellDoubleClick
        ' Refuses the transfer of a sender with the logo box checked while no logo in LogoListBox
        ' is selected.
        If RBAbsender.Checked = True And CHKLogo.Checked = True And LogoListBox.SelectedIndex = -1 Then
            MessageBox.Show("Kein Absenderlogo ausgewählt!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Adressverwaltung.Übernahme()
            ' These are the buttons new-address mode disabled; save is not among them, since the
            ' LostFocus handlers control it.
            ToolStripButtonAdrLösch.Enabled = True
            ToolStripButtonAlleAdrLösch.Enabled = True
            ToolStripButtonAdrKop.Enabled = True
            ToolstripbuttonNeueAdr.Enabled = True
            ToolStripButtonAdrSchieb.Enabled = True
            ToolStripButtonAdrÜbern.Enabled = True
            GBAdresse.Enabled = True
            AdressenToolStripMenuItem.Enabled = True
            DruckToolStripMenuItem.Enabled = True
        End If
    End Sub
    Private Sub TBName_LostFocus(sender As Object, e As EventArgs) Handles tbName.LostFocus
        ' Save becomes available once name or addition is non-empty while Neu is set; this handler
        ' never disables it again.
        If Neu = True Then
            If tbName.Text.Length > 0 Or tbZus.Text.Length > 0 Then
                ToolStripButtonAdrSpeich.Enabled = True
            End If
        End If
    End Sub
    Private Sub TBZus_LostFocus(sender As Object, e As EventArgs) Handles tbZus.LostFocus
        ' Same rule as TBName_LostFocus, so leaving either field can enable save.
        If Neu = True Then
            If tbName.Text.Length > 0 Or tbZus.Text.Length > 0 Then
                ToolStripButtonAdrSpeich.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A selection of -1, set by cellClick when clearing, is ignored. Any real selection, including
    ''' one made by code in cellClick, needs a current grid row.
    ''' </summary>
    Private Sub LogoListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LogoListBox.SelectedIndexChanged
        If LogoListBox.SelectedIndex >= 0 Then
            ' Backslashes are turned into forward slashes, and the loaded image goes to
            ' AutoSizeImage with 180 and 110; the picture box then takes the size of the returned
            ' image.
            PBAbsLogo.Image = AutoSizeImage(Image.FromFile((Anwendungspfad & "Logos\" & LogoListBox.SelectedItem.ToString).Replace("\", "/")), 180, 110, False)
            PBAbsLogo.Height = (PBAbsLogo.Image).Height
            PBAbsLogo.Width = (PBAbsLogo.Image).Width
            ' The chosen file name and the flag "1" are written into columns 5 and 9 of the
            ' current row, so the grid shows the choice before anything is saved.
            DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(5).Value = LogoListBox.SelectedItem
            DGVAdressen.Rows(DGVAdressen.CurrentRow.Index).Cells(9).Value = "1"
        End If
    End Sub
    Private Sub DruckvorschauToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DruckvorschauToolStripMenuItem.Click

        ' If neither radio button is checked, Druckauswahl keeps its previous value.
        If RBEmpfänger.Checked = True Then
            Druckauswahl = "e"
        End If
        If RBAbsender.Checked = True Then
            Druckauswahl = "a"
        End If
        Dim pvForm As New PrintPreviewDialog
        ' Showing the preview renders PrintDocument1, which runs BeginPrint and its pagination.
        pvForm.Document = PrintDocument1
        pvForm.WindowState = FormWindowState.Maximized
        pvForm.ShowDialog()
        pvForm.Dispose()
    End Sub
    Private Sub AdressenAusdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdressenAusdruckenToolStripMenuItem.Click
        If RBEmpfänger.Checked = True Then
            Druckauswahl = "e"
        End If
        If RBAbsender.Checked = True Then
            Druckauswahl = "a"
        End If
        PrintDialog1.AllowCurrentPage = True
        PrintDialog1.AllowPrintToFile = True
        PrintDialog1.AllowSelection = True
        PrintDialog1.AllowSomePages = True
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' StandardPrintController prints without the progress dialog that the default
            ' controller shows.
            PrintDocument1.PrintController = New StandardPrintController
            PrintDocument1.Print()
        End If
    End Sub
    Public Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DocumentName = "Adressenliste"
        ÜberschrHöhe = 30
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = False
        ' Margins are left 80, right 10, top 10 and bottom 0, and OriginAtMargins puts the drawing
        ' origin at the top-left margin corner.
        PrintDocument1.DefaultPageSettings.Margins = New Margins(80, 10, 10, 0)
        ' PrintableArea is in hundredths of an inch; 80 is the left margin set above, and the
        ' height loses the heading plus a 30 line reserve. Mono gives a CUPS printer an empty
        ' PrintableArea; then the page less its margins (80 + 10 across, 10 down) stands for it.
        Dim Druckbereich As RectangleF = PrintDocument1.DefaultPageSettings.PrintableArea
        If Druckbereich.Width = 0 Then Druckbereich = New RectangleF(0, 0, PrintDocument1.DefaultPageSettings.PaperSize.Width - 90, PrintDocument1.DefaultPageSettings.PaperSize.Height - 10)
        maxWidth = CInt(Druckbereich.Width) - 80
        ' For a printable height of 1100 this gives 1100 - 30 - 30 = 1040.
        maxHeight = CInt(Druckbereich.Height) - ÜberschrHöhe - 30

        Dim rowIndex As Integer
        ' pages maps page numbers from 0 to their PageDetails; page 0 is added before the loop
        ' with a start row of 0.
        pages = New Dictionary(Of Integer, PageDetails)
        pageCounter = 0
        pages.Add(pageCounter, New PageDetails)
        rowIndex = 0
        ' Every page starts from the heading plus 30, and each printed row adds 30.
        RowSum = ÜberschrHöhe + 30

        'Adressen durchlaufen und alle Page Properties berechnen
        For r As Integer = 0 To DGVAdressen.Rows.Count - 1
            row = DGVAdressen.Item(1, r).Value.ToString
            ' Only rows whose column 8 equals Druckauswahl are counted.
            If Druckauswahl = DGVAdressen.Item(8, r).Value.ToString Then
                ' With maxHeight 1040 and a start of 60, rows fit while the sum stays below 1040,
                ' from 90 up to 1020, so 32 rows fit per page.
                If RowSum + 30 < maxHeight Then
                    RowSum += 30
                    rowIndex += 1
                    pages.Item(pageCounter) = New PageDetails With {
                         .columns = 4,
                         .rows = rowIndex,
                         .startCol = 0,
                         .startRow = pages(pageCounter).startRow
                    }
                Else
                    ' On overflow the current page is closed with its count, and the overflowing
                    ' row becomes the new page's startRow. rowIndex restarts at 0 without counting
                    ' that row.
                    pages.Item(pageCounter) = New PageDetails With {
                            .columns = 4,
                            .rows = rowIndex,
                            .startCol = pages(pageCounter).startCol,
                            .startRow = pages(pageCounter).startRow
                        }
                    pageCounter += 1
                    pages.Add(pageCounter, New PageDetails With {
                                   .columns = 4,
                                   .rows = 0,
                                   .startCol = 0,
                                   .startRow = r
                                   })
                    RowSum = ÜberschrHöhe + 30
                    rowIndex = 0
                End If
                ' This check is reached only when the last grid row is of the chosen kind; it
                ' copies rowIndex into a final page whose row count is still 0.
                If r = DGVAdressen.Rows.Count - 1 Then
                    If pages.Item(pageCounter).rows = 0 Then

                        pages.Item(pageCounter) = New PageDetails With {
                                 .columns = pages.Item(pageCounter).columns,
                                 .rows = rowIndex,
                                 .startCol = pages.Item(pageCounter).startCol,
                                 .startRow = pages.Item(pageCounter).startRow
                                 }
                    End If
                End If
            End If

        Next
    End Sub
End Class
