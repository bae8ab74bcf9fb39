Imports System.IO
Imports System.Reflection

''' <summary>One scenario a job, run by the Treiber inside the program.</summary>
Public Module Szenarien
    ''' <summary>
    ''' Each read goes through My.Forms, which hands out the default FrmDeck instance and makes a
    ''' new one once the previous one is disposed. My.Forms keeps its instances per thread, so this
    ''' is the program's window only on the UI thread.
    ''' </summary>
    Private ReadOnly Property Deck As FrmDeck
        Get
            Return Global.Etiketten.My.MyProject.Forms.FrmDeck
        End Get
    End Property

    ''' <summary>Ein Feld des Etiketts nach seinem Namen.</summary>
    Private Function Feld(ByVal Name As String) As Control
        ' ControlCollection matches the name ignoring case and returns the first control when
        ' several share it. It returns Nothing when none has it, which the Assert.Null checks on
        ' deleted fields rely on.
        Return Deck.pbBack.Controls(Name)
    End Function

    ''' <summary>Raises a control's event as the user's action would, through its On... method.</summary>
    Private Sub Auslösen(ByVal Ziel As Object, ByVal Ereignis As String, ByVal Argument As EventArgs)
        ' The first lookup asks for the overload taking the argument's own type, such as
        ' OnMouseDown(MouseEventArgs) or OnScroll(ScrollEventArgs). The method is looked up by
        ' name alone only when that finds nothing.
        Dim Methode As MethodInfo = Ziel.GetType.GetMethod("On" & Ereignis, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, {Argument.GetType}, Nothing)
        If Methode Is Nothing Then Methode = Ziel.GetType.GetMethod("On" & Ereignis, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Methode.Invoke(Ziel, {Argument})
        ' DoEvents runs what the handler posted to the message queue, so the asserts that follow
        ' see its effects.
        Application.DoEvents()
    End Sub

    Private Sub Maus(ByVal Ziel As Control, ByVal Ereignis As String, ByVal Taste As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' The event data are those of one press: one click, wheel delta 0, and x and y relative to
        ' Ziel.
        Auslösen(Ziel, Ereignis, New MouseEventArgs(Taste, 1, x, y, 0))
    End Sub

    ''' <summary>
    ''' Bedingung goes into the SQL as it stands, and the default 1 = 1 counts every row. For
    ''' example, Anzahl("Adressetikett", "name = 'Text'") runs select count(*) from [Adressetikett]
    ''' where name = 'Text'.
    ''' </summary>
    Private Function Anzahl(ByVal Tabelle As String, Optional ByVal Bedingung As String = "1 = 1") As Integer
        Return CInt(Wert("select count(*) from [" & Tabelle & "] where " & Bedingung))
    End Function

    ''' <summary>
    ''' Checks the state right after a start on the sample data. GBButtons has one control per label
    ''' of the sheet, 24 here and 10 after J22's 2 x 5. Every dialog lands in Meldungen, so an empty
    ''' list means none appeared.
    ''' </summary>
    Public Sub J01_Start()
        Assert.Equal("Adressetikett", aktAufkl)
        Assert.Equal(2, Deck.CBEtiketten.Items.Count)
        Assert.Equal("Max Mustermann", Feld("EmpfName").Text)
        Assert.Equal("Hauptstraße 1", Feld("AbsStraße").Text)
        Assert.IsType(GetType(Label), Feld("Linie--"))
        Assert.NotNull(CType(Feld("Bild (muster.png)"), PictureBox).Image)
        Assert.Equal(24, Deck.GBButtons.Controls.Count)
        Assert.Equal(5, Deck.DGVAdressen.Rows.Count)
        Assert.Contains("firma.png", Deck.LogoListBox.Items.Cast(Of String))
        Assert.Contains("umschlag.png", Deck.lstBilder.Items.Cast(Of String))
        Assert.Equal("PDF", Deck.DGVDrucker.Item(0, 0).Value)
        Assert.Contains("Custom", Deck.CBDruckqualität.Items.Cast(Of String))
        Assert.Empty(Dialoge.Meldungen)
    End Sub

    ''' <summary>Eine ältere Datenbank ohne die Spalte lire: der Start legt sie an.</summary>
    Public Sub J01_StartOhneLire()
    End Sub

    Public Sub Nachher_J01_StartOhneLire()
        Ausführen("alter table sysetik drop column lire")
    End Sub

    Public Sub Neustart_J01_StartOhneLire()
        Assert.Equal("1", Wert("select count(*) from pragma_table_info('sysetik') where name = 'lire'"))
        Assert.Equal(24, Deck.GBButtons.Controls.Count)
        Assert.Empty(Meldungen)
    End Sub

    Public Sub J02_Beenden()
        Deck.Width = 1111
        Deck.BeendenToolStripMenuItem.PerformClick()
    End Sub

    Public Sub Neustart_J02_Beenden()
        Assert.Equal("1300", Wert("select breite from sysnutzer where ID = 1"))
    End Sub

    Public Sub J02_Schließen()
        Deck.Width = 1200
        Deck.Height = 800
        ' auch aus einer leeren sysnutzer wird die Zeile 1
        Ausführen("delete from sysnutzer")
    End Sub

    Public Sub Nachher_J02_Schließen()
        ' After the closing, sysnutzer row 1 holds 1200 x 800 and the last form, although
        ' J02_Schließen emptied the table. No neuDB.accdb is left in Daten, and Adressetikett
        ' still has its 11 sample rows.
        Assert.Equal("1200", Wert("select breite from sysnutzer where ID = 1"))
        Assert.Equal("800", Wert("select höhe from sysnutzer where ID = 1"))
        Assert.Equal("Adressetikett", Wert("select letzte1 from sysnutzer where ID = 1"))
        Assert.False(File.Exists(Path.Combine(Ordner, "Daten", "neuDB.accdb")))
        Assert.Equal(11, Anzahl("Adressetikett"))
    End Sub

    Public Sub J03_FormularWählen()
        Deck.CBEtiketten.SelectedItem = "Briefumschlag"
        Assert.Equal("Briefumschlag", aktAufkl)
        ' 220 / 0.264583333333334 is 831.496, so CInt gives 831 pixels. The same factor turns
        ' stored lengths into pixels throughout these tests, multiplied by Zoom where a form is
        ' zoomed.
        Assert.Equal(CInt(220 / 0.264583333333334), Deck.pbBack.Width)
        Assert.False(Deck.GBButtons.Visible)
        Assert.True(Deck.optQuer.Checked)
        Assert.Equal("Envelope DL", Deck.CBPapierformat.SelectedItem)
        Assert.NotNull(Deck.pbBack.Image)
        Assert.Equal("Drucksache", Feld("Text").Text)
        Assert.Equal("Briefumschlag", Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(0).Text)
        ' das verlassene Formular steht an zweiter Stelle, keines doppelt
        Assert.Equal("Adressetikett", Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).Text)
        ' Switching back moves Adressetikett to the front and Briefumschlag to second place.
        ' Letzte keeps five slots, and the unused ones hold empty strings.
        Deck.CBEtiketten.SelectedItem = "Adressetikett"
        Assert.Equal(24, Deck.GBButtons.Controls.Count)
        Assert.Equal("Adressetikett", Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(0).Text)
        Assert.Equal("Briefumschlag", Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).Text)
        Assert.Equal({"Adressetikett", "Briefumschlag", "", "", ""}, Letzte)
    End Sub

    Public Sub Nachher_J03_FormularWählen()
        ' In SQLite, || with a NULL operand gives NULL. The expected Adressetikett|Briefumschlag|
        ' therefore also shows that letzte3 holds an empty string, not NULL.
        Assert.Equal("Adressetikett|Briefumschlag|", Wert("select letzte1 || '|' || letzte2 || '|' || letzte3 from sysnutzer where ID = 1"))
    End Sub

    Public Sub J04_ZuletztGeöffnet()
        Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(1).PerformClick()
        Assert.Equal("Briefumschlag", aktAufkl)
        Assert.Equal("Briefumschlag", Deck.CBEtiketten.SelectedItem)
        ' Renaming the third menu entry to a form that does not exist makes the click show a
        ' message, answered with OK. aktAufkl stays as it was.
        Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(2).Text = "Gibt es nicht"
        Antwort("OK")
        Deck.ZuletztGeöffnetToolStripMenuItem.DropDownItems(2).PerformClick()
        Assert.Contains("Das Formular 'Gibt es nicht' ist nicht mehr vorhanden!", Meldungen)
        Assert.Equal("Briefumschlag", aktAufkl)
    End Sub

    Public Sub J05_Textfeld()
        Deck.tbText.PerformClick()
        ' The sample form already has one field named Text, so the click adds a second row with
        ' that name.
        Assert.Equal(2, Anzahl("Adressetikett", "name = 'Text'"))
        Dim Neu As Control = Deck.pbBack.Controls.Cast(Of Control).First(Function(c) c.Name = "Text")
        ' The first part of the control's Tag, before the first '*', is the row's index, and the
        ' new row has the highest one. INDEX is an SQLite keyword, hence [index].
        Assert.Equal(Wert("select max([index]) from Adressetikett"), Neu.Tag.ToString.Split("*"c)(0))
    End Sub

    Public Sub Neustart_J05_Textfeld()
        ' After a restart both Text rows are shown as controls.
        Assert.Equal(2, Deck.pbBack.Controls.Cast(Of Control).Count(Function(c) c.Name = "Text"))
    End Sub

    Public Sub J06_Grafik()
        ' The process id in the temporary name keeps this copy apart from files that other
        ' processes write to the same folder.
        Dim Datei As String = Path.Combine(Path.GetTempPath, "neu_" & Process.GetCurrentProcess.Id & ".png")
        File.Copy(Path.Combine(Ordner, "pics", "muster.png"), Datei, True)
        ' Dialoge needs the dialog object to reach its private name box and Open button. The
        ' queued Datei: answer types the path there and clicks Open.
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        Deck.tbGrafik.PerformClick()
        ' The picture is expected copied into pics under its own name, with a row of art bild
        ' naming that file.
        Assert.True(File.Exists(Path.Combine(Ordner, "pics", Path.GetFileName(Datei))))
        Assert.Equal(1, Anzahl("Adressetikett", "art = 'bild' and grafik = '" & Path.GetFileName(Datei) & "'"))
        Assert.NotNull(CType(Deck.pbBack.Controls("Bild"), PictureBox).Image)
    End Sub

    Public Sub J07_Linien()
        Deck.tbSenk.PerformClick()
        ' Linie| is the vertical line just added, and the first part of its Tag is the highest
        ' index.
        Assert.Equal(Wert("select max([index]) from Adressetikett"), Feld("Linie|").Tag.ToString.Split("*"c)(0))
        Deck.tbWaag.PerformClick()
        Assert.Equal(2, Anzahl("Adressetikett", "name = 'Linie--'"))
        Dim Neu As Control = Deck.pbBack.Controls.Cast(Of Control).First(Function(c) c.Name = "Linie--")
        Assert.Equal(Wert("select max([index]) from Adressetikett"), Neu.Tag.ToString.Split("*"c)(0))
        ' Being wider than high is what makes Linie-- horizontal.
        Assert.True(Neu.Width > Neu.Height)
        ' gezeigt, wo sie gespeichert ist
        Dim Gespeichert() As String = Wert("select links || ' ' || oben from Adressetikett where [index] = (select max([index]) from Adressetikett)").Split(" "c)
        ' Worked example: a stored links of 10 at zoom 2 gives 10 / 0.264583333333334 * 2 = 75.59,
        ' which CInt makes 76 pixels.
        Assert.Equal(New Point(CInt(CDbl(Gespeichert(0)) / 0.264583333333334 * Zoom), CInt(CDbl(Gespeichert(1)) / 0.264583333333334 * Zoom)), Neu.Location)
        Assert.Equal(Neu.Location, Feld("Linie|").Location)
    End Sub

    Public Sub Neustart_J07_Linien()
        Assert.Equal(New Point(0, 0), Feld("Linie|").Location)
    End Sub

    Public Sub J08_Blöcke()
        ' A right press selects the field for the tools. Cmdlösch then asks, and Ja deletes all
        ' four Empf rows, after which Empfblock is usable again.
        Maus(Feld("EmpfOrt"), "MouseDown", MouseButtons.Right, 2, 2)
        Antwort("Ja")
        Deck.Cmdlösch.PerformClick()
        Assert.Equal(0, Anzahl("Adressetikett", "name like 'Empf%'"))
        Assert.True(Deck.Empfblock.Enabled)
        ' ohne Empfängerblock gibt es keine Empfänger zu wählen
        Deck.TabControl1.SelectedIndex = 2
        Antwort("OK")
        ' Checking Empfänger with no recipient block on the label shows a message, answered with
        ' OK.
        Deck.RBEmpfänger.Checked = True
        Assert.Contains("Kein Empfängerblock angelegt!", Meldungen)
        Deck.TabControl1.SelectedIndex = 0
        ' Empfblock adds the four rows back and stays disabled while the block exists.
        Deck.Empfblock.PerformClick()
        Assert.False(Deck.Empfblock.Enabled)
        Assert.Equal(4, Anzahl("Adressetikett", "name in ('EmpfName', 'EmpfZusatz', 'EmpfStr', 'EmpfOrt')"))
        Assert.NotNull(Feld("EmpfStr"))
        ' bei Zoom 2 untereinander, gespeichert wie gezeigt (6 mm hoch, 8 pt beim kleinen Etikett)
        Assert.True(Feld("EmpfZusatz").Top >= Feld("EmpfName").Bottom)
        Assert.True(CDbl(Wert("select oben from Adressetikett where name = 'EmpfZusatz'")) - CDbl(Wert("select oben from Adressetikett where name = 'EmpfName'")) >= 6)
        Assert.Equal(8.0, CDbl(Wert("select fontsize from Adressetikett where name = 'EmpfName'")))
        ' Same for the sender block, whose four rows are AbsName, AbsZusatz, AbsStraße and AbsOrt,
        ' again stored at 8 pt.
        Maus(Feld("AbsName"), "MouseDown", MouseButtons.Right, 2, 2)
        Antwort("Ja")
        Deck.Cmdlösch.PerformClick()
        Assert.Equal(0, Anzahl("Adressetikett", "name like 'Abs%'"))
        Deck.ABlock.PerformClick()
        Assert.False(Deck.ABlock.Enabled)
        Assert.Equal(4, Anzahl("Adressetikett", "name in ('AbsName', 'AbsZusatz', 'AbsStraße', 'AbsOrt')"))
        Assert.Equal(8.0, CDbl(Wert("select fontsize from Adressetikett where name = 'AbsName'")))
    End Sub

    Public Sub J09_Ziehen()
        Dim Empfänger As Control = Feld("EmpfName")
        Dim Links As Integer = Empfänger.Left
        ' A press at 5, 5 and a move to 25, 15 shift the field 20 pixels right and 10 down. The
        ' release stores the new place.
        Maus(Empfänger, "MouseDown", MouseButtons.Left, 5, 5)
        Maus(Empfänger, "MouseMove", MouseButtons.Left, 25, 15)
        Maus(Empfänger, "MouseUp", MouseButtons.Left, 25, 15)
        Assert.Equal(Links + 20, Empfänger.Left)
        ' The stored value is pixels * 0.264583333333334 / zoom 2, rounded to one decimal. A Left
        ' of 120 gives 15.875, stored as 15.9.
        Assert.Equal(Math.Round((Links + 20) * 0.264583333333334 / 2, 1), CDbl(Wert("select links from Adressetikett where name = 'EmpfName'")))
        ' die Schriftgröße bleibt die beim Zoom 1
        Assert.Equal(8.0, CDbl(Wert("select fontsize from Adressetikett where name = 'EmpfName'")))
        ' nach rechts aus dem Etikett gezogen: wieder am rechten Rand
        Maus(Empfänger, "MouseDown", MouseButtons.Left, 5, 5)
        ' Dragging to x 500 would push the field past the label's right edge, so it is expected
        ' clamped to pbBack.Width - Width.
        Maus(Empfänger, "MouseMove", MouseButtons.Left, 500, 5)
        Maus(Empfänger, "MouseUp", MouseButtons.Left, 500, 5)
        Assert.Equal(Deck.pbBack.Width - Empfänger.Width, Empfänger.Left)
        ' ein kurzer Klick auf das Etikett: danach folgt es der Maus nicht
        Dim Etikett As Point = Deck.pbBack.Location
        Maus(Deck.pbBack, "MouseDown", MouseButtons.Left, 5, 5)
        Maus(Deck.pbBack, "MouseUp", MouseButtons.Left, 5, 5)
        ' Abwarten lets timers fire between the click and the move, as they would for a user.
        Abwarten()
        Maus(Deck.pbBack, "MouseMove", MouseButtons.None, 25, 15)
        Assert.Equal(Etikett, Deck.pbBack.Location)
    End Sub

    Public Sub J10_Tippen()
        ' A left press and release on Text makes it editable. Setting Text then goes straight to
        ' textinh in the table, with 5 as its stored font size.
        Maus(Feld("Text"), "MouseDown", MouseButtons.Left, 2, 2)
        Maus(Feld("Text"), "MouseUp", MouseButtons.Left, 2, 2)
        Feld("Text").Text = "Hallo Welt"
        Assert.Equal("Hallo Welt", Wert("select textinh from Adressetikett where name = 'Text'"))
        Assert.Equal(5.0, CDbl(Wert("select fontsize from Adressetikett where name = 'Text'")))
    End Sub

    Public Sub J11_Werkzeug()
        ' A right press opens the tool box for the field, and each NumericUpDown change is written
        ' to the row at once.
        Maus(Feld("Text"), "MouseDown", MouseButtons.Right, 2, 2)
        Assert.True(Deck.GbWerkzeug.Visible)
        Deck.NuUpdBreite.Value = 30
        Assert.Equal("30", Wert("select breite from Adressetikett where name = 'Text'"))
        Deck.NuUpDOben.Value = 20
        ' A stored 20 becomes CInt(20 / 0.264583333333334 * 2) = CInt(151.18) = 151 pixels at zoom
        ' 2.
        Assert.Equal(CInt(20 / 0.264583333333334 * 2), Feld("Text").Top)
        Deck.Cmdlinks.PerformClick()
        ' align is stored as the number of the HorizontalAlignment value, so Left compares as its
        ' integer text.
        Assert.Equal(CStr(CInt(HorizontalAlignment.Left)), Wert("select align from Adressetikett where name = 'Text'"))
        Deck.CmdzentrW.PerformClick()
        ' \ is integer division. Assert.Equal with a precision rounds both values to that many
        ' decimals, so for whole pixel counts this is an exact comparison.
        Assert.Equal((Deck.pbBack.Width - Feld("Text").Width) \ 2, Feld("Text").Left, 2)
        Dialoge.Dialog = Deck.ColorDialog1
        ' Farbe:Green makes Dialoge set ColorDialog1.Color from the colour name and answer OK. The
        ' name itself is what forecolor stores.
        Antwort("Farbe:Green")
        Deck.CmdForecolor.PerformClick()
        Assert.Equal("Green", Wert("select forecolor from Adressetikett where name = 'Text'"))
        Deck.CMDAusblend.PerformClick()
        ' ausblend is 1 while the field is hidden and 0 after it is shown again.
        Assert.Equal("1", Wert("select ausblend from Adressetikett where name = 'Text'"))
        Deck.CMDeinblend.PerformClick()
        Assert.Equal("0", Wert("select ausblend from Adressetikett where name = 'Text'"))
        ' der Schriftdialog zeigt und speichert die Größe beim Zoom 1, der Bildschirm das Doppelte
        Maus(Feld("EmpfName"), "MouseDown", MouseButtons.Right, 2, 2)
        Dialoge.Dialog = Deck.FontDialog1
        Antwort("Schrift:12")
        Deck.CmdFont.PerformClick()
        ' The font dialog starts at 8, the zoom-1 size. The 12 chosen is stored as 12 and drawn as
        ' 12 * 2 = 24.
        Assert.Contains("Schriftgröße 8", Meldungen)
        Assert.Equal(12.0, CDbl(Wert("select fontsize from Adressetikett where name = 'EmpfName'")))
        Assert.Equal(24.0F, Feld("EmpfName").Font.Size)
        Maus(Feld("Text"), "MouseDown", MouseButtons.Right, 2, 2)
        ' die Linie auf die Breite des Etiketts, das Bild proportional und neu
        Maus(Feld("Linie--"), "MouseDown", MouseButtons.Right, 2, 1)
        ' CmdanglW stretches the selected line to the label's width, checked to the pixel.
        Deck.CmdanglW.PerformClick()
        Assert.Equal(Deck.pbBack.Width, Feld("Linie--").Width, 2)
        Maus(Feld("Bild (muster.png)"), "MouseDown", MouseButtons.Right, 2, 2)
        ' Pictures come with proportional sizing checked, so changing the width also sets the
        ' height.
        Assert.True(Deck.ChkProp.Checked)
        Deck.NuUpdBreite.Value = 24
        Assert.Equal(24D, Deck.NuUpdHöhe.Value)
        Dim Datei As String = Path.Combine(Path.GetTempPath, "bild_" & Process.GetCurrentProcess.Id & ".png")
        File.Copy(Path.Combine(Ordner, "Logos", "firma.png"), Datei, True)
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        ' CMDNeuBild swaps the picture file, and both grafik and the name Bild (file) follow the
        ' new file.
        Deck.CMDNeuBild.PerformClick()
        Assert.Equal(Path.GetFileName(Datei), Wert("select grafik from Adressetikett where art = 'bild'"))
        Assert.Equal("Bild (" & Path.GetFileName(Datei) & ")", Wert("select name from Adressetikett where art = 'bild'"))
        Maus(Feld("EmpfOrt"), "MouseDown", MouseButtons.Right, 2, 2)
        ' Nein keeps all four Empf rows.
        Antwort("Nein")
        Deck.Cmdlösch.PerformClick()
        Assert.Equal(4, Anzahl("Adressetikett", "name like 'Empf%'"))
        Maus(Feld("EmpfName"), "MouseDown", MouseButtons.Right, 2, 2)
        ' CMDAdrEinf jumps to tab 2 with recipients chosen.
        Deck.CMDAdrEinf.PerformClick()
        Assert.Equal(2, Deck.TabControl1.SelectedIndex)
        Assert.True(Deck.RBEmpfänger.Checked)
    End Sub

    ''' <summary>Ein Bild, dessen Datei fehlt, lässt sich ausblenden.</summary>
    Public Sub J11_BildOhneDatei()
        ' Deleting the sample picture makes opening a form that uses it show a message. Each of
        ' the two switches needs one of the two OKs.
        File.Delete(Path.Combine(Ordner, "pics", "muster.png"))
        ' beide Formulare zeigen das Bild
        Antwort("OK", "OK")
        Deck.CBEtiketten.SelectedItem = "Briefumschlag"
        Deck.CBEtiketten.SelectedItem = "Adressetikett"
        Assert.Contains("Das Bild 'muster.png' ist im Ordner 'pics' nicht vorhanden!", Meldungen)
        Maus(Feld("Bild (muster.png)"), "MouseDown", MouseButtons.Right, 2, 2)
        Deck.CMDAusblend.PerformClick()
        ' The picture without a file can still be selected and hidden.
        Assert.Equal("1", Wert("select ausblend from Adressetikett where art = 'bild'"))
    End Sub

    Public Sub Neustart_J11_Werkzeug()
        ' 30 stored at zoom 2 is CInt(30 / 0.264583333333334 * 2) = CInt(226.77) = 227 pixels,
        ' compared to one decimal, which is exact for whole numbers.
        Assert.Equal(CInt(30 / 0.264583333333334 * 2), Feld("Text").Width, 1)
        Assert.Equal(Color.Green.ToArgb, Feld("Text").ForeColor.ToArgb)
        Assert.Equal(Deck.pbBack.Width, Feld("Linie--").Width, 2)
        Maus(Feld("Text"), "MouseDown", MouseButtons.Right, 2, 2)
        ' The restart scenario also deletes the Text field, after which Feld finds nothing by that
        ' name.
        Antwort("Ja")
        Deck.Cmdlösch.PerformClick()
        Assert.Equal(0, Anzahl("Adressetikett", "name = 'Text'"))
        Assert.Null(Feld("Text"))
    End Sub

    Public Sub J12_Zoom()
        ' The sample form starts at zoom 200 %.
        Assert.Equal(200D, Deck.updZoom.Value)
        Deck.tbZoom.PerformClick()
        Assert.True(Deck.TBarZoom.Visible)
        ' ein Schritt: die Schrift wie nach einem Neustart bei 180 %
        Deck.TBarZoom.Value = 9
        ' Setting TrackBar.Value raises no Scroll event, so Scroll is raised by hand. Each step is
        ' 20 %, so 9 gives 180 % and 8 pt is drawn at 8 * 1.8 = 14.4.
        Auslösen(Deck.TBarZoom, "Scroll", EventArgs.Empty)
        Assert.Equal(8 * 1.8, Feld("EmpfName").Font.Size, 1)
        Deck.TBarZoom.Value = 5
        Auslösen(Deck.TBarZoom, "Scroll", EventArgs.Empty)
        ' Value 5 is 100 %: Zoom 1.0, 8 pt drawn as 8, a label CInt(70 / 0.264583333333334) = 265
        ' pixels wide, and zoom 1 saved in sysetik.
        Assert.Equal(1.0, Zoom)
        Assert.Equal(8.0F, Feld("EmpfName").Font.Size)
        Assert.Equal(100D, Deck.updZoom.Value)
        Assert.Equal(CInt(70 / 0.264583333333334), Deck.pbBack.Width)
        Assert.Equal("1", Wert("select zoom from sysetik where etik = 'Adressetikett'"))
        ' 40 %: das Formular öffnet wieder, der Regler steht beim gespeicherten Zoom
        Deck.TBarZoom.Value = 2
        Auslösen(Deck.TBarZoom, "Scroll", EventArgs.Empty)
        Deck.CBEtiketten.SelectedItem = "Briefumschlag"
        Deck.CBEtiketten.SelectedItem = "Adressetikett"
        ' Value 2 is 40 %. Leaving the form and opening it again sets the slider from the saved
        ' zoom.
        Assert.Equal(2, Deck.TBarZoom.Value)
    End Sub

    Public Sub Neustart_J12_Zoom()
        Assert.Equal(2, Deck.TBarZoom.Value)
        Assert.Equal(40D, Deck.updZoom.Value)
        ' After the restart the saved 40 % gives 8 * 0.4 = 3.2 pt.
        Assert.Equal(8 * 0.4, Feld("EmpfName").Font.Size, 1)
    End Sub

    Public Sub J13_Formularinfo()
        Deck.TBFormularinfo.PerformClick()
        Assert.True(Deck.RTBinfo.Visible)
        ' RTBinfo shows the form's printer and its number of labels per row.
        Assert.Contains("Drucker: PDF", Deck.RTBinfo.Text)
        Assert.Contains("Etiketten/Zeile: 3", Deck.RTBinfo.Text)
    End Sub

    ''' <summary>Die Namen, die die Adressliste zeigt.</summary>
    Private Function Liste() As IEnumerable(Of String)
        ' Hidden rows are left out, so only addresses of the kind now chosen count. Cell 1 holds
        ' the name.
        Return Deck.DGVAdressen.Rows.Cast(Of DataGridViewRow).Where(Function(z) z.Visible).Select(Function(z) z.Cells(1).Value.ToString)
    End Function

    ''' <summary>Tab Adressen, Empfänger oder Absender gewählt, die Zeile mit diesem Namen angeklickt.</summary>
    Private Sub Adresse(ByVal Art As RadioButton, ByVal Name As String)
        ' Tab 2 holds the address book, and DoEvents lets the tab switch finish before the radio
        ' buttons are used.
        Deck.TabControl1.SelectedIndex = 2
        Application.DoEvents()
        ' Unchecking first makes the second assignment a real change, so CheckedChanged fires even
        ' when Art was already checked.
        Art.Checked = False
        Art.Checked = True
        Application.DoEvents()
        Dim Zeile As DataGridViewRow = Deck.DGVAdressen.Rows.Cast(Of DataGridViewRow).First(Function(z) z.Cells(1).Value.ToString = Name)
        ' Setting CurrentCell raises no CellClick, so the click is raised by hand with the row's
        ' index. That is what loads the address into the fields.
        Deck.DGVAdressen.CurrentCell = Zeile.Cells(1)
        Auslösen(Deck.DGVAdressen, "CellClick", New DataGridViewCellEventArgs(1, Zeile.Index))
    End Sub

    Public Sub J26_Adressbuch()
        Deck.TabControl1.SelectedIndex = 2
        Application.DoEvents()
        Deck.RBEmpfänger.Checked = True
        ' The sample data hold three recipients and two senders. Choosing recipients loads the
        ' first, Anna Schmidt.
        Assert.Equal("3 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
        Assert.Equal(3, Deck.DGVAdressen.Rows.Cast(Of DataGridViewRow).Count(Function(z) z.Visible))
        Assert.Equal("Anna Schmidt", Deck.tbName.Text)
        Deck.RBAbsender.Checked = True
        Assert.Equal("2 gespeicherte Absender", Deck.LBLAdrAnz.Text)
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Assert.Equal("Hauptstraße 1", Deck.tbStr.Text)
        Assert.Equal("firma.png", Deck.LogoListBox.SelectedItem)
        Assert.NotNull(Deck.PBAbsLogo.Image)
        ' ohne gespeicherte Logogröße gelten 30 x 15
        Ausführen("update sysadr set grafikh = '', grafikb = '' where name = 'Erika Musterfrau'")
        ' DBlesen reads the changed row again, so the empty grafikh and grafikb are what Adresse
        ' loads.
        Deck.DBlesen()
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Assert.Equal(15D, Deck.UPDLogoH.Value)
        Assert.Equal(30D, Deck.UPDLogoB.Value)
    End Sub

    Public Sub J27_AdresseSpeichern()
        Adresse(Deck.RBEmpfänger, "Anna Schmidt")
        ' New address empties the fields. With neither name nor addition the save menu adds
        ' nothing, so sysadr keeps its 5 rows.
        Deck.ToolstripbuttonNeueAdr.PerformClick()
        ' ohne Name und Zusatz speichert auch das Menü nichts
        Deck.AdresseSpeichernToolStripMenuItem.PerformClick()
        Assert.Equal(5, Anzahl("sysadr"))
        Deck.tbName.Text = "Karl Klein"
        ' Setting Text moves no focus, so LostFocus is raised by hand as if the user left the box.
        Auslösen(Deck.tbName, "LostFocus", EventArgs.Empty)
        Deck.tbStr.Text = "Ufer 2"
        Deck.tbOrt.Text = "24103 Kiel"
        Deck.AdresseSpeichernToolStripMenuItem.PerformClick()
        ' The new row is a recipient (adrart e) with name and street. The count rises to 4
        ' recipients, and the tool buttons are enabled again.
        Assert.Equal(1, Anzahl("sysadr", "name = 'Karl Klein' and str = 'Ufer 2' and adrart = 'e'"))
        Assert.Equal("4 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
        Assert.True(Deck.ToolstripbuttonNeueAdr.Enabled And Deck.ToolStripButtonAdrLösch.Enabled)
        Assert.Equal({"firma.png"}, Deck.LogoListBox.Items.Cast(Of String))
        Adresse(Deck.RBEmpfänger, "Anna Schmidt")
        Deck.tbOrt.Text = "50668 Köln"
        Deck.ToolStripButtonAdrSpeich.PerformClick()
        Assert.Equal("50668 Köln", Wert("select ort from sysadr where name = 'Anna Schmidt'"))
        ' Saving Anna Schmidt's changed town updates her row rather than adding one, so sysadr has
        ' 6 rows: 5 plus Karl Klein.
        Assert.Equal(6, Anzahl("sysadr"))
    End Sub

    Public Sub J28_AdresseLöschen()
        Adresse(Deck.RBEmpfänger, "Max Mustermann")
        ' Nein leaves the row. Ja deletes it, and the fields then show Anna Schmidt, now the
        ' current address.
        Antwort("Nein")
        Deck.AdrLöschenToolStripMenuItem.PerformClick()
        Assert.Equal(1, Anzahl("sysadr", "name = 'Max Mustermann'"))
        Antwort("Ja")
        Deck.AdrLöschenToolStripMenuItem.PerformClick()
        Assert.Equal(0, Anzahl("sysadr", "name = 'Max Mustermann'"))
        Assert.Equal("2 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
        Assert.Equal("Anna Schmidt", Deck.tbName.Text)
        Antwort("Ja")
        ' Delete all removes every recipient (adrart e) but leaves both senders.
        Deck.ToolStripButtonAlleAdrLösch.PerformClick()
        Assert.Equal(0, Anzahl("sysadr", "adrart = 'e'"))
        Assert.Equal(2, Anzahl("sysadr", "adrart = 'a'"))
        Assert.Equal(0, Deck.DGVAdressen.Rows.GetRowCount(DataGridViewElementStates.Visible))
        Deck.RBAbsender.Checked = True
        Assert.Equal(2, Deck.DGVAdressen.Rows.GetRowCount(DataGridViewElementStates.Visible))
    End Sub

    Public Sub J28_AbsenderLöschen()
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Antwort("Ja")
        ' Deleting a sender loads the one now in the list, and AdrMerkIndex holds that row's auto
        ' key.
        Deck.ToolStripButtonAdrLösch.PerformClick()
        ' danach Feld und Schlüssel der Adresse, die jetzt in der Liste steht
        Assert.Equal("Verein Sonnenschein e.V.", Deck.tbName.Text)
        Assert.Equal(Wert("select auto from sysadr where name = 'Verein Sonnenschein e.V.'"), CStr(AdrMerkIndex))
        Antwort("Ja")
        Deck.ToolStripButtonAdrLösch.PerformClick()
        ' The second delete removes the last sender, while the recipient count stays at 3.
        Assert.Equal(0, Anzahl("sysadr", "adrart = 'a'"))
        Deck.RBEmpfänger.Checked = True
        Assert.Equal("3 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
    End Sub

    Public Sub J29_VerschiebenKopieren()
        Adresse(Deck.RBEmpfänger, "Peter Weber")
        ' Copy puts name, addition, street and town on the clipboard, one per line, joined with
        ' Environment.NewLine.
        Deck.ToolStripButtonAdrKop.PerformClick()
        Assert.Equal("Peter Weber" & Environment.NewLine & "c/o Familie Braun" & Environment.NewLine & "Lindenallee 3" & Environment.NewLine & "20095 Hamburg", Clipboard.GetText)
        Antwort("OK")
        ' Moving a recipient sets its adrart to a, shows a message answered with OK, and drops it
        ' from the visible recipients.
        Deck.AdrNachVerschiebenToolStripMenuItem.PerformClick()
        Assert.Equal("a", Wert("select adrart from sysadr where name = 'Peter Weber'"))
        Assert.Contains("Verschieben nach 'Absender' erfolgreich!", Meldungen)
        Assert.Equal("2 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
        Assert.DoesNotContain("Peter Weber", Liste())
        Deck.RBAbsender.Checked = True
        Assert.Equal("3 gespeicherte Absender", Deck.LBLAdrAnz.Text)
        Assert.Contains("Peter Weber", Liste())
    End Sub

    Public Sub J30_Übernahme()
        Adresse(Deck.RBEmpfänger, "Peter Weber")
        ' A double click on the row's name cell takes the address onto the label and returns to
        ' tab 0.
        Auslösen(Deck.DGVAdressen, "CellDoubleClick", New DataGridViewCellEventArgs(1, Deck.DGVAdressen.CurrentRow.Index))
        Assert.Equal(0, Deck.TabControl1.SelectedIndex)
        Assert.Equal("Peter Weber", Feld("EmpfName").Text)
        Assert.Equal("Lindenallee 3", Wert("select textinh from Adressetikett where name = 'EmpfStr'"))
        Adresse(Deck.RBAbsender, "Verein Sonnenschein e.V.")
        ' ToolStripButtonAdrÜbern takes the chosen sender into the Abs fields.
        Deck.ToolStripButtonAdrÜbern.PerformClick()
        Assert.Equal("Am Markt 7", Wert("select textinh from Adressetikett where name = 'AbsStraße'"))
        ' Absender mit Logo und Adresse
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Deck.CHKLogo.Checked = True
        Deck.RBmitAdresse.Checked = True
        ' With logo and address, the label gets an Absenderlogo field holding the logo file, and
        ' AbsName is stored hidden.
        Deck.ToolStripButtonAdrÜbern.PerformClick()
        Assert.NotNull(Feld("Absenderlogo"))
        Assert.Equal("firma.png", Wert("select grafik from Adressetikett where name = 'Absenderlogo'"))
        Assert.Equal("1", Wert("select ausblend from Adressetikett where name = 'AbsName'"))
        ' nur das Logo
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Deck.CHKLogo.Checked = True
        Deck.RBnurGrafik.Checked = True
        ' Logo only removes the Abs text rows and leaves Absenderlogo, so ABlock can add the block
        ' again.
        Deck.ToolStripButtonAdrÜbern.PerformClick()
        Assert.Equal(1, Anzahl("Adressetikett", "name = 'Absenderlogo'"))
        Assert.Equal(0, Anzahl("Adressetikett", "name like 'Abs%' and name <> 'Absenderlogo'"))
        Assert.True(Deck.ABlock.Enabled)
        ' das Logo wieder vom Etikett löschen
        Maus(Feld("Absenderlogo"), "MouseDown", MouseButtons.Right, 2, 2)
        Deck.Cmdlösch.PerformClick()
        Assert.Equal(0, Anzahl("Adressetikett", "name = 'Absenderlogo'"))
        Assert.Null(Feld("Absenderlogo"))
    End Sub

    Public Sub J30_ÜbernahmeLogo()
        ' Logo angekreuzt, aber keines gewählt
        Adresse(Deck.RBAbsender, "Verein Sonnenschein e.V.")
        Deck.CHKLogo.Checked = True
        ' Logo checked with no logo chosen gives a message, answered with OK.
        Antwort("OK")
        Deck.ToolStripButtonAdrÜbern.PerformClick()
        Assert.Contains("Kein Absenderlogo ausgewählt!", Meldungen)
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        Deck.CHKLogo.Checked = True
        Deck.RBmitAdresse.Checked = True
        Deck.ToolStripButtonAdrÜbern.PerformClick()
        ' collate binary makes the match case-sensitive, so only a row named exactly AbsName
        ' counts, one after the takeover.
        Assert.Equal(1, Anzahl("Adressetikett", "name = 'AbsName' collate binary"))
    End Sub

    Public Sub Neustart_J30_ÜbernahmeLogo()
        Adresse(Deck.RBAbsender, "Erika Musterfrau")
        ' After a restart, choosing this sender shows no message, and both senders are listed.
        Assert.Empty(Meldungen)
        Assert.Equal("2 gespeicherte Absender", Deck.LBLAdrAnz.Text)
    End Sub

    Public Sub J31_Logos()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "logo_" & Process.GetCurrentProcess.Id & ".png")
        File.Copy(Path.Combine(Ordner, "Logos", "firma.png"), Datei, True)
        Adresse(Deck.RBAbsender, "Verein Sonnenschein e.V.")
        Deck.CHKLogo.Checked = True
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        ' The new logo is copied into Logos and selected in the list.
        Deck.CMDneuLogo.PerformClick()
        Assert.True(File.Exists(Path.Combine(Ordner, "Logos", Path.GetFileName(Datei))))
        Assert.Equal(Path.GetFileName(Datei), Deck.LogoListBox.SelectedItem)
        Assert.NotNull(Deck.PBAbsLogo.Image)
        ' Nein keeps the logo, Ja deletes its file and list entry, and Ja on delete all leaves the
        ' Logos folder empty.
        Antwort("Nein")
        Deck.CmdLogolösch.PerformClick()
        Assert.Equal(2, Deck.LogoListBox.Items.Count)
        Antwort("Ja")
        Deck.CmdLogolösch.PerformClick()
        Assert.False(File.Exists(Path.Combine(Ordner, "Logos", Path.GetFileName(Datei))))
        Assert.Equal(1, Deck.LogoListBox.Items.Count)
        Antwort("Ja")
        Deck.CmdalleLogoslösch.PerformClick()
        Assert.Empty(Directory.GetFiles(Path.Combine(Ordner, "Logos")))
        Assert.Equal(0, Deck.LogoListBox.Items.Count)
    End Sub

    Public Sub J22_Blatteinstellungen()
        Deck.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        ' The chosen background shows on the label and as BackgroundImage of the preview's 24th
        ' control, index 23.
        Deck.lstBilder.SelectedItem = "umschlag.png"
        Assert.NotNull(Deck.pbBack.Image)
        Assert.NotNull(Deck.PanelVerw.Controls(23).BackgroundImage)
        Deck.CHKHintergrund.Checked = True
        Dialoge.Dialog = Deck.ColorDialog1
        Antwort("Farbe:LightBlue")
        Deck.CMDBackFarbe.PerformClick()
        Deck.UPDAnzZeile.Value = 2
        Deck.UPDAnzSpalte.Value = 5
        Deck.updHöhe.Value = 50
        Deck.UPDBreite.Value = 90
        Deck.updzwSpalt.Value = 5
        Deck.updzwZeil.Value = 3
        Deck.updrdOben.Value = 10
        ' 2 rows x 5 columns give 10 preview controls of 90 x 50, each 90 + 5 = 95 pixels right of
        ' the one before.
        Assert.Equal(10, Deck.PanelVerw.Controls.Count)
        Assert.Equal(New Size(90, 50), Deck.PanelVerw.Controls(1).Size)
        Assert.Equal(Deck.PanelVerw.Controls(0).Left + 95, Deck.PanelVerw.Controls(1).Left)
        Assert.Equal(Color.LightBlue.ToArgb, Deck.PanelVerw.Controls(9).BackColor.ToArgb)
        ' weniger Etiketten als gespeichert: die Farbe auf die, die die Vorschau zeigt
        Antwort("Farbe:LightBlue")
        Deck.CMDBackFarbe.PerformClick()
        Assert.True(Deck.PanelVerw.Controls.Cast(Of Control).All(Function(c) c.BackColor.ToArgb = Color.LightBlue.ToArgb))
        Deck.optQuer.Checked = True
        Deck.RBRechtsbündig.Checked = True
        ' Landscape with right alignment sets the left margin to 297 - 90 = 207.
        Assert.Equal(297D - 90D, Deck.updrdLinks.Value)
        Deck.RTBDruInf.Text = "Bogen 2 x 5"
        Deck.CMDFormularspeichern.PerformClick()
        ' The joined row reads inzei 2, inspa 5, aufklanz 10, höhe 50, breite 90, hoch 0 for
        ' landscape, lire 2 for right alignment and backcolor LightBlue.
        Assert.Equal("2|5|10|50|90|0|2|LightBlue", Wert("select inzei || '|' || inspa || '|' || aufklanz || '|' || höhe || '|' || breite || '|' || hoch || '|' || lire || '|' || backcolor from sysetik where etik = 'Adressetikett'"))
        ' sysdruinf keeps the printing note in a row per printer and a column per form, here
        ' Adressetikett.
        Assert.Equal("Bogen 2 x 5", Wert("select Adressetikett from sysdruinf where drucker = 'PDF'"))
    End Sub

    Public Sub Neustart_J22_Blatteinstellungen()
        ' After a restart every saved sheet value comes back, and GBButtons again holds one
        ' control per label, 10.
        Assert.Equal(50D, Deck.updHöhe.Value)
        Assert.Equal(90D, Deck.UPDBreite.Value)
        Assert.Equal(10, Deck.GBButtons.Controls.Count)
        Assert.True(Deck.optQuer.Checked)
        Assert.True(Deck.RBRechtsbündig.Checked)
        Assert.Equal(3D, Deck.updzwZeil.Value)
        Assert.Equal("Bogen 2 x 5", Deck.RTBDruInf.Text)
    End Sub

    Public Sub J24_NeuesFormular()
        Deck.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        ' Abbrechen on the name prompt creates nothing.
        Antwort("Abbrechen")
        Deck.ToolStripButtonneuForm.PerformClick()
        ' The InputBox answer has 30 characters, over the limit of 25, so a message follows,
        ' answered with OK.
        Antwort("Text:" & New String("x"c, 30), "OK")
        Deck.NeuesFormularToolStripMenuItem.PerformClick()
        Assert.Contains("Name ist länger als 25 Zeichen!", Meldungen)
        ' Names are compared ignoring case, so briefumschlag clashes with Briefumschlag and
        ' sysetik keeps its 2 rows.
        Antwort("Text:briefumschlag", "OK")
        Deck.ToolStripButtonneuForm.PerformClick()
        Assert.Contains("Der Name 'briefumschlag' ist schon vergeben!", Meldungen)
        Assert.Equal(2, Anzahl("sysetik"))
        ' Test_Etikett is accepted: it becomes current with an empty table and no controls on the
        ' label.
        Antwort("Text:Test_Etikett")
        Deck.ToolStripButtonneuForm.PerformClick()
        Assert.Equal("Test_Etikett", aktAufkl)
        Assert.Equal(3, Deck.CBEtiketten.Items.Count)
        Assert.Equal(0, Anzahl("Test_Etikett"))
        Assert.Equal(0, Deck.pbBack.Controls.Count)
        Deck.UPDAnzZeile.Value = 2
        Deck.UPDAnzSpalte.Value = 5
        Deck.UPDBreite.Value = 90
        Deck.updHöhe.Value = 50
        ' Saving the 2 x 5 sheet stores aufklanz 10, and a text field then adds the first row.
        Deck.CMDFormularspeichern.PerformClick()
        Assert.Equal("10", Wert("select aufklanz from sysetik where etik = 'Test_Etikett'"))
        Deck.tbText.PerformClick()
        Assert.Equal(1, Anzahl("Test_Etikett"))
    End Sub

    Public Sub Neustart_J24_NeuesFormular()
        Deck.CBEtiketten.SelectedItem = "Test_Etikett"
        Assert.Equal(10, Deck.GBButtons.Controls.Count)
        Assert.Equal(CInt(90 / 0.264583333333334), Deck.pbBack.Width)
        Assert.NotNull(Feld("Text"))
        Antwort("Nein")
        ' Nein keeps the form. Ja removes its sysetik row, its table, its sysdruinf column and its
        ' entries in the combo box and in Letzte, and another form becomes current and first in
        ' Letzte.
        Deck.AusgewähltesFormularLöschenToolStripMenuItem.PerformClick()
        Assert.Equal(3, Anzahl("sysetik"))
        Antwort("Ja")
        Deck.ToolStripButtonFormlösch.PerformClick()
        Assert.Equal(2, Anzahl("sysetik"))
        ' Wert is expected to give an empty string when the query finds no row, here because the
        ' table is gone from sqlite_master.
        Assert.Equal("", Wert("select name from sqlite_master where name = 'Test_Etikett'"))
        Assert.DoesNotContain("Test_Etikett", Deck.CBEtiketten.Items.Cast(Of String))
        Assert.DoesNotContain("Test_Etikett", Letzte)
        Assert.NotEqual("Test_Etikett", aktAufkl)
        Assert.Equal(aktAufkl, Letzte(0))
        ' No name other than the empty one may appear twice in Letzte.
        Assert.Equal(Letzte.Where(Function(n) n <> "").Distinct.Count, Letzte.Count(Function(n) n <> ""))
        ' SQLite rejects a bare unknown column, so selecting the dropped column throws.
        Assert.Throws(Of Mono.Data.Sqlite.SqliteException)(Function() Wert("select Test_Etikett from sysdruinf"))
    End Sub

    Public Sub J24_AlsNeuesFormular()
        Deck.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        ' Three answers for three dialogs: the name, Ja to copy the fields, and OK.
        Antwort("Text:Kopie_mit", "Ja", "OK")
        Deck.AlsNeuesFormularSpeichernToolStripMenuItem.PerformClick()
        ' Ja copies all 11 rows of the current form, and the new form's column in sysdruinf gets
        ' the current note.
        Assert.Equal(11, Anzahl("Kopie_mit"))
        Assert.Equal("Etikettenbogen 3 x 8 einlegen", Wert("select Kopie_mit from sysdruinf where drucker = 'PDF'"))
        Assert.Equal("Kopie_mit", aktAufkl)
        Assert.Equal("Max Mustermann", Feld("EmpfName").Text)
        Deck.tbText.PerformClick()
        Assert.Equal(12, Anzahl("Kopie_mit"))
        ' Nein creates Kopie_ohne with an empty table.
        Antwort("Text:Kopie_ohne", "Nein", "OK")
        Deck.ToolStripButtonAlsNeuform.PerformClick()
        Assert.Equal(0, Anzahl("Kopie_ohne"))
        Assert.Equal(4, Deck.CBEtiketten.Items.Count)
        ' The grid row is taken before saving, so the same row object is checked afterwards. Its
        ' cell 11 then shows updzwZeil's 4.
        Dim Zeile As DataGridViewRow = Deck.DgvFormulare.Rows.Cast(Of DataGridViewRow).First(Function(z) z.Cells(1).Value.ToString = "Kopie_ohne")
        Deck.updzwZeil.Value = 4
        Deck.CMDFormularspeichern.PerformClick()
        Assert.Equal("4", Zeile.Cells(11).Value.ToString)
    End Sub

    Public Sub J25_Formularverwaltung()
        Deck.tbFormverw.PerformClick()
        Assert.Same(Deck.Formularverwaltung, Deck.TabControl1.SelectedTab)
    End Sub

    Private ReadOnly Property Quelle As FrmQuelle
        Get
            Return Global.Etiketten.My.MyProject.Forms.FrmQuelle
        End Get
    End Property

    ''' <summary>
    ''' Five addresses in three columns. In Dgv1, source column k appears at grid column k + 2, so
    ''' the name is at column 2 and the town at column 4.
    ''' </summary>
    Private ReadOnly Adressen As String()() = {
        New String() {"Anna Adler", "Amselweg 1", "11111 Aachen"},
        New String() {"Bernd Bauer", "Birkenweg 2", "22222 Bonn"},
        New String() {"Clara Christ", "Dorfstraße 3", "33333 Celle"},
        New String() {"Dora Dietz", "Eichenweg 4", "44444 Dessau"},
        New String() {"Emil Engel", "Feldweg 5", "55555 Essen"}}

    ''' <summary>Serie > Quelle auswählen > Exceltabelle: eine Mappe mit den fünf Adressen und einem leeren Blatt.</summary>
    Private Sub ExcelQuelle()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "serie_" & Process.GetCurrentProcess.Id & ".xlsx")
        ' Writes a fresh workbook whose sheet Leer has no rows, under a name unique to the
        ' process, then answers the file dialog with it.
        Mappe.Schreiben(Datei, New Dictionary(Of String, String()()) From {{"Adressen", Adressen}, {"Leer", New String()() {}}})
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        Deck.ExceltabelleToolStripMenuItem.PerformClick()
    End Sub

    Public Sub J18_ExcelSerie()
        ExcelQuelle()
        Assert.True(Quelle.Visible)
        ' FrmQuelle lists the workbook's sheets in their order.
        Assert.Equal({"Adressen", "Leer"}, Quelle.lstTab.Items.Cast(Of String))
        ' Abbrechen im Fortschrittsfenster: die Zeilen bis dahin bleiben
        Auslösen(Global.Etiketten.My.MyProject.Forms.FrmProgress.CMDAbbruch, "Click", EventArgs.Empty)
        Quelle.lstTab.SelectedItem = "Adressen"
        ' Only the first row was read before the cancel took effect. Afterwards Abbruch is reset
        ' and the progress window is closed.
        Assert.Equal(1, Quelle.Dgv1.Rows.Count)
        Assert.Equal("Anna Adler", Quelle.Dgv1.Item(2, 0).Value)
        Assert.False(Abbruch)
        Assert.False(FormIsLoaded("FrmProgress"))
        Antwort("OK")
        ' An empty sheet gives a message and closes FrmQuelle without starting a series: GBButtons
        ' is enabled and ExcSerie is False.
        Quelle.lstTab.SelectedItem = "Leer"
        Assert.Contains("Die Tabelle 'Leer' ist leer!", Meldungen)
        Assert.False(FormIsLoaded("FrmQuelle"))
        Assert.True(Deck.GBButtons.Enabled)
        Assert.False(ExcSerie)
        ' Dateidialog abgebrochen: ohne Serie bleibt das Fenster wie zuvor
        Antwort("Abbrechen")
        Deck.ExceltabelleToolStripMenuItem.PerformClick()
        Assert.True(Deck.GBButtons.Enabled)
        Assert.False(ExcSerie)
    End Sub

    ''' <summary>Spalte A bis über Zeile 10000: es gelten 10000 Zeilen.</summary>
    Public Sub J18_LangeTabelle()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "lang_" & Process.GetCurrentProcess.Id & ".xlsx")
        ' 10001 rows, N1 to N10001, in column A.
        Mappe.Schreiben(Datei, New Dictionary(Of String, String()()) From {{"Lang", Enumerable.Range(1, 10001).Select(Function(n) New String() {"N" & n}).ToArray}})
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        Deck.ExceltabelleToolStripMenuItem.PerformClick()
        Auslösen(Global.Etiketten.My.MyProject.Forms.FrmProgress.CMDAbbruch, "Click", EventArgs.Empty)
        Quelle.lstTab.SelectedItem = "Lang"
        Assert.Equal(10000, letzteZeile)
        Assert.Equal("N1", Quelle.Dgv1.Item(2, 0).Value)
    End Sub

    ''' <summary>Ein echter Mausklick (xdotool) an diese Stelle des Bildschirms.</summary>
    Private Sub Klick(ByVal Punkt As Point)
        ' xdotool moves the real pointer and clicks button 1 through the X server. WaitForExit
        ' keeps one click ahead of the next.
        Process.Start(New ProcessStartInfo("xdotool", "mousemove " & Punkt.X & " " & Punkt.Y & " click 1") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>Ein echter Mausklick in die Mitte dieser Fläche des Steuerelements, danach seine Ereignisse.</summary>
    Private Sub Klicken(ByVal Ziel As Control, ByVal Fläche As Rectangle)
        ' Fläche is in the control's coordinates. Its centre, for example (60, 31) for a rectangle
        ' at 10, 20 of size 100 x 22, is turned into screen coordinates.
        Klick(Ziel.PointToScreen(New Point(Fläche.X + Fläche.Width \ 2, Fläche.Y + Fläche.Height \ 2)))
        Abwarten()
    End Sub

    ''' <summary>Lässt das Programm gut 300 ms lang seine Ereignisse abarbeiten (Mausklicks, Zeitgeber).</summary>
    Private Sub Abwarten()
        ' Ten rounds of 30 ms sleep and DoEvents, about 300 ms in all.
        For n As Integer = 1 To 10
            Threading.Thread.Sleep(30)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>Abbrechen, mit der Maus geklickt, während ein mit der Maus gewähltes Blatt lädt.</summary>
    Public Sub J18_AbbruchMitMaus()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "gross_" & Process.GetCurrentProcess.Id & ".xlsx")
        ' 1000 rows of three columns, so loading is still running when the cancel arrives.
        Mappe.Schreiben(Datei, New Dictionary(Of String, String()()) From {{"Viele", Enumerable.Range(1, 1000).Select(Function(n) New String() {"Name " & n, "Weg " & n, "Ort " & n}).ToArray}})
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        Deck.ExceltabelleToolStripMenuItem.PerformClick()
        ' Q is captured because My.Forms keeps its default instances per thread. The thread below
        ' reaches forms only inside Q.Invoke, which runs on the UI thread.
        Dim Q As FrmQuelle = Quelle
        ' The screen point 5, 5 inside the first sheet's entry.
        Dim Blatt As Point = Q.lstTab.PointToScreen(Q.lstTab.GetItemRectangle(0).Location + New Size(5, 5))
        Dim Fertig As Boolean = False
        ' A second thread does the clicking, since the UI thread must keep pumping messages while
        ' the sheet loads. The thread waits for more than 10 rows, then clicks cancel.
        Dim Benutzer As New Threading.Thread(Sub()
                                                 Klick(Blatt)
                                                 Do Until CInt(Q.Invoke(Function() Q.Dgv1.Rows.Count)) > 10
                                                     Threading.Thread.Sleep(100)
                                                 Loop
                                                 Klick(CType(Q.Invoke(Function() Global.Etiketten.My.MyProject.Forms.FrmProgress.CMDAbbruch.PointToScreen(New Point(5, 5))), Point))
                                                 Fertig = True
                                             End Sub)
        Benutzer.Start()
        Dim Bis As Date = Date.Now.AddSeconds(60)
        ' Messages are pumped until the thread has clicked and FrmProgress has closed, or until 60
        ' seconds have passed.
        Do Until (Fertig And Not FormIsLoaded("FrmProgress")) Or Date.Now > Bis
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.Equal("Viele", Q.lstTab.SelectedItem)
        ' Between 11 and 999 rows: the load stopped after the thread saw more than 10 and before
        ' all 1000.
        Assert.InRange(Q.Dgv1.Rows.Count, 11, 999)
        Assert.Equal("Name 1", Q.Dgv1.Item(2, 0).Value)
        Assert.False(Abbruch)
    End Sub

    Public Sub J19_AccessSerie()
        Dim Datei As String = Path.Combine(Path.GetTempPath, "kunden_" & Process.GetCurrentProcess.Id & ".accdb")
        If File.Exists(Datei) Then File.Delete(Datei)
        Using Verbindung As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Datei & ";Version=3")
            Verbindung.Open()
            ' [Neue Kunden] needs brackets for its space. Its two columns against Kunden's three
            ' show that each table brings its own columns.
            Using Befehl As New Mono.Data.Sqlite.SqliteCommand("create table Kunden (Name text, Strasse text, Ort text); insert into Kunden values ('Kurt Kunde', 'Kirchweg 9', '99999 Kassel'), ('Lena Lang', 'Lindenweg 8', '88888 Lübeck'); create table [Neue Kunden] (Name text, Ort text); insert into [Neue Kunden] values ('Nina Neu', '77777 Neustadt');", Verbindung)
                Befehl.ExecuteNonQuery()
            End Using
        End Using
        Dialoge.Dialog = Deck.OpenFileDialog1
        Antwort("Datei:" & Datei)
        Deck.AccessDatenbankToolStripMenuItem.PerformClick()
        Assert.Equal({"Kunden", "Neue Kunden"}, Quelle.lstTab.Items.Cast(Of String))
        Quelle.lstTab.SelectedItem = "Neue Kunden"
        Assert.Equal("77777 Neustadt", Quelle.Dgv1.Item(3, 0).Value)
        Quelle.lstTab.SelectedItem = "Kunden"
        Assert.Equal(2, Quelle.Dgv1.Rows.Count)
        Assert.Equal("Lindenweg 8", Quelle.Dgv1.Item(3, 1).Value)
        ' The current cell picks the source column for each mapping button: Name first, then Ort.
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(2, 0)
        Quelle.cmdName.PerformClick()
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(4, 0)
        Quelle.cmdOrt.PerformClick()
        Quelle.CMDWeiter.PerformClick()
        Assert.Equal("Kurt Kunde", Feld("EmpfName").Text)
        Assert.Equal("99999 Kassel", Feld("EmpfOrt").Text)
        Assert.Equal(2, Deck.HScrollBarSerie.Maximum)
    End Sub

    Public Sub J20_SerieWählen()
        ExcelQuelle()
        Quelle.lstTab.SelectedItem = "Adressen"
        Assert.Equal(5, Quelle.Dgv1.Rows.Count)
        Assert.Equal("55555 Essen", Quelle.Dgv1.Item(4, 4).Value)
        ' Column 1 holds an X for every selected row, and all five start selected.
        Assert.True(Quelle.Dgv1.Rows.Cast(Of DataGridViewRow).All(Function(z) z.Cells(1).Value.ToString = "X"))
        Assert.Equal("5 Datensätze - 5 ausgewählt", Quelle.lblAnz.Text)
        ' A real click on row 0's mark cell unselects it, leaving 4 of 5.
        Klicken(Quelle.Dgv1, Quelle.Dgv1.GetCellDisplayRectangle(1, 0, True))
        Assert.Equal("5 Datensätze - 4 ausgewählt", Quelle.lblAnz.Text)
        ' ein Klick auf einen Spaltenkopf markiert nichts
        Klicken(Quelle.Dgv1, Quelle.Dgv1.GetCellDisplayRectangle(0, -1, True))
        Assert.Equal("5 Datensätze - 4 ausgewählt", Quelle.lblAnz.Text)
        Quelle.cmdKeine.PerformClick()
        Assert.Equal(0, ausgewählt)
        ' ohne markierte Zeile keine Serie
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(2, 0)
        Quelle.cmdName.PerformClick()
        Antwort("OK")
        ' With no row selected, Weiter gives a message and no series panel.
        Quelle.CMDWeiter.PerformClick()
        Assert.Contains("Keine Zeile ausgewählt!", Meldungen)
        Assert.False(Deck.PanelSerie.Visible)
        Quelle.cmdAlle.PerformClick()
        Assert.Equal(5, ausgewählt)
        Antwort("OK")
        ' The text change alone shows the format message, answered with OK.
        Quelle.tbVon.Text = "x"
        Assert.Contains("Falsches Format in 'von'", Meldungen)
        Quelle.tbVon.Text = "2"
        Quelle.tbBis.Text = "9"
        ' von 2 bis 9 over five rows marks rows 2 to 5, four rows, and clears row 1's mark, as the
        ' empty cell (1, 0) shows.
        Quelle.cmdZeileintr.PerformClick()
        Assert.Equal("5 Datensätze - 4 ausgewählt", Quelle.lblAnz.Text)
        Assert.Equal("", Quelle.Dgv1.Item(1, 0).Value)
        Assert.True(Quelle.cmdName.Enabled)
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(2, 0)
        Quelle.cmdName.PerformClick()
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(3, 0)
        Quelle.cmdStr.PerformClick()
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(4, 0)
        Quelle.cmdOrt.PerformClick()
        Quelle.CMDWeiter.PerformClick()
        ' The series shows with the panel visible, a red frame, the scroll bar up to 4 and the
        ' first marked row, Bernd Bauer, on the label.
        Assert.True(Deck.PanelSerie.Visible)
        Assert.Equal(Color.Red, Deck.PanelEtikett.BackColor)
        Assert.Equal(4, Deck.HScrollBarSerie.Maximum)
        Assert.Equal("Bernd Bauer", Feld("EmpfName").Text)
        Assert.Equal("Birkenweg 2", Feld("EmpfStr").Text)
        ' Value 3 shows the third marked row: Bernd 1, Clara 2, Dora 3. Scroll is raised by hand,
        ' since setting Value raises none.
        Deck.HScrollBarSerie.Value = 3
        Auslösen(Deck.HScrollBarSerie, "Scroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 3))
        Assert.Equal("Dora Dietz", Feld("EmpfName").Text)
        Assert.Equal("44444 Dessau", Feld("EmpfOrt").Text)
    End Sub

    Private ReadOnly Property Druck As FrmDruck
        Get
            Return Global.Etiketten.My.MyProject.Forms.FrmDruck
        End Get
    End Property

    ''' <summary>
    ''' Pages counted by SeitenZählen's handlers since the last BeginPrint.
    ''' </summary>
    Private Seiten As Integer

    ''' <summary>Zählt die Seiten, die FrmDruck zuletzt gedruckt oder in der Vorschau gezeigt hat.</summary>
    Private Sub SeitenZählen()
        ' Each call adds another pair of handlers to the current FrmDruck's PrintDocument1.
        ' BeginPrint resets the count, and handlers added to the same document more than once
        ' count each page once per call.
        AddHandler Druck.PrintDocument1.BeginPrint, Sub(s, a) Seiten = 0
        AddHandler Druck.PrintDocument1.PrintPage, Sub(s, a) Seiten += 1
    End Sub

    ''' <summary>
    ''' The folder PDF in the user's profile, where NeuesPdf looks for new files.
    ''' </summary>
    Private ReadOnly PdfOrdner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
    ''' <summary>
    ''' Paths of the PDFs already there when PdfsMerken last ran.
    ''' </summary>
    Private Vorher As New List(Of String)

    ''' <summary>Wartet, bis die Druckaufträge früherer Szenarien fertig sind, und merkt sich deren PDFs.</summary>
    Private Sub PdfsMerken()
        ' lpstat -o lists pending print jobs. The loop waits up to 100 x 200 ms = 20 s for that
        ' list to empty, then takes the snapshot either way.
        For Warten As Integer = 1 To 100
            Dim Liste As Process = Process.Start(New ProcessStartInfo("lpstat", "-o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            If Liste.StandardOutput.ReadToEnd.Trim = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        If Directory.Exists(PdfOrdner) Then Vorher = Directory.GetFiles(PdfOrdner, "*.pdf").ToList
    End Sub

    ''' <summary>Das PDF, das der PDF-Drucker seit PdfsMerken geschrieben hat, fertig geschrieben.</summary>
    Private Function NeuesPdf() As String
        ' Up to 150 x 200 ms = 30 s. A PDF counts once it is not in Vorher and its text ends in
        ' %%EOF, the end marker of a complete PDF.
        For Warten As Integer = 1 To 150
            If Directory.Exists(PdfOrdner) Then
                For Each Datei As String In Directory.GetFiles(PdfOrdner, "*.pdf")
                    If Not Vorher.Contains(Datei) AndAlso File.ReadAllText(Datei).TrimEnd.EndsWith("%%EOF") Then Return Datei
                Next
            End If
            Threading.Thread.Sleep(200)
        Next
        Throw New Exception("kein PDF in " & PdfOrdner)
    End Function

    ''' <summary>Ob auf der Seite des PDFs im Feld (mm) etwas gedruckt ist.</summary>
    Private Function Bedruckt(ByVal Pdf As String, ByVal Seite As Integer, ByVal x As Single, ByVal y As Single, ByVal Breite As Single, ByVal Höhe As Single) As Boolean
        ' The same temporary name serves every call, so each call overwrites the last page image.
        Dim Bild As String = Path.Combine(Path.GetTempPath, "seite_" & Process.GetCurrentProcess.Id)
        ' pdftoppm renders only page Seite at 50 dpi, and -singlefile writes Bild & .png without a
        ' page number.
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 50 -png -singlefile -f " & Seite & " -l " & Seite & " """ & Pdf & """ """ & Bild & """") With {.UseShellExecute = False}).WaitForExit()
        Using Seitenbild As New Bitmap(Bild & ".png")
            ' 50 / 25.4 = 1.97 pixels per mm. For example, x 2 and Breite 40 scan from px
            ' CInt(3.94) = 4 to CInt(82.68) - 1 = 82.
            Dim Punkt As Single = 50 / 25.4F
            For px As Integer = CInt(x * Punkt) To CInt((x + Breite) * Punkt) - 1
                For py As Integer = CInt(y * Punkt) To CInt((y + Höhe) * Punkt) - 1
                    ' Any pixel with a brightness under 0.5 counts as printed.
                    If Seitenbild.GetPixel(px, py).GetBrightness < 0.5 Then Return True
                Next
            Next
        End Using
        Return False
    End Function

    Public Sub J14_Positionen()
        Assert.False(Deck.CMDDruck.Enabled)
        ' BtnArray has one button per place, 0 to 23, and checking any place enables printing and
        ' preview.
        BtnArray(0).PerformClick()
        BtnArray(4).PerformClick()
        BtnArray(23).PerformClick()
        Assert.True(Deck.CMDDruck.Enabled And Deck.CMDansehen.Enabled)
        Assert.Equal({0, 4, 23}, Enumerable.Range(0, 24).Where(Function(p) BtnChecked(p)))
        BtnArray(4).PerformClick()
        Assert.False(BtnChecked(4))
        ' chkAlles checks all 24 places, and unchecking it clears them again, which disables
        ' printing.
        Deck.chkAlles.Checked = True
        Assert.True(Enumerable.Range(0, 24).All(Function(p) BtnChecked(p)))
        Deck.chkAlles.Checked = False
        Assert.False(Deck.CMDDruck.Enabled)
    End Sub

    Public Sub J15_Drucken()
        PdfsMerken()
        ' An unknown printer makes the print click show only this message, so Meldungen holds
        ' exactly that one.
        aktDrucker = "Gibt es nicht"
        BtnArray(0).PerformClick()
        Antwort("OK")
        Deck.CMDDruck.PerformClick()
        Assert.Equal({"Der Drucker 'Gibt es nicht' existiert nicht! Bitte korrigieren."}, Meldungen)
        aktDrucker = "PDF"
        ' A paper size of 0 is refused with a message.
        aktPapiergröße = "0"
        Antwort("OK")
        Deck.CMDDruck.PerformClick()
        Assert.Contains("Keine Papiergröße eingestellt! Bitte korrigieren.", Meldungen)
        aktPapiergröße = "A4"
        BtnArray(4).PerformClick()
        BtnArray(23).PerformClick()
        ' A recipient not in the address book prompts a save, and Ja adds it as a recipient.
        Feld("EmpfName").Text = "Nina Neu"
        Antwort("Ja")
        Deck.CMDDruck.PerformClick()
        Assert.Equal(1, Anzahl("sysadr", "name = 'Nina Neu' and adrart = 'e'"))
        Assert.True(Druck.Visible)
        Assert.Equal("Etikettenbogen 3 x 8 einlegen", Druck.RTBDruinf.Text)
        Druck.RTBDruinf.Text = "Bogen oben einlegen"
        ' Saving the edited note writes it to sysdruinf and colours the button gold.
        Druck.cmdDruinfSpeich.PerformClick()
        Assert.Equal("Bogen oben einlegen", Wert("select Adressetikett from sysdruinf where drucker = 'PDF'"))
        Assert.Equal(Color.Gold, Druck.cmdDruinfSpeich.BackColor)
        SeitenZählen()
        ' Two copies print two pages, as the handlers count them.
        Druck.UPDAnzahl.Value = 2
        Druck.CMDDrucken.PerformClick()
        Assert.Equal(2, Seiten)
        Dim Pdf As String = NeuesPdf()
        ' Plätze 1, 5 und 24 (Spalte 1 Zeile 1, Spalte 2 Zeile 2, Spalte 3 Zeile 8), 70 x 37 mm
        Assert.True(Bedruckt(Pdf, 2, 2, 16, 40, 5))
        Assert.True(Bedruckt(Pdf, 2, 72, 53, 40, 5))
        Assert.True(Bedruckt(Pdf, 2, 142, 275, 40, 5))
        ' Place 2, x 72 to 132 and y 2 to 32, was not chosen and stays blank.
        Assert.False(Bedruckt(Pdf, 2, 72, 2, 60, 30))
        ' ein Umschlag: ein Etikett, quer
        Deck.CBEtiketten.SelectedItem = "Briefumschlag"
        Deck.CMDDruck.PerformClick()
        ' Kept so the checks below use the window just opened, since My.Forms makes a new one once
        ' the old one is disposed.
        Dim Umschlag As FrmDruck = Druck
        SeitenZählen()
        Umschlag.CMDDrucken.PerformClick()
        Assert.Equal(1, Seiten)
        ' The envelope prints one page, landscape, on the paper named Envelope DL.
        Assert.True(Umschlag.PrintDocument1.DefaultPageSettings.Landscape)
        Assert.Equal("Envelope DL", Umschlag.PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
    End Sub

    ''' <summary>Jeder neue Empfänger wird angeboten, auch nach einem schon bekannten.</summary>
    Public Sub J15_NeueEmpfänger()
        Adresse(Deck.RBEmpfänger, "Anna Schmidt")
        Deck.TabControl1.SelectedIndex = 0
        BtnArray(0).PerformClick()
        Deck.CMDDruck.PerformClick()
        ' Anna Schmidt is already in the book, so the first print asks nothing and is cancelled.
        ' The new name then asks, so Meldungen holds just that question.
        Druck.CMDAbbrechen.PerformClick()
        Feld("EmpfName").Text = "Yvonne Quendel"
        Antwort("Ja")
        Deck.CMDDruck.PerformClick()
        Assert.Equal({"Empfänger im Adressbuch speichern?"}, Meldungen)
        Assert.Equal(1, Anzahl("sysadr", "name = 'Yvonne Quendel' and adrart = 'e'"))
        ' und steht in der Liste
        Assert.Equal("4 gespeicherte Empfänger", Deck.LBLAdrAnz.Text)
        Assert.Contains("Yvonne Quendel", Liste())
    End Sub

    Public Sub J16_Vorschau()
        BtnArray(1).PerformClick()
        ' Abbrechen closes the preview after one page is counted.
        Antwort("Abbrechen")
        SeitenZählen()
        Deck.CMDansehen.PerformClick()
        Assert.Equal(1, Seiten)
    End Sub

    Public Sub J17_Raster()
        PdfsMerken()
        Deck.NurFormulareToolStripMenuItem.PerformClick()
        SeitenZählen()
        Druck.CMDDrucken.PerformClick()
        Assert.Equal(1, Seiten)
        Dim Pdf As String = NeuesPdf()
        ' A small spot at 139, 258 is printed, while place 1's field area stays blank.
        Assert.True(Bedruckt(Pdf, 1, 139, 258, 2, 2))
        Assert.False(Bedruckt(Pdf, 1, 2, 16, 40, 5))
        Assert.False(Raster)
        Deck.FormulareUndFelderToolStripMenuItem.PerformClick()
        ' The forms-and-fields menu sets both Raster and mitFelder.
        Assert.True(Raster And mitFelder)
        Antwort("Abbrechen")
        Druck.CMDAbbrechen.PerformClick()
        Assert.False(FormIsLoaded("FrmDruck"))
    End Sub

    Public Sub J21_SerieDrucken()
        PdfsMerken()
        ExcelQuelle()
        Quelle.lstTab.SelectedItem = "Adressen"
        Quelle.Dgv1.CurrentCell = Quelle.Dgv1.Item(2, 0)
        Quelle.cmdName.PerformClick()
        ' Only the name column is mapped, and Weiter starts the series.
        Quelle.CMDWeiter.PerformClick()
        Antwort("Abbrechen")
        SeitenZählen()
        Deck.SerieDruckvorschauToolStripMenuItem.PerformClick()
        Assert.Equal(1, Seiten)
        Deck.CMDDruck.PerformClick()
        ' The copy count is disabled during a series print.
        Assert.False(Druck.UPDAnzahl.Enabled)
        SeitenZählen()
        Druck.CMDDrucken.PerformClick()
        Dim Pdf As String = NeuesPdf()
        ' fünf Adressen auf den Plätzen 1 bis 5, der sechste bleibt leer
        Assert.True(Bedruckt(Pdf, 1, 72, 53, 40, 5))
        ' Place 5 is printed and place 6, column 3 row 2, stays blank.
        Assert.False(Bedruckt(Pdf, 1, 142, 37, 60, 30))
        ' ein Etikett aus der Serie
        Antwort("Nein")
        Deck.CMDEinzDruck.PerformClick()
        Assert.True(Druck.UPDAnzahl.Enabled)
        Druck.CMDAbbrechen.PerformClick()
        ' Ending the series hides its panel, clears ExcSerie and shows chkAlles again.
        Deck.SerieAbbrechenToolStripMenuItem.PerformClick()
        Assert.False(Deck.PanelSerie.Visible)
        Assert.False(ExcSerie)
        Assert.True(Deck.chkAlles.Visible)
    End Sub

    Public Sub J23_Drucker()
        Deck.TabControl1.SelectedIndex = 1
        Application.DoEvents()
        Deck.DGVDrucker.CurrentCell = Deck.DGVDrucker.Item(0, 0)
        ' CellClick is raised by hand because setting CurrentCell does not raise it. It loads the
        ' PDF printer's paper sizes, quality, margin and note.
        Auslösen(Deck.DGVDrucker, "CellClick", New DataGridViewCellEventArgs(0, 0))
        Assert.Contains("A4", Deck.CBPapierformat.Items.Cast(Of String))
        Assert.Equal("A4", Deck.CBPapierformat.SelectedItem)
        Assert.Equal("Custom", Deck.CBDruckqualität.SelectedItem)
        Assert.Equal("0", Deck.LBLDRandH.Text)
        Assert.Equal("Etikettenbogen 3 x 8 einlegen", Deck.RTBDruInf.Text)
        Deck.CMDKopier.PerformClick()
        Deck.RTBDruInf.Text = ""
        Deck.CMDEinfügen.PerformClick()
        ' Copy, clear and paste bring the note back.
        Assert.Equal("Etikettenbogen 3 x 8 einlegen", Deck.RTBDruInf.Text)
        ' eine leere Druckinfo kopiert: die Zwischenablage ist leer
        Deck.RTBDruInf.Text = ""
        Deck.CMDKopier.PerformClick()
        Assert.Equal("", Clipboard.GetText)
        Deck.CBPapierformat.SelectedItem = "A5"
        Assert.Equal("A5", aktPapiergröße)
        ' ohne Drucker in der Liste wird die Druckinfo nicht gespeichert, das gemeldet
        Deck.DGVDrucker.Rows.Clear()
        Antwort("OK")
        Deck.CMDFormularspeichern.PerformClick()
        ' The predicate form of Assert.Contains passes if some message ends with this text.
        Assert.Contains(Meldungen, Function(m) m.EndsWith("Speichern der Druckinfo fehlgeschlagen!"))
    End Sub

    ''' <summary>Ob in Zeile (ab 0) und Spalte (ab 0) der gedruckten Adressliste etwas steht.</summary>
    Private Function Listenzelle(ByVal Pdf As String, ByVal Seite As Integer, ByVal Zeile As Integer, ByVal Spalte As Integer) As Boolean
        ' Worked example: row -1, column 0 gives x = 10 * 0.254 = 2.54 and y = (80 - 30 + 8) *
        ' 0.254 = 14.73. Row 2, column 3 gives x = 535 * 0.254 = 135.89 and y = 148 * 0.254 =
        ' 37.59. The box is 25.4 x 3.56 mm.
        Return Bedruckt(Pdf, Seite, (Spalte * 175 + 10) * 0.254F, (80 + 30 * Zeile + 8) * 0.254F, 100 * 0.254F, 14 * 0.254F)
    End Function

    Public Sub J32_Adressliste()
        PdfsMerken()
        Deck.TabControl1.SelectedIndex = 2
        Application.DoEvents()
        Deck.RBEmpfänger.Checked = True
        Dim Läufe As Integer = 0
        Dim Seitenzahl As Integer = 0
        ' These handlers are on FrmDeck's own PrintDocument1, which prints the address list, not
        ' on FrmDruck's.
        AddHandler Deck.PrintDocument1.BeginPrint, Sub(s, a) Läufe += 1
        AddHandler Deck.PrintDocument1.PrintPage, Sub(s, a) Seitenzahl += 1
        Antwort("Abbrechen")
        Deck.DruckvorschauToolStripMenuItem.PerformClick()
        ' The preview may render the document more than once, so at least one run is all that is
        ' required.
        Assert.True(Läufe > 0)
        Läufe = 0
        Seitenzahl = 0
        Antwort("OK")
        Deck.AdressenAusdruckenToolStripMenuItem.PerformClick()
        Assert.Equal(1, Läufe)
        ' eine Seite: Überschrift, Kopfzeile, die drei Empfänger, Seite und Datum
        Assert.Equal(1, Seitenzahl)
        Dim Pdf As String = NeuesPdf()
        ' The heading near the top and the footer line near y 285 are printed.
        Assert.True(Bedruckt(Pdf, 1, 60, 5, 40, 8))
        Assert.True(Listenzelle(Pdf, 1, -1, 0))
        Assert.True(Listenzelle(Pdf, 1, 2, 3))
        ' Row 2, column 3 is filled and row 3 is empty: exactly three recipients.
        Assert.False(Listenzelle(Pdf, 1, 3, 0))
        Assert.True(Bedruckt(Pdf, 1, 80, 285, 40, 8))
        ' 40 Empfänger: zwei Seiten, jede Adresse einmal in der Reihenfolge der Liste
        For n As Integer = 1 To 37
            ' n.ToString("00") gives Zora 01 to Zora 37, which sort in order, and only Zora 37 has
            ' the addition Ende.
            Ausführen("insert into sysadr (name, zus, str, ort, adrart) values ('Zora " & n.ToString("00") & "', '" & If(n = 37, "Ende", "") & "', 'Weg', 'Ort', 'e')")
        Next
        ' DBlesen and Adresse reload the list, which now holds 40 recipients.
        Deck.DBlesen()
        Adresse(Deck.RBEmpfänger, "Anna Schmidt")
        PdfsMerken()
        Seitenzahl = 0
        Antwort("OK")
        Deck.AdressenAusdruckenToolStripMenuItem.PerformClick()
        Assert.Equal(2, Seitenzahl)
        Pdf = NeuesPdf()
        ' Rows 0 to 35 are probed in column 0 of each page. The printed rows of both pages must
        ' add up to 40, each address once.
        Dim Erste As Integer = Enumerable.Range(0, 36).Count(Function(z) Listenzelle(Pdf, 1, z, 0))
        Dim Zweite As Integer = Enumerable.Range(0, 36).Count(Function(z) Listenzelle(Pdf, 2, z, 0))
        Assert.Equal(40, Erste + Zweite)
        Assert.True(Listenzelle(Pdf, 1, 1, 1))
        ' On page 2 only the last printed row has column 1 filled, which is Zora 37's Ende, last
        ' in list order.
        Assert.Equal({Zweite - 1}, Enumerable.Range(0, Zweite + 1).Where(Function(z) Listenzelle(Pdf, 2, z, 1)))
        Assert.True(Bedruckt(Pdf, 2, 80, 285, 40, 8))
    End Sub
End Module
