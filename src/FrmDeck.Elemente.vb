' Adds layout elements to the label design stored in the database table named by aktAufkl, and
' shows each one as a control on pbBack: a sender logo, vertical and horizontal lines, and
' four-line recipient and sender address blocks. Each adding method follows one order: open con on
' aktDB, insert a row in millimetres, scan every row to set prüfIndex to the largest index, close,
' then build the control. Each control's Tag starts with that index and joins the mouse handlers
' shared by all elements. Screen sizes are millimetres divided by 0.2645833 and multiplied by
' Zoom. CHKAlles selects or clears every button in BtnArray, and TBZoom reads the stored geometry
' into the O* arrays before showing the zoom bar.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class FrmDeck
    Inherits Form

    ''' <summary>
    ''' Called without a Handles clause, so it runs only when other code calls it. LogoListBox must
    ''' have a selected item, because SelectedItem.ToString is called on it directly.
    ''' </summary>
    Sub AbsLogoEinfügen()
        AktGrafik = LogoListBox.SelectedItem.ToString
        ' The file is copied from Logos to pics only when pics lacks it, so an existing file in
        ' pics is never overwritten and File.Copy is never asked to overwrite one.
        If Not IO.File.Exists(Anwendungspfad & "pics\" & AktGrafik) Then
            System.IO.File.Copy(Anwendungspfad & "Logos\" & AktGrafik, Anwendungspfad & "pics\" & AktGrafik)
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Try
            ' Removing every row named Absenderlogo first means a second call replaces the earlier
            ' logo row instead of adding another.
            cmd.CommandText = "delete from " & aktAufkl & " where name = 'Absenderlogo'"
            cmd.ExecuteNonQuery()
            ' OLE DB binds ? placeholders by position, not by name, so the three AddWithValue
            ' calls must stay in the order breite, höhe, grafik.
            cmd.CommandText = "insert into " & aktAufkl & "(name, art, oben, links, breite, höhe,  grafik, align, ausblend) values 
                        ('Absenderlogo', 'bild', '7', '7', ?, ?, ?, '0', '0')"
            cmd.Parameters.AddWithValue("?", CStr(UPDLogoB.Value))
            cmd.Parameters.AddWithValue("?", CStr(UPDLogoH.Value))
            cmd.Parameters.AddWithValue("?", AktGrafik)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Grafik speichern fehlgeschlagen!")
        End Try
        ' Clearing after the Try runs even when the insert failed, so the select below and later
        ' uses of the shared cmd carry no leftover parameters.
        cmd.Parameters.Clear()
        ' The control is given the largest index in the table. With stored indexes 3, 7 and 5 the
        ' result is 7, and an empty table leaves 0.
        prüfIndex = 0
        cmd.CommandText = "select * from " & aktAufkl
        reader = cmd.ExecuteReader
        Do While reader.Read
            If CInt(reader.Item("index").ToString) > prüfIndex Then
                prüfIndex = CInt(reader.Item("index").ToString)
            End If
        Loop
        reader.Close()
        con.Close()
        PBAbsLogo = New PictureBox
        With PBAbsLogo
            .Parent = pbBack
            .Parent.Controls.Add(PBAbsLogo)
            .Name = "Absenderlogo"
            ' 0.264583 mm is one pixel at 96 DPI, so 7 mm are 26.457 px. This matches the stored oben
            ' and links of '7'.
            .Location = New Point(CInt(7 / 0.264583333333334 * Zoom), CInt(7 / 0.264583333333334 * Zoom))
            .SizeMode = PictureBoxSizeMode.Normal
            ' The image is loaded from Logos, scaled by AutoSizeImage to the box size in pixels.
            ' At Zoom 1 a 30 mm width gives 30 / 0.2645833 = 113.4, so 113 px.
            .Image = AutoSizeImage(Image.FromFile((Anwendungspfad & "Logos\" & AktGrafik).Replace("\", "/")), CInt(Convert.ToDouble(UPDLogoB.Value) / 0.264583333333334 * Zoom), CInt(Convert.ToDouble(UPDLogoH.Value) / 0.264583333333334 * Zoom), False)
            ' The Double is converted to Integer on assignment, rounding to the nearest pixel, so
            ' Width and Height match the size passed to AutoSizeImage.
            .Width = Convert.ToDouble(UPDLogoB.Value) / 0.264583333333334 * Zoom
            .Height = Convert.ToDouble(UPDLogoH.Value) / 0.264583333333334 * Zoom
            .BringToFront()
            .BorderStyle = BorderStyle.None
            .AutoSize = False
            .Visible = True
            ' Tag fields are separated by *: index, name, art, a 0, the empty forecolor and
            ' backcolor fields, then the graphic name in the seventh field, as in the text and
            ' line Tags below.
            .Tag = prüfIndex & "*Absenderlogo*bild*0***" & AktGrafik
            ' All three handlers are the same ones attached to every line and text box in this
            ' file, so all elements are dragged alike.
            AddHandler PBAbsLogo.MouseDown, AddressOf CArray_MouseDown
            AddHandler PBAbsLogo.MouseMove, AddressOf CArray_MouseMove
            AddHandler PBAbsLogo.MouseUp, AddressOf CArray_MouseUp
        End With
        ' The bottom edge is in pixels at the current Zoom, not in millimetres.
        AbslogoUnten = PBAbsLogo.Top + PBAbsLogo.Height 'für Rahmen berechnen
    End Sub
    ''' <summary>
    ''' Adds a vertical black line, stored as 1 mm wide and 50 mm high, with the name Linie| marking
    ''' its orientation.
    ''' </summary>
    Private Sub TBSenk_Click(sender As Object, e As EventArgs) Handles tbSenk.Click
        BacColor = ColorTranslator.ToHtml(Drawing.Color.Black)
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Try
            ' BacColor holds the HTML form of black, and the same text goes into the backcolor
            ' column and into the Tag's sixth field.
            cmd.CommandText = "insert into " & aktAufkl & "(name, art, oben, links, breite, höhe, backcolor, ausblend) values ('Linie|', 'linie', '" & pbBack.Top & "', '" & pbBack.Left & "', '1', '50', '" & BacColor & "', '0')"
            cmd.ExecuteNonQuery()
            prüfIndex = 0
            cmd.CommandText = "select * from " & aktAufkl
            reader = cmd.ExecuteReader
            Do While reader.Read
                If CInt(reader.Item("index").ToString) > prüfIndex Then
                    prüfIndex = CInt(reader.Item("index").ToString)
                End If
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Linie speichern fehlgeschlagen!")
        End Try
        con.Close()


        Linie = New Label
        With Linie
            .Parent = pbBack
            .Parent.Controls.Add(Linie)
            .Name = "Linie|"
            ' 1 mm and 50 mm in pixels at 96 DPI, scaled by Zoom to match the
            ' stored breite '1' and höhe '50'.
            .Width = 1 / 0.264583333333334 * Zoom
            .Height = 50 / 0.264583333333334 * Zoom
            ' Placed where it is stored: the insert above writes pbBack.Left and pbBack.Top into
            ' the millimetre columns links and oben.
            .Location = New Point(CInt(pbBack.Left / 0.264583333333334 * Zoom), CInt(pbBack.Top / 0.264583333333334 * Zoom))
            .BackColor = Color.Black
            .Visible = True
            .BringToFront()
            .BorderStyle = BorderStyle.None
            .AutoSize = False
            ' Lines use the sixth Tag field for their colour and leave the forecolor field empty,
            ' matching the row's backcolor column.
            .Tag = prüfIndex & "*Linie|*linie*0**" & ColorTranslator.ToHtml(Color.Black) & "*"
            AddHandler Linie.MouseDown, AddressOf CArray_MouseDown
            AddHandler Linie.MouseMove, AddressOf CArray_MouseMove
            AddHandler Linie.MouseUp, AddressOf CArray_MouseUp
        End With
    End Sub

    ''' <summary>
    ''' Adds a horizontal black line, stored as 50 mm wide and 1 mm high, and placed where it is
    ''' stored, as the vertical one.
    ''' </summary>
    Private Sub TBWaag_Click(sender As Object, e As EventArgs) Handles tbWaag.Click
        BacColor = ColorTranslator.ToHtml(Drawing.Color.Black)
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Try
            cmd.CommandText = "insert into " & aktAufkl & "(name, art, oben, links, breite, höhe, backcolor, ausblend) values ('Linie--', 'linie', '" & pbBack.Top & "', '" & pbBack.Left & "', '50', '1', '" & BacColor & "', '0')"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Linie speichern fehlgeschlagen!")
        End Try

        ' This scan sits after the Try, so it also runs when the insert failed. It then yields the
        ' largest index already present.
        prüfIndex = 0
        cmd.CommandText = "select * from " & aktAufkl
        reader = cmd.ExecuteReader
        Do While reader.Read
            If CInt(reader.Item("index").ToString) > prüfIndex Then
                prüfIndex = CInt(reader.Item("index").ToString)
            End If
        Loop
        reader.Close()
        con.Close()
        Linie = New Label
        With Linie
            .Parent = pbBack
            .Parent.Controls.Add(Linie)
            .Name = "Linie--"
            ' 50 mm gives 189 px wide at Zoom 1, and 1 mm gives 4 px high.
            .Width = 50 / 0.264583333333334 * Zoom
            .Height = 1 / 0.264583333333334 * Zoom
            .Location = New Point(CInt(pbBack.Left / 0.264583333333334 * Zoom), CInt(pbBack.Top / 0.264583333333334 * Zoom))
            .BackColor = Color.Black
            .Visible = True
            .BringToFront()
            .BorderStyle = BorderStyle.None
            .AutoSize = False
            .Tag = prüfIndex & "*Linie--*linie*0**" & ColorTranslator.ToHtml(Color.Black) & "*"
            AddHandler Linie.MouseDown, AddressOf CArray_MouseDown
            AddHandler Linie.MouseMove, AddressOf CArray_MouseMove
            AddHandler Linie.MouseUp, AddressOf CArray_MouseUp
        End With
    End Sub


    ''' <summary>
    ''' The first characters of GbWerkzeug.Text pick the recipient or sender radio button. The text
    ''' needs at least four characters, or Substring(0, 4) throws.
    ''' </summary>
    Private Sub CMDAdrEinf_Click(sender As Object, e As EventArgs) Handles CMDAdrEinf.Click
        If GbWerkzeug.Text.Substring(0, 4) = "Empf" Then
            RBEmpfänger.Checked = True
        End If
        If GbWerkzeug.Text.Substring(0, 3) = "Abs" Then
            RBAbsender.Checked = True
        End If
        ' Switches to the third tab and disables every address action except take-over and save,
        ' for both the toolbar and the menu.
        TabControl1.SelectedIndex = 2
        ToolStripButtonAdrLösch.Enabled = False
        ToolStripButtonAlleAdrLösch.Enabled = False
        ToolStripButtonAdrKop.Enabled = False
        ToolstripbuttonNeueAdr.Enabled = False
        ToolStripButtonAdrSchieb.Enabled = False
        ToolStripButtonAdrÜbern.Enabled = True
        ToolStripButtonAdrSpeich.Enabled = True
        GBAdresse.Enabled = False
        AdressenToolStripMenuItem.Enabled = True
        NeueAdrToolStripMenuItem.Enabled = False
        AdrLöschenToolStripMenuItem.Enabled = False
        AlleAdrLöschenToolStripMenuItem.Enabled = False
        AdrKopierenToolStripMenuItem.Enabled = False
        AdrNachVerschiebenToolStripMenuItem.Enabled = False
        AdresseSpeichernToolStripMenuItem.Enabled = True
        AdresseInFormularÜbernehmenToolStripMenuItem.Enabled = True
        DruckToolStripMenuItem.Enabled = False
        ToolStripButtonAdrÜbern.Enabled = True
    End Sub
    Private Sub Empfblock_Click(sender As Object, e As EventArgs) Handles Empfblock.Click
        Dim Top, Left, Width As Integer, Höhe As String, TBHöhe As Integer, Font As Font
        ' Both label dimensions must exceed 50 for the roomy layout: 50 mm wide boxes, 20 px in
        ' from pbBack's corner, 11 pt font. Otherwise boxes span the full aktBreite from the
        ' corner with 8 pt, so aktBreite 40 gives 151 px at Zoom 1 and breite '40'.
        If aktBreite > 50 And aktHöhe > 50 Then
            Top = pbBack.Top + 20
            Left = pbBack.Left + 20
            Width = 50 / 0.264583333333334 * Zoom
            ' Despite its name, Höhe is written to the breite column. 50 mm matches the width
            ' above, and the stored height is always '6', as the 6 mm of TBHöhe.
            Höhe = 50
            TBHöhe = 6 / 0.264583333333334 * Zoom
            ' CInt rounds to even at .5, so at Zoom 1.5 the size 16.5 becomes 16. The stored
            ' fontsize is then Math.Round(16 / 1.5) = 11 again.
            Font = New Font("Arial", CInt(11 * Zoom), FontStyle.Regular)
        Else
            Top = pbBack.Top
            Left = pbBack.Left
            Width = aktBreite / 0.264583333333334 * Zoom
            Höhe = aktBreite
            TBHöhe = 6 / 0.264583333333334 * Zoom
            Font = New Font("Arial", CInt(8 * Zoom), FontStyle.Regular)
        End If
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        con.Open()
        Dim oben As String, links As String
        Dim name As String = ""
        Dim legend As String = ""
        ' i is not declared here, so the loop counter is shared with the rest of the form. The
        ' loop runs for i = 0 to 3, adding one row and one box for each address line.
        i = 0
        Do
            Select Case i
                Case 0
                    name = "EmpfName"
                    legend = "Empfängername"
                    Tex = "Empfängername"
                Case 1
                    name = "EmpfZusatz"
                    legend = "EmpfängerZusatz"
                    Tex = "Empfängerzusatz"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
                Case 2
                    name = "EmpfStr"
                    legend = "Empfängerstraße"
                    Tex = "Empfängerstraße"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
                Case 3
                    name = "EmpfOrt"
                    legend = "Empfängerort"
                    Tex = "Empfängerort"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
            End Select

            ' Whatever the case set, every line is stored with an ivory background and black text.
            BacColor = ColorTranslator.ToHtml(Color.Ivory)
            ForColor = ColorTranslator.ToHtml(Color.Black)
            ' Converts the pixel position back to millimetres, rounded to one decimal. Top 30 at
            ' Zoom 1 gives 7.94, so 7.9. The String conversion uses the current culture's decimal
            ' separator.
            oben = Math.Round(Top * 0.264583333333334 / Zoom, 1)
            links = Math.Round(Left * 0.264583333333334 / Zoom, 1)
            Try
                ' The stored height is always '6' mm and the font always Arial. fontsize is the
                ' unzoomed point size, so reloading at another zoom can rescale it.
                cmd.CommandText = "insert into " & aktAufkl & " (name, art, oben, links, breite, höhe, font, format, forecolor, backcolor, fontsize, align, textinh,ausblend) values ('" & name & "', 'text', '" & oben & "', '" & links & "', '" & Höhe & "', '6', 'Arial', '0', '" & ForColor & "', '" & BacColor & "', '" & Math.Round(Font.Size / Zoom) & "', '0', '" & legend & "',  '0')"
                cmd.ExecuteNonQuery()
                prüfIndex = 0
                cmd.CommandText = "select * from " & aktAufkl
                reader = cmd.ExecuteReader
                Do While reader.Read
                    If CInt(reader.Item("index").ToString) > prüfIndex Then
                        prüfIndex = CInt(reader.Item("index").ToString)
                    End If
                Loop
                reader.Close()

                TBox = New TextBox
                With TBox
                    .Parent = pbBack
                    .Parent.Controls.Add(TBox)
                    .Name = name
                    .Width = Width
                    .Height = TBHöhe
                    .Multiline = True
                    .WordWrap = True
                    .Font = Font
                    ' The box is placed at the pixel values, while the row holds their millimetre
                    ' form, so both describe the same spot.
                    .Location = New Point(Left, Top)
                    .ForeColor = Color.Black
                    .BackColor = Color.Ivory
                    .Visible = True
                    .BringToFront()
                    .Text = legend
                    .TextAlign = HorizontalAlignment.Left
                    .BorderStyle = BorderStyle.FixedSingle
                    .AutoSize = False
                    .ShortcutsEnabled = False
                    ' The Tag's fifth and sixth fields carry the forecolor and backcolor written
                    ' to the row.
                    .Tag = prüfIndex & "*" & name & "*text*0*" & ColorTranslator.ToHtml(Color.Black) & "*" & ColorTranslator.ToHtml(Color.Ivory) & "*"
                    AddHandler TBox.MouseDown, AddressOf CArray_MouseDown
                    ' Only text elements get the TextChanged handler in addition to the three
                    ' mouse handlers.
                    AddHandler TBox.TextChanged, AddressOf CArray_TextChanged
                    AddHandler TBox.MouseMove, AddressOf CArray_MouseMove
                    AddHandler TBox.MouseUp, AddressOf CArray_MouseUp
                End With
                ' Steps down 30 px while there is room near the bottom and 15 px after that, both
                ' at zoom 1, so the steps grow with the boxes.
                If Top < (pbBack.Height - 60 * Zoom) Then
                    ' With pbBack.Height 300 at Zoom 1, the limit is 240. Starting from 20, the
                    ' boxes sit at 20, 50, 80 and 110.
                    Top += CInt(30 * Zoom)
                Else
                    Top += CInt(15 * Zoom)
                End If
            Catch ex As Exception
                ' After a failure the rows and boxes made in earlier passes stay in place.
                ' EmpfVorh, Empfblock and the menu item are left unchanged.
                MessageBox.Show(ex.Message & Environment.NewLine & "Textbox speichern fehlgeschlagen!")
                con.Close()
                Exit Sub
            End Try
            i += 1
        Loop While i <= 3
        con.Close()
        ' The block is marked present and its button disabled once all four lines exist. This also
        ' enables choosing a data source.
        EmpfVorh = True
        Empfblock.Enabled = False
        QuelleAuswählenToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds the four sender lines at pbBack's corner, always 40 mm wide with an 8 pt font and 6 mm
    ''' high rows, whatever the label size.
    ''' </summary>
    Private Sub ABlock_Click(sender As Object, e As EventArgs) Handles ABlock.Click
        Dim Top As Integer, Left As Integer, Width As Integer, Höhe As String, TBHöhe As Integer, Font As Font
        Top = pbBack.Top
        Left = pbBack.Left
        ' 40 mm wide, matching Höhe = 40, which is written to breite.
        Width = 40 / 0.264583333333334 * Zoom
        Höhe = 40
        ' At Zoom 1 each box is 6 / 0.2645833 = 22.68, so 23 px high.
        TBHöhe = 6 / 0.264583333333334 * Zoom
        Font = New Font("Arial", CInt(8 * Zoom), FontStyle.Regular)

        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con

        con.Open()
        Dim oben As String, links As String
        Dim name As String = ""
        Dim legend As String = ""
        i = 0
        Do
            Select Case i
                Case 0
                    name = "AbsName"
                    legend = "Absendername"
                    Tex = "Absendername"
                Case 1
                    name = "AbsZusatz"
                    legend = "AbsenderZusatz"
                    Tex = "Absenderzusatz"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
                Case 2
                    name = "AbsStraße"
                    legend = "Absenderstraße"
                    Tex = "Absenderstraße"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
                Case 3
                    name = "AbsOrt"
                    legend = "Absenderort"
                    Tex = "Absenderort"
                    BacColor = ColorTranslator.ToHtml(Color.Ivory)
            End Select
            BacColor = ColorTranslator.ToHtml(Color.Ivory)
            ForColor = ColorTranslator.ToHtml(Color.Black)
            oben = Math.Round(Top * 0.264583333333334 / Zoom, 1)
            links = Math.Round(Left * 0.264583333333334 / Zoom, 1)
            Try
                cmd.CommandText = "insert into " & aktAufkl & " (name, art, oben, links, breite, höhe, font, format, forecolor, backcolor, fontsize, align, textinh,ausblend) values ('" & name & "', 'text', '" & oben & "', '" & links & "', '" & Höhe & "', '6', 'Arial', '0', '" & ForColor & "', '" & BacColor & "', '" & Math.Round(Font.Size / Zoom) & "', '0', '" & legend & "',  '0')"
                cmd.ExecuteNonQuery()
                prüfIndex = 0
                cmd.CommandText = "select * from " & aktAufkl
                reader = cmd.ExecuteReader
                Do While reader.Read
                    If CInt(reader.Item("index").ToString) > prüfIndex Then
                        prüfIndex = CInt(reader.Item("index").ToString)
                    End If
                Loop
                reader.Close()
                TBox = New TextBox

                With TBox
                    .Parent = pbBack
                    .Parent.Controls.Add(TBox)
                    .Name = name
                    .Width = Width
                    .Height = TBHöhe
                    .Multiline = True
                    .WordWrap = True
                    .Font = Font
                    .Location = New Point(Left, Top)
                    .ForeColor = Color.Black
                    .BackColor = Color.Ivory
                    .Visible = True
                    .BringToFront()
                    .Text = legend
                    .TextAlign = HorizontalAlignment.Left
                    .BorderStyle = BorderStyle.FixedSingle
                    .AutoSize = False
                    .ShortcutsEnabled = False
                    .Tag = prüfIndex & "*" & name & "*text*0*" & ColorTranslator.ToHtml(Color.Black) & "*" & ColorTranslator.ToHtml(Color.Ivory) & "*"
                    AddHandler TBox.MouseDown, AddressOf CArray_MouseDown
                    AddHandler TBox.TextChanged, AddressOf CArray_TextChanged
                    AddHandler TBox.MouseMove, AddressOf CArray_MouseMove
                    AddHandler TBox.MouseUp, AddressOf CArray_MouseUp
                End With
                ' Each step is 8 mm, 30 px at Zoom 1. The four boxes sit 0, 30, 60 and 90 px below
                ' the start, leaving about 2 mm between 6 mm boxes.
                Top += CInt(8 / 0.264583333333334 * Zoom)
            Catch ex As Exception
                MessageBox.Show(ex.Message & Environment.NewLine & "Textbox speichern fehlgeschlagen!")
                con.Close()
                Exit Sub
            End Try
            i += 1
        Loop While i <= 3
        con.Close()
        ' As with the recipient block, the sender block can be added once, and the source menu
        ' opens afterwards.
        AbsVorh = True
        ABlock.Enabled = False
        QuelleAuswählenToolStripMenuItem.Enabled = True
    End Sub

    Private Sub CHKAlles_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlles.CheckedChanged
        If chkAlles.Checked = True Then
            ' For i uses the form's shared i. The walk stops at the first empty slot, so only
            ' buttons before the first Nothing are touched.
            For i = 0 To BtnArray.Count() - 1
                If BtnArray(i) Is Nothing Then
                    Exit For
                Else
                    ' Checked buttons show PBDrucker's image scaled to their size, and BtnChecked
                    ' records the selection.
                    BtnArray(i).Image = AutoSizeImage(PBDrucker.Image, BtnArray(i).Width, BtnArray(i).Height, False)
                    Dim x As Padding = BtnArray(i).Padding
                    ' Only buttons taller than 70 px get a bottom padding of 50. The others have
                    ' it set to 0, and left, top and right padding are kept.
                    If BtnArray(i).Height > 70 Then
                        BtnArray(i).Padding = New Padding(x.Left, x.Top, x.Right, 50)
                    Else
                        BtnArray(i).Padding = New Padding(x.Left, x.Top, x.Right, 0)
                    End If

                    BtnChecked(i) = True
                    ' zähler ends at the last filled slot, so with buttons 0 to 4 and slot 5 empty
                    ' it is 4. If slot 0 is empty it keeps its old value.
                    zähler = i
                End If
            Next
            CMDDruck.Enabled = True
            CMDansehen.Enabled = True
        End If
        If chkAlles.Checked = False Then
            For i = 0 To BtnArray.Count() - 1
                If BtnArray(i) Is Nothing Then
                    Exit For
                Else
                    BtnArray(i).ForeColor = Color.Black
                    BtnArray(i).Image = Nothing
                    BtnChecked(i) = False
                    ' Unchecking resets zähler to 0 whenever at least one button exists.
                    zähler = 0
                End If
            Next
            ' Printing and preview are enabled only while all buttons are selected.
            CMDDruck.Enabled = False
            CMDansehen.Enabled = False
            GbWerkzeug.Enabled = True

        End If
        ' Both branches end by hiding the info box, zoom bar and tool group. Properties of a
        ' control being edited are saved through FeldeigenschaftenSpeichern.
        RTBinfo.Visible = False
        TBarZoom.Visible = False
        GbWerkzeug.Visible = False
        If AktControl IsNot Nothing Then FeldeigenschaftenSpeichern()
    End Sub

    Private Sub TBZoom_Click(sender As Object, e As EventArgs) Handles tbZoom.Click
        ' The label panel and PBBackTop are reset to fixed values before the stored geometry is
        ' read.
        PanelEtikett.Top = 62
        PanelEtikett.Left = 144
        PBBackTop = 10
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        cmd.CommandText = "select * from " & aktAufkl
        zähler = 0
        con.Open()
        Try
            reader = cmd.ExecuteReader()
            Do While reader.Read

                ' Rows go into parallel arrays by read order, kept as stored strings in
                ' millimetres. The arrays need as many slots as the table has rows.
                OName(zähler) = reader.Item("name").ToString
                OLeft(zähler) = reader.Item("links").ToString
                OTop(zähler) = reader.Item("oben").ToString
                OWidth(zähler) = reader.Item("breite").ToString
                OHeight(zähler) = reader.Item("höhe").ToString
                If reader.Item("art").ToString = "text" Then
                    ' Only text rows write OFontS, so slots for other rows keep whatever they held
                    ' before.
                    OFontS(zähler) = reader.Item("fontsize").ToString
                End If
                ' After the loop zähler equals the number of rows read.
                zähler += 1
            Loop
            reader.Close()
            ' tbZoom.Bounds is relative to ToolStrip1, so the strip's offset is added. The bar
            ' starts at the button's right edge with the button's height. If reading fails, the
            ' bar stays hidden.
            TBarZoom.Top = ToolStrip1.Top + tbZoom.Bounds.Y
            TBarZoom.Left = ToolStrip1.Left + tbZoom.Bounds.X + tbZoom.Width
            TBarZoom.Height = tbZoom.Bounds.Height
            TBarZoom.Visible = True
            TBarZoom.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Einlesen der Originalwerte fehlgeschlagen!")
        End Try
        con.Close()
    End Sub
End Class
