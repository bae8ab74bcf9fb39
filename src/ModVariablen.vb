Imports System.Drawing.Imaging
Imports System.Drawing.Printing

''' <summary>Modulweite Werte, die alle Formulare und Module teilen, und kleine Hilfsfunktionen.</summary>
Module ModVariablen
#Region "Datenbank"
    ''' <summary>
    ''' One connection and one command are shared by all modules, and each user sets
    ''' ConnectionString, opens, clears parameters and closes. Setting ConnectionString on an open
    ''' OleDbConnection throws, so every user must close it first.
    ''' </summary>
    Public con As New OleDbConnection
    Public cmd As New OleDbCommand
    Public reader As OleDbDataReader
    Public aktDB, prüfDB, Quelle, aktTab, aktCol, Anwendungspfad, Version, Meldung As String
    Public vorhanden, Fehler, Treffer, Start, Neu As Boolean
    Public Spaltanz As Integer
    Public SpaNam(100) As String
#End Region

#Region "Formular"
    ''' <summary>
    ''' Form settings are held as text. FrmDruck converts them with CInt or CSng when it uses them,
    ''' so non-numeric text throws there.
    ''' </summary>
    Public aktAufkl, NeuAufkl, aktAufklanz, aktHöhe, aktBreite, aktinZei, aktinSpa, aktbackbild, aktHochkant As String
    Public aktRdoben, aktRdlinks, aktzwZeil, aktzwSpalt, aktPapiergröße, aktDrucker, aktbackColor As String
    Public aktDruckqualität, aktZoom, aktLiReBü As String
    ''' <summary>
    ''' FrmDruck subtracts the two print margins, in whole mm, from each label position.
    ''' </summary>
    Public aktBlattB, aktBlattH, aktDruckRandH, aktDruckRandV As Integer
    Public Formular_geladen As Boolean
    Public NächstEtikIndex As Long
    ''' <summary>
    ''' A VB array bound of 999 gives 1000 entries, indexes 0 to 999.
    ''' </summary>
    Public Formular(999) As String
    Public Formularhöhe(999), Formularbreite(999) As Single
    ''' <summary>
    ''' Five entries, which matches the five "last opened" menu items that ModFormeinst rewrites.
    ''' </summary>
    Public Letzte(4) As String
    ''' <summary>
    ''' EtikettZeichnen divides by Zoom to turn screen pixels back into mm.
    ''' </summary>
    Public Zoom As Double = 1
    ''' <summary>
    ''' Bounds of 300 give 301 entries, so label places can go up to index 300.
    ''' </summary>
    Public AnzArray(300) As Label
    Public BtnArray(300) As Button
    Public BtnChecked(300) As Boolean
#End Region

#Region "Felder auf dem Etikett"
    Public AktControl As Control
    Public TBox As TextBox
    Public PBox As PictureBox
    Public Linie As Label
    Public AktIndex, AktContrName, AktArt, AktAusgeblendet, AktGrafik, Bildpfad As String
    Public Tex, Fon, Forma, ForColor, BacColor, Siz, Alig, MerkForeColor, MerkBackColor As String
    Public Nam, Zus, Str, Ort As String
    Public ELinksPX, EObenPX, EBreitePX, EHöhePX As Double
    Public ELinksMM, EObenMM, EBreiteMM, EHöheMM As Double
    Public Verhältnis As Decimal
    Public EmpfVorh, AbsVorh As Boolean
    Public AbslogoUnten As Integer
    Public prüfIndex As Integer
    Public OName(999), OLeft(999), OTop(999), OWidth(999), OHeight(999), OFontS(999) As String
#End Region

#Region "Adressen"
    Public AdrArt As String
    Public AdrMerkIndex As Long
    Public EmpfZahl, AbsZahl As Integer
#End Region

#Region "Serie und Druck"
    Public ExcSerie, AccSerie, Abbruch, Einzeldruck, Raster, mitFelder As Boolean
    Public NamWahl, ZusWahl, StrWahl, OrtWahl As Boolean
    Public NamSpalte, ZusSpalte, StrSpalte, OrtSpalte, letzteZeile, letzteSpalte, ausgewählt As Integer
    ''' <summary>
    ''' Up to 10000 addresses. PrintPage reads indexes from 0 to ausgewählt − 1.
    ''' </summary>
    Public AdrNam(9999), AdrZus(9999), AdrStr(9999), AdrOrt(9999) As String
    ''' <summary>
    ''' EtikettZeichnen compares these text boxes by reference to decide which fields receive
    ''' address text.
    ''' </summary>
    Public SerieNam, SerieZus, SerieStr, SerieOrt As TextBox

    ''' <summary>Die Einstellungen des zuletzt gewählten Druckers (PrintDocument1 von FrmDeck).</summary>
    Public ReadOnly Property Printer As PrinterSettings
        Get
            ' This reads FrmDeck's PrintDocument1, not the one in FrmDruck.
            Return FrmDeck.PrintDocument1.PrinterSettings
        End Get
    End Property

    ''' <summary>Alle Drucker in DGVDrucker: Name, nicht bedruckbarer Rand quer und hoch in mm.</summary>
    Public Sub Drucker_einlesen()
        FrmDeck.DGVDrucker.Rows.Clear()
        For Each Druckername As String In PrinterSettings.InstalledPrinters
            Dim Einstellung As New PrinterSettings With {.PrinterName = Druckername}
            With Einstellung.DefaultPageSettings
                ' HardMargin is in hundredths of an inch, and × 0.254 converts it to mm. For
                ' example, 25 → 6.35, which CInt rounds to 6.
                FrmDeck.DGVDrucker.Rows.Add(Druckername, CInt(.HardMarginX * 0.254).ToString, CInt(.HardMarginY * 0.254).ToString)
            End With
        Next
    End Sub
#End Region

#Region "Zähler und weitergereichte Ereignisse"
    Public i, tt, zz, zähler, rowmerker As Integer
    Public row As String
    Public sender As Object
    Public e As EventArgs
    Public v As DataGridViewCellEventArgs
#End Region

#Region "Hilfsfunktionen"
    Public Function IsInteger(ByVal Wert As String) As Boolean
        Dim Zahl As Integer
        ' TryParse accepts a sign and surrounding white space, but not "" or "12.5".
        Return Integer.TryParse(Wert, Zahl)
    End Function

    ''' <summary>Graustufen-Kopie eines Bildes (für ausgeblendete Bilder).</summary>
    Public Function GrayScale(ByVal Bild As Image) As Image
        ' The result is a new 32-bit ARGB bitmap of the same size. The caller owns it.
        Dim Grau As New Bitmap(Bild.Width, Bild.Height)
        ' Each output channel is 0.3 R + 0.59 G + 0.11 B, and alpha is kept. For example, pure red
        ' (255, 0, 0) gives 76.5 in every channel.
        Dim Matrix As New ColorMatrix(New Single()() {
            New Single() {0.3F, 0.3F, 0.3F, 0, 0},
            New Single() {0.59F, 0.59F, 0.59F, 0, 0},
            New Single() {0.11F, 0.11F, 0.11F, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {0, 0, 0, 0, 1}})
        Using Attribute As New ImageAttributes, g As Graphics = Graphics.FromImage(Grau)
            Attribute.SetColorMatrix(Matrix)
            g.DrawImage(Bild, New Rectangle(0, 0, Bild.Width, Bild.Height), 0, 0, Bild.Width, Bild.Height, GraphicsUnit.Pixel, Attribute)
        End Using
        Return Grau
    End Function

    ''' <summary>Passt ein Bild in Breite x Höhe ein; ohne Strecken bleiben die Seitenverhältnisse.</summary>
    Public Function AutoSizeImage(ByVal Bild As Image, ByVal Breite As Integer, ByVal Höhe As Integer, ByVal Strecken As Boolean) As Image
        ' The minimum of 1 avoids a zero-sized Bitmap, whose constructor throws.
        Dim b As Integer = Math.Max(Breite, 1)
        Dim h As Integer = Math.Max(Höhe, 1)
        If Not Strecken Then
            ' Without stretching, the smaller scale factor wins. For example, 400 × 200 into 100 ×
            ' 100 uses 0.25 and gives 100 × 50.
            Dim Faktor As Double = Math.Min(b / Bild.Width, h / Bild.Height)
            b = Math.Max(CInt(Bild.Width * Faktor), 1)
            h = Math.Max(CInt(Bild.Height * Faktor), 1)
        End If
        Dim Ergebnis As New Bitmap(b, h)
        Using g As Graphics = Graphics.FromImage(Ergebnis)
            g.DrawImage(Bild, 0, 0, b, h)
        End Using
        Return Ergebnis
    End Function

    Public Function FormIsLoaded(ByVal Formname As String) As Boolean
        For Each f As Form In Application.OpenForms
            ' This matches Form.Name, not the window title.
            If f.Name = Formname Then Return True
        Next
        Return False
    End Function
#End Region
End Module
