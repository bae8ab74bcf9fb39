Imports System.Drawing.Printing

''' <summary>
''' Druckdialog: druckt das Etikett an den gewählten Plätzen (Einzeldruck), die Serie (ExcSerie,
''' AccSerie) oder das Raster des Blattes (Raster, mitFelder) mit Drucker, Papier, Ausrichtung und
''' Druckqualität des Formulars; Ansehen und Serienvorschau zeigen dieselben Seiten in der Vorschau.
''' </summary>
Public Class FrmDruck
    ''' <summary>
    ''' Art selects the branch taken in BeginPrint and PrintPage. Load sets it, and Ansehen or
    ''' Serienvorschau overwrite it before their preview.
    ''' </summary>
    Private Art As String 'einzel, serie oder raster
    ''' <summary>
    ''' Plätze holds indexes from 0 to aktAufklanz - 1. PrintPage numbers the places row by row,
    ''' with aktinZei places per row, and BeginPrint refills the list for every print or preview
    ''' run.
    ''' </summary>
    Private Plätze As New List(Of Integer) 'Etikettenplätze auf einem Blatt
    ''' <summary>
    ''' Seite counts the pages already produced and Seiten is the planned total. Adresse is the next
    ''' series address, and it carries over from one page to the next.
    ''' </summary>
    Private Seite, Seiten, Adresse As Integer
    ''' <summary>
    ''' 100 / 25.4 ≈ 3.937 hundredths of an inch per mm, so a 100 mm label is drawn 393.7 units
    ''' wide.
    ''' </summary>
    Private Const Zoll As Single = 100 / 25.4F 'Druckeinheit (1/100 Zoll) je mm

    Private Sub FrmDruck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid takes precedence over a series. A series is chosen only while UPDAnzahl is
        ' disabled, so an enabled copy counter gives a single print even when ExcSerie or AccSerie
        ' is set.
        If Raster Then
            Art = "raster"
        ElseIf (ExcSerie Or AccSerie) And Not UPDAnzahl.Enabled Then
            Art = "serie"
        Else
            Art = "einzel"
        End If
        lblFormular.Text = "Formular: " & aktAufkl
        lblDrucker.Text = "Drucker: " & aktDrucker
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        Try
            con.Open()
            ' sysdruinf has one row per printer and one text column per form, named after the
            ' form.
            cmd.CommandText = "select * from sysdruinf where drucker = ?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@drucker", aktDrucker)
            reader = cmd.ExecuteReader
            ' Only the first matching row is read. Without a row for this printer, RTBDruinf keeps
            ' its current text.
            If reader.Read Then RTBDruinf.Text = reader(aktAufkl).ToString
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Druckinfos einlesen fehlgeschlagen!")
        End Try
        ' These two steps run after the Try block, so the shared cmd and con are reset on both the
        ' success path and the failure path.
        cmd.Parameters.Clear()
        con.Close()
    End Sub

    Private Sub FrmDruck_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Raster gilt nur für diesen Druck
        Raster = False
    End Sub

    Private Sub CmdDruinfSpeich_Click(sender As Object, e As EventArgs) Handles cmdDruinfSpeich.Click
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        Try
            con.Open()
            cmd.Parameters.Clear()
            ' The column name is spliced in because a parameter cannot name a column. If no row
            ' exists for this printer, ExecuteNonQuery returns 0 and the same two parameters are
            ' reused for the insert. OleDb binds them by position, so @info then @drucker fits
            ' ([form], drucker) values (?, ?).
            cmd.CommandText = "update sysdruinf set [" & aktAufkl & "] = ? where drucker = ?"
            cmd.Parameters.AddWithValue("@info", RTBDruinf.Text)
            cmd.Parameters.AddWithValue("@drucker", aktDrucker)
            If cmd.ExecuteNonQuery() = 0 Then
                cmd.CommandText = "insert into sysdruinf ([" & aktAufkl & "], drucker) values (?, ?)"
                cmd.ExecuteNonQuery()
            End If
            ' After saving, the text is copied to FrmDeck's box and the button is marked gold with
            ' the OK image.
            FrmDeck.RTBDruInf.Text = RTBDruinf.Text
            cmdDruinfSpeich.BackColor = Color.Gold
            cmdDruinfSpeich.Image = FrmDeck.PBOK.Image
            FrmDeck.Timer1Sec.Start()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Speichern der Druckinfo fehlgeschlagen!")
        End Try
        cmd.Parameters.Clear()
        con.Close()
    End Sub

    Private Sub CMDDrucken_Click(sender As Object, e As EventArgs) Handles CMDDrucken.Click
        Try
            ' Printer, paper, orientation and resolution must be set before Print.
            Einrichten()
            'Monos Vorschau lässt ihren PrintController am Dokument zurück
            PrintDocument1.PrintController = New StandardPrintController
            PrintDocument1.Print()
            ' The dialog closes only after a successful Print. On an exception it stays open, and
            ' closing it resets Raster through FormClosed.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Drucken fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub CMDAbbrechen_Click(sender As Object, e As EventArgs) Handles CMDAbbrechen.Click
        Me.Close()
    End Sub

    ''' <summary>Vorschau des Einzeldrucks.</summary>
    Public Sub Ansehen()
        ' Forces a single print even when Load chose a series or the grid.
        Art = "einzel"
        Vorschau()
    End Sub

    Public Sub Serienvorschau()
        Art = "serie"
        Vorschau()
    End Sub

    Private Sub Vorschau()
        Try
            Einrichten()
            ' The preview renders through the same PrintDocument1 events, so BeginPrint and
            ' PrintPage run here with the current Art.
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Druckvorschau fehlgeschlagen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>Drucker, Papiergröße, Ausrichtung und Druckqualität des Formulars.</summary>
    Private Sub Einrichten()
        With PrintDocument1
            .DocumentName = aktAufkl
            .PrinterSettings.PrinterName = aktDrucker
            ' aktHochkant is text. "0" means landscape, and a non-numeric value throws into the
            ' callers' Catch.
            .DefaultPageSettings.Landscape = (CInt(aktHochkant) = 0)
            ' If no paper name matches, the printer's default paper stays. If several match, the
            ' last one wins.
            For Each Größe As PaperSize In .PrinterSettings.PaperSizes
                If Größe.PaperName = aktPapiergröße Then .DefaultPageSettings.PaperSize = Größe
            Next
            For Each Auflösung As PrinterResolution In .PrinterSettings.PrinterResolutions
                ' This compares the enum name of Kind with the stored text. Every custom
                ' resolution has the name "Custom", so the last of those wins.
                If Auflösung.Kind.ToString = aktDruckqualität Then .DefaultPageSettings.PrinterResolution = Auflösung
            Next
        End With
    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        Plätze.Clear()
        ' Uses the non-short-circuit Or, so BtnChecked(p) is read for every place. BtnChecked has
        ' 301 entries, which limits p to 300.
        For p As Integer = 0 To CInt(aktAufklanz) - 1
            'Einzeldruck: nur die gewählten Plätze, ein Formular mit einem Etikett: dieses
            If Art <> "einzel" Or CInt(aktAufklanz) = 1 Or BtnChecked(p) Then Plätze.Add(p)
        Next
        Seite = 0
        Adresse = 0
        Select Case Art
            ' Each single-print page repeats the same labels. A count of 0 still gives one page,
            ' because PrintPage runs once before HasMorePages is checked.
            Case "einzel" : Seiten = CInt(UPDAnzahl.Value)
            Case "raster" : Seiten = 1
            ' For example, 25 addresses on 10 places give Ceiling(2.5) = 3 pages. Max(…, 1) avoids
            ' a division by zero when Plätze is empty.
            Case "serie" : Seiten = CInt(Math.Ceiling(ausgewählt / Math.Max(Plätze.Count, 1)))
        End Select
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        For Each p As Integer In Plätze
            'Platz auf dem Blatt in mm, abzüglich des nicht bedruckbaren Randes
            Dim x As Single = CSng(aktRdlinks) + (p Mod CInt(aktinZei)) * (CSng(aktBreite) + CSng(aktzwSpalt)) - aktDruckRandH
            Dim y As Single = CSng(aktRdoben) + (p \ CInt(aktinZei)) * (CSng(aktHöhe) + CSng(aktzwZeil)) - aktDruckRandV
            Select Case Art
                Case "raster"
                    ' The pen is 0.2 mm wide, converted to hundredths of an inch like every other
                    ' coordinate here.
                    Using Stift As New Pen(Color.Black, 0.2F * Zoll)
                        e.Graphics.DrawRectangle(Stift, x * Zoll, y * Zoll, CSng(aktBreite) * Zoll, CSng(aktHöhe) * Zoll)
                    End Using
                    ' Index -1 draws the fields without substituting any address.
                    If mitFelder Then EtikettZeichnen(e.Graphics, x, y, -1)
                Case "serie"
                    ' On the last series page the remaining places stay empty once every selected
                    ' address has been used.
                    If Adresse >= ausgewählt Then Exit For
                    EtikettZeichnen(e.Graphics, x, y, Adresse)
                    Adresse += 1
                Case Else
                    EtikettZeichnen(e.Graphics, x, y, -1)
            End Select
        Next
        Seite += 1
        ' With Seiten = 3, the first two pages report more pages and the third ends the run.
        e.HasMorePages = Seite < Seiten
    End Sub

    ''' <summary>
    ''' Zeichnet die Felder des Etiketts wie auf dem Bildschirm, von Pixeln beim Zoom zurück in mm;
    ''' in der Serie stehen die Empfängerfelder auf der Adresse Nr. Adresse. Das Etikett entsteht
    ''' als Bild mit 300 dpi, das an seinen Platz gedruckt wird (libgdiplus setzt Text direkt auf
    ''' dem Drucker an falsche Stellen).
    ''' </summary>
    Private Sub EtikettZeichnen(ByVal g As Graphics, ByVal x As Single, ByVal y As Single, ByVal Adresse As Integer)
        ' 0.2645833 mm is one screen pixel at 96 dpi (25.4 / 96). At Zoom 2 one pixel covers half
        ' of that.
        Dim mm As Single = CSng(0.264583333333334 / Zoom)
        ' About 11.81 bitmap pixels per mm, so a 100 × 50 mm label becomes a 1181 × 591 bitmap.
        Dim px As Single = 300 / 25.4F 'Bildpunkte je mm
        Using Etikett As New Bitmap(CInt(CSng(aktBreite) * px), CInt(CSng(aktHöhe) * px))
            Etikett.SetResolution(300, 300)
            Using b As Graphics = Graphics.FromImage(Etikett)
                ' The fields are read from the controls on FrmDeck.pbBack, so the label drawn is
                ' the one currently shown in FrmDeck.
                For Each c As Control In FrmDeck.pbBack.Controls
                    Dim Teile() As String = If(c.Tag Is Nothing, {}, c.Tag.ToString.Split("*"c))
                    ' Controls whose Tag does not split into at least four parts on '*', or whose
                    ' fourth part is "1", are not printed.
                    If Teile.Length < 4 OrElse Teile(3) = "1" Then Continue For
                    ' Screen pixels → mm → bitmap pixels. For example, Left 96 at Zoom 1 is 25.4
                    ' mm, which is 300 bitmap pixels.
                    Dim Feld As New RectangleF(c.Left * mm * px, c.Top * mm * px, c.Width * mm * px, c.Height * mm * px)
                    If TypeOf c Is TextBox Then
                        Dim Feldtext As String = c.Text
                        ' Only the four series boxes, compared by reference, take text from the
                        ' address arrays. Every other box prints its screen text.
                        If Adresse >= 0 Then
                            If c Is SerieNam Then Feldtext = AdrNam(Adresse)
                            If c Is SerieZus Then Feldtext = AdrZus(Adresse)
                            If c Is SerieStr Then Feldtext = AdrStr(Adresse)
                            If c Is SerieOrt Then Feldtext = AdrOrt(Adresse)
                        End If
                        ' The screen font size is divided by aktZoom ("" counts as 1) and
                        ' converted from points to pixels at 300 dpi. For example, 12 pt at zoom 1
                        ' becomes 50 px.
                        Using Schrift As New Font(c.Font.FontFamily, c.Font.Size / CSng(If(aktZoom = "", 1, aktZoom)) * 300 / 72, c.Font.Style, GraphicsUnit.Pixel),
                              Pinsel As New SolidBrush(c.ForeColor), Format As New StringFormat
                            ' Left alignment keeps the StringFormat default, Near.
                            Select Case CType(c, TextBox).TextAlign
                                Case HorizontalAlignment.Center : Format.Alignment = StringAlignment.Center
                                Case HorizontalAlignment.Right : Format.Alignment = StringAlignment.Far
                            End Select
                            b.DrawString(Feldtext, Schrift, Pinsel, Feld, Format)
                        End Using
                    ElseIf TypeOf c Is PictureBox Then
                        ' The image is stretched to fill the field rectangle.
                        If CType(c, PictureBox).Image IsNot Nothing Then b.DrawImage(CType(c, PictureBox).Image, Feld)
                    ElseIf TypeOf c Is Label Then
                        ' Labels are printed as rectangles filled with their back color.
                        Using Pinsel As New SolidBrush(c.BackColor)
                            b.FillRectangle(Pinsel, Feld)
                        End Using
                    End If
                Next
            End Using
            ' The bitmap is scaled to the label's size in mm, converted to hundredths of an inch,
            ' and placed at the label's spot on the page.
            g.DrawImage(Etikett, x * Zoll, y * Zoll, CSng(aktBreite) * Zoll, CSng(aktHöhe) * Zoll)
        End Using
    End Sub
End Class
