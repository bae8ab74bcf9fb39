<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDruck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblFormular = New System.Windows.Forms.Label()
        Me.lblDrucker = New System.Windows.Forms.Label()
        Me.lblAnzahl = New System.Windows.Forms.Label()
        Me.UPDAnzahl = New System.Windows.Forms.NumericUpDown()
        Me.lblDruinf = New System.Windows.Forms.Label()
        Me.RTBDruinf = New System.Windows.Forms.RichTextBox()
        Me.cmdDruinfSpeich = New System.Windows.Forms.Button()
        Me.CMDDrucken = New System.Windows.Forms.Button()
        Me.CMDAbbrechen = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        CType(Me.UPDAnzahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFormular
        '
        Me.lblFormular.AutoSize = True
        Me.lblFormular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblFormular.Location = New System.Drawing.Point(12, 12)
        Me.lblFormular.Name = "lblFormular"
        Me.lblFormular.Text = "Formular:"
        '
        'lblDrucker
        '
        Me.lblDrucker.AutoSize = True
        Me.lblDrucker.Location = New System.Drawing.Point(12, 38)
        Me.lblDrucker.Name = "lblDrucker"
        Me.lblDrucker.Text = "Drucker:"
        '
        'lblAnzahl
        '
        Me.lblAnzahl.AutoSize = True
        Me.lblAnzahl.Location = New System.Drawing.Point(12, 68)
        Me.lblAnzahl.Name = "lblAnzahl"
        Me.lblAnzahl.Text = "Anzahl Blätter:"
        '
        'UPDAnzahl
        '
        Me.UPDAnzahl.Location = New System.Drawing.Point(130, 66)
        Me.UPDAnzahl.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.UPDAnzahl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UPDAnzahl.Name = "UPDAnzahl"
        Me.UPDAnzahl.Size = New System.Drawing.Size(60, 22)
        Me.UPDAnzahl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDruinf
        '
        Me.lblDruinf.AutoSize = True
        Me.lblDruinf.Location = New System.Drawing.Point(12, 100)
        Me.lblDruinf.Name = "lblDruinf"
        Me.lblDruinf.Text = "Druckinfo für diesen Drucker und dieses Formular:"
        '
        'RTBDruinf
        '
        Me.RTBDruinf.BackColor = System.Drawing.Color.Ivory
        Me.RTBDruinf.Location = New System.Drawing.Point(12, 120)
        Me.RTBDruinf.Name = "RTBDruinf"
        Me.RTBDruinf.Size = New System.Drawing.Size(380, 110)
        '
        'cmdDruinfSpeich
        '
        Me.cmdDruinfSpeich.BackColor = System.Drawing.Color.PaleGreen
        Me.cmdDruinfSpeich.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdDruinfSpeich.Location = New System.Drawing.Point(12, 236)
        Me.cmdDruinfSpeich.Name = "cmdDruinfSpeich"
        Me.cmdDruinfSpeich.Size = New System.Drawing.Size(180, 30)
        Me.cmdDruinfSpeich.Text = "Druckinfo speichern"
        Me.cmdDruinfSpeich.UseVisualStyleBackColor = False
        '
        'CMDDrucken
        '
        Me.CMDDrucken.Location = New System.Drawing.Point(212, 280)
        Me.CMDDrucken.Name = "CMDDrucken"
        Me.CMDDrucken.Size = New System.Drawing.Size(85, 30)
        Me.CMDDrucken.Text = "drucken"
        '
        'CMDAbbrechen
        '
        Me.CMDAbbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMDAbbrechen.Location = New System.Drawing.Point(307, 280)
        Me.CMDAbbrechen.Name = "CMDAbbrechen"
        Me.CMDAbbrechen.Size = New System.Drawing.Size(85, 30)
        Me.CMDAbbrechen.Text = "abbrechen"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
        '
        'FrmDruck
        '
        Me.AcceptButton = Me.CMDDrucken
        Me.CancelButton = Me.CMDAbbrechen
        Me.ClientSize = New System.Drawing.Size(404, 322)
        Me.Controls.Add(Me.lblFormular)
        Me.Controls.Add(Me.lblDrucker)
        Me.Controls.Add(Me.lblAnzahl)
        Me.Controls.Add(Me.UPDAnzahl)
        Me.Controls.Add(Me.lblDruinf)
        Me.Controls.Add(Me.RTBDruinf)
        Me.Controls.Add(Me.cmdDruinfSpeich)
        Me.Controls.Add(Me.CMDDrucken)
        Me.Controls.Add(Me.CMDAbbrechen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDruck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Drucken"
        CType(Me.UPDAnzahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblFormular As Label
    Friend WithEvents lblDrucker As Label
    Friend WithEvents lblAnzahl As Label
    Friend WithEvents UPDAnzahl As NumericUpDown
    Friend WithEvents lblDruinf As Label
    Friend WithEvents RTBDruinf As RichTextBox
    Friend WithEvents cmdDruinfSpeich As Button
    Friend WithEvents CMDDrucken As Button
    Friend WithEvents CMDAbbrechen As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
End Class
