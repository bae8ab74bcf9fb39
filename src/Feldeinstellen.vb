Imports System.Drawing.Drawing2D
Module Feldeinstellen
    ''' <summary>
    ''' Stärke and Länge hold the target size in pixels at the current zoom. Both resize methods
    ''' share them: Stärke comes from the height input and Länge from the width input.
    ''' </summary>
    Dim Stärke, Länge As Double
    Public Sub BreiteÄndern()
        ' Dividing millimetres by the factor and multiplying by Zoom gives pixels. For example, 10
        ' / 0.264583… ≈ 37.8, and at Zoom 2 that is about 75.6 pixels.
        Stärke = FrmDeck.NuUpdHöhe.Value / 0.264583333333334 * Zoom
        Länge = FrmDeck.NuUpdBreite.Value / 0.264583333333334 * Zoom

        EHöheMM = FrmDeck.NuUpdHöhe.Value
        EBreiteMM = FrmDeck.NuUpdBreite.Value

        If TypeOf (AktControl) Is Label Then
            ' A label whose name has "|" after the first character gets width and height swapped,
            ' so the height input sets its width. A "|" at index 0 gives IndexOf 0 and does not
            ' swap.
            If AktContrName.IndexOf("|") > 0 Then
                AktControl.Width = Stärke
                AktControl.Height = Länge
            Else
                AktControl.Width = Länge
                AktControl.Height = Stärke
            End If
        Else
            AktControl.Width = Länge
            AktControl.Height = Stärke
            ' Picture items are switched to StretchImage so the image fills the new size.
            If AktArt = "bild" Then
                PBox = AktControl
                PBox.SizeMode = PictureBoxSizeMode.StretchImage
            End If
        End If

        ' With the proportion box checked, the height follows from the width and the stored ratio,
        ' so width 40 and ratio 2 give height 20. Otherwise the ratio is taken from the current
        ' inputs. A height of 0 makes this decimal division throw.
        If FrmDeck.ChkProp.Checked = True Then
            FrmDeck.NuUpdHöhe.Value = FrmDeck.NuUpdBreite.Value / CDec(Verhältnis)
        Else
            Verhältnis = FrmDeck.NuUpdBreite.Value / FrmDeck.NuUpdHöhe.Value
        End If
        FrmDeck.GbWerkzeug.BringToFront()
        ' The tool box goes 5 px to the right of the item if it still fits inside the form's
        ' width. Otherwise it goes 5 px to the left of the item's left edge.
        If FrmDeck.PanelEtikett.Left + FrmDeck.pbBack.Left + AktControl.Left + AktControl.Width + FrmDeck.GbWerkzeug.Width < FrmDeck.Width Then
            FrmDeck.GbWerkzeug.Left = FrmDeck.PanelEtikett.Left + FrmDeck.pbBack.Left + AktControl.Left + AktControl.Width + 5
        Else
            FrmDeck.GbWerkzeug.Left = FrmDeck.PanelEtikett.Left + FrmDeck.pbBack.Left + AktControl.Left - 5 - FrmDeck.GbWerkzeug.Width
        End If

    End Sub
    Public Sub HöheÄndern()
        Stärke = FrmDeck.NuUpdHöhe.Value / 0.264583333333334 * Zoom
        Länge = FrmDeck.NuUpdBreite.Value / 0.264583333333334 * Zoom

        EHöheMM = FrmDeck.NuUpdHöhe.Value
        EBreiteMM = FrmDeck.NuUpdBreite.Value
        ' This mirrors BreiteÄndern but neither moves the tool box nor sets picture stretching.
        If TypeOf (AktControl) Is Label Then
            If AktContrName.IndexOf("|") > 0 Then
                AktControl.Width = Stärke
                AktControl.Height = Länge
            Else
                AktControl.Width = Länge
                AktControl.Height = Stärke
            End If
        Else
            AktControl.Width = Länge
            AktControl.Height = Stärke
        End If

        If FrmDeck.ChkProp.Checked = True Then
            ' Here the width follows from the height, so height 20 and ratio 2 give width 40.
            FrmDeck.NuUpdBreite.Value = FrmDeck.NuUpdHöhe.Value * CDec(Verhältnis)
        Else
            Verhältnis = FrmDeck.NuUpdBreite.Value / FrmDeck.NuUpdHöhe.Value
        End If
        FrmDeck.GbWerkzeug.BringToFront()
    End Sub
    Public Sub LinksBündig()
        ' The button for the chosen alignment is disabled and the other two are enabled, so the
        ' buttons show the current state.
        TBox = AktControl
        TBox.TextAlign = HorizontalAlignment.Left
        FrmDeck.Cmdlinks.Enabled = False : FrmDeck.Cmdzentr.Enabled = True : FrmDeck.Cmdrechts.Enabled = True
    End Sub
    Public Sub Rechtsbündig()
        TBox = AktControl
        TBox.TextAlign = HorizontalAlignment.Right
        FrmDeck.Cmdlinks.Enabled = True : FrmDeck.Cmdzentr.Enabled = True : FrmDeck.Cmdrechts.Enabled = False
    End Sub
    Public Sub Zentriert()
        TBox = AktControl
        TBox.TextAlign = HorizontalAlignment.Center
        FrmDeck.Cmdlinks.Enabled = True : FrmDeck.Cmdzentr.Enabled = False : FrmDeck.Cmdrechts.Enabled = True
    End Sub
    Public Sub WaagrZentrieren()
        ' This centres the item in millimetres using the last stored EBreiteMM. For example,
        ' aktBreite 100 and width 40 give left 30.
        FrmDeck.NuUpDLinks.Value = aktBreite / 2 - EBreiteMM / 2
        FrmDeck.GbWerkzeug.BringToFront()
    End Sub
    Public Sub SenkrZentrieren()
        ' CInt rounds to a whole number, half to even, so (100 − 45) / 2 = 27.5 becomes 28.
        FrmDeck.NuUpDOben.Value = CInt((aktHöhe - EHöheMM) / 2)
        FrmDeck.GbWerkzeug.BringToFront()
    End Sub
    Public Sub WaagrAngleichen()
        ' The item is placed at the left edge and stretched to the full width.
        FrmDeck.NuUpDLinks.Value = 0
        FrmDeck.NuUpdBreite.Value = aktBreite
        FrmDeck.GbWerkzeug.BringToFront()
    End Sub
    Public Sub SenkrAngleichen()
        FrmDeck.NuUpDOben.Value = 0
        FrmDeck.NuUpdHöhe.Value = aktHöhe
        FrmDeck.GbWerkzeug.BringToFront()
    End Sub
    Public Sub Fontwählen()
        ' This cast sits outside the Try, so an item that is not a TextBox throws here.
        Dim aktTxtBox As TextBox = CType(AktControl, TextBox)

        ' The dialog shows the size at zoom 1, as the table holds it.
        Dim schriftgr As Single = AktControl.Font.Size / Zoom
        ' A height of 0 is set to 5 before the dialog opens.
        If FrmDeck.NuUpdHöhe.Value = 0 Then FrmDeck.NuUpdHöhe.Value = 5

        Try
            With FrmDeck.FontDialog1
                .Font = New Font(aktTxtBox.Font.FontFamily, schriftgr, aktTxtBox.Font.Style)
            End With
            If FrmDeck.FontDialog1.ShowDialog = DialogResult.OK Then
                'zeigt FontDialog
                aktTxtBox.Font = New Font(FrmDeck.FontDialog1.Font.FontFamily, CSng(FrmDeck.FontDialog1.Font.Size * Zoom), FrmDeck.FontDialog1.Font.Style)
                Fon = FrmDeck.FontDialog1.Font.Name
                Siz = FrmDeck.FontDialog1.Font.Size
                Forma = CType(FrmDeck.FontDialog1.Font.Style, Integer)
                'Textboxhöhe berechnen
                If aktTxtBox.Lines.Length > 0 Then
                    ' The height is estimated as size × lines × 0.55, rounded to one decimal. For
                    ' example, size 10 with 3 lines gives 16.5.
                    FrmDeck.NuUpdHöhe.Value = Math.Round(CSng(Siz) * aktTxtBox.Lines.Length * 0.55, 1)
                Else
                    FrmDeck.NuUpdHöhe.Value = Math.Round(CSng(Siz) * 0.55, 1)
                End If

            End If
        Catch ex As Exception
            ' Any failure inside the Try only shows its message, and the item is left as it was.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Sub Forecolor()
        FrmDeck.ColorDialog1.Color = FrmDeck.CmdForecolor.ForeColor
        If FrmDeck.ColorDialog1.ShowDialog = DialogResult.OK Then
            FrmDeck.CmdForecolor.ForeColor = FrmDeck.ColorDialog1.Color
            ' A "linie" item takes the colour as its background, so ForColor is then read from its
            ' unchanged ForeColor.
            If AktArt = "linie" Then AktControl.BackColor = FrmDeck.ColorDialog1.Color Else AktControl.ForeColor = FrmDeck.ColorDialog1.Color
            ForColor = ColorTranslator.ToHtml(AktControl.ForeColor)
        End If
    End Sub

    Public Sub Backcolor()
        FrmDeck.ColorDialog1.Color = FrmDeck.CMDBackcolor.BackColor
        If FrmDeck.ColorDialog1.ShowDialog = DialogResult.OK Then
            FrmDeck.CMDBackcolor.BackColor = FrmDeck.ColorDialog1.Color
            AktControl.BackColor = FrmDeck.ColorDialog1.Color
        End If
        ' BacColor is refreshed even when the dialog is cancelled. ToHtml gives a colour name or a
        ' #RRGGBB string.
        BacColor = ColorTranslator.ToHtml(AktControl.BackColor)
    End Sub
End Module
