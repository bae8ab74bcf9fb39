' Loads the layout whose name is in aktAufkl into the editor. It finds that name in DgvFormulare
' and copies the row's cells into the akt* fields as strings. Those values then fill the numeric
' controls, the label preview in PanelEtikett, the background image or colour, the printer, paper
' and quality choices, and the orientation options. Formular_geladen stays False while the
' controls change and becomes True only after they are filled. ZoomGeändert keeps a zoom already
' chosen through one reload and is then cleared.
Option Strict Off
Imports System.Drawing.Printing
Imports System.IO
Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works entirely on form fields and controls: aktAufkl must already hold the layout name, and
    ''' the list boxes, grids and numeric controls must exist.
    ''' </summary>
    Sub Formularauswählen()
        Cursor = Cursors.WaitCursor
        Formular_geladen = False
        ' Both combo boxes are emptied here, so the selections made further down can only match
        ' entries added back by calls made later in this method.
        CBPapierformat.Items.Clear()
        CBDruckqualität.Items.Clear()
        Nutzerspeichern()

        ' Every top-level control and every top-level menu item is enabled again before the layout
        ' is applied; later steps disable only the few controls that this layout does not use.
        For Each k As Control In Controls
            k.Enabled = True
        Next
        For Each ms As ToolStripItem In MenuStrip1.Items
            ms.Enabled = True
        Next
        ' ReDim without Preserve creates a new 301-element array (indices 0 to 300), so all
        ' earlier entries are lost.
        ReDim BtnChecked(300)
        ExcSerie = False
        AccSerie = False
        Treffer = False
        ' Only the first row whose column 1 equals aktAufkl is used. If no row matches, every akt*
        ' field keeps its value from the previous call.
        For z As Integer = 0 To DgvFormulare.Rows.Count - 1
            If DgvFormulare.Item(1, z).Value.ToString = aktAufkl Then
                aktHöhe = DgvFormulare.Item(2, z).Value.ToString()
                aktBreite = DgvFormulare.Item(3, z).Value.ToString()
                aktAufklanz = DgvFormulare.Item(4, z).Value.ToString()
                aktinZei = DgvFormulare.Item(5, z).Value.ToString()
                aktinSpa = DgvFormulare.Item(6, z).Value.ToString()
                aktbackbild = DgvFormulare.Item(7, z).Value.ToString()
                aktHochkant = DgvFormulare.Item(8, z).Value.ToString()
                aktRdoben = DgvFormulare.Item(9, z).Value.ToString()
                aktRdlinks = DgvFormulare.Item(10, z).Value.ToString()
                aktzwZeil = DgvFormulare.Item(11, z).Value.ToString()
                aktzwSpalt = DgvFormulare.Item(12, z).Value.ToString()
                aktPapiergröße = DgvFormulare.Item(13, z).Value.ToString()
                ' A printer cell that is "0" or empty becomes an empty aktDrucker.
                If DgvFormulare.Item(14, z).Value.ToString() <> "0" And DgvFormulare.Item(14, z).Value.ToString().Length > 0 Then
                    aktDrucker = DgvFormulare.Item(14, z).Value.ToString()
                Else aktDrucker = ""
                End If
                aktbackColor = DgvFormulare.Item(15, z).Value.ToString()
                aktDruckqualität = DgvFormulare.Item(16, z).Value.ToString()
                aktZoom = DgvFormulare.Item(17, z).Value.ToString()
                aktLiReBü = DgvFormulare.Item(18, z).Value.ToString()
                DgvFormulare.CurrentCell = DgvFormulare.Rows(z).Cells(1)
                Exit For
            End If
        Next

        LBLDrucker.Text = "Drucker: " & aktDrucker

        ' The strings are converted with the current culture. A NumericUpDown throws if a value
        ' falls outside its Minimum and Maximum.
        updHöhe.Value = CSng(aktHöhe)
        UPDBreite.Value = CSng(aktBreite)

        lblanzBlatt.Text = CInt(aktAufklanz)
        UPDAnzZeile.Value = CInt(aktinZei)
        UPDAnzSpalte.Value = CInt(aktinSpa)

        updrdOben.Value = CSng(aktRdoben)
        updrdLinks.Value = CSng(aktRdlinks)

        updzwZeil.Value = CSng(aktzwZeil)
        updzwSpalt.Value = CSng(aktzwSpalt)


        ' When ZoomGeändert is True, the stored zoom is ignored and the current Zoom stays. With a
        ' stored zoom of 2, the text reads 200 %, the track bar gets 10 and updZoom gets 200.
        If ZoomGeändert = False Then
            If aktZoom.Length > 0 Then
                Zoom = CDbl(aktZoom)
                tbZoom.Text = "Zoom" & Environment.NewLine & CStr(Zoom * 100) & " %"
                TBarZoom.Value = CInt(Zoom * 5)
            Else
                Zoom = 1
                tbZoom.Text = "Zoom" & Environment.NewLine & CStr(Zoom * 100) & " %"
            End If
        End If
        updZoom.Value = CDec(Zoom * 100)


        ' The flag is cleared so that the next reload uses the stored zoom again.
        ZoomGeändert = False

        pbBack.Controls.Clear()
        pbBack.Height = 20
        pbBack.Width = 20
        pbBack.Top = 10
        pbBack.Left = 10
        pbBack.Dock = DockStyle.Top

        PanelEtikett.AutoScroll = True
        ' The stored size is divided by 0.264583333333334 and scaled by Zoom to get pixels, plus a
        ' 20-pixel margin. A width of 100 at zoom 1 gives CInt(377.95) = 378, so the panel becomes
        ' 398 wide. If the result would be 980 or more, the width is fixed at 1000 and the panel
        ' scrolls.
        If CInt(aktBreite / 0.264583333333334 * Zoom) + 20 < 980 Then
            PanelEtikett.Width = CInt(aktBreite / 0.264583333333334 * Zoom) + 20
        Else : PanelEtikett.Width = 1000
        End If

        ' Height follows the same rule, switching to a fixed 770 once the computed value reaches
        ' 750.
        If CInt(aktHöhe / 0.264583333333334 * Zoom) + 20 < 750 Then
            PanelEtikett.Height = CInt(aktHöhe / 0.264583333333334 * Zoom) + 20
        Else : PanelEtikett.Height = 770
        End If
        ' The scroll position is reset before pbBack is placed at 10,10, because child positions
        ' in a scrolled AutoScroll panel are measured from the visible area.
        PanelEtikett.VerticalScroll.Value = 0
        PanelEtikett.HorizontalScroll.Value = 0
        With pbBack

            .Parent = PanelEtikett
            .Top = 10
            .Left = 10
            .BringToFront()
            .BorderStyle = BorderStyle.FixedSingle
            .AutoSize = False
            .Anchor = AnchorStyles.Left
            ' The previous background is let go with its file before it is replaced.
            If .Image IsNot Nothing Then .Image.Dispose()
            .Image = Nothing
            .Width = CInt(aktBreite / 0.264583333333334 * Zoom)
            .Height = CInt(aktHöhe / 0.264583333333334 * Zoom)
            .Enabled = True
            .Visible = True

        End With

        If aktbackbild <> "0" And aktbackbild.Length > 0 Then
            If File.Exists(Anwendungspfad & "Daten\hintergr\" & aktbackbild) Then
                ' Image.FromFile keeps the file open until the image is disposed. The image is
                ' stretched to the size computed above.
                pbBack.Image = Image.FromFile((Anwendungspfad & "Daten\hintergr\" & aktbackbild).Replace("\", "/"))
                pbBack.SizeMode = PictureBoxSizeMode.StretchImage
                ' If this block fails, a message appears and hBild is cleared, but the loaded
                ' image stays on pbBack.
                Try
                    'Setze lstbilder und hbild auf das aktbackbild
                    lstBilder.SelectedItem = aktbackbild
                    hBild = Anwendungspfad & "Daten\hintergr\" & aktbackbild
                Catch ex As Exception
                    MessageBox.Show(ex.Message & Environment.NewLine & "'" & aktbackbild & "' nicht gefunden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    hBild = ""
                End Try
            Else
                'setze lstbilder und hbild auf ohne Bild
                lstBilder.SelectedItem = "ohne Bild"
                hBild = ""
                MessageBox.Show("Hintergrundbild '" & Anwendungspfad & "Daten\hintergr\" & aktbackbild & "' nicht vorhanden!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            'setze lstbilder und hbild auf ohne Bild
            lstBilder.SelectedItem = "ohne Bild"
            hBild = ""
        End If
        ' The colour is an HTML colour string read by ColorTranslator. When a colour is set, the
        ' image list is disabled. Without a colour, the list stays usable and pbBack keeps
        ' whatever BackColor it had.
        If aktbackColor.Length > 0 And aktbackColor <> "0" Then
            CHKHintergrund.Checked = True
            CMDBackFarbe.Enabled = True
            CMDBackFarbe.BackColor = ColorTranslator.FromHtml(aktbackColor)
            pbBack.BackColor = ColorTranslator.FromHtml(aktbackColor)
            lstBilder.Enabled = False
        Else
            CHKHintergrund.Checked = False
            CMDBackFarbe.Enabled = False
            lstBilder.Enabled = True
        End If
        ' With a count of 1 in UPDAnzZeile, updzwSpalt is forced to 0 and disabled. The next block
        ' does the same for updzwZeil when UPDAnzSpalte is 1.
        If UPDAnzZeile.Value = 1 Then
            updzwSpalt.Enabled = False
            updzwSpalt.Value = 0
        Else : updzwSpalt.Enabled = True
        End If
        If UPDAnzSpalte.Value = 1 Then
            updzwZeil.Enabled = False
            updzwZeil.Value = 0
        Else : updzwZeil.Enabled = True
        End If

        Panel_einst()
        GBButtons_einst()


        ToolTip1.SetToolTip(CMDDruck, aktDrucker)
        fiXiert = True
        ABlock.Enabled = True
        Empfblock.Enabled = True
        Felder_einfügen()
        Treffer = False
        ' The printer is matched by exact text in column 0. On a match, the row becomes current
        ' and the cell-click handler runs as if the user had clicked it. With an empty aktDrucker,
        ' the warning appears unless a printer row has empty text.
        For g As Integer = 0 To DGVDrucker.Rows.Count - 1
            If DGVDrucker.Item(0, g).Value.ToString = aktDrucker Then
                DGVDrucker.CurrentCell = DGVDrucker.Rows(g).Cells(0)


                DGVDrucker_CellClick(sender, v)
                Treffer = True
                Exit For
            End If
        Next
        If Treffer = False Then MessageBox.Show("Achtung! Der Drucker '" & aktDrucker & "' ist nicht mehr vorhanden! Bitte für das Formular '" & aktAufkl & "' einen neuen Drucker wählen", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ' Treffer is cleared so no later code sees this lookup's result.
        Treffer = False
        ' A stored value of "0" means no paper size was saved. Both combo boxes are then emptied
        ' and shown in red with white text.
        If aktPapiergröße <> "0" Then
            CBPapierformat.SelectedItem = aktPapiergröße
        Else
            CBPapierformat.SelectedIndex = -1
            CBPapierformat.Text = ""
            CBPapierformat.BackColor = Color.Red
            CBPapierformat.ForeColor = Color.White
            CBDruckqualität.SelectedIndex = -1
            CBDruckqualität.Text = ""
            CBDruckqualität.BackColor = Color.Red
            CBDruckqualität.ForeColor = Color.White
        End If
        If aktDruckqualität <> "0" Then
            CBDruckqualität.SelectedItem = aktDruckqualität
        Else
            CBDruckqualität.SelectedIndex = -1
            CBDruckqualität.Text = ""
            CBDruckqualität.BackColor = Color.Red
            CBDruckqualität.ForeColor = Color.White
        End If
        Dim aushochk = ""
        ' Option Strict Off lets the string be compared with a number. For 1, PanelVerw gets
        ' aktBlattH as height and aktBlattB as width, and the alignment group is disabled. For 0,
        ' the two sizes are swapped and the alignment group is used. Any other number matches
        ' neither branch and leaves the ausrichtung text empty.
        If aktHochkant = 1 Then
            aushochk = "Hochformat"
            optHoch.Checked = True
            PanelVerw.Height = aktBlattH
            PanelVerw.Width = aktBlattB
            GBLRBündig.Enabled = False
            RBlinksbündig.Checked = False
            RBRechtsbündig.Checked = False
        End If
        If aktHochkant = 0 Then
            aushochk = "Querformat"
            optQuer.Checked = True
            PanelVerw.Height = aktBlattB
            PanelVerw.Width = aktBlattH
            GBLRBündig.Enabled = True
            ' Only "2" selects right alignment; every other value selects left.
            If aktLiReBü = "2" Then
                RBRechtsbündig.Checked = True
            Else : RBlinksbündig.Checked = True
            End If
        End If
        Text = "zendedor - Etiketten        " & aktAufkl & "                                                                    Version: " & Version
        NeuesFormularToolStripMenuItem.Enabled = True
        AlsNeuesFormularSpeichernToolStripMenuItem.Enabled = True
        EtikettenRasterToolStripMenuItem.Text = "Raster von '" & aktAufkl & "' drucken"
        AlsNeuesFormularSpeichernToolStripMenuItem.Text = "'" & aktAufkl & "' als neues Formular speichern"
        ToolTip1.SetToolTip(CMDDruck, aktDrucker)
        ToolStripButtonAlsNeuform.ToolTipText = "'" & aktAufkl & "' als neues Formular speichern"
        ToolStripButtonFormlösch.ToolTipText = "'" & aktAufkl & "' löschen"
        GBFormular.Text = "Formular   '" & aktAufkl & "'"
        ' Builds a text summary of all loaded values; it is hidden again a few lines further down.
        RTBinfo.Text = aktAufkl & Environment.NewLine & Environment.NewLine & "Drucker: " & aktDrucker & Environment.NewLine & "Papierformat: " & aktPapiergröße & Environment.NewLine & "Druckqualität: " & aktDruckqualität & Environment.NewLine & "Etikettenhöhe: " & aktHöhe & Environment.NewLine & "Etikettenbreite: " & aktBreite & Environment.NewLine & "Ausrichtung: " & aushochk & Environment.NewLine & "Anzahl Etiketten/Blatt: " & aktAufklanz & Environment.NewLine & "Etiketten/Zeile: " & aktinZei & Environment.NewLine & "Etiketten/Spalte: " & aktinSpa & Environment.NewLine & "Druckrand oben: " & aktRdoben & Environment.NewLine & "Druckrand links: " & aktRdlinks & Environment.NewLine & "zwischen Zeilen: " & aktzwZeil & Environment.NewLine & "zwischen Spalten: " & aktzwSpalt

        Formular_geladen = True
        ' The printer label is centred vertically on CMDDruck and placed 10 pixels to its left.
        ' With Top 100, Height 40 and a label height of 20, the label's Top is 100 + 20 - 10 =
        ' 110.
        LBLDrucker.Top = CMDDruck.Top + CInt(CMDDruck.Height / 2) - CInt(LBLDrucker.Height / 2)
        LBLDrucker.Left = CMDDruck.Left - LBLDrucker.Width - 10
        LBLDrucker.TextAlign = ContentAlignment.MiddleRight
        RTBinfo.Visible = False
        TBarZoom.Visible = False
        GbWerkzeug.Visible = False
        CMDDruck.Text = "drucken"
        CMDEinzDruck.Visible = False

    End Sub


End Class
