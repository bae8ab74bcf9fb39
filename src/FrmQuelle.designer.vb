<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmQuelle
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmQuelle))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblltztAufkl = New System.Windows.Forms.Label()
        Me.lblDatbank = New System.Windows.Forms.Label()
        Me.lstTab = New System.Windows.Forms.ListBox()
        Me.cmdName = New System.Windows.Forms.Button()
        Me.cmdZus = New System.Windows.Forms.Button()
        Me.cmdStr = New System.Windows.Forms.Button()
        Me.cmdOrt = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdKeine = New System.Windows.Forms.Button()
        Me.cmdAlle = New System.Windows.Forms.Button()
        Me.tbVon = New System.Windows.Forms.TextBox()
        Me.tbBis = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdZeileintr = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblAnz = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.CMDWeiter = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblltztAufkl
        '
        Me.lblltztAufkl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblltztAufkl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblltztAufkl.ForeColor = System.Drawing.Color.Blue
        Me.lblltztAufkl.Location = New System.Drawing.Point(31, 20)
        Me.lblltztAufkl.Name = "lblltztAufkl"
        Me.lblltztAufkl.Size = New System.Drawing.Size(675, 25)
        Me.lblltztAufkl.TabIndex = 16
        Me.lblltztAufkl.Text = "Formular"
        Me.lblltztAufkl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDatbank
        '
        Me.lblDatbank.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDatbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatbank.ForeColor = System.Drawing.Color.Blue
        Me.lblDatbank.Location = New System.Drawing.Point(31, 58)
        Me.lblDatbank.Name = "lblDatbank"
        Me.lblDatbank.Size = New System.Drawing.Size(675, 25)
        Me.lblDatbank.TabIndex = 18
        Me.lblDatbank.Text = "Datenbank"
        Me.lblDatbank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstTab
        '
        Me.lstTab.BackColor = System.Drawing.Color.Ivory
        Me.lstTab.FormattingEnabled = True
        Me.lstTab.ItemHeight = 15
        Me.lstTab.Location = New System.Drawing.Point(31, 135)
        Me.lstTab.Name = "lstTab"
        Me.lstTab.Size = New System.Drawing.Size(134, 394)
        Me.lstTab.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.lstTab, "Tabelle auswählen")
        '
        'cmdName
        '
        Me.cmdName.BackColor = System.Drawing.Color.Khaki
        Me.cmdName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdName.Image = CType(resources.GetObject("cmdName.Image"), System.Drawing.Image)
        Me.cmdName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdName.Location = New System.Drawing.Point(658, 551)
        Me.cmdName.Name = "cmdName"
        Me.cmdName.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.cmdName.Size = New System.Drawing.Size(100, 43)
        Me.cmdName.TabIndex = 3
        Me.cmdName.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.cmdName, "Namensspalte bestimmen")
        Me.cmdName.UseVisualStyleBackColor = False
        '
        'cmdZus
        '
        Me.cmdZus.BackColor = System.Drawing.Color.DarkKhaki
        Me.cmdZus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZus.Image = CType(resources.GetObject("cmdZus.Image"), System.Drawing.Image)
        Me.cmdZus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZus.Location = New System.Drawing.Point(764, 551)
        Me.cmdZus.Name = "cmdZus"
        Me.cmdZus.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.cmdZus.Size = New System.Drawing.Size(100, 43)
        Me.cmdZus.TabIndex = 4
        Me.cmdZus.Text = "Zusatz"
        Me.ToolTip1.SetToolTip(Me.cmdZus, "Zusatzspalte bestimmen")
        Me.cmdZus.UseVisualStyleBackColor = False
        '
        'cmdStr
        '
        Me.cmdStr.BackColor = System.Drawing.Color.Gold
        Me.cmdStr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStr.Image = CType(resources.GetObject("cmdStr.Image"), System.Drawing.Image)
        Me.cmdStr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdStr.Location = New System.Drawing.Point(870, 551)
        Me.cmdStr.Name = "cmdStr"
        Me.cmdStr.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.cmdStr.Size = New System.Drawing.Size(100, 43)
        Me.cmdStr.TabIndex = 5
        Me.cmdStr.Text = "Straße"
        Me.ToolTip1.SetToolTip(Me.cmdStr, "Straßenspalte bestimmen")
        Me.cmdStr.UseVisualStyleBackColor = False
        '
        'cmdOrt
        '
        Me.cmdOrt.BackColor = System.Drawing.Color.Goldenrod
        Me.cmdOrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOrt.Image = CType(resources.GetObject("cmdOrt.Image"), System.Drawing.Image)
        Me.cmdOrt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOrt.Location = New System.Drawing.Point(976, 551)
        Me.cmdOrt.Name = "cmdOrt"
        Me.cmdOrt.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.cmdOrt.Size = New System.Drawing.Size(100, 43)
        Me.cmdOrt.TabIndex = 6
        Me.cmdOrt.Text = "Ort"
        Me.ToolTip1.SetToolTip(Me.cmdOrt, "Ortsspalte bestimmen")
        Me.cmdOrt.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(488, 556)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 38)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Empfänger - Spalten zuweisen"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdKeine)
        Me.GroupBox1.Controls.Add(Me.cmdAlle)
        Me.GroupBox1.Controls.Add(Me.tbVon)
        Me.GroupBox1.Controls.Add(Me.tbBis)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cmdZeileintr)
        Me.GroupBox1.Location = New System.Drawing.Point(31, 551)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 111)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zeilen auswählen"
        '
        'cmdKeine
        '
        Me.cmdKeine.BackColor = System.Drawing.Color.Beige
        Me.cmdKeine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeine.Location = New System.Drawing.Point(6, 65)
        Me.cmdKeine.Name = "cmdKeine"
        Me.cmdKeine.Size = New System.Drawing.Size(54, 28)
        Me.cmdKeine.TabIndex = 17
        Me.cmdKeine.Text = "keine"
        Me.cmdKeine.UseVisualStyleBackColor = False
        '
        'cmdAlle
        '
        Me.cmdAlle.BackColor = System.Drawing.Color.Beige
        Me.cmdAlle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAlle.Location = New System.Drawing.Point(6, 31)
        Me.cmdAlle.Name = "cmdAlle"
        Me.cmdAlle.Size = New System.Drawing.Size(54, 28)
        Me.cmdAlle.TabIndex = 16
        Me.cmdAlle.Text = "alle"
        Me.cmdAlle.UseVisualStyleBackColor = False
        '
        'tbVon
        '
        Me.tbVon.Location = New System.Drawing.Point(165, 35)
        Me.tbVon.Name = "tbVon"
        Me.tbVon.Size = New System.Drawing.Size(52, 21)
        Me.tbVon.TabIndex = 7
        '
        'tbBis
        '
        Me.tbBis.Location = New System.Drawing.Point(247, 35)
        Me.tbBis.Name = "tbBis"
        Me.tbBis.Size = New System.Drawing.Size(52, 21)
        Me.tbBis.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(302, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "verwenden"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(223, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "bis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(75, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "nur Zeilen von"
        '
        'cmdZeileintr
        '
        Me.cmdZeileintr.BackColor = System.Drawing.Color.DarkGoldenrod
        Me.cmdZeileintr.Enabled = False
        Me.cmdZeileintr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZeileintr.Location = New System.Drawing.Point(165, 65)
        Me.cmdZeileintr.Name = "cmdZeileintr"
        Me.cmdZeileintr.Size = New System.Drawing.Size(134, 28)
        Me.cmdZeileintr.TabIndex = 9
        Me.cmdZeileintr.Text = "auswählen"
        Me.cmdZeileintr.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(977, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(99, 63)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'lblAnz
        '
        Me.lblAnz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAnz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAnz.Location = New System.Drawing.Point(196, 108)
        Me.lblAnz.Name = "lblAnz"
        Me.lblAnz.Size = New System.Drawing.Size(331, 24)
        Me.lblAnz.TabIndex = 13
        Me.lblAnz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        Me.Dgv1.AllowUserToResizeRows = False
        Me.Dgv1.BackgroundColor = System.Drawing.Color.Ivory
        Me.Dgv1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.ColumnHeadersHeight = 30
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.EnableHeadersVisualStyles = False
        Me.Dgv1.Location = New System.Drawing.Point(197, 135)
        Me.Dgv1.MultiSelect = False
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.ReadOnly = True
        Me.Dgv1.RowHeadersVisible = False
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Dgv1.Size = New System.Drawing.Size(879, 395)
        Me.Dgv1.TabIndex = 2
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 15)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Tabellen"
        '
        'CMDWeiter
        '
        Me.CMDWeiter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CMDWeiter.Enabled = False
        Me.CMDWeiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDWeiter.Location = New System.Drawing.Point(870, 619)
        Me.CMDWeiter.Name = "CMDWeiter"
        Me.CMDWeiter.Size = New System.Drawing.Size(206, 43)
        Me.CMDWeiter.TabIndex = 20
        Me.CMDWeiter.Text = "weiter"
        Me.CMDWeiter.UseVisualStyleBackColor = False
        '
        'FrmQuelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1100, 674)
        Me.Controls.Add(Me.CMDWeiter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Dgv1)
        Me.Controls.Add(Me.lblAnz)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdOrt)
        Me.Controls.Add(Me.cmdStr)
        Me.Controls.Add(Me.cmdZus)
        Me.Controls.Add(Me.cmdName)
        Me.Controls.Add(Me.lstTab)
        Me.Controls.Add(Me.lblDatbank)
        Me.Controls.Add(Me.lblltztAufkl)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmQuelle"
        Me.Text = "Quelle für Seriendruck"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblltztAufkl As Label
    Friend WithEvents lblDatbank As Label
    Friend WithEvents lstTab As ListBox
    Friend WithEvents cmdName As Button
    Friend WithEvents cmdZus As Button
    Friend WithEvents cmdStr As Button
    Friend WithEvents cmdOrt As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tbVon As TextBox
    Friend WithEvents tbBis As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdZeileintr As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblAnz As Label
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdKeine As Button
    Friend WithEvents cmdAlle As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents CMDWeiter As Button
End Class
