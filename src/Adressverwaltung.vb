' Manages stored sender ('a') and recipient ('e') addresses in the sysadr table of the Jet
' database aktDB, and places a chosen address onto the named text boxes of FrmDeck.pbBack. The
' grid DGVAdressen mirrors sysadr: column 1 holds name, 2 zus, 3 str, 4 ort, 5 logo, 6 and 7 the
' logo height and width, 8 adrart, 9 logoverw and 10 mittext. The save, delete, delete-all and
' move routines each point the shared con and cmd at aktDB, open, run one or more statements and
' close, then bring the grid back in line either in place or by calling DBlesen. Übernahme fills
' each layout field by setting the globals TBox, AktControl, AktContrName, AktIndex and
' AktAusgeblendet and then calling FrmDeck.FeldeigenschaftenSpeichern. NeuesLogo adds image files
' to the Logos folder and to LogoListBox, whose selection AdresseSpeichern stores with a sender.
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Strings
Module Adressverwaltung
    ''' <summary>
    ''' Copies the current grid row into the sender or recipient fields, chosen by the checked radio
    ''' button, and then returns the address panel to its idle state.
    ''' </summary>
    Public Sub Übernahme()
        AktArt = "text"
        If FrmDeck.RBAbsender.Checked Then
            ' Holds the Tag strings of the four sender boxes. Only the part before the first "*"
            ' is used, as AktIndex: a Tag of "5*x" splits into {"5","x"} and gives "5".
            Dim AbsenderInhalt(3) As String
            AbsenderInhalt(0) = FrmDeck.pbBack.Controls("AbsName").Tag.ToString
            AbsenderInhalt(1) = FrmDeck.pbBack.Controls("AbsZusatz").Tag.ToString
            AbsenderInhalt(2) = FrmDeck.pbBack.Controls("AbsStraße").Tag.ToString
            AbsenderInhalt(3) = FrmDeck.pbBack.Controls("AbsOrt").Tag.ToString
            'evtl. Logo entfernen
            con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
            cmd.Connection = con
            con.Open()
            Try
                cmd.CommandText = "delete from " & aktAufkl & " where name = 'Absenderlogo'"
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Element 'Absenderlogo' löschen fehlgeschlagen!")
            End Try
            con.Close()
            ' Walking backwards keeps the indices valid while removing. Exit For stops after the
            ' first PictureBox named Absenderlogo.
            For i = (FrmDeck.pbBack.Controls.Count - 1) To 0 Step -1
                If TypeOf FrmDeck.pbBack.Controls.Item(i) Is PictureBox Then
                    If FrmDeck.pbBack.Controls.Item(i).Name = "Absenderlogo" Then
                        FrmDeck.pbBack.Controls.RemoveAt(i)
                        Exit For
                    End If
                End If
            Next

            ' There are three cases: a logo with the address, a logo alone, or no logo.
            If FrmDeck.CHKLogo.Checked Then
                ' The logo is inserted before the fields are placed, because AbsZusatz is
                ' positioned from AbslogoUnten.
                FrmDeck.AbsLogoEinfügen()
                ' Logo with address: AbsName is kept but flagged as hidden (AktAusgeblendet "1",
                ' grey, tooltip) and its text is left alone. The other three lines take grid
                ' columns 2 to 4 and are stacked under the logo.
                If FrmDeck.RBmitAdresse.Checked Then
                    TBox = FrmDeck.pbBack.Controls("AbsName")
                    AktControl = FrmDeck.pbBack.Controls("AbsName")
                    AktContrName = "AbsName"
                    Dim Tagsplit1() As String = AbsenderInhalt(0).Split("*")
                    AktIndex = Tagsplit1(0)
                    AktAusgeblendet = "1"
                    FrmDeck.ToolTip1.SetToolTip(TBox, "ausgeblendet")
                    TBox.BackColor = Color.LightGray
                    TBox.ForeColor = Color.Gray
                    TBox.BorderStyle = BorderStyle.None
                    ' Offsets of 10 mm and, below, 7 mm scale with Zoom. At Zoom 1.5 the left
                    ' edges come to about 56.7 px and 39.7 px.
                    TBox.Left = 10 / 0.264583333333334 * Zoom
                    ' Each FeldeigenschaftenSpeichern call follows the assignments of TBox,
                    ' AktControl, AktContrName, AktIndex and AktAusgeblendet for one field, so
                    ' those assignments must stay ahead of it.
                    FrmDeck.FeldeigenschaftenSpeichern()
                    TBox = FrmDeck.pbBack.Controls("AbsZusatz")
                    AktControl = FrmDeck.pbBack.Controls("AbsZusatz")
                    AktContrName = "AbsZusatz"
                    Dim Tagsplit2() As String = AbsenderInhalt(1).Split("*")
                    AktIndex = Tagsplit2(0)
                    AktAusgeblendet = "0"
                    ' AbsZusatz starts 2 px below AbslogoUnten, the value in place right after
                    ' AbsLogoEinfügen.
                    TBox.Top = AbslogoUnten + 2
                    TBox.Left = 7 / 0.264583333333334 * Zoom
                    TBox.Text = FrmDeck.DGVAdressen.Item(2, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                    TBox.BackColor = Color.Ivory
                    TBox.ForeColor = Color.Black
                    FrmDeck.FeldeigenschaftenSpeichern()
                    TBox = FrmDeck.pbBack.Controls("AbsStraße")
                    AktControl = FrmDeck.pbBack.Controls("AbsStraße")
                    AktContrName = "AbsStraße"
                    Dim Tagsplit3() As String = AbsenderInhalt(2).Split("*")
                    AktIndex = Tagsplit3(0)
                    AktAusgeblendet = "0"
                    ' Each further line starts 2 px below the bottom of the box above it. A Zusatz
                    ' box with Top 100 and Height 20 puts Straße at Top 122.
                    TBox.Top = FrmDeck.pbBack.Controls("AbsZusatz").Top + FrmDeck.pbBack.Controls("AbsZusatz").Height + 2
                    TBox.Left = 7 / 0.264583333333334 * Zoom
                    TBox.Text = FrmDeck.DGVAdressen.Item(3, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                    TBox.BackColor = Color.Ivory
                    TBox.ForeColor = Color.Black
                    FrmDeck.FeldeigenschaftenSpeichern()

                    TBox = FrmDeck.pbBack.Controls("AbsOrt")
                    AktControl = FrmDeck.pbBack.Controls("AbsOrt")
                    AktContrName = "AbsOrt"
                    Dim Tagsplit4() As String = AbsenderInhalt(3).Split("*")
                    AktIndex = Tagsplit4(0)
                    AktAusgeblendet = "0"
                    TBox.Top = FrmDeck.pbBack.Controls("AbsStraße").Top + FrmDeck.pbBack.Controls("AbsStraße").Height + 2
                    TBox.Left = 7 / 0.264583333333334 * Zoom
                    TBox.Text = FrmDeck.DGVAdressen.Item(4, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                    TBox.BackColor = Color.Ivory
                    TBox.ForeColor = Color.Black
                    FrmDeck.FeldeigenschaftenSpeichern()
                Else
                    ' Logo alone: the four sender rows are deleted from aktAufkl inside one Try,
                    ' so an error in one delete skips the deletes that follow it.
                    con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
                    cmd.Connection = con
                    con.Open()
                    Try
                        cmd.CommandText = "delete from " & aktAufkl & " where name = 'AbsName'"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "delete from " & aktAufkl & " where name = 'AbsZusatz'"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "delete from " & aktAufkl & " where name = 'AbsStraße'"
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "delete from " & aktAufkl & " where name = 'AbsOrt'"
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message & Environment.NewLine & "Element '" & AktContrName & "' löschen fehlgeschlagen!")
                    End Try
                    con.Close()
                    ' With the sender text gone, AbsVorh is cleared, the sender option is
                    ' unchecked and ABlock is enabled again.
                    AbsVorh = False
                    FrmDeck.RBAbsender.Checked = False
                    ' Only TextBoxes are matched, so the Absenderlogo PictureBox survives even
                    ' though its name also starts with "Abs".
                    For i = (FrmDeck.pbBack.Controls.Count - 1) To 0 Step -1
                        If TypeOf FrmDeck.pbBack.Controls.Item(i) Is TextBox Then
                            If FrmDeck.pbBack.Controls.Item(i).Name.Substring(0, 3) = "Abs" Then
                                FrmDeck.pbBack.Controls.RemoveAt(i)
                            End If
                        End If
                    Next
                    FrmDeck.ABlock.Enabled = True
                End If
            Else
                ' No logo: all four lines take grid columns 1 to 4. AbsName gets AntiqueWhite and
                ' a single border, and the other lines stay Ivory.
                TBox = FrmDeck.pbBack.Controls("AbsName")
                AktControl = FrmDeck.pbBack.Controls("AbsName")
                AktContrName = "AbsName"
                Dim Tagsplit1() As String = AbsenderInhalt(0).Split("*")
                AktIndex = Tagsplit1(0)
                ' Setting "0" here makes a name that an earlier logo-with-address run flagged as
                ' hidden visible again.
                AktAusgeblendet = "0"
                TBox.Text = FrmDeck.DGVAdressen.Item(1, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                TBox.BackColor = Color.AntiqueWhite
                TBox.ForeColor = Color.Black
                TBox.BorderStyle = BorderStyle.FixedSingle

                FrmDeck.FeldeigenschaftenSpeichern()

                TBox = FrmDeck.pbBack.Controls("AbsZusatz")
                AktControl = FrmDeck.pbBack.Controls("AbsZusatz")
                AktContrName = "AbsZusatz"
                Dim Tagsplit2() As String = AbsenderInhalt(1).Split("*")
                AktIndex = Tagsplit2(0)
                AktAusgeblendet = "0"
                TBox.Text = FrmDeck.DGVAdressen.Item(2, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                TBox.BackColor = Color.Ivory
                TBox.ForeColor = Color.Black

                FrmDeck.FeldeigenschaftenSpeichern()

                TBox = FrmDeck.pbBack.Controls("AbsStraße")
                AktControl = FrmDeck.pbBack.Controls("AbsStraße")
                AktContrName = "AbsStraße"
                Dim Tagsplit3() As String = AbsenderInhalt(2).Split("*")
                AktIndex = Tagsplit3(0)
                AktAusgeblendet = "0"
                TBox.Text = FrmDeck.DGVAdressen.Item(3, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                TBox.BackColor = Color.Ivory
                TBox.ForeColor = Color.Black

                FrmDeck.FeldeigenschaftenSpeichern()

                TBox = FrmDeck.pbBack.Controls("AbsOrt")
                AktControl = FrmDeck.pbBack.Controls("AbsOrt")
                AktContrName = "AbsOrt"
                Dim Tagsplit4() As String = AbsenderInhalt(3).Split("*")
                AktIndex = Tagsplit4(0)
                AktAusgeblendet = "0"
                TBox.Text = FrmDeck.DGVAdressen.Item(4, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
                TBox.BackColor = Color.Ivory
                TBox.ForeColor = Color.Black
                FrmDeck.FeldeigenschaftenSpeichern()

            End If

        End If
        ' Recipient: the four Empf boxes take columns 1 to 4 the same way. AktIndex comes from
        ' each box's own Tag, read directly, so every Empf box needs a Tag here.
        If FrmDeck.RBEmpfänger.Checked Then
            Dim Empfaengerinhalt(3) As String
            If FrmDeck.pbBack.Controls("EmpfName").Tag IsNot Nothing Then
                Empfaengerinhalt(0) = FrmDeck.pbBack.Controls("EmpfName").Tag.ToString
            End If
            If FrmDeck.pbBack.Controls("EmpfZusatz").Tag IsNot Nothing Then
                Empfaengerinhalt(1) = FrmDeck.pbBack.Controls("EmpfZusatz").Tag.ToString
            End If
            If FrmDeck.pbBack.Controls("EmpfStr").Tag IsNot Nothing Then
                Empfaengerinhalt(2) = FrmDeck.pbBack.Controls("EmpfStr").Tag.ToString
            End If
            If FrmDeck.pbBack.Controls("EmpfOrt").Tag IsNot Nothing Then
                Empfaengerinhalt(3) = FrmDeck.pbBack.Controls("EmpfOrt").Tag.ToString
            End If

            TBox = FrmDeck.pbBack.Controls("EmpfName")
            AktControl = FrmDeck.pbBack.Controls("Empfname")
            AktContrName = "EmpfName"
            Dim Tagsplit1() As String = TBox.Tag.ToString.Split("*")
            AktIndex = Tagsplit1(0)
            AktAusgeblendet = "0"
            TBox.Text = FrmDeck.DGVAdressen.Item(1, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
            TBox.BackColor = Color.Ivory
            TBox.ForeColor = Color.Black

            FrmDeck.FeldeigenschaftenSpeichern()

            TBox = FrmDeck.pbBack.Controls("EmpfZusatz")
            AktControl = FrmDeck.pbBack.Controls("EmpfZusatz")
            AktContrName = "EmpfZusatz"
            Dim Tagsplit2() As String = TBox.Tag.ToString.Split("*")
            AktIndex = Tagsplit2(0)
            AktAusgeblendet = "0"
            TBox.Text = FrmDeck.DGVAdressen.Item(2, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
            TBox.BackColor = Color.Ivory
            TBox.ForeColor = Color.Black

            FrmDeck.FeldeigenschaftenSpeichern()

            TBox = FrmDeck.pbBack.Controls("EmpfStr")
            AktControl = FrmDeck.pbBack.Controls("EmpfStr")
            AktContrName = "EmpfStr"
            Dim Tagsplit3() As String = TBox.Tag.ToString.Split("*")
            AktIndex = Tagsplit3(0)
            AktAusgeblendet = "0"
            TBox.Text = FrmDeck.DGVAdressen.Item(3, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
            TBox.BackColor = Color.Ivory
            TBox.ForeColor = Color.Black
            FrmDeck.FeldeigenschaftenSpeichern()

            TBox = FrmDeck.pbBack.Controls("EmpfOrt")
            AktControl = FrmDeck.pbBack.Controls("EmpfOrt")
            AktContrName = "EmpfOrt"


            Dim Tagsplit4() As String = TBox.Tag.ToString.Split("*")
            AktIndex = Tagsplit4(0)
            AktAusgeblendet = "0"

            TBox.Text = FrmDeck.DGVAdressen.Item(4, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString
            TBox.BackColor = Color.Ivory
            TBox.ForeColor = Color.Black

            FrmDeck.FeldeigenschaftenSpeichern()
        End If
        ' After either transfer, the toolbar buttons (other toolbar item types are skipped), the
        ' menu items and their dropdown entries are enabled again.
        For Each button As ToolStripItem In FrmDeck.ToolStripAdr.Items
            If TypeOf button Is ToolStripButton Then
                button.Enabled = True
            End If
        Next
        For Each button As ToolStripMenuItem In FrmDeck.MenuStripAdressen.Items
            button.Enabled = True
        Next
        For Each button As ToolStripMenuItem In FrmDeck.AdressenToolStripMenuItem.DropDownItems
            button.Enabled = True
        Next

        FrmDeck.GBAdresse.Enabled = True
        ' Hiding every row leaves the list empty until a kind is picked again. Both options are
        ' then cleared, the transfer button is disabled, the first tab is shown and the edit boxes
        ' are emptied.
        For z = 0 To FrmDeck.DGVAdressen.Rows.Count - 1
            FrmDeck.DGVAdressen.Rows(z).Visible = False
        Next
        FrmDeck.RBAbsender.Checked = False
        FrmDeck.RBEmpfänger.Checked = False
        FrmDeck.ToolStripButtonAdrÜbern.Enabled = False
        FrmDeck.TabControl1.SelectedIndex = 0
        FrmDeck.GbWerkzeug.Visible = False
        FrmDeck.tbName.Text = ""
        FrmDeck.tbZus.Text = ""
        FrmDeck.tbStr.Text = ""
        FrmDeck.tbOrt.Text = ""
    End Sub
    ''' <summary>
    ''' Writes the four edit boxes and the logo settings to sysadr. It inserts when Neu is set and
    ''' otherwise updates the record keyed by AdrMerkIndex. It returns at once if the grid has no
    ''' rows.
    ''' </summary>
    Public Sub AdresseSpeichern()
        If FrmDeck.DGVAdressen.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim aktlogo As String
        Dim logoverw As String = ""
        Dim mittext As String = ""
        ' Any state other than RBAbsender being checked saves as 'e', and recipients never carry a
        ' logo.
        If FrmDeck.RBAbsender.Checked Then
            AdrArt = "a"
            ' When logos are listed, the selected file name is stored, logoverw becomes "1" and
            ' mittext follows RBmitAdresse. If CHKLogo is unchecked, both flags keep their initial
            ' values rather than "0".
            If FrmDeck.LogoListBox.Items.Count > 0 Then
                aktlogo = FrmDeck.LogoListBox.SelectedItem.ToString
                If FrmDeck.CHKLogo.Checked Then
                    logoverw = "1"
                    If FrmDeck.RBmitAdresse.Checked Then
                        mittext = "1"
                    Else
                        mittext = "0"
                    End If
                End If
            Else
                aktlogo = ""
                logoverw = "0"
                mittext = "0"
            End If
        Else
            AdrArt = "e"
            aktlogo = ""
            logoverw = "0"
            mittext = "0"
        End If
        ' The connection is opened outside the Try and closed once at the end, after success and
        ' after a caught error alike.
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()
        Try
            ' OleDb binds "?" markers by position, not by parameter name, so the AddWithValue
            ' calls must keep the column order shared by both statements. The update key is
            ' appended to the text.
            If Neu Then
                cmd.CommandText = "insert into sysadr (name, str, ort, zus, logo, grafikh, grafikb, adrart, logoverw, mittext) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Else
                cmd.CommandText = "update sysadr set name  = ?, str = ?, ort = ?, zus = ?, logo = ?, grafikh = ?, grafikb = ?, adrart = ?, logoverw= ?, mittext = ? where auto = " & AdrMerkIndex
            End If
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@name", FrmDeck.tbName.Text)
            cmd.Parameters.AddWithValue("@str", FrmDeck.tbStr.Text)
            cmd.Parameters.AddWithValue("@ort", FrmDeck.tbOrt.Text)
            cmd.Parameters.AddWithValue("@zus", FrmDeck.tbZus.Text)
            cmd.Parameters.AddWithValue("@logo", aktlogo)
            ' Logo height and width are taken from the up-down controls and stored as text.
            cmd.Parameters.AddWithValue("@grafikh", FrmDeck.UPDLogoH.Value.ToString)
            cmd.Parameters.AddWithValue("@grafikb", FrmDeck.UPDLogoB.Value.ToString)
            cmd.Parameters.AddWithValue("@adrart", AdrArt)
            cmd.Parameters.AddWithValue("@logoverw", logoverw)
            cmd.Parameters.AddWithValue("@mittext", mittext)
            cmd.ExecuteNonQuery()
            ' Clearing after the call keeps the shared cmd from carrying these parameters into
            ' later plain-text commands.
            cmd.Parameters.Clear()
            ' A new record's key is not known here, so the grid is reloaded and the row is found
            ' by name plus zus. Every match triggers a cell click, so with duplicates the last
            ' match ends up current. The count takes the new address, and the buttons that a new
            ' address locked are enabled again.
            If Neu Then
                FrmDeck.DBlesen()
                For z = 0 To FrmDeck.DGVAdressen.Rows.Count - 1
                    ' Only rows whose column 8 matches the kind just saved stay visible.
                    FrmDeck.DGVAdressen.Rows(z).Visible = (FrmDeck.DGVAdressen.Rows(z).Cells(8).Value.ToString = AdrArt)
                Next
                If AdrArt = "a" Then AbsZahl = AbsZahl + 1 Else EmpfZahl = EmpfZahl + 1
                For Each button As ToolStripItem In FrmDeck.ToolStripAdr.Items
                    If TypeOf button Is ToolStripButton Then button.Enabled = True
                Next
                For z = 0 To FrmDeck.DGVAdressen.Rows.Count - 1
                    If FrmDeck.DGVAdressen.Rows(z).Cells(1).Value.ToString = FrmDeck.tbName.Text And FrmDeck.DGVAdressen.Rows(z).Cells(2).Value.ToString = FrmDeck.tbZus.Text Then
                        FrmDeck.DGVAdressen.CurrentCell = FrmDeck.DGVAdressen.Rows(z).Cells(1)
                        FrmDeck.DgvAdressen_cellClick(sender, e)
                    End If
                Next
            Else
                ' An update refreshes the current grid row in place without a reload. The grid
                ' order is name, zus, str, ort, which differs from the parameter order name, str,
                ' ort, zus.
                FrmDeck.DGVAdressen.Item(1, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.tbName.Text
                FrmDeck.DGVAdressen.Item(2, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.tbZus.Text
                FrmDeck.DGVAdressen.Item(3, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.tbStr.Text
                FrmDeck.DGVAdressen.Item(4, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.tbOrt.Text
                FrmDeck.DGVAdressen.Item(5, FrmDeck.DGVAdressen.CurrentRow.Index).Value = aktlogo
                FrmDeck.DGVAdressen.Item(6, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.UPDLogoH.Value.ToString
                FrmDeck.DGVAdressen.Item(7, FrmDeck.DGVAdressen.CurrentRow.Index).Value = FrmDeck.UPDLogoB.Value.ToString
                FrmDeck.DGVAdressen.Item(8, FrmDeck.DGVAdressen.CurrentRow.Index).Value = AdrArt
                FrmDeck.DGVAdressen.Item(9, FrmDeck.DGVAdressen.CurrentRow.Index).Value = logoverw
                FrmDeck.DGVAdressen.Item(10, FrmDeck.DGVAdressen.CurrentRow.Index).Value = mittext
            End If
        Catch ex As Exception
            ' Parameters are cleared on failure too, so the next command on cmd starts empty.
            cmd.Parameters.Clear()
            MessageBox.Show(ex.Message & Environment.NewLine & "Adresse speichern fehlgeschlagen!")
        End Try
        con.Close()
    End Sub
    ''' <summary>
    ''' After a confirmation showing the column-1 value, it deletes sysadr record AdrMerkIndex,
    ''' removes the current grid row, and then selects another address of the same kind or empties
    ''' the panel.
    ''' </summary>
    Public Sub AdresseLöschen()
        If MessageBox.Show("Wollen Sie die Adresse '" & FrmDeck.DGVAdressen.Item(1, FrmDeck.DGVAdressen.CurrentRow.Index).Value.ToString & "' löschen?", "Adresse löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        Try
            con.Open()
            ' The database row is chosen by AdrMerkIndex, but the grid row removed is the current
            ' one, so both must refer to the same address.
            cmd.CommandText = "delete from sysadr where auto = " & AdrMerkIndex
            cmd.ExecuteNonQuery()
            ' The connection is closed right after the delete. An error in the grid work that
            ' follows reaches the Catch, which closes it again and shows a message.
            con.Close()
            ' The row leaves the selection first (Mono keeps a removed current row selected, which
            ' throws later); the first address of the same kind becomes current below.
            rowmerker = FrmDeck.DGVAdressen.CurrentRow.Index
            FrmDeck.DGVAdressen.CurrentCell = Nothing
            FrmDeck.DGVAdressen.Rows.RemoveAt(rowmerker)
            ' The kind comes from the radio buttons, not from column 8 of the removed row. For
            ' example, AbsZahl 3 becomes 2 and the label reads "2 gespeicherte Absender".
            If FrmDeck.RBAbsender.Checked Then
                AbsZahl = AbsZahl - 1
                FrmDeck.LBLAdrAnz.Text = AbsZahl & " gespeicherte Absender"
                If AbsZahl > 0 Then
                    ' The first row with 'a' in column 8 becomes current and is loaded through the
                    ' click handler. Exit For limits this to one row.
                    For z = 0 To FrmDeck.DGVAdressen.Rows.Count - 1
                        If FrmDeck.DGVAdressen.Item(8, z).Value.ToString = "a" Then
                            FrmDeck.DGVAdressen.CurrentCell = FrmDeck.DGVAdressen.Item(1, z)
                            FrmDeck.DgvAdressen_cellClick(sender, e)
                            Exit For
                        End If
                    Next
                Else
                    ' With no senders left, the edit boxes are emptied and delete, delete-all,
                    ' move and copy are disabled, since there is nothing for them to act on.
                    FrmDeck.tbName.Text = ""
                    FrmDeck.tbZus.Text = ""
                    FrmDeck.tbStr.Text = ""
                    FrmDeck.tbOrt.Text = ""
                    FrmDeck.AdrLöschenToolStripMenuItem.Enabled = False
                    FrmDeck.AlleAdrLöschenToolStripMenuItem.Enabled = False
                    FrmDeck.AdrNachVerschiebenToolStripMenuItem.Enabled = False
                    FrmDeck.ToolStripButtonAdrLösch.Enabled = False
                    FrmDeck.ToolStripButtonAlleAdrLösch.Enabled = False
                    FrmDeck.ToolStripButtonAdrKop.Enabled = False
                End If
            End If
            ' The same steps are taken for recipients, keyed on 'e' and EmpfZahl.
            If FrmDeck.RBEmpfänger.Checked Then
                EmpfZahl = EmpfZahl - 1
                FrmDeck.LBLAdrAnz.Text = EmpfZahl & " gespeicherte Empfänger"
                If EmpfZahl > 0 Then
                    For z = 0 To FrmDeck.DGVAdressen.Rows.Count - 1
                        If FrmDeck.DGVAdressen.Item(8, z).Value.ToString = "e" Then
                            FrmDeck.DGVAdressen.CurrentCell = FrmDeck.DGVAdressen.Item(1, z)
                            FrmDeck.DgvAdressen_cellClick(sender, e)
                            Exit For
                        End If
                    Next
                Else
                    FrmDeck.tbName.Text = ""
                    FrmDeck.tbZus.Text = ""
                    FrmDeck.tbStr.Text = ""
                    FrmDeck.tbOrt.Text = ""
                    FrmDeck.AdrLöschenToolStripMenuItem.Enabled = False
                    FrmDeck.AlleAdrLöschenToolStripMenuItem.Enabled = False
                    FrmDeck.AdrNachVerschiebenToolStripMenuItem.Enabled = False
                    FrmDeck.ToolStripButtonAdrLösch.Enabled = False
                    FrmDeck.ToolStripButtonAlleAdrLösch.Enabled = False
                    FrmDeck.ToolStripButtonAdrKop.Enabled = False
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Löschen fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
    End Sub
    Public Sub AlleAdrLöschen()
        ' Only the kind whose radio button is checked is confirmed and deleted, and one of the two
        ' must be checked for CommandText to be set. Afterwards the grid is read again.
        If FrmDeck.RBAbsender.Checked Then
            If MessageBox.Show("Wollen Sie wirklich alle gespeicherten Absender löschen?", "alle Absender löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        If FrmDeck.RBEmpfänger.Checked Then
            If MessageBox.Show("Wollen Sie wirklich alle gespeicherten Empfänger löschen?", "alle Empfänger löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' An error shows a message, closes the connection and returns, so the grid and panel stay
        ' as they were.
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()
        Try
            If FrmDeck.RBAbsender.Checked Then cmd.CommandText = "delete from sysadr where adrart = 'a'"
            If FrmDeck.RBEmpfänger.Checked Then cmd.CommandText = "delete from sysadr where adrart = 'e'"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Löschen fehlgeschlagen!")
            con.Close()
            Exit Sub
        End Try
        con.Close()
        ' Reloading keeps the addresses of the other kind, hidden as the list shows none of this one.
        FrmDeck.DBlesen()
        ' The count label, edit boxes and every action that needs a selected address are reset,
        ' because no address of this kind remains.
        FrmDeck.LBLAdrAnz.Text = ""
        FrmDeck.tbName.Text = ""
        FrmDeck.tbZus.Text = ""
        FrmDeck.tbStr.Text = ""
        FrmDeck.tbOrt.Text = ""
        FrmDeck.AdrLöschenToolStripMenuItem.Enabled = False
        FrmDeck.AlleAdrLöschenToolStripMenuItem.Enabled = False
        FrmDeck.AdrNachVerschiebenToolStripMenuItem.Enabled = False
        FrmDeck.ToolStripButtonAdrLösch.Enabled = False
        FrmDeck.ToolStripButtonAlleAdrLösch.Enabled = False
        FrmDeck.ToolStripButtonAdrKop.Enabled = False
    End Sub
    ''' <summary>
    ''' Moves record AdrMerkIndex to the other kind by rewriting its adrart.
    ''' </summary>
    Public Sub AdrVerschieben()
        con.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB)
        cmd.Connection = con
        con.Open()

        Try
            ' Switches adrart of record AdrMerkIndex between 'a' and 'e'. The grid is read again
            ' below and filtered by the checked kind's handler.
            If FrmDeck.RBAbsender.Checked Then
                cmd.CommandText = "update sysadr set adrart = 'e' where auto = " & AdrMerkIndex
            Else
                cmd.CommandText = "update sysadr set adrart = 'a' where auto = " & AdrMerkIndex
            End If

            cmd.ExecuteNonQuery()


        Catch ex As Exception
            ' On failure the connection is closed and the method returns before reloading, so the
            ' grid is left unchanged.
            MessageBox.Show(ex.Message & Environment.NewLine & "Verschieben der Adresse fehlgeschlagen!")
            con.Close()
            Exit Sub

        End Try
        con.Close()
        FrmDeck.DBlesen()
        ' Both handlers are called with the module-level sender and e, after the reload.
        FrmDeck.RBAbsender_CheckedChanged(sender, e)
        FrmDeck.RBEmpfänger_CheckedChanged(sender, e)
        ' The move does not change the radio buttons, so a checked sender option means the address
        ' is now a recipient, and the reverse. Both messages use the title "Adresse kopieren".
        If FrmDeck.RBAbsender.Checked Then MessageBox.Show("Verschieben nach 'Empfänger' erfolgreich!", "Adresse kopieren", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If FrmDeck.RBEmpfänger.Checked Then MessageBox.Show("Verschieben nach 'Absender' erfolgreich!", "Adresse kopieren", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Lets the user pick an image, copies it into the Logos folder under the application path and
    ''' adds its file name to LogoListBox.
    ''' </summary>
    Public Sub NeuesLogo()
        Dim aktposition As Integer
        Dim dateiname As String
        FrmDeck.OpenFileDialog1.InitialDirectory = (Anwendungspfad)
        FrmDeck.OpenFileDialog1.Title = "neues Absenderlogo"
        FrmDeck.OpenFileDialog1.Filter = "Grafik-Dateien|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif"
        If FrmDeck.OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' The file name is whatever follows the last "\" or "/". For "C:\Bilder\logo.png"
            ' (length 18) the last separator sits at index 9, so Substring(10, 8) gives
            ' "logo.png". With no separator the index is -1 and the whole string is kept.
            aktposition = FrmDeck.OpenFileDialog1.FileName.LastIndexOfAny("\/".ToCharArray)
            dateiname = FrmDeck.OpenFileDialog1.FileName.Substring(aktposition + 1, FrmDeck.OpenFileDialog1.FileName.Length - aktposition - 1)
            ' The target path is built by plain concatenation, so Anwendungspfad must end with a
            ' separator. An existing file with the same name is never overwritten; only an
            ' information message is shown.
            If File.Exists(Anwendungspfad & "Logos\" & dateiname) = False Then
                File.Copy(FrmDeck.OpenFileDialog1.FileName, Anwendungspfad & "Logos\" & dateiname)
                FrmDeck.LogoListBox.Items.Add(dateiname)
                ' Selecting the new entry makes it the logo that AdresseSpeichern stores for a
                ' sender.
                FrmDeck.LogoListBox.SelectedIndex = FrmDeck.LogoListBox.Items.Count() - 1
            Else
                MessageBox.Show("'" & Anwendungspfad & "Logos\" & dateiname & "' ist schon als Logo vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If
    End Sub


End Module
