' Builds the editing surface of a form layout from the rows of one table in a Jet database, then
' handles recent-entry selection, print-button toggling and the checks before printing.
' Felder_einfügen reads each row's position, size and colours in millimetres and converts them to
' zoomed pixels. For each row it creates a TextBox, PictureBox or Label on pbBack according to the
' row's art column, tags it with a star-separated record and wires it to the shared CArray mouse
' handlers. It relies on form-level state set beforehand (aktDB, aktAufkl, Zoom, aktZoom,
' aktBreite, aktHöhe) and leaves flags such as EmpfVorh behind for the series-print menu.
' CMDDruck_Click must call FürDruckPrüfen first, because it reads only the Fehler flag that check
' sets.
Imports System.IO

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one control per recognised row to pbBack and removes none; all per-row values pass
    ''' through shared form fields rather than locals, so each row overwrites what the previous one
    ''' left.
    ''' </summary>
    Sub Felder_einfügen()
        ' Walks the drop-down backwards so that RemoveAt does not shift items not yet visited;
        ' this clears every placeholder left by an earlier call before a new one may be added
        ' after the loop.
        For i As Integer = (SerieToolStripMenuItem1.DropDownItems.Count - 1) To 0 Step -1
            If SerieToolStripMenuItem1.DropDownItems(i).Text = "Kein Empfängerblock vorhanden!" Then
                SerieToolStripMenuItem1.DropDownItems.RemoveAt(i)
            End If
        Next

        'Globale Variablen
        Nam = "" : Zus = "" : Str = "" : Ort = ""
        ' zähler becomes the TabIndex of each created text box or picture and is raised once per
        ' row, whatever that row's art is.
        zähler = 0
        ' Only a row named EmpfName sets this to True; it decides the series menu state after the
        ' loop.
        EmpfVorh = False
        ' The shared con and cmd objects are reconfigured on every call, pointing at the database
        ' file in aktDB.
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        ' The table name is wrapped in brackets with any closing bracket doubled, so a name such
        ' as 'Brief [A]' still forms one identifier.
        cmd.CommandText = "select * from [" & Replace(aktAufkl, "]", "]]") & "]"

        con.Open()
        reader = cmd.ExecuteReader()
        Do While reader.Read()
            Try
                ELinksMM = CDbl(reader("links").ToString)
                ' Millimetres become pixels by dividing by 0.2645833 mm per pixel (25.4 mm at 96
                ' dpi) and multiplying by Zoom; for example 50 mm at Zoom 1 gives about 189 px, at
                ' Zoom 1.5 about 283 px.
                ELinksPX = (CDbl(reader("links").ToString) / 0.264583333333334) * Zoom
                EObenMM = CDbl(reader("oben").ToString)
                EObenPX = (CDbl(reader("oben").ToString) / 0.264583333333334) * Zoom
                EBreiteMM = CDbl(reader("breite").ToString)
                EBreitePX = (CDbl(reader("breite").ToString) / 0.264583333333334) * Zoom
                EHöheMM = CDbl(reader("höhe").ToString)
                EHöhePX = (CDbl(reader("höhe").ToString) / 0.264583333333334) * Zoom

                'Kontrolle aktuell mm und px
                If ELinksPX <= 0.0R Then
                    ' Zero or negative offsets are pinned to the page edge; only the size, not the
                    ' position, gets an upper limit below.
                    ELinksPX = 0.0R
                End If
                If EObenPX <= 0.0R Then
                    EObenPX = 0.0R
                End If
                If EBreitePX <= 0.0R Then
                    ' A zero or negative width falls back to 10 px (height to 5 px) so the control
                    ' stays visible and clickable; the MM value is left as read.
                    EBreitePX = 10.0R
                End If
                ' Size is capped at the page size in pixels, and here the MM value is reset too,
                ' so a 250 mm wide field on a 210 mm page becomes 210 mm and about 794 px at Zoom
                ' 1.
                If EBreitePX > (aktBreite / 0.264583333333334) * Zoom Then
                    EBreitePX = (aktBreite / 0.264583333333334) * Zoom
                    EBreiteMM = aktBreite
                End If
                If EHöhePX <= 0.0R Then
                    EHöhePX = 5.0R
                End If
                If EHöhePX > (aktHöhe / 0.264583333333334) * Zoom Then
                    EHöhePX = (aktHöhe / 0.264583333333334) * Zoom
                    EHöheMM = aktHöhe
                End If

                ' The raw colour strings are kept unchanged for the tag, even when they do not
                ' parse as colours.
                MerkForeColor = reader("forecolor").ToString
                MerkBackColor = reader("backcolor").ToString
            Catch ex As Exception
                ' A failure here only reports; the row is still processed below with whatever
                ' size, position and colour values the shared fields hold at that point.
                MessageBox.Show(ex.Message & Environment.NewLine & "Formularmaße '" & aktAufkl & "' einlesen fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            ' Rows are told apart by art: 'text', 'bild' and 'linie' each build one control kind;
            ' any other value creates nothing but still advances zähler.
            If reader("art").ToString = "text" Then
                Try
                    'TEXTFELD
                    TBox = New TextBox
                    Dim fs As Single
                    fs = CSng(reader("fontsize").ToString)
                    ' A font size of 0 falls back to 6 pt before scaling by aktZoom, so 10 pt at
                    ' aktZoom 1.5 becomes 15 pt.
                    If fs = 0 Then fs = 6
                    fs = fs * CSng(aktZoom)
                    Dim f As System.Drawing.FontStyle
                    ' format holds FontStyle flags as an integer: Bold 1, Italic 2, Underline 4,
                    ' Strikeout 8, so 3 means bold italic.
                    f = CInt(reader("format").ToString)
                    Dim neue_schrift As New Drawing.Font(reader("font").ToString, fs, f)
                    With TBox
                        .Parent = pbBack
                        .Parent.Controls.Add(TBox)
                        .Name = reader("name").ToString
                        ' Width and Height are integers, so the pixel doubles are converted with
                        ' VB rounding, which takes halves to the even number: 188.5 becomes 188.
                        .Width = EBreitePX
                        .Height = EHöhePX
                        .TabIndex = zähler
                        .Location = New Point(ELinksPX, EObenPX)
                        .Text = reader("textinh").ToString
                        .Multiline = True
                        .WordWrap = True
                        .Font = neue_schrift
                        .Visible = True
                        ' Only the exact value '0' counts as visible for text fields; any other
                        ' value, including an empty one, takes the hidden branch.
                        If reader("ausblend").ToString = "0" Then
                            Try
                                If reader("forecolor").ToString.Length > 0 Then
                                    ' An empty string, '0' or a value starting with '-' means no
                                    ' colour and falls back to black; anything else goes through
                                    ' ColorTranslator.FromHtml, which accepts forms such as
                                    ' '#RRGGBB' or colour names and throws on other text.
                                    If reader("forecolor").ToString <> "0" And reader("forecolor").ToString.Substring(0, 1) <> "-" Then
                                        .ForeColor = ColorTranslator.FromHtml(reader("forecolor").ToString)
                                    Else
                                        .ForeColor = Color.Black
                                    End If
                                Else
                                    .ForeColor = Color.Black
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message & Environment.NewLine & "Schriftfarbe bei '" & reader("name").ToString & "' fehlerhaft!")
                            End Try
                            Try
                                If reader("backcolor").ToString.Length > 0 Then
                                    If reader("backcolor").ToString <> "0" And reader("backcolor").ToString.Substring(0, 1) <> "-" Then
                                        .BackColor = ColorTranslator.FromHtml(reader("backcolor").ToString)
                                    Else
                                        .BackColor = Color.White
                                    End If
                                Else
                                    .BackColor = Color.White
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ex.Message & Environment.NewLine & "Hintergrundfarbe bei '" & reader("name").ToString & "' fehlerhaft!")
                            End Try
                            ' The tag is the record kept with the control:
                            ' index*name*art*hidden*forecolor*backcolor*, hidden being '0' or '1';
                            ' a visible row 5 named Titel with stored colours #000000 and #FFFFFF
                            ' gives '5*Titel*text*0*#000000*#FFFFFF*'.
                            .Tag = reader("index").ToString + "*" + reader("name").ToString + "*" + reader("art").ToString + "*0*" & MerkForeColor & "*" & MerkBackColor & "*"
                            .BorderStyle = BorderStyle.FixedSingle
                        Else
                            .Tag = reader("index").ToString + "*" + reader("name").ToString + "*" + reader("art").ToString + "*1*" & MerkForeColor & "*" & MerkBackColor & "*"
                            .BorderStyle = BorderStyle.None
                            ' The placeholder text is set only when the stored text lacks the
                            ' marker, so a text already saved with it is not extended again.
                            If Not .Text.Contains("(ausgeblendet)") Then .Text = .Name & " (ausgeblendet)"
                            .BackColor = Color.LightGray
                            .ForeColor = Color.Gray
                        End If
                        ' BringToFront moves the control to index 0 of pbBack.Controls, so the row
                        ' read last ends up on top and first in the collection.
                        .BringToFront()
                        ' align is applied only when it parses as an integer; as
                        ' HorizontalAlignment, 0 is left, 1 right and 2 center.
                        If IsInteger(reader("align").ToString) = True Then .TextAlign = CInt(reader("align").ToString)
                        .AutoSize = False
                        .ShortcutsEnabled = False
                        '-----------------------------------------------------Adressblock einfügen-------------------------------------------------------------

                        If reader("name").ToString = "EmpfName" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ' Empfblock is disabled once a recipient name field exists, and
                            ' EmpfVorh records it for the menu update after the loop.
                            Empfblock.Enabled = False
                            EmpfVorh = True
                            ToolTip1.SetToolTip(TBox, "Empfängername")
                        End If

                        If reader("name").ToString = "EmpfZusatz" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Empfängerzusatz")
                        End If

                        If reader("name").ToString = "EmpfStr" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Empfängerstraße")
                        End If

                        If reader("name").ToString = "EmpfOrt" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Empfängerort")
                        End If

                        If reader("name").ToString = "AbsName" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ' The sender name field does the same for ABlock and AbsVorh.
                            ABlock.Enabled = False
                            AbsVorh = True
                            ToolTip1.SetToolTip(TBox, "Absendername")
                        End If

                        If reader("name").ToString = "AbsZusatz" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Absenderzusatz")
                        End If

                        If reader("name").ToString = "AbsStraße" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Absenderstraße")
                        End If

                        If reader("name").ToString = "AbsOrt" Then
                            .BackColor = Color.Ivory
                            If reader("ausblend").ToString = "1" Then
                                .BackColor = Color.LightGray
                                .ForeColor = Color.Gray
                            End If
                            ToolTip1.SetToolTip(TBox, "Absenderort")
                        End If

                        ' Text boxes get DoubleClick and TextChanged but no MouseUp, while
                        ' pictures and lines below get MouseUp and no DoubleClick; MouseDown and
                        ' MouseMove go to the same handlers for all three kinds.
                        AddHandler TBox.MouseDown, AddressOf CArray_MouseDown
                        AddHandler TBox.MouseMove, AddressOf CArray_MouseMove
                        AddHandler TBox.DoubleClick, AddressOf CArray_Doubleclick
                        AddHandler TBox.TextChanged, AddressOf CArray_TextChanged

                    End With
                Catch ex As Exception
                    MessageBox.Show(ex.Message + Environment.NewLine & "Textfelder für '" & aktAufkl & "' einlesen fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

            If reader("art").ToString = "bild" Then
                Try
                    'BILD
                    PBox = New PictureBox
                    With PBox
                        .Parent = pbBack
                        .Parent.Controls.Add(PBox)
                        .Name = reader("name").ToString
                        .Width = EBreitePX
                        .Height = EHöhePX
                        .TabIndex = zähler
                        .Location = New Point(ELinksPX, EObenPX)
                        .BringToFront()
                        .BorderStyle = BorderStyle.FixedSingle
                        ' StretchImage scales the picture to the stored box size, so the image's
                        ' own pixel size does not change the layout.
                        .SizeMode = PictureBoxSizeMode.StretchImage
                        .AutoSize = False

                        'mit dem Originalbild arbeiten !!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!

                        If File.Exists(Anwendungspfad & "pics\" & reader("grafik").ToString) = True Then
                            ' The existence check uses backslashes and the load forward slashes;
                            ' Windows file APIs accept both. A missing file only reports, and the
                            ' empty box is still created and tagged.
                            .Image = Image.FromFile((Anwendungspfad & "pics\" & reader("grafik").ToString).Replace("\", "/"))
                        Else
                            MessageBox.Show("Das Bild '" & reader("grafik").ToString & "' ist im Ordner 'pics' nicht vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                        ' Pictures count as hidden only for the exact value '1'; their tag has the
                        ' grafik file name as a seventh part, such as
                        ' '7*Logo*bild*0*#000000*#FFFFFF*logo.png'.
                        If reader("ausblend").ToString = "1" Then
                            .Tag = reader("index").ToString + "*" + reader("name").ToString + "*bild*1*" & MerkForeColor & "*" & MerkBackColor & "*" & reader("grafik").ToString
                            If File.Exists(Anwendungspfad & "pics\" & reader("grafik").ToString) = True Then
                                ' Hidden pictures are shown in greyscale, replacing the image set
                                ' above, which is let go with its file.
                                Dim Farbbild As Image = .Image
                                .Image = GrayScale(Farbbild)
                                Farbbild.Dispose()
                            End If
                            .BackColor = SystemColors.Menu
                            .BorderStyle = BorderStyle.None
                            ToolTip1.SetToolTip(PBox, "ausgeblendet")
                        Else
                            .Tag = reader("index").ToString + "*" + reader("name").ToString + "*bild*0*" & MerkForeColor & "*" & MerkBackColor & "*" & reader("grafik").ToString
                        End If

                        ' row keeps the tag of the latest picture row read.
                        row = .Tag.ToString

                        AddHandler PBox.MouseDown, AddressOf CArray_MouseDown
                        AddHandler PBox.MouseMove, AddressOf CArray_MouseMove
                        AddHandler PBox.MouseUp, AddressOf CArray_MouseUp
                    End With

                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Grafiken für '" & aktAufkl & "' einlesen fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

            If reader("art").ToString = "linie" Then
                Try
                    'LINIE
                    Linie = New Label
                    Dim senkr As Boolean
                    With Linie
                        .Parent = pbBack
                        .Parent.Controls.Add(Linie)
                        .Name = reader("name").ToString
                        .Width = EBreitePX
                        .Height = EHöhePX
                        .Location = New Point(ELinksPX, EObenPX)
                        .BringToFront()
                        .AutoSize = False

                        ' Orientation is read from the shape: wider than high is horizontal, and a
                        ' square counts as vertical; the tag carries 'Linie--' or 'Linie|' in the
                        ' name slot instead of the row name.
                        If .Width > .Height Then
                            senkr = False
                        Else
                            senkr = True
                        End If

                        Try
                            ' A line's colour comes from backcolor, since a Label without text
                            ' shows only its background; no value, '0' or a leading '-' gives
                            ' black.
                            If reader("backcolor").ToString.Length > 0 Then
                                If reader("backcolor").ToString <> "0" And reader("backcolor").ToString.Substring(0, 1) <> "-" Then
                                    .BackColor = ColorTranslator.FromHtml(reader("backcolor").ToString)
                                Else
                                    .BackColor = Color.Black
                                End If
                            Else
                                .BackColor = Color.Black
                            End If

                        Catch ex As Exception
                            MessageBox.Show(ex.Message & Environment.NewLine & "Hintergrundfarbe bei '" & reader("name").ToString & "' fehlerhaft!")
                        End Try

                        ' Lines count as hidden only for '1'; they get flag '1' in the tag and a
                        ' light grey colour that replaces the one set above.
                        If reader("ausblend").ToString = "1" Then
                            If senkr = True Then
                                .Tag = reader("index").ToString + "*Linie|*" + reader("art").ToString + "*1*" & MerkForeColor & "*" & MerkBackColor & "*"
                            Else
                                .Tag = reader("index").ToString + "*Linie--*" + reader("art").ToString + "*1*" & MerkForeColor & "*" & MerkBackColor & "*"
                            End If
                            .BackColor = Color.LightGray
                            ToolTip1.SetToolTip(Linie, "ausgeblendet")
                        Else
                            If senkr = True Then
                                .Tag = reader("index").ToString + "*Linie|*" + reader("art").ToString + "*0*" & MerkForeColor & "*" & MerkBackColor & "*"
                            Else
                                .Tag = reader("index").ToString + "*Linie--*" + reader("art").ToString + "*0*" & MerkForeColor & "*" & MerkBackColor & "*"
                            End If
                        End If

                        AddHandler Linie.MouseDown, AddressOf CArray_MouseDown
                        AddHandler Linie.MouseMove, AddressOf CArray_MouseMove
                        AddHandler Linie.MouseUp, AddressOf CArray_MouseUp
                    End With
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "Linien für '" & aktAufkl & "' einlesen fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If
            ' Counted once per row, after all three art checks.
            zähler += 1
        Loop
        reader.Close()

        ' With a recipient field, source selection is enabled while series preview, print and
        ' cancel stay disabled; without one all four are off and a placeholder entry tells the
        ' user why.
        If EmpfVorh = True Then
            QuelleAuswählenToolStripMenuItem.Enabled = True
            SerieDruckvorschauToolStripMenuItem.Enabled = False
            SerieDruckenToolStripMenuItem.Enabled = False
            SerieAbbrechenToolStripMenuItem.Enabled = False
            For i As Integer = 0 To SerieToolStripMenuItem1.DropDownItems.Count - 1
                If SerieToolStripMenuItem1.DropDownItems(i).Text = "Kein Empfängerblock vorhanden!" Then
                    SerieToolStripMenuItem1.DropDownItems.RemoveAt(i)
                    Exit For
                End If
            Next
        Else
            QuelleAuswählenToolStripMenuItem.Enabled = False
            SerieDruckvorschauToolStripMenuItem.Enabled = False
            SerieDruckenToolStripMenuItem.Enabled = False
            SerieAbbrechenToolStripMenuItem.Enabled = False
            SerieToolStripMenuItem1.DropDownItems.Add("Kein Empfängerblock vorhanden!")
        End If

        GbWerkzeug.Visible = False : CmdFont.Enabled = False : CmdForecolor.Enabled = False
        Cursor = System.Windows.Forms.Cursors.Default
        ' Controls(0) is the control brought to front last, which is the last one created, so it
        ' receives the selection.
        If pbBack.Controls.Count > 0 Then pbBack.Controls(0).Select()

        con.Close()
        ' Finishes by running the pbBack click handler, passing on the sender and e visible at
        ' form level.
        PbBack_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Handler for a recent-entry menu item: it selects the first combo box item whose text equals
    ''' the entry's text and reports when none matches. Treffer is a shared flag, so it is cleared
    ''' again before returning.
    ''' </summary>
    Private Sub Letzte_öffnen(sender As Object, e As System.EventArgs)
        Dim MenuItem As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        GbWerkzeug.Visible = False : RTBinfo.Visible = False : TBarZoom.Visible = False
        Treffer = False
        For i As Integer = 0 To CBEtiketten.Items.Count - 1
            If CBEtiketten.Items(i).ToString = MenuItem.Text Then
                CBEtiketten.SelectedIndex = i
                Treffer = True
                Exit For
            End If
        Next

        If Treffer = False Then
            MessageBox.Show("Das Formular '" & MenuItem.Text & "' ist nicht mehr vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        Treffer = False
    End Sub

    ''' <summary>
    ''' Toggles one button of BtnArray between checked (scaled printer image) and unchecked (stored
    ''' background colour, no image). Print and preview are disabled first and re-enabled only if at
    ''' least one BtnChecked entry is True after the toggle.
    ''' </summary>
    Private Sub BtnArray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim b As Button = DirectCast(sender, Button)
        GbWerkzeug.Visible = False : RTBinfo.Visible = False : TBarZoom.Visible = False : CMDDruck.Enabled = False : CMDansehen.Enabled = False

        ' Both loops run 0 To aktAufklanz inclusive, so BtnArray and BtnChecked must hold
        ' aktAufklanz + 1 entries.
        For i = 0 To aktAufklanz
            If BtnArray(i) Is b Then
                If BtnChecked(i) = False Then
                    With BtnArray(i)
                        .Image = AutoSizeImage(PBDrucker.Image, BtnArray(i).Width, BtnArray(i).Height, False)
                    End With
                    BtnChecked(i) = True
                    Exit For
                ElseIf BtnChecked(i) = True Then
                    BtnArray(i).BackColor = ColorTranslator.FromHtml(aktbackColor)
                    BtnArray(i).Image = Nothing
                    BtnArray(i).Refresh()
                    BtnChecked(i) = False
                    Exit For
                End If
            End If
        Next

        For j As Integer = 0 To aktAufklanz
            If BtnChecked(j) = True Then
                CMDDruck.Enabled = True
                CMDansehen.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets Fehler and shows a message for the first failing check only: printer name not in column
    ''' 0 of DGVDrucker, then no paper size, then no print quality. '0' and an empty string both
    ''' mean unset.
    ''' </summary>
    Private Sub FürDruckPrüfen()
        Fehler = False
        For i As Integer = 0 To DGVDrucker.Rows.Count - 1
            ' A match jumps past the error message; leaving the loop means the name was not found,
            ' which also happens when the grid has no rows.
            If aktDrucker = DGVDrucker.Item(0, i).Value.ToString Then GoTo weiter0
        Next
        MessageBox.Show("Der Drucker '" & aktDrucker & "' existiert nicht! Bitte korrigieren.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Fehler = True
        Exit Sub
weiter0:
        ' Fehler stays False from the start of the method when both settings are present.
        If aktPapiergröße = "0" Or aktPapiergröße = "" Then
            MessageBox.Show("Keine Papiergröße eingestellt! Bitte korrigieren.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Fehler = True
        ElseIf aktDruckqualität = "0" Or aktDruckqualität = "" Then
            MessageBox.Show("Keine Druckqualität eingestellt! Bitte korrigieren.", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Fehler = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Nothing prints if the check failed; otherwise either series flag routes to the series print
    ''' handler, and single printing runs when neither is set.
    ''' </summary>
    Private Sub CMDDruck_Click(sender As Object, e As EventArgs) Handles CMDDruck.Click
        FürDruckPrüfen()
        If Fehler = True Then Exit Sub
        If ExcSerie = True Or AccSerie = True Then
            SerieDruckenToolStripMenuItem_Click(sender, e)
        Else
            CMDEinzDruck_Click(sender, e)
        End If
    End Sub

End Class
