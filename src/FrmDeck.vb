Imports System.Data.Odbc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers elsewhere in the partial class can
    ''' attach through Handles clauses. Assigning a new control to one of these fields moves those
    ''' handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents MenuStripAdressen As MenuStrip
    Friend WithEvents AdressenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeueAdrToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdrLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlleAdrLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdrKopierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdrNachVerschiebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdresseInFormularÜbernehmenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DruckToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AdressenAusdruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DruckvorschauToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Like the other controls, this tab page is declared Friend. Any code in the same assembly can
    ''' reach it directly, not only this form.
    ''' </summary>
    Friend WithEvents Formularverwaltung As TabPage
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButtonneuForm As ToolStripButton
    Friend WithEvents ToolStripButtonFormlösch As ToolStripButton
    Friend WithEvents ToolStripButtonAlsNeuform As ToolStripButton
    Friend WithEvents MenuStripVerw As MenuStrip
    Friend WithEvents FormulareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeuesFormularToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AusgewähltesFormularLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlsNeuesFormularSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents EtikettenRasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NurFormulareToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormulareUndFelderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Etikett As TabPage
    Friend WithEvents PanelSerie As Panel
    Friend WithEvents LBLMax As Label
    Friend WithEvents LBLMin As Label
    Friend WithEvents HScrollBarSerie As HScrollBar
    Friend WithEvents PanelEtikett As Panel
    Friend WithEvents pbBack As PictureBox
    Friend WithEvents PbDruckergröße As PictureBox
    Friend WithEvents MenuStripEtikett As MenuStrip
    ''' <summary>
    ''' CBEtiketten is a ToolStripComboBox. It therefore belongs to a menu strip's Items collection,
    ''' not to a container's Controls collection.
    ''' </summary>
    Friend WithEvents CBEtiketten As ToolStripComboBox
    Friend WithEvents SerieToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents QuelleAuswählenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExceltabelleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccessDatenbankToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SerieDruckvorschauToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SerieDruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GBButtons As GroupBox
    Friend WithEvents CMDansehen As Button
    Friend WithEvents PBDrucker As PictureBox
    Friend WithEvents TBarZoom As TrackBar
    Friend WithEvents GbWerkzeug As GroupBox
    Friend WithEvents CMDNeuBild As Button
    Friend WithEvents CMDAdrEinf As Button
    Friend WithEvents PBImage As PictureBox
    ''' <summary>
    ''' These grid columns are also declared WithEvents, but a column raises only its own events,
    ''' such as Disposed. Cell and row events come from the owning DataGridView instead.
    ''' </summary>
    Friend WithEvents zwsenk As DataGridViewTextBoxColumn
    Friend WithEvents zwwaag As DataGridViewTextBoxColumn
    Friend WithEvents Papierformat As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents CMDFormularspeichern As Button

    ''' <summary>
    ''' Both names on this line are Boolean and start as False until assigned.
    ''' </summary>
    Private fiXiert, DragMe As Boolean
    Private ExePfad As String
    ''' <summary>
    ''' A ReadOnly field can be set only in its declaration or in a constructor of this class. Any
    ''' later assignment fails to compile.
    ''' </summary>
    Private ReadOnly AnzÄnd As Boolean
    Private hBild As String
    ''' <summary>
    ''' This flag is Public, unlike the other state fields, so code outside the form can read or set
    ''' it directly.
    ''' </summary>
    Public einlesen As Boolean
    ''' <summary>
    ''' Rectangle is a structure. Copying this field into a local gives an independent value, so
    ''' changing the copy leaves the stored rectangle unchanged.
    ''' </summary>
    Private rect As Rectangle
    Private DGVZelle As DataGridViewCell
    Private DGVHeaderZelle As DataGridViewHeaderCell
    Private ÜberschrHöhe As Integer
    Private PBBackTop As Integer
    Private ZoomGeändert As Boolean
    ''' <summary>
    ''' Both are Integer and hold 0 until assigned.
    ''' </summary>
    Private Formhöhe, Formbreite As Integer
    Private MouseClicked As Boolean
    ''' <summary>
    ''' This pair is Integer and starts at 0.
    ''' </summary>
    Private dragPosH, dragPosV As Integer
    Private NewFilename As String
    Private NeuesBild As Boolean
    Private Merk As Integer
    ''' <summary>
    ''' The field is typed Object, so code must cast it back to a concrete control type before using
    ''' that type's members.
    ''' </summary>
    Private TextSender As Object
    Private Etikett_laden As Boolean
    Private Druckauswahl As String 'Welche Etiketten werden zum Druck gesendet
    ''' <summary>
    ''' The dictionary is Nothing until an instance is assigned. Calling Add with a key that already
    ''' exists throws, while assigning through the indexer replaces the existing entry.
    ''' </summary>
    Private pages As Dictionary(Of Integer, PageDetails) 'Etiketten auf den Seiten, welches Etikett auf Seite vorhanden
    ''' <summary>
    ''' The fields c and r are ReadOnly Integers. They start at 0 and can change only inside a
    ''' constructor of this class.
    ''' </summary>
    Private ReadOnly c As Integer 'Spalten auf dem Blatt
    Private ReadOnly r As Integer 'Zeilen auf dem Blatt
    ''' <summary>
    ''' As Integers, these hold whole numbers only. A fractional value is rounded or truncated on
    ''' assignment, depending on the conversion used.
    ''' </summary>
    Private maxWidth As Integer 'nutzbare Breite auf dem Blatt
    Private maxHeight As Integer 'nutzbare Höhe auf dem Blatt
    Private RowSum As Integer
    Private pageCounter As Integer 'Anzahl der Seiten mit Etiketten
End Class
