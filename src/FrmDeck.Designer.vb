Partial Class FrmDeck
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDeck))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DGVAdressen = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.namen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zusatz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.straße = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stadt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.logo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cmdlösch = New System.Windows.Forms.Button()
        Me.Cmdlinks = New System.Windows.Forms.Button()
        Me.Cmdzentr = New System.Windows.Forms.Button()
        Me.Cmdrechts = New System.Windows.Forms.Button()
        Me.CmdzentrW = New System.Windows.Forms.Button()
        Me.CmdanglW = New System.Windows.Forms.Button()
        Me.CmdzentrS = New System.Windows.Forms.Button()
        Me.CmdanglS = New System.Windows.Forms.Button()
        Me.CmdFont = New System.Windows.Forms.Button()
        Me.CmdForecolor = New System.Windows.Forms.Button()
        Me.CMDAusblend = New System.Windows.Forms.Button()
        Me.CMDeinblend = New System.Windows.Forms.Button()
        Me.CMDAdrEinf = New System.Windows.Forms.Button()
        Me.CMDNeuBild = New System.Windows.Forms.Button()
        Me.CMDansehen = New System.Windows.Forms.Button()
        Me.HScrollBarSerie = New System.Windows.Forms.HScrollBar()
        Me.CMDEinfügen = New System.Windows.Forms.Button()
        Me.CMDKopier = New System.Windows.Forms.Button()
        Me.CMDBackFarbe = New System.Windows.Forms.Button()
        Me.CMDBackcolor = New System.Windows.Forms.Button()
        Me.GBLRBündig = New System.Windows.Forms.GroupBox()
        Me.RBRechtsbündig = New System.Windows.Forms.RadioButton()
        Me.RBlinksbündig = New System.Windows.Forms.RadioButton()
        Me.CMDFormularspeichern = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZuletztGeöffnetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TimerGBBack = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1Sec = New System.Windows.Forms.Timer(Me.components)
        Me.Adressen = New System.Windows.Forms.TabPage()
        Me.CHKLogo = New System.Windows.Forms.CheckBox()
        Me.ToolStripAdr = New System.Windows.Forms.ToolStrip()
        Me.ToolstripbuttonNeueAdr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAdrLösch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAlleAdrLösch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAdrKop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAdrSchieb = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAdrSpeich = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAdrÜbern = New System.Windows.Forms.ToolStripButton()
        Me.PBSaveKlein = New System.Windows.Forms.PictureBox()
        Me.PbSave = New System.Windows.Forms.PictureBox()
        Me.PBOK = New System.Windows.Forms.PictureBox()
        Me.LBLAdrInfo = New System.Windows.Forms.Label()
        Me.RBAbsender = New System.Windows.Forms.RadioButton()
        Me.RBEmpfänger = New System.Windows.Forms.RadioButton()
        Me.LBLAdrAnz = New System.Windows.Forms.Label()
        Me.GBAdresse = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tbOrt = New System.Windows.Forms.TextBox()
        Me.tbStr = New System.Windows.Forms.TextBox()
        Me.tbZus = New System.Windows.Forms.TextBox()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.GBAbslogo = New System.Windows.Forms.GroupBox()
        Me.RBnurGrafik = New System.Windows.Forms.RadioButton()
        Me.RBmitAdresse = New System.Windows.Forms.RadioButton()
        Me.CMDneuLogo = New System.Windows.Forms.Button()
        Me.UPDLogoB = New System.Windows.Forms.NumericUpDown()
        Me.UPDLogoH = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PBAbsLogo = New System.Windows.Forms.PictureBox()
        Me.CmdalleLogoslösch = New System.Windows.Forms.Button()
        Me.CmdLogolösch = New System.Windows.Forms.Button()
        Me.LogoListBox = New System.Windows.Forms.ListBox()
        Me.MenuStripAdressen = New System.Windows.Forms.MenuStrip()
        Me.AdressenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeueAdrToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdrLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleAdrLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdrKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdrNachVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdresseSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdresseInFormularÜbernehmenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdressenAusdruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckvorschauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Formularverwaltung = New System.Windows.Forms.TabPage()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonneuForm = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonFormlösch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAlsNeuform = New System.Windows.Forms.ToolStripButton()
        Me.MenuStripVerw = New System.Windows.Forms.MenuStrip()
        Me.FormulareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuesFormularToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusgewähltesFormularLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlsNeuesFormularSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtikettenRasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NurFormulareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulareUndFelderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PBRechts = New System.Windows.Forms.PictureBox()
        Me.PBLinks = New System.Windows.Forms.PictureBox()
        Me.PanelVerw = New System.Windows.Forms.Panel()
        Me.GBBlatt = New System.Windows.Forms.GroupBox()
        Me.LBLDRandH = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LBLDRandV = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.DGVDrucker = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CBDruckqualität = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LBLBlattgröße = New System.Windows.Forms.Label()
        Me.CBPapierformat = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.optQuer = New System.Windows.Forms.RadioButton()
        Me.optHoch = New System.Windows.Forms.RadioButton()
        Me.GBFormular = New System.Windows.Forms.GroupBox()
        Me.CHKHintergrund = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lstBilder = New System.Windows.Forms.ListBox()
        Me.UPDAnzSpalte = New System.Windows.Forms.NumericUpDown()
        Me.UPDAnzZeile = New System.Windows.Forms.NumericUpDown()
        Me.lblanzBlatt = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.updZoom = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.updzwSpalt = New System.Windows.Forms.NumericUpDown()
        Me.updzwZeil = New System.Windows.Forms.NumericUpDown()
        Me.updrdLinks = New System.Windows.Forms.NumericUpDown()
        Me.updrdOben = New System.Windows.Forms.NumericUpDown()
        Me.UPDBreite = New System.Windows.Forms.NumericUpDown()
        Me.updHöhe = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GBDruckInfo = New System.Windows.Forms.GroupBox()
        Me.RTBDruInf = New System.Windows.Forms.RichTextBox()
        Me.DgvFormulare = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.etik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.höhen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.breiten = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aufklanz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.inzei = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.inspa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bild = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hoch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdoben = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdlinks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zwsenk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.zwwaag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Papierformat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Etikett = New System.Windows.Forms.TabPage()
        Me.CMDEinzDruck = New System.Windows.Forms.Button()
        Me.RTBinfo = New System.Windows.Forms.RichTextBox()
        Me.LBLDrucker = New System.Windows.Forms.Label()
        Me.PanelSerie = New System.Windows.Forms.Panel()
        Me.LBLMax = New System.Windows.Forms.Label()
        Me.LBLMin = New System.Windows.Forms.Label()
        Me.PanelEtikett = New System.Windows.Forms.Panel()
        Me.pbBack = New System.Windows.Forms.PictureBox()
        Me.PbDruckergröße = New System.Windows.Forms.PictureBox()
        Me.MenuStripEtikett = New System.Windows.Forms.MenuStrip()
        Me.CBEtiketten = New System.Windows.Forms.ToolStripComboBox()
        Me.SerieToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuelleAuswählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceltabelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessDatenbankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerieDruckvorschauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerieDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerieAbbrechenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GBButtons = New System.Windows.Forms.GroupBox()
        Me.PBDrucker = New System.Windows.Forms.PictureBox()
        Me.TBarZoom = New System.Windows.Forms.TrackBar()
        Me.GbWerkzeug = New System.Windows.Forms.GroupBox()
        Me.PBImage = New System.Windows.Forms.PictureBox()
        Me.NuUpdHöhe = New System.Windows.Forms.NumericUpDown()
        Me.NuUpdBreite = New System.Windows.Forms.NumericUpDown()
        Me.ChkProp = New System.Windows.Forms.CheckBox()
        Me.NuUpDOben = New System.Windows.Forms.NumericUpDown()
        Me.NuUpDLinks = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblOben = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLinks = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblHöhe = New System.Windows.Forms.Label()
        Me.lblBreite = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tbText = New System.Windows.Forms.ToolStripButton()
        Me.tbGrafik = New System.Windows.Forms.ToolStripButton()
        Me.tbSenk = New System.Windows.Forms.ToolStripButton()
        Me.tbWaag = New System.Windows.Forms.ToolStripButton()
        Me.Empfblock = New System.Windows.Forms.ToolStripButton()
        Me.ABlock = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbZoom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbFormverw = New System.Windows.Forms.ToolStripButton()
        Me.TBFormularinfo = New System.Windows.Forms.ToolStripButton()
        Me.chkAlles = New System.Windows.Forms.CheckBox()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.CMDDruck = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.DCTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DGVAdressen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBLRBündig.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Adressen.SuspendLayout()
        Me.ToolStripAdr.SuspendLayout()
        CType(Me.PBSaveKlein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBAdresse.SuspendLayout()
        Me.GBAbslogo.SuspendLayout()
        CType(Me.UPDLogoB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDLogoH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBAbsLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripAdressen.SuspendLayout()
        Me.Formularverwaltung.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStripVerw.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PBRechts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBBlatt.SuspendLayout()
        CType(Me.DGVDrucker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFormular.SuspendLayout()
        CType(Me.UPDAnzSpalte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDAnzZeile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updzwSpalt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updzwZeil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updrdLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updrdOben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UPDBreite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.updHöhe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBDruckInfo.SuspendLayout()
        CType(Me.DgvFormulare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Etikett.SuspendLayout()
        Me.PanelSerie.SuspendLayout()
        Me.PanelEtikett.SuspendLayout()
        CType(Me.pbBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PbDruckergröße, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStripEtikett.SuspendLayout()
        CType(Me.PBDrucker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBarZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbWerkzeug.SuspendLayout()
        CType(Me.PBImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuUpdHöhe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuUpdBreite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuUpDOben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuUpDLinks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 100
        '
        'DGVAdressen
        '
        Me.DGVAdressen.AllowUserToAddRows = False
        Me.DGVAdressen.AllowUserToDeleteRows = False
        Me.DGVAdressen.BackgroundColor = System.Drawing.Color.FloralWhite
        Me.DGVAdressen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.SlateBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.SlateBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVAdressen.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVAdressen.ColumnHeadersHeight = 30
        Me.DGVAdressen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVAdressen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.namen, Me.zusatz, Me.straße, Me.Stadt, Me.logo, Me.GrH, Me.grB, Me.ea, Me.Column7, Me.Column8})
        Me.DGVAdressen.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVAdressen.EnableHeadersVisualStyles = False
        Me.DGVAdressen.Location = New System.Drawing.Point(122, 103)
        Me.DGVAdressen.MultiSelect = False
        Me.DGVAdressen.Name = "DGVAdressen"
        Me.DGVAdressen.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ActiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVAdressen.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVAdressen.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FloralWhite
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Tan
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVAdressen.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVAdressen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVAdressen.ShowCellToolTips = False
        Me.DGVAdressen.Size = New System.Drawing.Size(274, 444)
        Me.DGVAdressen.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.DGVAdressen, "Adresse in das Formular übernehmen durch Doppelklick")
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'namen
        '
        Me.namen.HeaderText = "Name"
        Me.namen.Name = "namen"
        Me.namen.ReadOnly = True
        Me.namen.Width = 180
        '
        'zusatz
        '
        Me.zusatz.HeaderText = "Zusatz"
        Me.zusatz.Name = "zusatz"
        Me.zusatz.ReadOnly = True
        Me.zusatz.Visible = False
        Me.zusatz.Width = 180
        '
        'straße
        '
        Me.straße.HeaderText = "Straße"
        Me.straße.Name = "straße"
        Me.straße.ReadOnly = True
        Me.straße.Visible = False
        Me.straße.Width = 180
        '
        'Stadt
        '
        Me.Stadt.HeaderText = "Ort"
        Me.Stadt.Name = "Stadt"
        Me.Stadt.ReadOnly = True
        Me.Stadt.Visible = False
        Me.Stadt.Width = 180
        '
        'logo
        '
        Me.logo.HeaderText = "Logodatei"
        Me.logo.Name = "logo"
        Me.logo.ReadOnly = True
        Me.logo.Visible = False
        '
        'GrH
        '
        Me.GrH.HeaderText = "Grafik Höhe"
        Me.GrH.Name = "GrH"
        Me.GrH.ReadOnly = True
        Me.GrH.Visible = False
        '
        'grB
        '
        Me.grB.HeaderText = "Grafik Breite"
        Me.grB.Name = "grB"
        Me.grB.ReadOnly = True
        Me.grB.Visible = False
        '
        'ea
        '
        Me.ea.HeaderText = "adrart"
        Me.ea.Name = "ea"
        Me.ea.ReadOnly = True
        Me.ea.Visible = False
        '
        'Column7
        '
        Me.Column7.HeaderText = "logoverwend"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'Column8
        '
        Me.Column8.HeaderText = "mittext"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Visible = False
        '
        'Cmdlösch
        '
        Me.Cmdlösch.Image = CType(resources.GetObject("Cmdlösch.Image"), System.Drawing.Image)
        Me.Cmdlösch.Location = New System.Drawing.Point(9, 119)
        Me.Cmdlösch.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdlösch.Name = "Cmdlösch"
        Me.Cmdlösch.Size = New System.Drawing.Size(31, 29)
        Me.Cmdlösch.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.Cmdlösch, "Feld löschen")
        Me.Cmdlösch.UseVisualStyleBackColor = True
        '
        'Cmdlinks
        '
        Me.Cmdlinks.Image = CType(resources.GetObject("Cmdlinks.Image"), System.Drawing.Image)
        Me.Cmdlinks.Location = New System.Drawing.Point(58, 119)
        Me.Cmdlinks.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdlinks.Name = "Cmdlinks"
        Me.Cmdlinks.Size = New System.Drawing.Size(31, 29)
        Me.Cmdlinks.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.Cmdlinks, "Text links anordnen")
        Me.Cmdlinks.UseVisualStyleBackColor = True
        '
        'Cmdzentr
        '
        Me.Cmdzentr.Image = CType(resources.GetObject("Cmdzentr.Image"), System.Drawing.Image)
        Me.Cmdzentr.Location = New System.Drawing.Point(89, 119)
        Me.Cmdzentr.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdzentr.Name = "Cmdzentr"
        Me.Cmdzentr.Size = New System.Drawing.Size(31, 29)
        Me.Cmdzentr.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.Cmdzentr, "Text zentriert anordnen")
        Me.Cmdzentr.UseVisualStyleBackColor = True
        '
        'Cmdrechts
        '
        Me.Cmdrechts.Image = CType(resources.GetObject("Cmdrechts.Image"), System.Drawing.Image)
        Me.Cmdrechts.Location = New System.Drawing.Point(120, 119)
        Me.Cmdrechts.Margin = New System.Windows.Forms.Padding(0)
        Me.Cmdrechts.Name = "Cmdrechts"
        Me.Cmdrechts.Size = New System.Drawing.Size(31, 29)
        Me.Cmdrechts.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.Cmdrechts, "Text rechts anordnen")
        Me.Cmdrechts.UseVisualStyleBackColor = True
        '
        'CmdzentrW
        '
        Me.CmdzentrW.Image = CType(resources.GetObject("CmdzentrW.Image"), System.Drawing.Image)
        Me.CmdzentrW.Location = New System.Drawing.Point(310, 119)
        Me.CmdzentrW.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdzentrW.Name = "CmdzentrW"
        Me.CmdzentrW.Size = New System.Drawing.Size(31, 29)
        Me.CmdzentrW.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.CmdzentrW, "Feld horizontal zentrieren")
        Me.CmdzentrW.UseVisualStyleBackColor = True
        '
        'CmdanglW
        '
        Me.CmdanglW.Image = CType(resources.GetObject("CmdanglW.Image"), System.Drawing.Image)
        Me.CmdanglW.Location = New System.Drawing.Point(310, 148)
        Me.CmdanglW.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdanglW.Name = "CmdanglW"
        Me.CmdanglW.Size = New System.Drawing.Size(31, 29)
        Me.CmdanglW.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.CmdanglW, "Feld auf Formularbreite ausdehnen")
        Me.CmdanglW.UseVisualStyleBackColor = True
        '
        'CmdzentrS
        '
        Me.CmdzentrS.Image = CType(resources.GetObject("CmdzentrS.Image"), System.Drawing.Image)
        Me.CmdzentrS.Location = New System.Drawing.Point(341, 119)
        Me.CmdzentrS.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdzentrS.Name = "CmdzentrS"
        Me.CmdzentrS.Size = New System.Drawing.Size(31, 29)
        Me.CmdzentrS.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.CmdzentrS, "Feld vertikal zentrieren")
        Me.CmdzentrS.UseVisualStyleBackColor = True
        '
        'CmdanglS
        '
        Me.CmdanglS.Image = CType(resources.GetObject("CmdanglS.Image"), System.Drawing.Image)
        Me.CmdanglS.Location = New System.Drawing.Point(341, 148)
        Me.CmdanglS.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdanglS.Name = "CmdanglS"
        Me.CmdanglS.Size = New System.Drawing.Size(31, 29)
        Me.CmdanglS.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.CmdanglS, "Feld auf Formularhöhe ausdehnen")
        Me.CmdanglS.UseVisualStyleBackColor = True
        '
        'CmdFont
        '
        Me.CmdFont.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFont.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdFont.Location = New System.Drawing.Point(9, 190)
        Me.CmdFont.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdFont.Name = "CmdFont"
        Me.CmdFont.Size = New System.Drawing.Size(85, 29)
        Me.CmdFont.TabIndex = 49
        Me.CmdFont.Text = "Schrift"
        Me.ToolTip1.SetToolTip(Me.CmdFont, "Schriftart auswählen")
        Me.CmdFont.UseVisualStyleBackColor = True
        '
        'CmdForecolor
        '
        Me.CmdForecolor.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdForecolor.ForeColor = System.Drawing.Color.Red
        Me.CmdForecolor.Location = New System.Drawing.Point(94, 190)
        Me.CmdForecolor.Margin = New System.Windows.Forms.Padding(0)
        Me.CmdForecolor.Name = "CmdForecolor"
        Me.CmdForecolor.Size = New System.Drawing.Size(73, 29)
        Me.CmdForecolor.TabIndex = 50
        Me.CmdForecolor.Text = "Farbe"
        Me.ToolTip1.SetToolTip(Me.CmdForecolor, "Schriftfarbe auswählen")
        Me.CmdForecolor.UseVisualStyleBackColor = True
        '
        'CMDAusblend
        '
        Me.CMDAusblend.Image = CType(resources.GetObject("CMDAusblend.Image"), System.Drawing.Image)
        Me.CMDAusblend.Location = New System.Drawing.Point(167, 119)
        Me.CMDAusblend.Margin = New System.Windows.Forms.Padding(0)
        Me.CMDAusblend.Name = "CMDAusblend"
        Me.CMDAusblend.Size = New System.Drawing.Size(31, 29)
        Me.CMDAusblend.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.CMDAusblend, "Feld ausblenden")
        Me.CMDAusblend.UseVisualStyleBackColor = True
        '
        'CMDeinblend
        '
        Me.CMDeinblend.Image = CType(resources.GetObject("CMDeinblend.Image"), System.Drawing.Image)
        Me.CMDeinblend.Location = New System.Drawing.Point(198, 119)
        Me.CMDeinblend.Margin = New System.Windows.Forms.Padding(0)
        Me.CMDeinblend.Name = "CMDeinblend"
        Me.CMDeinblend.Size = New System.Drawing.Size(31, 29)
        Me.CMDeinblend.TabIndex = 68
        Me.ToolTip1.SetToolTip(Me.CMDeinblend, "Feld einblenden")
        Me.CMDeinblend.UseVisualStyleBackColor = True
        '
        'CMDAdrEinf
        '
        Me.CMDAdrEinf.Image = CType(resources.GetObject("CMDAdrEinf.Image"), System.Drawing.Image)
        Me.CMDAdrEinf.Location = New System.Drawing.Point(240, 119)
        Me.CMDAdrEinf.Margin = New System.Windows.Forms.Padding(0)
        Me.CMDAdrEinf.Name = "CMDAdrEinf"
        Me.CMDAdrEinf.Size = New System.Drawing.Size(31, 29)
        Me.CMDAdrEinf.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.CMDAdrEinf, "Adresse aus Datenbank")
        Me.CMDAdrEinf.UseVisualStyleBackColor = True
        '
        'CMDNeuBild
        '
        Me.CMDNeuBild.Image = CType(resources.GetObject("CMDNeuBild.Image"), System.Drawing.Image)
        Me.CMDNeuBild.Location = New System.Drawing.Point(271, 119)
        Me.CMDNeuBild.Margin = New System.Windows.Forms.Padding(0)
        Me.CMDNeuBild.Name = "CMDNeuBild"
        Me.CMDNeuBild.Size = New System.Drawing.Size(31, 29)
        Me.CMDNeuBild.TabIndex = 81
        Me.ToolTip1.SetToolTip(Me.CMDNeuBild, "neues Bild einfügen")
        Me.CMDNeuBild.UseVisualStyleBackColor = True
        '
        'CMDansehen
        '
        Me.CMDansehen.Image = CType(resources.GetObject("CMDansehen.Image"), System.Drawing.Image)
        Me.CMDansehen.Location = New System.Drawing.Point(502, 393)
        Me.CMDansehen.Name = "CMDansehen"
        Me.CMDansehen.Size = New System.Drawing.Size(121, 65)
        Me.CMDansehen.TabIndex = 73
        Me.ToolTip1.SetToolTip(Me.CMDansehen, "Druckvorschau")
        Me.CMDansehen.UseVisualStyleBackColor = True
        '
        'HScrollBarSerie
        '
        Me.HScrollBarSerie.LargeChange = 1
        Me.HScrollBarSerie.Location = New System.Drawing.Point(106, 6)
        Me.HScrollBarSerie.Minimum = 1
        Me.HScrollBarSerie.Name = "HScrollBarSerie"
        Me.HScrollBarSerie.Size = New System.Drawing.Size(71, 17)
        Me.HScrollBarSerie.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.HScrollBarSerie, "Serie einzeln betrachten")
        Me.HScrollBarSerie.Value = 2
        '
        'CMDEinfügen
        '
        Me.CMDEinfügen.Image = CType(resources.GetObject("CMDEinfügen.Image"), System.Drawing.Image)
        Me.CMDEinfügen.Location = New System.Drawing.Point(342, 96)
        Me.CMDEinfügen.Name = "CMDEinfügen"
        Me.CMDEinfügen.Size = New System.Drawing.Size(41, 41)
        Me.CMDEinfügen.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.CMDEinfügen, "einfügen")
        Me.CMDEinfügen.UseVisualStyleBackColor = True
        '
        'CMDKopier
        '
        Me.CMDKopier.Image = CType(resources.GetObject("CMDKopier.Image"), System.Drawing.Image)
        Me.CMDKopier.Location = New System.Drawing.Point(342, 49)
        Me.CMDKopier.Name = "CMDKopier"
        Me.CMDKopier.Size = New System.Drawing.Size(41, 41)
        Me.CMDKopier.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.CMDKopier, "kopieren")
        Me.CMDKopier.UseVisualStyleBackColor = True
        '
        'CMDBackFarbe
        '
        Me.CMDBackFarbe.Enabled = False
        Me.CMDBackFarbe.Image = CType(resources.GetObject("CMDBackFarbe.Image"), System.Drawing.Image)
        Me.CMDBackFarbe.Location = New System.Drawing.Point(340, 314)
        Me.CMDBackFarbe.Name = "CMDBackFarbe"
        Me.CMDBackFarbe.Size = New System.Drawing.Size(41, 41)
        Me.CMDBackFarbe.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.CMDBackFarbe, "Hintergrundfarbe auswählen")
        Me.CMDBackFarbe.UseVisualStyleBackColor = True
        '
        'CMDBackcolor
        '
        Me.CMDBackcolor.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDBackcolor.ForeColor = System.Drawing.Color.Red
        Me.CMDBackcolor.Location = New System.Drawing.Point(167, 190)
        Me.CMDBackcolor.Margin = New System.Windows.Forms.Padding(0)
        Me.CMDBackcolor.Name = "CMDBackcolor"
        Me.CMDBackcolor.Size = New System.Drawing.Size(104, 29)
        Me.CMDBackcolor.TabIndex = 83
        Me.CMDBackcolor.Text = "Hintergrund"
        Me.ToolTip1.SetToolTip(Me.CMDBackcolor, "Hintergrundfarbe auswählen")
        Me.CMDBackcolor.UseVisualStyleBackColor = True
        '
        'GBLRBündig
        '
        Me.GBLRBündig.Controls.Add(Me.RBRechtsbündig)
        Me.GBLRBündig.Controls.Add(Me.RBlinksbündig)
        Me.GBLRBündig.Enabled = False
        Me.GBLRBündig.Location = New System.Drawing.Point(410, 149)
        Me.GBLRBündig.Name = "GBLRBündig"
        Me.GBLRBündig.Size = New System.Drawing.Size(120, 73)
        Me.GBLRBündig.TabIndex = 71
        Me.GBLRBündig.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GBLRBündig, "je nach Druckerkonfiguration")
        '
        'RBRechtsbündig
        '
        Me.RBRechtsbündig.AutoSize = True
        Me.RBRechtsbündig.ForeColor = System.Drawing.Color.Blue
        Me.RBRechtsbündig.Location = New System.Drawing.Point(6, 42)
        Me.RBRechtsbündig.Name = "RBRechtsbündig"
        Me.RBRechtsbündig.Size = New System.Drawing.Size(108, 21)
        Me.RBRechtsbündig.TabIndex = 72
        Me.RBRechtsbündig.TabStop = True
        Me.RBRechtsbündig.Text = "rechtsbündig"
        Me.RBRechtsbündig.UseVisualStyleBackColor = True
        '
        'RBlinksbündig
        '
        Me.RBlinksbündig.AutoSize = True
        Me.RBlinksbündig.ForeColor = System.Drawing.Color.Blue
        Me.RBlinksbündig.Location = New System.Drawing.Point(6, 15)
        Me.RBlinksbündig.Name = "RBlinksbündig"
        Me.RBlinksbündig.Size = New System.Drawing.Size(97, 21)
        Me.RBlinksbündig.TabIndex = 71
        Me.RBlinksbündig.TabStop = True
        Me.RBlinksbündig.Text = "linksbündig"
        Me.RBlinksbündig.UseVisualStyleBackColor = True
        '
        'CMDFormularspeichern
        '
        Me.CMDFormularspeichern.BackColor = System.Drawing.Color.PaleGreen
        Me.CMDFormularspeichern.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDFormularspeichern.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFormularspeichern.Image = CType(resources.GetObject("CMDFormularspeichern.Image"), System.Drawing.Image)
        Me.CMDFormularspeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDFormularspeichern.Location = New System.Drawing.Point(793, 638)
        Me.CMDFormularspeichern.Name = "CMDFormularspeichern"
        Me.CMDFormularspeichern.Size = New System.Drawing.Size(249, 41)
        Me.CMDFormularspeichern.TabIndex = 31
        Me.CMDFormularspeichern.Text = "Formular speichern"
        Me.ToolTip1.SetToolTip(Me.CMDFormularspeichern, "alle Einstellungen speichern")
        Me.CMDFormularspeichern.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ZuletztGeöffnetToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1202, 24)
        Me.MenuStrip1.TabIndex = 43
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.BeendenToolStripMenuItem.Text = "beenden"
        '
        'ZuletztGeöffnetToolStripMenuItem
        '
        Me.ZuletztGeöffnetToolStripMenuItem.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ZuletztGeöffnetToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ZuletztGeöffnetToolStripMenuItem.Name = "ZuletztGeöffnetToolStripMenuItem"
        Me.ZuletztGeöffnetToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.ZuletztGeöffnetToolStripMenuItem.Text = "zuletzt geöffnet:"
        Me.ZuletztGeöffnetToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerGBBack
        '
        Me.TimerGBBack.Interval = 50
        '
        'Timer1Sec
        '
        Me.Timer1Sec.Interval = 1000
        '
        'Adressen
        '
        Me.Adressen.BackColor = System.Drawing.Color.Lavender
        Me.Adressen.Controls.Add(Me.CHKLogo)
        Me.Adressen.Controls.Add(Me.ToolStripAdr)
        Me.Adressen.Controls.Add(Me.PBSaveKlein)
        Me.Adressen.Controls.Add(Me.PbSave)
        Me.Adressen.Controls.Add(Me.PBOK)
        Me.Adressen.Controls.Add(Me.LBLAdrInfo)
        Me.Adressen.Controls.Add(Me.RBAbsender)
        Me.Adressen.Controls.Add(Me.RBEmpfänger)
        Me.Adressen.Controls.Add(Me.DGVAdressen)
        Me.Adressen.Controls.Add(Me.LBLAdrAnz)
        Me.Adressen.Controls.Add(Me.GBAdresse)
        Me.Adressen.Controls.Add(Me.GBAbslogo)
        Me.Adressen.Controls.Add(Me.MenuStripAdressen)
        Me.Adressen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Adressen.Location = New System.Drawing.Point(4, 25)
        Me.Adressen.Name = "Adressen"
        Me.Adressen.Padding = New System.Windows.Forms.Padding(3)
        Me.Adressen.Size = New System.Drawing.Size(1161, 780)
        Me.Adressen.TabIndex = 3
        Me.Adressen.Text = "Adressen"
        '
        'CHKLogo
        '
        Me.CHKLogo.AutoSize = True
        Me.CHKLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKLogo.Location = New System.Drawing.Point(446, 303)
        Me.CHKLogo.Name = "CHKLogo"
        Me.CHKLogo.Size = New System.Drawing.Size(177, 19)
        Me.CHKLogo.TabIndex = 39
        Me.CHKLogo.Text = "Absenderlogo benutzen"
        Me.CHKLogo.UseVisualStyleBackColor = True
        '
        'ToolStripAdr
        '
        Me.ToolStripAdr.AutoSize = False
        Me.ToolStripAdr.BackColor = System.Drawing.Color.SlateBlue
        Me.ToolStripAdr.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripAdr.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripAdr.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripAdr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolstripbuttonNeueAdr, Me.ToolStripButtonAdrLösch, Me.ToolStripButtonAlleAdrLösch, Me.ToolStripButtonAdrKop, Me.ToolStripButtonAdrSchieb, Me.ToolStripButtonAdrSpeich, Me.ToolStripSeparator3, Me.ToolStripButtonAdrÜbern})
        Me.ToolStripAdr.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStripAdr.Location = New System.Drawing.Point(0, 103)
        Me.ToolStripAdr.Name = "ToolStripAdr"
        Me.ToolStripAdr.Size = New System.Drawing.Size(71, 399)
        Me.ToolStripAdr.TabIndex = 38
        '
        'ToolstripbuttonNeueAdr
        '
        Me.ToolstripbuttonNeueAdr.AutoSize = False
        Me.ToolstripbuttonNeueAdr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolstripbuttonNeueAdr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolstripbuttonNeueAdr.Image = CType(resources.GetObject("ToolstripbuttonNeueAdr.Image"), System.Drawing.Image)
        Me.ToolstripbuttonNeueAdr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolstripbuttonNeueAdr.Name = "ToolstripbuttonNeueAdr"
        Me.ToolstripbuttonNeueAdr.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolstripbuttonNeueAdr.Size = New System.Drawing.Size(50, 50)
        Me.ToolstripbuttonNeueAdr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolstripbuttonNeueAdr.ToolTipText = "neue Adresse"
        '
        'ToolStripButtonAdrLösch
        '
        Me.ToolStripButtonAdrLösch.AutoSize = False
        Me.ToolStripButtonAdrLösch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdrLösch.Image = CType(resources.GetObject("ToolStripButtonAdrLösch.Image"), System.Drawing.Image)
        Me.ToolStripButtonAdrLösch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdrLösch.Name = "ToolStripButtonAdrLösch"
        Me.ToolStripButtonAdrLösch.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripButtonAdrLösch.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAdrLösch.ToolTipText = "Adresse löschen"
        '
        'ToolStripButtonAlleAdrLösch
        '
        Me.ToolStripButtonAlleAdrLösch.AutoSize = False
        Me.ToolStripButtonAlleAdrLösch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAlleAdrLösch.Image = CType(resources.GetObject("ToolStripButtonAlleAdrLösch.Image"), System.Drawing.Image)
        Me.ToolStripButtonAlleAdrLösch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAlleAdrLösch.Name = "ToolStripButtonAlleAdrLösch"
        Me.ToolStripButtonAlleAdrLösch.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAlleAdrLösch.ToolTipText = "Alle Adressen löschen"
        '
        'ToolStripButtonAdrKop
        '
        Me.ToolStripButtonAdrKop.AutoSize = False
        Me.ToolStripButtonAdrKop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdrKop.Image = CType(resources.GetObject("ToolStripButtonAdrKop.Image"), System.Drawing.Image)
        Me.ToolStripButtonAdrKop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdrKop.Name = "ToolStripButtonAdrKop"
        Me.ToolStripButtonAdrKop.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAdrKop.ToolTipText = "Adresse kopieren"
        '
        'ToolStripButtonAdrSchieb
        '
        Me.ToolStripButtonAdrSchieb.AutoSize = False
        Me.ToolStripButtonAdrSchieb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdrSchieb.Image = CType(resources.GetObject("ToolStripButtonAdrSchieb.Image"), System.Drawing.Image)
        Me.ToolStripButtonAdrSchieb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdrSchieb.Name = "ToolStripButtonAdrSchieb"
        Me.ToolStripButtonAdrSchieb.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAdrSchieb.ToolTipText = "Adresse verschieben"
        '
        'ToolStripButtonAdrSpeich
        '
        Me.ToolStripButtonAdrSpeich.AutoSize = False
        Me.ToolStripButtonAdrSpeich.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdrSpeich.Image = CType(resources.GetObject("ToolStripButtonAdrSpeich.Image"), System.Drawing.Image)
        Me.ToolStripButtonAdrSpeich.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdrSpeich.Name = "ToolStripButtonAdrSpeich"
        Me.ToolStripButtonAdrSpeich.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAdrSpeich.ToolTipText = "Adresse speichern"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(69, 6)
        '
        'ToolStripButtonAdrÜbern
        '
        Me.ToolStripButtonAdrÜbern.AutoSize = False
        Me.ToolStripButtonAdrÜbern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAdrÜbern.Image = CType(resources.GetObject("ToolStripButtonAdrÜbern.Image"), System.Drawing.Image)
        Me.ToolStripButtonAdrÜbern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAdrÜbern.Name = "ToolStripButtonAdrÜbern"
        Me.ToolStripButtonAdrÜbern.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonAdrÜbern.ToolTipText = "Adresse übernehmen"
        '
        'PBSaveKlein
        '
        Me.PBSaveKlein.Image = CType(resources.GetObject("PBSaveKlein.Image"), System.Drawing.Image)
        Me.PBSaveKlein.Location = New System.Drawing.Point(967, 49)
        Me.PBSaveKlein.Name = "PBSaveKlein"
        Me.PBSaveKlein.Size = New System.Drawing.Size(48, 48)
        Me.PBSaveKlein.TabIndex = 37
        Me.PBSaveKlein.TabStop = False
        Me.PBSaveKlein.Visible = False
        '
        'PbSave
        '
        Me.PbSave.Image = CType(resources.GetObject("PbSave.Image"), System.Drawing.Image)
        Me.PbSave.Location = New System.Drawing.Point(1021, 49)
        Me.PbSave.Name = "PbSave"
        Me.PbSave.Size = New System.Drawing.Size(48, 48)
        Me.PbSave.TabIndex = 35
        Me.PbSave.TabStop = False
        Me.PbSave.Visible = False
        '
        'PBOK
        '
        Me.PBOK.Image = CType(resources.GetObject("PBOK.Image"), System.Drawing.Image)
        Me.PBOK.Location = New System.Drawing.Point(1075, 49)
        Me.PBOK.Name = "PBOK"
        Me.PBOK.Size = New System.Drawing.Size(48, 48)
        Me.PBOK.TabIndex = 34
        Me.PBOK.TabStop = False
        Me.PBOK.Visible = False
        '
        'LBLAdrInfo
        '
        Me.LBLAdrInfo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LBLAdrInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLAdrInfo.Location = New System.Drawing.Point(786, 142)
        Me.LBLAdrInfo.Name = "LBLAdrInfo"
        Me.LBLAdrInfo.Size = New System.Drawing.Size(175, 118)
        Me.LBLAdrInfo.TabIndex = 33
        Me.LBLAdrInfo.Text = "Adresseninfo"
        Me.LBLAdrInfo.Visible = False
        '
        'RBAbsender
        '
        Me.RBAbsender.AutoSize = True
        Me.RBAbsender.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBAbsender.Location = New System.Drawing.Point(301, 48)
        Me.RBAbsender.Name = "RBAbsender"
        Me.RBAbsender.Size = New System.Drawing.Size(95, 21)
        Me.RBAbsender.TabIndex = 30
        Me.RBAbsender.TabStop = True
        Me.RBAbsender.Text = "Absender"
        Me.RBAbsender.UseVisualStyleBackColor = True
        '
        'RBEmpfänger
        '
        Me.RBEmpfänger.AutoSize = True
        Me.RBEmpfänger.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBEmpfänger.Location = New System.Drawing.Point(122, 48)
        Me.RBEmpfänger.Name = "RBEmpfänger"
        Me.RBEmpfänger.Size = New System.Drawing.Size(104, 21)
        Me.RBEmpfänger.TabIndex = 29
        Me.RBEmpfänger.TabStop = True
        Me.RBEmpfänger.Text = "Empfänger"
        Me.RBEmpfänger.UseVisualStyleBackColor = True
        '
        'LBLAdrAnz
        '
        Me.LBLAdrAnz.AutoSize = True
        Me.LBLAdrAnz.Location = New System.Drawing.Point(119, 85)
        Me.LBLAdrAnz.Name = "LBLAdrAnz"
        Me.LBLAdrAnz.Size = New System.Drawing.Size(44, 15)
        Me.LBLAdrAnz.TabIndex = 21
        Me.LBLAdrAnz.Text = "Anzahl"
        '
        'GBAdresse
        '
        Me.GBAdresse.Controls.Add(Me.Label29)
        Me.GBAdresse.Controls.Add(Me.Label30)
        Me.GBAdresse.Controls.Add(Me.Label31)
        Me.GBAdresse.Controls.Add(Me.Label32)
        Me.GBAdresse.Controls.Add(Me.tbOrt)
        Me.GBAdresse.Controls.Add(Me.tbStr)
        Me.GBAdresse.Controls.Add(Me.tbZus)
        Me.GBAdresse.Controls.Add(Me.tbName)
        Me.GBAdresse.Location = New System.Drawing.Point(446, 104)
        Me.GBAdresse.Name = "GBAdresse"
        Me.GBAdresse.Size = New System.Drawing.Size(333, 156)
        Me.GBAdresse.TabIndex = 19
        Me.GBAdresse.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 111)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 15)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "PLZ, Ort:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 84)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 15)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Straße:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(15, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 15)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "Zusatz:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(17, 30)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(44, 15)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "Name:"
        '
        'tbOrt
        '
        Me.tbOrt.Location = New System.Drawing.Point(67, 108)
        Me.tbOrt.Name = "tbOrt"
        Me.tbOrt.Size = New System.Drawing.Size(247, 21)
        Me.tbOrt.TabIndex = 3
        '
        'tbStr
        '
        Me.tbStr.Location = New System.Drawing.Point(67, 81)
        Me.tbStr.Name = "tbStr"
        Me.tbStr.Size = New System.Drawing.Size(247, 21)
        Me.tbStr.TabIndex = 2
        '
        'tbZus
        '
        Me.tbZus.Location = New System.Drawing.Point(67, 54)
        Me.tbZus.Name = "tbZus"
        Me.tbZus.Size = New System.Drawing.Size(247, 21)
        Me.tbZus.TabIndex = 1
        '
        'tbName
        '
        Me.tbName.Location = New System.Drawing.Point(67, 27)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(247, 21)
        Me.tbName.TabIndex = 0
        '
        'GBAbslogo
        '
        Me.GBAbslogo.Controls.Add(Me.RBnurGrafik)
        Me.GBAbslogo.Controls.Add(Me.RBmitAdresse)
        Me.GBAbslogo.Controls.Add(Me.CMDneuLogo)
        Me.GBAbslogo.Controls.Add(Me.UPDLogoB)
        Me.GBAbslogo.Controls.Add(Me.UPDLogoH)
        Me.GBAbslogo.Controls.Add(Me.Label33)
        Me.GBAbslogo.Controls.Add(Me.Label34)
        Me.GBAbslogo.Controls.Add(Me.Label35)
        Me.GBAbslogo.Controls.Add(Me.Label36)
        Me.GBAbslogo.Controls.Add(Me.PBAbsLogo)
        Me.GBAbslogo.Controls.Add(Me.CmdalleLogoslösch)
        Me.GBAbslogo.Controls.Add(Me.CmdLogolösch)
        Me.GBAbslogo.Controls.Add(Me.LogoListBox)
        Me.GBAbslogo.Location = New System.Drawing.Point(446, 328)
        Me.GBAbslogo.Name = "GBAbslogo"
        Me.GBAbslogo.Size = New System.Drawing.Size(595, 219)
        Me.GBAbslogo.TabIndex = 18
        Me.GBAbslogo.TabStop = False
        Me.GBAbslogo.Text = "Absenderlogo"
        '
        'RBnurGrafik
        '
        Me.RBnurGrafik.AutoSize = True
        Me.RBnurGrafik.BackColor = System.Drawing.Color.Lavender
        Me.RBnurGrafik.Location = New System.Drawing.Point(115, 182)
        Me.RBnurGrafik.Name = "RBnurGrafik"
        Me.RBnurGrafik.Size = New System.Drawing.Size(78, 19)
        Me.RBnurGrafik.TabIndex = 18
        Me.RBnurGrafik.Text = "nur Grafik"
        Me.RBnurGrafik.UseVisualStyleBackColor = False
        '
        'RBmitAdresse
        '
        Me.RBmitAdresse.AutoSize = True
        Me.RBmitAdresse.BackColor = System.Drawing.Color.Lavender
        Me.RBmitAdresse.Checked = True
        Me.RBmitAdresse.Location = New System.Drawing.Point(20, 182)
        Me.RBmitAdresse.Name = "RBmitAdresse"
        Me.RBmitAdresse.Size = New System.Drawing.Size(89, 19)
        Me.RBmitAdresse.TabIndex = 17
        Me.RBmitAdresse.TabStop = True
        Me.RBmitAdresse.Text = "mit Adresse"
        Me.RBmitAdresse.UseVisualStyleBackColor = False
        '
        'CMDneuLogo
        '
        Me.CMDneuLogo.Image = CType(resources.GetObject("CMDneuLogo.Image"), System.Drawing.Image)
        Me.CMDneuLogo.Location = New System.Drawing.Point(188, 35)
        Me.CMDneuLogo.Name = "CMDneuLogo"
        Me.CMDneuLogo.Size = New System.Drawing.Size(32, 32)
        Me.CMDneuLogo.TabIndex = 15
        Me.CMDneuLogo.UseVisualStyleBackColor = True
        '
        'UPDLogoB
        '
        Me.UPDLogoB.BackColor = System.Drawing.Color.FloralWhite
        Me.UPDLogoB.Location = New System.Drawing.Point(315, 182)
        Me.UPDLogoB.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UPDLogoB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDLogoB.Name = "UPDLogoB"
        Me.UPDLogoB.Size = New System.Drawing.Size(57, 21)
        Me.UPDLogoB.TabIndex = 14
        Me.UPDLogoB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDLogoB.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'UPDLogoH
        '
        Me.UPDLogoH.BackColor = System.Drawing.Color.FloralWhite
        Me.UPDLogoH.Location = New System.Drawing.Point(458, 182)
        Me.UPDLogoH.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UPDLogoH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDLogoH.Name = "UPDLogoH"
        Me.UPDLogoH.Size = New System.Drawing.Size(57, 21)
        Me.UPDLogoH.TabIndex = 13
        Me.UPDLogoH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDLogoH.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(378, 184)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 15)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "mm"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(521, 184)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 15)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "mm"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(267, 184)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 15)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Breite:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(412, 184)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 15)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "Höhe:"
        '
        'PBAbsLogo
        '
        Me.PBAbsLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBAbsLogo.Location = New System.Drawing.Point(270, 35)
        Me.PBAbsLogo.Name = "PBAbsLogo"
        Me.PBAbsLogo.Size = New System.Drawing.Size(306, 139)
        Me.PBAbsLogo.TabIndex = 6
        Me.PBAbsLogo.TabStop = False
        '
        'CmdalleLogoslösch
        '
        Me.CmdalleLogoslösch.Image = CType(resources.GetObject("CmdalleLogoslösch.Image"), System.Drawing.Image)
        Me.CmdalleLogoslösch.Location = New System.Drawing.Point(188, 111)
        Me.CmdalleLogoslösch.Name = "CmdalleLogoslösch"
        Me.CmdalleLogoslösch.Size = New System.Drawing.Size(32, 32)
        Me.CmdalleLogoslösch.TabIndex = 2
        Me.CmdalleLogoslösch.UseVisualStyleBackColor = True
        '
        'CmdLogolösch
        '
        Me.CmdLogolösch.Image = CType(resources.GetObject("CmdLogolösch.Image"), System.Drawing.Image)
        Me.CmdLogolösch.Location = New System.Drawing.Point(188, 73)
        Me.CmdLogolösch.Name = "CmdLogolösch"
        Me.CmdLogolösch.Size = New System.Drawing.Size(32, 32)
        Me.CmdLogolösch.TabIndex = 1
        Me.CmdLogolösch.UseVisualStyleBackColor = True
        '
        'LogoListBox
        '
        Me.LogoListBox.BackColor = System.Drawing.Color.FloralWhite
        Me.LogoListBox.FormattingEnabled = True
        Me.LogoListBox.ItemHeight = 15
        Me.LogoListBox.Location = New System.Drawing.Point(13, 35)
        Me.LogoListBox.Name = "LogoListBox"
        Me.LogoListBox.Size = New System.Drawing.Size(169, 139)
        Me.LogoListBox.TabIndex = 0
        '
        'MenuStripAdressen
        '
        Me.MenuStripAdressen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdressenToolStripMenuItem, Me.DruckToolStripMenuItem})
        Me.MenuStripAdressen.Location = New System.Drawing.Point(3, 3)
        Me.MenuStripAdressen.Name = "MenuStripAdressen"
        Me.MenuStripAdressen.Size = New System.Drawing.Size(1155, 27)
        Me.MenuStripAdressen.TabIndex = 22
        Me.MenuStripAdressen.Text = "MenuStrip4"
        '
        'AdressenToolStripMenuItem
        '
        Me.AdressenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueAdrToolStripMenuItem, Me.AdrLöschenToolStripMenuItem, Me.AlleAdrLöschenToolStripMenuItem, Me.AdrKopierenToolStripMenuItem, Me.AdrNachVerschiebenToolStripMenuItem, Me.AdresseSpeichernToolStripMenuItem, Me.AdresseInFormularÜbernehmenToolStripMenuItem})
        Me.AdressenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.AdressenToolStripMenuItem.Name = "AdressenToolStripMenuItem"
        Me.AdressenToolStripMenuItem.Size = New System.Drawing.Size(77, 23)
        Me.AdressenToolStripMenuItem.Text = "Adressen"
        '
        'NeueAdrToolStripMenuItem
        '
        Me.NeueAdrToolStripMenuItem.Image = CType(resources.GetObject("NeueAdrToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NeueAdrToolStripMenuItem.Name = "NeueAdrToolStripMenuItem"
        Me.NeueAdrToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.NeueAdrToolStripMenuItem.Text = "neue Adresse"
        '
        'AdrLöschenToolStripMenuItem
        '
        Me.AdrLöschenToolStripMenuItem.Image = CType(resources.GetObject("AdrLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdrLöschenToolStripMenuItem.Name = "AdrLöschenToolStripMenuItem"
        Me.AdrLöschenToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AdrLöschenToolStripMenuItem.Text = "Adresse löschen"
        '
        'AlleAdrLöschenToolStripMenuItem
        '
        Me.AlleAdrLöschenToolStripMenuItem.Image = CType(resources.GetObject("AlleAdrLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlleAdrLöschenToolStripMenuItem.Name = "AlleAdrLöschenToolStripMenuItem"
        Me.AlleAdrLöschenToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AlleAdrLöschenToolStripMenuItem.Text = "alle Adressen löschen"
        '
        'AdrKopierenToolStripMenuItem
        '
        Me.AdrKopierenToolStripMenuItem.Image = CType(resources.GetObject("AdrKopierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdrKopierenToolStripMenuItem.Name = "AdrKopierenToolStripMenuItem"
        Me.AdrKopierenToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AdrKopierenToolStripMenuItem.Text = "Adresse in die Zwischenablage kopieren"
        '
        'AdrNachVerschiebenToolStripMenuItem
        '
        Me.AdrNachVerschiebenToolStripMenuItem.Image = CType(resources.GetObject("AdrNachVerschiebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdrNachVerschiebenToolStripMenuItem.Name = "AdrNachVerschiebenToolStripMenuItem"
        Me.AdrNachVerschiebenToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AdrNachVerschiebenToolStripMenuItem.Text = "Adresse nach ... verschieben"
        '
        'AdresseSpeichernToolStripMenuItem
        '
        Me.AdresseSpeichernToolStripMenuItem.Image = CType(resources.GetObject("AdresseSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdresseSpeichernToolStripMenuItem.Name = "AdresseSpeichernToolStripMenuItem"
        Me.AdresseSpeichernToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AdresseSpeichernToolStripMenuItem.Text = "Adresse speichern"
        '
        'AdresseInFormularÜbernehmenToolStripMenuItem
        '
        Me.AdresseInFormularÜbernehmenToolStripMenuItem.Image = CType(resources.GetObject("AdresseInFormularÜbernehmenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdresseInFormularÜbernehmenToolStripMenuItem.Name = "AdresseInFormularÜbernehmenToolStripMenuItem"
        Me.AdresseInFormularÜbernehmenToolStripMenuItem.Size = New System.Drawing.Size(320, 24)
        Me.AdresseInFormularÜbernehmenToolStripMenuItem.Text = "Adresse in Formular übernehmen"
        '
        'DruckToolStripMenuItem
        '
        Me.DruckToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdressenAusdruckenToolStripMenuItem, Me.DruckvorschauToolStripMenuItem})
        Me.DruckToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.DruckToolStripMenuItem.Name = "DruckToolStripMenuItem"
        Me.DruckToolStripMenuItem.Size = New System.Drawing.Size(86, 23)
        Me.DruckToolStripMenuItem.Text = "Druck (A4)"
        '
        'AdressenAusdruckenToolStripMenuItem
        '
        Me.AdressenAusdruckenToolStripMenuItem.Image = CType(resources.GetObject("AdressenAusdruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdressenAusdruckenToolStripMenuItem.Name = "AdressenAusdruckenToolStripMenuItem"
        Me.AdressenAusdruckenToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.AdressenAusdruckenToolStripMenuItem.Text = "Adressliste drucken"
        '
        'DruckvorschauToolStripMenuItem
        '
        Me.DruckvorschauToolStripMenuItem.Image = CType(resources.GetObject("DruckvorschauToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckvorschauToolStripMenuItem.Name = "DruckvorschauToolStripMenuItem"
        Me.DruckvorschauToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.DruckvorschauToolStripMenuItem.Text = "Druckvorschau"
        '
        'Formularverwaltung
        '
        Me.Formularverwaltung.BackColor = System.Drawing.Color.Beige
        Me.Formularverwaltung.Controls.Add(Me.ToolStrip2)
        Me.Formularverwaltung.Controls.Add(Me.MenuStripVerw)
        Me.Formularverwaltung.Controls.Add(Me.Panel1)
        Me.Formularverwaltung.Location = New System.Drawing.Point(4, 25)
        Me.Formularverwaltung.Name = "Formularverwaltung"
        Me.Formularverwaltung.Padding = New System.Windows.Forms.Padding(3)
        Me.Formularverwaltung.Size = New System.Drawing.Size(1161, 780)
        Me.Formularverwaltung.TabIndex = 1
        Me.Formularverwaltung.Text = "Formularverwaltung"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.DarkKhaki
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonneuForm, Me.ToolStripButtonFormlösch, Me.ToolStripButtonAlsNeuform})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 47)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(68, 727)
        Me.ToolStrip2.TabIndex = 26
        '
        'ToolStripButtonneuForm
        '
        Me.ToolStripButtonneuForm.AutoSize = False
        Me.ToolStripButtonneuForm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonneuForm.Image = CType(resources.GetObject("ToolStripButtonneuForm.Image"), System.Drawing.Image)
        Me.ToolStripButtonneuForm.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonneuForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonneuForm.Name = "ToolStripButtonneuForm"
        Me.ToolStripButtonneuForm.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonneuForm.Text = "ToolStripButton1"
        Me.ToolStripButtonneuForm.ToolTipText = "neues Formular erstellen"
        '
        'ToolStripButtonFormlösch
        '
        Me.ToolStripButtonFormlösch.AutoSize = False
        Me.ToolStripButtonFormlösch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonFormlösch.Image = CType(resources.GetObject("ToolStripButtonFormlösch.Image"), System.Drawing.Image)
        Me.ToolStripButtonFormlösch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonFormlösch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFormlösch.Name = "ToolStripButtonFormlösch"
        Me.ToolStripButtonFormlösch.Size = New System.Drawing.Size(50, 50)
        Me.ToolStripButtonFormlösch.Text = "ToolStripButton2"
        Me.ToolStripButtonFormlösch.ToolTipText = "Formular löschen"
        '
        'ToolStripButtonAlsNeuform
        '
        Me.ToolStripButtonAlsNeuform.AutoSize = False
        Me.ToolStripButtonAlsNeuform.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonAlsNeuform.Image = CType(resources.GetObject("ToolStripButtonAlsNeuform.Image"), System.Drawing.Image)
        Me.ToolStripButtonAlsNeuform.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButtonAlsNeuform.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAlsNeuform.Name = "ToolStripButtonAlsNeuform"
        Me.ToolStripButtonAlsNeuform.Size = New System.Drawing.Size(50, 50)
        '
        'MenuStripVerw
        '
        Me.MenuStripVerw.BackColor = System.Drawing.Color.Gold
        Me.MenuStripVerw.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MenuStripVerw.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormulareToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.MenuStripVerw.Location = New System.Drawing.Point(3, 3)
        Me.MenuStripVerw.Name = "MenuStripVerw"
        Me.MenuStripVerw.Size = New System.Drawing.Size(1155, 27)
        Me.MenuStripVerw.TabIndex = 19
        Me.MenuStripVerw.Text = "MenuStrip2"
        '
        'FormulareToolStripMenuItem
        '
        Me.FormulareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuesFormularToolStripMenuItem, Me.AusgewähltesFormularLöschenToolStripMenuItem, Me.AlsNeuesFormularSpeichernToolStripMenuItem})
        Me.FormulareToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
        Me.FormulareToolStripMenuItem.Name = "FormulareToolStripMenuItem"
        Me.FormulareToolStripMenuItem.Size = New System.Drawing.Size(83, 23)
        Me.FormulareToolStripMenuItem.Text = "Formulare"
        '
        'NeuesFormularToolStripMenuItem
        '
        Me.NeuesFormularToolStripMenuItem.Image = CType(resources.GetObject("NeuesFormularToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NeuesFormularToolStripMenuItem.Name = "NeuesFormularToolStripMenuItem"
        Me.NeuesFormularToolStripMenuItem.Size = New System.Drawing.Size(269, 24)
        Me.NeuesFormularToolStripMenuItem.Text = "neues Formular"
        '
        'AusgewähltesFormularLöschenToolStripMenuItem
        '
        Me.AusgewähltesFormularLöschenToolStripMenuItem.Image = CType(resources.GetObject("AusgewähltesFormularLöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AusgewähltesFormularLöschenToolStripMenuItem.Name = "AusgewähltesFormularLöschenToolStripMenuItem"
        Me.AusgewähltesFormularLöschenToolStripMenuItem.Size = New System.Drawing.Size(269, 24)
        Me.AusgewähltesFormularLöschenToolStripMenuItem.Text = "ausgewähltes Formular löschen"
        '
        'AlsNeuesFormularSpeichernToolStripMenuItem
        '
        Me.AlsNeuesFormularSpeichernToolStripMenuItem.Image = CType(resources.GetObject("AlsNeuesFormularSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AlsNeuesFormularSpeichernToolStripMenuItem.Name = "AlsNeuesFormularSpeichernToolStripMenuItem"
        Me.AlsNeuesFormularSpeichernToolStripMenuItem.Size = New System.Drawing.Size(269, 24)
        Me.AlsNeuesFormularSpeichernToolStripMenuItem.Text = "als neues Formular speichern"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EtikettenRasterToolStripMenuItem})
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.Maroon
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(57, 23)
        Me.ToolStripMenuItem2.Text = "Extras"
        '
        'EtikettenRasterToolStripMenuItem
        '
        Me.EtikettenRasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NurFormulareToolStripMenuItem, Me.FormulareUndFelderToolStripMenuItem})
        Me.EtikettenRasterToolStripMenuItem.Name = "EtikettenRasterToolStripMenuItem"
        Me.EtikettenRasterToolStripMenuItem.Size = New System.Drawing.Size(220, 24)
        Me.EtikettenRasterToolStripMenuItem.Text = "Etikettenraster drucken"
        '
        'NurFormulareToolStripMenuItem
        '
        Me.NurFormulareToolStripMenuItem.Name = "NurFormulareToolStripMenuItem"
        Me.NurFormulareToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.NurFormulareToolStripMenuItem.Text = "nur Formulare"
        '
        'FormulareUndFelderToolStripMenuItem
        '
        Me.FormulareUndFelderToolStripMenuItem.Name = "FormulareUndFelderToolStripMenuItem"
        Me.FormulareUndFelderToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.FormulareUndFelderToolStripMenuItem.Text = "Formulare und Felder"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CMDFormularspeichern)
        Me.Panel1.Controls.Add(Me.PBRechts)
        Me.Panel1.Controls.Add(Me.PBLinks)
        Me.Panel1.Controls.Add(Me.PanelVerw)
        Me.Panel1.Controls.Add(Me.GBBlatt)
        Me.Panel1.Controls.Add(Me.GBFormular)
        Me.Panel1.Controls.Add(Me.GBDruckInfo)
        Me.Panel1.Controls.Add(Me.DgvFormulare)
        Me.Panel1.Location = New System.Drawing.Point(74, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1081, 727)
        Me.Panel1.TabIndex = 27
        '
        'PBRechts
        '
        Me.PBRechts.Image = CType(resources.GetObject("PBRechts.Image"), System.Drawing.Image)
        Me.PBRechts.Location = New System.Drawing.Point(1005, 71)
        Me.PBRechts.Name = "PBRechts"
        Me.PBRechts.Size = New System.Drawing.Size(37, 32)
        Me.PBRechts.TabIndex = 30
        Me.PBRechts.TabStop = False
        Me.PBRechts.Visible = False
        '
        'PBLinks
        '
        Me.PBLinks.Image = CType(resources.GetObject("PBLinks.Image"), System.Drawing.Image)
        Me.PBLinks.Location = New System.Drawing.Point(1005, 30)
        Me.PBLinks.Name = "PBLinks"
        Me.PBLinks.Size = New System.Drawing.Size(37, 35)
        Me.PBLinks.TabIndex = 29
        Me.PBLinks.TabStop = False
        Me.PBLinks.Visible = False
        '
        'PanelVerw
        '
        Me.PanelVerw.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelVerw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelVerw.ForeColor = System.Drawing.Color.DarkRed
        Me.PanelVerw.Location = New System.Drawing.Point(669, 65)
        Me.PanelVerw.Name = "PanelVerw"
        Me.PanelVerw.Size = New System.Drawing.Size(219, 293)
        Me.PanelVerw.TabIndex = 21
        '
        'GBBlatt
        '
        Me.GBBlatt.Controls.Add(Me.GBLRBündig)
        Me.GBBlatt.Controls.Add(Me.LBLDRandH)
        Me.GBBlatt.Controls.Add(Me.Label45)
        Me.GBBlatt.Controls.Add(Me.LBLDRandV)
        Me.GBBlatt.Controls.Add(Me.Label43)
        Me.GBBlatt.Controls.Add(Me.Label41)
        Me.GBBlatt.Controls.Add(Me.DGVDrucker)
        Me.GBBlatt.Controls.Add(Me.Label40)
        Me.GBBlatt.Controls.Add(Me.Label39)
        Me.GBBlatt.Controls.Add(Me.CBDruckqualität)
        Me.GBBlatt.Controls.Add(Me.Label28)
        Me.GBBlatt.Controls.Add(Me.LBLBlattgröße)
        Me.GBBlatt.Controls.Add(Me.CBPapierformat)
        Me.GBBlatt.Controls.Add(Me.Label20)
        Me.GBBlatt.Controls.Add(Me.optQuer)
        Me.GBBlatt.Controls.Add(Me.optHoch)
        Me.GBBlatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBBlatt.Location = New System.Drawing.Point(16, 406)
        Me.GBBlatt.Name = "GBBlatt"
        Me.GBBlatt.Size = New System.Drawing.Size(542, 287)
        Me.GBBlatt.TabIndex = 27
        Me.GBBlatt.TabStop = False
        Me.GBBlatt.Text = "Blatt/Druck"
        '
        'LBLDRandH
        '
        Me.LBLDRandH.ForeColor = System.Drawing.Color.Maroon
        Me.LBLDRandH.Location = New System.Drawing.Point(431, 65)
        Me.LBLDRandH.Name = "LBLDRandH"
        Me.LBLDRandH.Size = New System.Drawing.Size(24, 19)
        Me.LBLDRandH.TabIndex = 68
        Me.LBLDRandH.Text = "0"
        Me.LBLDRandH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Maroon
        Me.Label45.Location = New System.Drawing.Point(461, 66)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 17)
        Me.Label45.TabIndex = 67
        Me.Label45.Text = "mm"
        '
        'LBLDRandV
        '
        Me.LBLDRandV.ForeColor = System.Drawing.Color.Maroon
        Me.LBLDRandV.Location = New System.Drawing.Point(431, 85)
        Me.LBLDRandV.Name = "LBLDRandV"
        Me.LBLDRandV.Size = New System.Drawing.Size(24, 19)
        Me.LBLDRandV.TabIndex = 66
        Me.LBLDRandV.Text = "0"
        Me.LBLDRandV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Maroon
        Me.Label43.Location = New System.Drawing.Point(461, 86)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(30, 17)
        Me.Label43.TabIndex = 65
        Me.Label43.Text = "mm"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Maroon
        Me.Label41.Location = New System.Drawing.Point(326, 47)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(165, 17)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "nicht bedruckbarer Rand"
        '
        'DGVDrucker
        '
        Me.DGVDrucker.AllowUserToAddRows = False
        Me.DGVDrucker.AllowUserToDeleteRows = False
        Me.DGVDrucker.AllowUserToResizeColumns = False
        Me.DGVDrucker.AllowUserToResizeRows = False
        Me.DGVDrucker.BackgroundColor = System.Drawing.Color.Ivory
        Me.DGVDrucker.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVDrucker.ColumnHeadersVisible = False
        Me.DGVDrucker.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column11, Me.Column12})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVDrucker.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVDrucker.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVDrucker.Location = New System.Drawing.Point(25, 30)
        Me.DGVDrucker.MultiSelect = False
        Me.DGVDrucker.Name = "DGVDrucker"
        Me.DGVDrucker.ReadOnly = True
        Me.DGVDrucker.RowHeadersVisible = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.DGVDrucker.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DGVDrucker.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVDrucker.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVDrucker.Size = New System.Drawing.Size(240, 168)
        Me.DGVDrucker.TabIndex = 62
        '
        'Column10
        '
        Me.Column10.HeaderText = "Drucker"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 210
        '
        'Column11
        '
        Me.Column11.HeaderText = "DruRandH"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Visible = False
        '
        'Column12
        '
        Me.Column12.HeaderText = "DruRandV"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(355, 66)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 17)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "horizontal"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(372, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 17)
        Me.Label39.TabIndex = 60
        Me.Label39.Text = "vertikal"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBDruckqualität
        '
        Me.CBDruckqualität.BackColor = System.Drawing.Color.Wheat
        Me.CBDruckqualität.FormattingEnabled = True
        Me.CBDruckqualität.Location = New System.Drawing.Point(124, 249)
        Me.CBDruckqualität.Name = "CBDruckqualität"
        Me.CBDruckqualität.Size = New System.Drawing.Size(242, 24)
        Me.CBDruckqualität.TabIndex = 56
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(25, 252)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 17)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Druckqualität:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLBlattgröße
        '
        Me.LBLBlattgröße.AutoSize = True
        Me.LBLBlattgröße.ForeColor = System.Drawing.Color.Maroon
        Me.LBLBlattgröße.Location = New System.Drawing.Point(326, 30)
        Me.LBLBlattgröße.Name = "LBLBlattgröße"
        Me.LBLBlattgröße.Size = New System.Drawing.Size(16, 17)
        Me.LBLBlattgröße.TabIndex = 53
        Me.LBLBlattgröße.Text = "0"
        Me.LBLBlattgröße.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBPapierformat
        '
        Me.CBPapierformat.BackColor = System.Drawing.Color.Wheat
        Me.CBPapierformat.FormattingEnabled = True
        Me.CBPapierformat.Location = New System.Drawing.Point(124, 219)
        Me.CBPapierformat.Name = "CBPapierformat"
        Me.CBPapierformat.Size = New System.Drawing.Size(242, 24)
        Me.CBPapierformat.TabIndex = 48
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(25, 222)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 17)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "Papierformat:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optQuer
        '
        Me.optQuer.AutoSize = True
        Me.optQuer.ForeColor = System.Drawing.Color.Blue
        Me.optQuer.Location = New System.Drawing.Point(410, 132)
        Me.optQuer.Name = "optQuer"
        Me.optQuer.Size = New System.Drawing.Size(98, 21)
        Me.optQuer.TabIndex = 4
        Me.optQuer.Text = "Querformat"
        Me.optQuer.UseVisualStyleBackColor = True
        '
        'optHoch
        '
        Me.optHoch.AutoSize = True
        Me.optHoch.ForeColor = System.Drawing.Color.Green
        Me.optHoch.Location = New System.Drawing.Point(305, 132)
        Me.optHoch.Name = "optHoch"
        Me.optHoch.Size = New System.Drawing.Size(99, 21)
        Me.optHoch.TabIndex = 3
        Me.optHoch.Text = "Hochformat"
        Me.optHoch.UseVisualStyleBackColor = True
        '
        'GBFormular
        '
        Me.GBFormular.Controls.Add(Me.CHKHintergrund)
        Me.GBFormular.Controls.Add(Me.CMDBackFarbe)
        Me.GBFormular.Controls.Add(Me.Label38)
        Me.GBFormular.Controls.Add(Me.Label37)
        Me.GBFormular.Controls.Add(Me.lstBilder)
        Me.GBFormular.Controls.Add(Me.UPDAnzSpalte)
        Me.GBFormular.Controls.Add(Me.UPDAnzZeile)
        Me.GBFormular.Controls.Add(Me.lblanzBlatt)
        Me.GBFormular.Controls.Add(Me.Label19)
        Me.GBFormular.Controls.Add(Me.Label18)
        Me.GBFormular.Controls.Add(Me.Label17)
        Me.GBFormular.Controls.Add(Me.Label23)
        Me.GBFormular.Controls.Add(Me.updZoom)
        Me.GBFormular.Controls.Add(Me.Label22)
        Me.GBFormular.Controls.Add(Me.updzwSpalt)
        Me.GBFormular.Controls.Add(Me.updzwZeil)
        Me.GBFormular.Controls.Add(Me.updrdLinks)
        Me.GBFormular.Controls.Add(Me.updrdOben)
        Me.GBFormular.Controls.Add(Me.UPDBreite)
        Me.GBFormular.Controls.Add(Me.updHöhe)
        Me.GBFormular.Controls.Add(Me.Label16)
        Me.GBFormular.Controls.Add(Me.Label15)
        Me.GBFormular.Controls.Add(Me.Label14)
        Me.GBFormular.Controls.Add(Me.Label13)
        Me.GBFormular.Controls.Add(Me.Label12)
        Me.GBFormular.Controls.Add(Me.Label11)
        Me.GBFormular.Controls.Add(Me.Label10)
        Me.GBFormular.Controls.Add(Me.Label9)
        Me.GBFormular.Controls.Add(Me.Label24)
        Me.GBFormular.Controls.Add(Me.Label25)
        Me.GBFormular.Controls.Add(Me.Label26)
        Me.GBFormular.Controls.Add(Me.Label27)
        Me.GBFormular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFormular.Location = New System.Drawing.Point(16, 14)
        Me.GBFormular.Name = "GBFormular"
        Me.GBFormular.Size = New System.Drawing.Size(542, 370)
        Me.GBFormular.TabIndex = 26
        Me.GBFormular.TabStop = False
        Me.GBFormular.Text = "Etikett"
        '
        'CHKHintergrund
        '
        Me.CHKHintergrund.AutoSize = True
        Me.CHKHintergrund.Location = New System.Drawing.Point(387, 325)
        Me.CHKHintergrund.Name = "CHKHintergrund"
        Me.CHKHintergrund.Size = New System.Drawing.Size(135, 21)
        Me.CHKHintergrund.TabIndex = 55
        Me.CHKHintergrund.Text = "Hintergrundfarbe"
        Me.CHKHintergrund.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Maroon
        Me.Label38.Location = New System.Drawing.Point(22, 171)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(105, 17)
        Me.Label38.TabIndex = 53
        Me.Label38.Text = "Hintergrundbild"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(276, 193)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(135, 17)
        Me.Label37.TabIndex = 52
        Me.Label37.Text = "Anzahl Etiketten pro"
        '
        'lstBilder
        '
        Me.lstBilder.BackColor = System.Drawing.Color.FloralWhite
        Me.lstBilder.ForeColor = System.Drawing.Color.Maroon
        Me.lstBilder.FormattingEnabled = True
        Me.lstBilder.ItemHeight = 16
        Me.lstBilder.Location = New System.Drawing.Point(25, 191)
        Me.lstBilder.Name = "lstBilder"
        Me.lstBilder.Size = New System.Drawing.Size(182, 164)
        Me.lstBilder.TabIndex = 51
        '
        'UPDAnzSpalte
        '
        Me.UPDAnzSpalte.BackColor = System.Drawing.Color.AliceBlue
        Me.UPDAnzSpalte.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPDAnzSpalte.ForeColor = System.Drawing.Color.Blue
        Me.UPDAnzSpalte.Location = New System.Drawing.Point(464, 220)
        Me.UPDAnzSpalte.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDAnzSpalte.Name = "UPDAnzSpalte"
        Me.UPDAnzSpalte.Size = New System.Drawing.Size(56, 23)
        Me.UPDAnzSpalte.TabIndex = 50
        Me.UPDAnzSpalte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDAnzSpalte.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UPDAnzZeile
        '
        Me.UPDAnzZeile.BackColor = System.Drawing.Color.AliceBlue
        Me.UPDAnzZeile.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPDAnzZeile.ForeColor = System.Drawing.Color.Blue
        Me.UPDAnzZeile.Location = New System.Drawing.Point(464, 191)
        Me.UPDAnzZeile.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDAnzZeile.Name = "UPDAnzZeile"
        Me.UPDAnzZeile.Size = New System.Drawing.Size(56, 23)
        Me.UPDAnzZeile.TabIndex = 49
        Me.UPDAnzZeile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UPDAnzZeile.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblanzBlatt
        '
        Me.lblanzBlatt.BackColor = System.Drawing.Color.AliceBlue
        Me.lblanzBlatt.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblanzBlatt.Enabled = False
        Me.lblanzBlatt.ForeColor = System.Drawing.Color.Blue
        Me.lblanzBlatt.Location = New System.Drawing.Point(464, 250)
        Me.lblanzBlatt.Name = "lblanzBlatt"
        Me.lblanzBlatt.Size = New System.Drawing.Size(41, 20)
        Me.lblanzBlatt.TabIndex = 48
        Me.lblanzBlatt.Text = "1"
        Me.lblanzBlatt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(419, 193)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 17)
        Me.Label19.TabIndex = 47
        Me.Label19.Text = "Zeile"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(410, 222)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(48, 17)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Spalte"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(419, 252)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 17)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Blatt"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(489, 100)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "%"
        '
        'updZoom
        '
        Me.updZoom.BackColor = System.Drawing.Color.Wheat
        Me.updZoom.DecimalPlaces = 1
        Me.updZoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updZoom.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updZoom.Location = New System.Drawing.Point(427, 98)
        Me.updZoom.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.updZoom.Name = "updZoom"
        Me.updZoom.Size = New System.Drawing.Size(56, 22)
        Me.updZoom.TabIndex = 38
        Me.updZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(328, 98)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(97, 17)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Anzeigegröße"
        '
        'updzwSpalt
        '
        Me.updzwSpalt.BackColor = System.Drawing.Color.Wheat
        Me.updzwSpalt.DecimalPlaces = 1
        Me.updzwSpalt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updzwSpalt.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updzwSpalt.Location = New System.Drawing.Point(427, 70)
        Me.updzwSpalt.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updzwSpalt.Name = "updzwSpalt"
        Me.updzwSpalt.Size = New System.Drawing.Size(56, 22)
        Me.updzwSpalt.TabIndex = 36
        Me.updzwSpalt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'updzwZeil
        '
        Me.updzwZeil.BackColor = System.Drawing.Color.Wheat
        Me.updzwZeil.DecimalPlaces = 1
        Me.updzwZeil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updzwZeil.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updzwZeil.Location = New System.Drawing.Point(427, 43)
        Me.updzwZeil.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updzwZeil.Name = "updzwZeil"
        Me.updzwZeil.Size = New System.Drawing.Size(56, 22)
        Me.updzwZeil.TabIndex = 35
        Me.updzwZeil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'updrdLinks
        '
        Me.updrdLinks.BackColor = System.Drawing.Color.Wheat
        Me.updrdLinks.DecimalPlaces = 1
        Me.updrdLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updrdLinks.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updrdLinks.Location = New System.Drawing.Point(115, 125)
        Me.updrdLinks.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updrdLinks.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.updrdLinks.Name = "updrdLinks"
        Me.updrdLinks.Size = New System.Drawing.Size(56, 22)
        Me.updrdLinks.TabIndex = 34
        Me.updrdLinks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'updrdOben
        '
        Me.updrdOben.BackColor = System.Drawing.Color.Wheat
        Me.updrdOben.DecimalPlaces = 1
        Me.updrdOben.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updrdOben.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updrdOben.Location = New System.Drawing.Point(115, 98)
        Me.updrdOben.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updrdOben.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.updrdOben.Name = "updrdOben"
        Me.updrdOben.Size = New System.Drawing.Size(56, 22)
        Me.updrdOben.TabIndex = 33
        Me.updrdOben.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UPDBreite
        '
        Me.UPDBreite.BackColor = System.Drawing.Color.Wheat
        Me.UPDBreite.DecimalPlaces = 1
        Me.UPDBreite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UPDBreite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.UPDBreite.Location = New System.Drawing.Point(115, 70)
        Me.UPDBreite.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UPDBreite.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.UPDBreite.Name = "UPDBreite"
        Me.UPDBreite.Size = New System.Drawing.Size(56, 22)
        Me.UPDBreite.TabIndex = 32
        Me.UPDBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'updHöhe
        '
        Me.updHöhe.BackColor = System.Drawing.Color.Wheat
        Me.updHöhe.DecimalPlaces = 1
        Me.updHöhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updHöhe.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.updHöhe.Location = New System.Drawing.Point(115, 43)
        Me.updHöhe.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.updHöhe.Name = "updHöhe"
        Me.updHöhe.Size = New System.Drawing.Size(56, 22)
        Me.updHöhe.TabIndex = 31
        Me.updHöhe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(490, 72)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 17)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(490, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(30, 17)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "mm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(177, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 17)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(260, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(158, 17)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Raum zwischen Spalten"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(177, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 17)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "mm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(265, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(153, 17)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Raum zwischen  Zeilen"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(34, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Rand links"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 17)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Rand oben"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(177, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 17)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "mm"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(177, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 17)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "mm"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(67, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 17)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Breite"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(69, 44)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(42, 17)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Höhe"
        '
        'GBDruckInfo
        '
        Me.GBDruckInfo.Controls.Add(Me.CMDEinfügen)
        Me.GBDruckInfo.Controls.Add(Me.CMDKopier)
        Me.GBDruckInfo.Controls.Add(Me.RTBDruInf)
        Me.GBDruckInfo.Location = New System.Drawing.Point(630, 406)
        Me.GBDruckInfo.Name = "GBDruckInfo"
        Me.GBDruckInfo.Size = New System.Drawing.Size(412, 212)
        Me.GBDruckInfo.TabIndex = 25
        Me.GBDruckInfo.TabStop = False
        Me.GBDruckInfo.Text = "Druckinfo"
        '
        'RTBDruInf
        '
        Me.RTBDruInf.BackColor = System.Drawing.Color.Ivory
        Me.RTBDruInf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBDruInf.ForeColor = System.Drawing.Color.Red
        Me.RTBDruInf.Location = New System.Drawing.Point(25, 22)
        Me.RTBDruInf.Name = "RTBDruInf"
        Me.RTBDruInf.Size = New System.Drawing.Size(311, 163)
        Me.RTBDruInf.TabIndex = 15
        Me.RTBDruInf.Text = ""
        '
        'DgvFormulare
        '
        Me.DgvFormulare.AllowUserToAddRows = False
        Me.DgvFormulare.AllowUserToDeleteRows = False
        Me.DgvFormulare.AllowUserToResizeColumns = False
        Me.DgvFormulare.AllowUserToResizeRows = False
        Me.DgvFormulare.BackgroundColor = System.Drawing.Color.Linen
        Me.DgvFormulare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgvFormulare.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvFormulare.ColumnHeadersVisible = False
        Me.DgvFormulare.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.etik, Me.höhen, Me.breiten, Me.aufklanz, Me.inzei, Me.inspa, Me.bild, Me.hoch, Me.rdoben, Me.rdlinks, Me.zwsenk, Me.zwwaag, Me.Papierformat, Me.Column2, Me.Column3, Me.Column5, Me.Column6, Me.Column4})
        Me.DgvFormulare.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DgvFormulare.EnableHeadersVisualStyles = False
        Me.DgvFormulare.Location = New System.Drawing.Point(578, 14)
        Me.DgvFormulare.MultiSelect = False
        Me.DgvFormulare.Name = "DgvFormulare"
        Me.DgvFormulare.ReadOnly = True
        Me.DgvFormulare.RowHeadersVisible = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Linen
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvFormulare.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DgvFormulare.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgvFormulare.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvFormulare.Size = New System.Drawing.Size(81, 39)
        Me.DgvFormulare.TabIndex = 22
        Me.DgvFormulare.Visible = False
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'etik
        '
        Me.etik.HeaderText = "etik"
        Me.etik.Name = "etik"
        Me.etik.ReadOnly = True
        '
        'höhen
        '
        Me.höhen.HeaderText = "höhe"
        Me.höhen.Name = "höhen"
        Me.höhen.ReadOnly = True
        Me.höhen.Visible = False
        '
        'breiten
        '
        Me.breiten.HeaderText = "breite"
        Me.breiten.Name = "breiten"
        Me.breiten.ReadOnly = True
        Me.breiten.Visible = False
        '
        'aufklanz
        '
        Me.aufklanz.HeaderText = "aufklanz"
        Me.aufklanz.Name = "aufklanz"
        Me.aufklanz.ReadOnly = True
        Me.aufklanz.Visible = False
        '
        'inzei
        '
        Me.inzei.HeaderText = "inzei"
        Me.inzei.Name = "inzei"
        Me.inzei.ReadOnly = True
        Me.inzei.Visible = False
        '
        'inspa
        '
        Me.inspa.HeaderText = "inspa"
        Me.inspa.Name = "inspa"
        Me.inspa.ReadOnly = True
        Me.inspa.Visible = False
        '
        'bild
        '
        Me.bild.HeaderText = "bild"
        Me.bild.Name = "bild"
        Me.bild.ReadOnly = True
        Me.bild.Visible = False
        '
        'hoch
        '
        Me.hoch.HeaderText = "hoch"
        Me.hoch.Name = "hoch"
        Me.hoch.ReadOnly = True
        Me.hoch.Visible = False
        '
        'rdoben
        '
        Me.rdoben.HeaderText = "rdoben"
        Me.rdoben.Name = "rdoben"
        Me.rdoben.ReadOnly = True
        Me.rdoben.Visible = False
        '
        'rdlinks
        '
        Me.rdlinks.HeaderText = "rdlinks"
        Me.rdlinks.Name = "rdlinks"
        Me.rdlinks.ReadOnly = True
        Me.rdlinks.Visible = False
        '
        'zwsenk
        '
        Me.zwsenk.HeaderText = "zwsenk"
        Me.zwsenk.Name = "zwsenk"
        Me.zwsenk.ReadOnly = True
        Me.zwsenk.Visible = False
        '
        'zwwaag
        '
        Me.zwwaag.HeaderText = "zwwaag"
        Me.zwwaag.Name = "zwwaag"
        Me.zwwaag.ReadOnly = True
        Me.zwwaag.Visible = False
        '
        'Papierformat
        '
        Me.Papierformat.HeaderText = "Papiergröße"
        Me.Papierformat.Name = "Papierformat"
        Me.Papierformat.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "ltztDrucker"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "backcolor"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "druckqualität"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "zoom"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'Column4
        '
        Me.Column4.HeaderText = "lirebü"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Visible = False
        '
        'Etikett
        '
        Me.Etikett.BackColor = System.Drawing.Color.AliceBlue
        Me.Etikett.Controls.Add(Me.CMDEinzDruck)
        Me.Etikett.Controls.Add(Me.RTBinfo)
        Me.Etikett.Controls.Add(Me.LBLDrucker)
        Me.Etikett.Controls.Add(Me.PanelSerie)
        Me.Etikett.Controls.Add(Me.PanelEtikett)
        Me.Etikett.Controls.Add(Me.PbDruckergröße)
        Me.Etikett.Controls.Add(Me.MenuStripEtikett)
        Me.Etikett.Controls.Add(Me.GBButtons)
        Me.Etikett.Controls.Add(Me.CMDansehen)
        Me.Etikett.Controls.Add(Me.PBDrucker)
        Me.Etikett.Controls.Add(Me.TBarZoom)
        Me.Etikett.Controls.Add(Me.GbWerkzeug)
        Me.Etikett.Controls.Add(Me.ToolStrip1)
        Me.Etikett.Controls.Add(Me.chkAlles)
        Me.Etikett.Controls.Add(Me.pbLogo)
        Me.Etikett.Controls.Add(Me.CMDDruck)
        Me.Etikett.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Etikett.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Etikett.Location = New System.Drawing.Point(4, 25)
        Me.Etikett.Name = "Etikett"
        Me.Etikett.Padding = New System.Windows.Forms.Padding(3)
        Me.Etikett.Size = New System.Drawing.Size(1161, 780)
        Me.Etikett.TabIndex = 0
        Me.Etikett.Text = "Etikett"
        '
        'CMDEinzDruck
        '
        Me.CMDEinzDruck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CMDEinzDruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDEinzDruck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDEinzDruck.Location = New System.Drawing.Point(502, 530)
        Me.CMDEinzDruck.Name = "CMDEinzDruck"
        Me.CMDEinzDruck.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CMDEinzDruck.Size = New System.Drawing.Size(121, 29)
        Me.CMDEinzDruck.TabIndex = 85
        Me.CMDEinzDruck.Text = "Einzeldruck"
        Me.CMDEinzDruck.UseVisualStyleBackColor = False
        Me.CMDEinzDruck.Visible = False
        '
        'RTBinfo
        '
        Me.RTBinfo.Location = New System.Drawing.Point(123, 438)
        Me.RTBinfo.Name = "RTBinfo"
        Me.RTBinfo.Size = New System.Drawing.Size(198, 245)
        Me.RTBinfo.TabIndex = 84
        Me.RTBinfo.Text = ""
        Me.RTBinfo.Visible = False
        '
        'LBLDrucker
        '
        Me.LBLDrucker.AutoSize = True
        Me.LBLDrucker.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLDrucker.ForeColor = System.Drawing.Color.Blue
        Me.LBLDrucker.Location = New System.Drawing.Point(411, 491)
        Me.LBLDrucker.Name = "LBLDrucker"
        Me.LBLDrucker.Size = New System.Drawing.Size(85, 17)
        Me.LBLDrucker.TabIndex = 83
        Me.LBLDrucker.Text = "aktdrucker"
        '
        'PanelSerie
        '
        Me.PanelSerie.BackColor = System.Drawing.Color.Red
        Me.PanelSerie.Controls.Add(Me.LBLMax)
        Me.PanelSerie.Controls.Add(Me.LBLMin)
        Me.PanelSerie.Controls.Add(Me.HScrollBarSerie)
        Me.PanelSerie.Location = New System.Drawing.Point(144, 41)
        Me.PanelSerie.Name = "PanelSerie"
        Me.PanelSerie.Size = New System.Drawing.Size(320, 23)
        Me.PanelSerie.TabIndex = 82
        Me.PanelSerie.Visible = False
        '
        'LBLMax
        '
        Me.LBLMax.AutoSize = True
        Me.LBLMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLMax.Location = New System.Drawing.Point(180, 6)
        Me.LBLMax.Name = "LBLMax"
        Me.LBLMax.Size = New System.Drawing.Size(17, 17)
        Me.LBLMax.TabIndex = 84
        Me.LBLMax.Text = "1"
        Me.LBLMax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBLMin
        '
        Me.LBLMin.AutoSize = True
        Me.LBLMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLMin.Location = New System.Drawing.Point(87, 6)
        Me.LBLMin.Name = "LBLMin"
        Me.LBLMin.Size = New System.Drawing.Size(17, 17)
        Me.LBLMin.TabIndex = 83
        Me.LBLMin.Text = "1"
        Me.LBLMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelEtikett
        '
        Me.PanelEtikett.AutoScroll = True
        Me.PanelEtikett.AutoScrollMinSize = New System.Drawing.Size(5, 5)
        Me.PanelEtikett.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelEtikett.BackColor = System.Drawing.Color.PapayaWhip
        Me.PanelEtikett.Controls.Add(Me.pbBack)
        Me.PanelEtikett.Location = New System.Drawing.Point(144, 62)
        Me.PanelEtikett.MaximumSize = New System.Drawing.Size(1400, 1400)
        Me.PanelEtikett.MinimumSize = New System.Drawing.Size(100, 100)
        Me.PanelEtikett.Name = "PanelEtikett"
        Me.PanelEtikett.Size = New System.Drawing.Size(320, 305)
        Me.PanelEtikett.TabIndex = 77
        '
        'pbBack
        '
        Me.pbBack.AccessibleName = ""
        Me.pbBack.BackColor = System.Drawing.Color.FloralWhite
        Me.pbBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbBack.Location = New System.Drawing.Point(3, 8)
        Me.pbBack.Name = "pbBack"
        Me.pbBack.Size = New System.Drawing.Size(244, 196)
        Me.pbBack.TabIndex = 67
        Me.pbBack.TabStop = False
        '
        'PbDruckergröße
        '
        Me.PbDruckergröße.Location = New System.Drawing.Point(904, 156)
        Me.PbDruckergröße.Name = "PbDruckergröße"
        Me.PbDruckergröße.Size = New System.Drawing.Size(54, 50)
        Me.PbDruckergröße.TabIndex = 76
        Me.PbDruckergröße.TabStop = False
        Me.PbDruckergröße.Visible = False
        '
        'MenuStripEtikett
        '
        Me.MenuStripEtikett.AutoSize = False
        Me.MenuStripEtikett.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MenuStripEtikett.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CBEtiketten, Me.SerieToolStripMenuItem1})
        Me.MenuStripEtikett.Location = New System.Drawing.Point(3, 3)
        Me.MenuStripEtikett.Name = "MenuStripEtikett"
        Me.MenuStripEtikett.Size = New System.Drawing.Size(1155, 35)
        Me.MenuStripEtikett.TabIndex = 75
        Me.MenuStripEtikett.Text = "MenuStrip3"
        '
        'CBEtiketten
        '
        Me.CBEtiketten.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CBEtiketten.Name = "CBEtiketten"
        Me.CBEtiketten.Size = New System.Drawing.Size(250, 31)
        Me.CBEtiketten.Sorted = True
        '
        'SerieToolStripMenuItem1
        '
        Me.SerieToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QuelleAuswählenToolStripMenuItem, Me.SerieDruckvorschauToolStripMenuItem, Me.SerieDruckenToolStripMenuItem, Me.SerieAbbrechenToolStripMenuItem})
        Me.SerieToolStripMenuItem1.Image = CType(resources.GetObject("SerieToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SerieToolStripMenuItem1.Name = "SerieToolStripMenuItem1"
        Me.SerieToolStripMenuItem1.Size = New System.Drawing.Size(66, 31)
        Me.SerieToolStripMenuItem1.Text = "Serie"
        '
        'QuelleAuswählenToolStripMenuItem
        '
        Me.QuelleAuswählenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExceltabelleToolStripMenuItem, Me.AccessDatenbankToolStripMenuItem})
        Me.QuelleAuswählenToolStripMenuItem.Name = "QuelleAuswählenToolStripMenuItem"
        Me.QuelleAuswählenToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.QuelleAuswählenToolStripMenuItem.Text = "Quelle auswählen"
        '
        'ExceltabelleToolStripMenuItem
        '
        Me.ExceltabelleToolStripMenuItem.Name = "ExceltabelleToolStripMenuItem"
        Me.ExceltabelleToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.ExceltabelleToolStripMenuItem.Text = "Exceltabelle"
        '
        'AccessDatenbankToolStripMenuItem
        '
        Me.AccessDatenbankToolStripMenuItem.Name = "AccessDatenbankToolStripMenuItem"
        Me.AccessDatenbankToolStripMenuItem.Size = New System.Drawing.Size(191, 24)
        Me.AccessDatenbankToolStripMenuItem.Text = "Access-Datenbank"
        '
        'SerieDruckvorschauToolStripMenuItem
        '
        Me.SerieDruckvorschauToolStripMenuItem.Image = CType(resources.GetObject("SerieDruckvorschauToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SerieDruckvorschauToolStripMenuItem.Name = "SerieDruckvorschauToolStripMenuItem"
        Me.SerieDruckvorschauToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.SerieDruckvorschauToolStripMenuItem.Text = "Serie Druckvorschau"
        '
        'SerieDruckenToolStripMenuItem
        '
        Me.SerieDruckenToolStripMenuItem.Image = CType(resources.GetObject("SerieDruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SerieDruckenToolStripMenuItem.Name = "SerieDruckenToolStripMenuItem"
        Me.SerieDruckenToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.SerieDruckenToolStripMenuItem.Text = "Serie drucken"
        '
        'SerieAbbrechenToolStripMenuItem
        '
        Me.SerieAbbrechenToolStripMenuItem.Image = CType(resources.GetObject("SerieAbbrechenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SerieAbbrechenToolStripMenuItem.Name = "SerieAbbrechenToolStripMenuItem"
        Me.SerieAbbrechenToolStripMenuItem.Size = New System.Drawing.Size(202, 24)
        Me.SerieAbbrechenToolStripMenuItem.Text = "Serie abbrechen"
        '
        'GBButtons
        '
        Me.GBButtons.Location = New System.Drawing.Point(719, 70)
        Me.GBButtons.Name = "GBButtons"
        Me.GBButtons.Size = New System.Drawing.Size(116, 80)
        Me.GBButtons.TabIndex = 74
        Me.GBButtons.TabStop = False
        '
        'PBDrucker
        '
        Me.PBDrucker.Image = CType(resources.GetObject("PBDrucker.Image"), System.Drawing.Image)
        Me.PBDrucker.Location = New System.Drawing.Point(844, 156)
        Me.PBDrucker.Name = "PBDrucker"
        Me.PBDrucker.Size = New System.Drawing.Size(54, 55)
        Me.PBDrucker.TabIndex = 72
        Me.PBDrucker.TabStop = False
        Me.PBDrucker.Visible = False
        '
        'TBarZoom
        '
        Me.TBarZoom.AutoSize = False
        Me.TBarZoom.BackColor = System.Drawing.Color.Khaki
        Me.TBarZoom.LargeChange = 1
        Me.TBarZoom.Location = New System.Drawing.Point(144, 373)
        Me.TBarZoom.Minimum = 1
        Me.TBarZoom.Name = "TBarZoom"
        Me.TBarZoom.Size = New System.Drawing.Size(135, 45)
        Me.TBarZoom.TabIndex = 71
        Me.TBarZoom.Value = 1
        Me.TBarZoom.Visible = False
        '
        'GbWerkzeug
        '
        Me.GbWerkzeug.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GbWerkzeug.Controls.Add(Me.CMDBackcolor)
        Me.GbWerkzeug.Controls.Add(Me.CMDNeuBild)
        Me.GbWerkzeug.Controls.Add(Me.CMDAdrEinf)
        Me.GbWerkzeug.Controls.Add(Me.PBImage)
        Me.GbWerkzeug.Controls.Add(Me.CMDeinblend)
        Me.GbWerkzeug.Controls.Add(Me.CMDAusblend)
        Me.GbWerkzeug.Controls.Add(Me.NuUpdHöhe)
        Me.GbWerkzeug.Controls.Add(Me.NuUpdBreite)
        Me.GbWerkzeug.Controls.Add(Me.ChkProp)
        Me.GbWerkzeug.Controls.Add(Me.NuUpDOben)
        Me.GbWerkzeug.Controls.Add(Me.NuUpDLinks)
        Me.GbWerkzeug.Controls.Add(Me.Label8)
        Me.GbWerkzeug.Controls.Add(Me.lblOben)
        Me.GbWerkzeug.Controls.Add(Me.Label6)
        Me.GbWerkzeug.Controls.Add(Me.lblLinks)
        Me.GbWerkzeug.Controls.Add(Me.Label4)
        Me.GbWerkzeug.Controls.Add(Me.Label3)
        Me.GbWerkzeug.Controls.Add(Me.lblHöhe)
        Me.GbWerkzeug.Controls.Add(Me.lblBreite)
        Me.GbWerkzeug.Controls.Add(Me.CmdForecolor)
        Me.GbWerkzeug.Controls.Add(Me.CmdFont)
        Me.GbWerkzeug.Controls.Add(Me.CmdanglS)
        Me.GbWerkzeug.Controls.Add(Me.CmdzentrS)
        Me.GbWerkzeug.Controls.Add(Me.CmdanglW)
        Me.GbWerkzeug.Controls.Add(Me.CmdzentrW)
        Me.GbWerkzeug.Controls.Add(Me.Cmdrechts)
        Me.GbWerkzeug.Controls.Add(Me.Cmdzentr)
        Me.GbWerkzeug.Controls.Add(Me.Cmdlinks)
        Me.GbWerkzeug.Controls.Add(Me.Cmdlösch)
        Me.GbWerkzeug.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GbWerkzeug.Location = New System.Drawing.Point(640, 248)
        Me.GbWerkzeug.Name = "GbWerkzeug"
        Me.GbWerkzeug.Padding = New System.Windows.Forms.Padding(2)
        Me.GbWerkzeug.Size = New System.Drawing.Size(391, 229)
        Me.GbWerkzeug.TabIndex = 70
        Me.GbWerkzeug.TabStop = False
        Me.GbWerkzeug.Visible = False
        '
        'PBImage
        '
        Me.PBImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBImage.Location = New System.Drawing.Point(310, 26)
        Me.PBImage.Name = "PBImage"
        Me.PBImage.Size = New System.Drawing.Size(63, 63)
        Me.PBImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PBImage.TabIndex = 79
        Me.PBImage.TabStop = False
        Me.PBImage.Visible = False
        '
        'NuUpdHöhe
        '
        Me.NuUpdHöhe.DecimalPlaces = 1
        Me.NuUpdHöhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuUpdHöhe.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuUpdHöhe.Location = New System.Drawing.Point(54, 53)
        Me.NuUpdHöhe.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NuUpdHöhe.Name = "NuUpdHöhe"
        Me.NuUpdHöhe.Size = New System.Drawing.Size(60, 23)
        Me.NuUpdHöhe.TabIndex = 66
        Me.NuUpdHöhe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuUpdBreite
        '
        Me.NuUpdBreite.DecimalPlaces = 1
        Me.NuUpdBreite.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuUpdBreite.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuUpdBreite.Location = New System.Drawing.Point(54, 26)
        Me.NuUpdBreite.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NuUpdBreite.Name = "NuUpdBreite"
        Me.NuUpdBreite.Size = New System.Drawing.Size(60, 23)
        Me.NuUpdBreite.TabIndex = 65
        Me.NuUpdBreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChkProp
        '
        Me.ChkProp.AutoSize = True
        Me.ChkProp.Checked = True
        Me.ChkProp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkProp.Location = New System.Drawing.Point(54, 80)
        Me.ChkProp.Name = "ChkProp"
        Me.ChkProp.Size = New System.Drawing.Size(103, 21)
        Me.ChkProp.TabIndex = 64
        Me.ChkProp.Text = "proportional"
        Me.ChkProp.UseVisualStyleBackColor = True
        '
        'NuUpDOben
        '
        Me.NuUpDOben.DecimalPlaces = 1
        Me.NuUpDOben.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuUpDOben.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuUpDOben.Location = New System.Drawing.Point(201, 55)
        Me.NuUpDOben.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NuUpDOben.Name = "NuUpDOben"
        Me.NuUpDOben.Size = New System.Drawing.Size(61, 23)
        Me.NuUpDOben.TabIndex = 63
        Me.NuUpDOben.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuUpDLinks
        '
        Me.NuUpDLinks.DecimalPlaces = 1
        Me.NuUpDLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuUpDLinks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuUpDLinks.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuUpDLinks.Location = New System.Drawing.Point(201, 27)
        Me.NuUpDLinks.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NuUpDLinks.Name = "NuUpDLinks"
        Me.NuUpDLinks.Size = New System.Drawing.Size(61, 23)
        Me.NuUpDLinks.TabIndex = 62
        Me.NuUpDLinks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(268, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 17)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "mm"
        '
        'lblOben
        '
        Me.lblOben.AutoSize = True
        Me.lblOben.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOben.Location = New System.Drawing.Point(160, 57)
        Me.lblOben.Name = "lblOben"
        Me.lblOben.Size = New System.Drawing.Size(44, 17)
        Me.lblOben.TabIndex = 58
        Me.lblOben.Text = "oben:"
        Me.lblOben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(268, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 17)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "mm"
        '
        'lblLinks
        '
        Me.lblLinks.AutoSize = True
        Me.lblLinks.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLinks.Location = New System.Drawing.Point(164, 29)
        Me.lblLinks.Name = "lblLinks"
        Me.lblLinks.Size = New System.Drawing.Size(40, 17)
        Me.lblLinks.TabIndex = 56
        Me.lblLinks.Text = "links:"
        Me.lblLinks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(122, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 17)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(120, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 17)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "mm"
        '
        'lblHöhe
        '
        Me.lblHöhe.AutoSize = True
        Me.lblHöhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHöhe.Location = New System.Drawing.Point(6, 55)
        Me.lblHöhe.Name = "lblHöhe"
        Me.lblHöhe.Size = New System.Drawing.Size(46, 17)
        Me.lblHöhe.TabIndex = 53
        Me.lblHöhe.Text = "Höhe:"
        Me.lblHöhe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBreite
        '
        Me.lblBreite.AutoSize = True
        Me.lblBreite.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBreite.Location = New System.Drawing.Point(5, 29)
        Me.lblBreite.Name = "lblBreite"
        Me.lblBreite.Size = New System.Drawing.Size(49, 17)
        Me.lblBreite.TabIndex = 52
        Me.lblBreite.Text = "Breite:"
        Me.lblBreite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbText, Me.tbGrafik, Me.tbSenk, Me.tbWaag, Me.Empfblock, Me.ABlock, Me.ToolStripSeparator2, Me.tbZoom, Me.ToolStripSeparator1, Me.tbFormverw, Me.TBFormularinfo})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(6, 62)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.ToolStrip1.Size = New System.Drawing.Size(114, 441)
        Me.ToolStrip1.TabIndex = 69
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbText
        '
        Me.tbText.AutoSize = False
        Me.tbText.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tbText.Image = CType(resources.GetObject("tbText.Image"), System.Drawing.Image)
        Me.tbText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbText.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(95, 50)
        Me.tbText.Text = "Textfeld"
        Me.tbText.ToolTipText = "Textfeld einfügen"
        '
        'tbGrafik
        '
        Me.tbGrafik.AutoSize = False
        Me.tbGrafik.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tbGrafik.Image = CType(resources.GetObject("tbGrafik.Image"), System.Drawing.Image)
        Me.tbGrafik.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbGrafik.Name = "tbGrafik"
        Me.tbGrafik.Size = New System.Drawing.Size(95, 50)
        Me.tbGrafik.Text = "Grafik"
        Me.tbGrafik.ToolTipText = "Grafik einfügen"
        '
        'tbSenk
        '
        Me.tbSenk.AutoSize = False
        Me.tbSenk.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tbSenk.Image = CType(resources.GetObject("tbSenk.Image"), System.Drawing.Image)
        Me.tbSenk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbSenk.Name = "tbSenk"
        Me.tbSenk.Size = New System.Drawing.Size(95, 50)
        Me.tbSenk.Text = "senkr."
        '
        'tbWaag
        '
        Me.tbWaag.AutoSize = False
        Me.tbWaag.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tbWaag.Image = CType(resources.GetObject("tbWaag.Image"), System.Drawing.Image)
        Me.tbWaag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbWaag.Name = "tbWaag"
        Me.tbWaag.Size = New System.Drawing.Size(95, 50)
        Me.tbWaag.Text = "waagr."
        Me.tbWaag.ToolTipText = "waggrechte Linie einfügen"
        '
        'Empfblock
        '
        Me.Empfblock.AutoSize = False
        Me.Empfblock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Empfblock.Image = CType(resources.GetObject("Empfblock.Image"), System.Drawing.Image)
        Me.Empfblock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Empfblock.Name = "Empfblock"
        Me.Empfblock.Size = New System.Drawing.Size(95, 50)
        Me.Empfblock.Text = "ToolStripButton2"
        Me.Empfblock.ToolTipText = "Empfängerblock einfügen"
        '
        'ABlock
        '
        Me.ABlock.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ABlock.Image = CType(resources.GetObject("ABlock.Image"), System.Drawing.Image)
        Me.ABlock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ABlock.Name = "ABlock"
        Me.ABlock.Size = New System.Drawing.Size(111, 36)
        Me.ABlock.Text = "ToolStripButton3"
        Me.ABlock.ToolTipText = "Absenderblock einfügen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(111, 6)
        '
        'tbZoom
        '
        Me.tbZoom.AutoSize = False
        Me.tbZoom.BackColor = System.Drawing.Color.Khaki
        Me.tbZoom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbZoom.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.tbZoom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbZoom.Name = "tbZoom"
        Me.tbZoom.Size = New System.Drawing.Size(95, 38)
        Me.tbZoom.Text = "Zoom"
        Me.tbZoom.ToolTipText = "Anzeigegröße ändern"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(111, 6)
        '
        'tbFormverw
        '
        Me.tbFormverw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbFormverw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbFormverw.Name = "tbFormverw"
        Me.tbFormverw.Size = New System.Drawing.Size(111, 4)
        Me.tbFormverw.Text = "ToolStripButton2"
        Me.tbFormverw.ToolTipText = "Formularverwaltung"
        '
        'TBFormularinfo
        '
        Me.TBFormularinfo.AutoSize = False
        Me.TBFormularinfo.BackColor = System.Drawing.Color.Silver
        Me.TBFormularinfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TBFormularinfo.ForeColor = System.Drawing.Color.Blue
        Me.TBFormularinfo.Image = CType(resources.GetObject("TBFormularinfo.Image"), System.Drawing.Image)
        Me.TBFormularinfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TBFormularinfo.Name = "TBFormularinfo"
        Me.TBFormularinfo.Size = New System.Drawing.Size(95, 50)
        Me.TBFormularinfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TBFormularinfo.ToolTipText = "Formularinfo"
        '
        'chkAlles
        '
        Me.chkAlles.AutoSize = True
        Me.chkAlles.Location = New System.Drawing.Point(483, 167)
        Me.chkAlles.Name = "chkAlles"
        Me.chkAlles.Size = New System.Drawing.Size(120, 21)
        Me.chkAlles.TabIndex = 68
        Me.chkAlles.Text = "alle auswählen"
        Me.chkAlles.UseVisualStyleBackColor = True
        '
        'pbLogo
        '
        Me.pbLogo.Image = CType(resources.GetObject("pbLogo.Image"), System.Drawing.Image)
        Me.pbLogo.Location = New System.Drawing.Point(862, 70)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(96, 63)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbLogo.TabIndex = 67
        Me.pbLogo.TabStop = False
        '
        'CMDDruck
        '
        Me.CMDDruck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CMDDruck.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDDruck.Image = CType(resources.GetObject("CMDDruck.Image"), System.Drawing.Image)
        Me.CMDDruck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDDruck.Location = New System.Drawing.Point(502, 464)
        Me.CMDDruck.Name = "CMDDruck"
        Me.CMDDruck.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CMDDruck.Size = New System.Drawing.Size(121, 70)
        Me.CMDDruck.TabIndex = 65
        Me.CMDDruck.Text = "drucken"
        Me.CMDDruck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMDDruck.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Etikett)
        Me.TabControl1.Controls.Add(Me.Formularverwaltung)
        Me.TabControl1.Controls.Add(Me.Adressen)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1169, 809)
        Me.TabControl1.TabIndex = 55
        '
        'DCTimer
        '
        Me.DCTimer.Interval = 50
        '
        'FrmDeck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1202, 847)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmDeck"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "zendedor - Etiketten"
        CType(Me.DGVAdressen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBLRBündig.ResumeLayout(False)
        Me.GBLRBündig.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Adressen.ResumeLayout(False)
        Me.Adressen.PerformLayout()
        Me.ToolStripAdr.ResumeLayout(False)
        Me.ToolStripAdr.PerformLayout()
        CType(Me.PBSaveKlein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBAdresse.ResumeLayout(False)
        Me.GBAdresse.PerformLayout()
        Me.GBAbslogo.ResumeLayout(False)
        Me.GBAbslogo.PerformLayout()
        CType(Me.UPDLogoB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDLogoH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBAbsLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripAdressen.ResumeLayout(False)
        Me.MenuStripAdressen.PerformLayout()
        Me.Formularverwaltung.ResumeLayout(False)
        Me.Formularverwaltung.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStripVerw.ResumeLayout(False)
        Me.MenuStripVerw.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PBRechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBBlatt.ResumeLayout(False)
        Me.GBBlatt.PerformLayout()
        CType(Me.DGVDrucker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBFormular.ResumeLayout(False)
        Me.GBFormular.PerformLayout()
        CType(Me.UPDAnzSpalte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDAnzZeile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updzwSpalt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updzwZeil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updrdLinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updrdOben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UPDBreite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.updHöhe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBDruckInfo.ResumeLayout(False)
        CType(Me.DgvFormulare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Etikett.ResumeLayout(False)
        Me.Etikett.PerformLayout()
        Me.PanelSerie.ResumeLayout(False)
        Me.PanelSerie.PerformLayout()
        Me.PanelEtikett.ResumeLayout(False)
        CType(Me.pbBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PbDruckergröße, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStripEtikett.ResumeLayout(False)
        Me.MenuStripEtikett.PerformLayout()
        CType(Me.PBDrucker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBarZoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbWerkzeug.ResumeLayout(False)
        Me.GbWerkzeug.PerformLayout()
        CType(Me.PBImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuUpdHöhe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuUpdBreite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuUpDOben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuUpDLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
