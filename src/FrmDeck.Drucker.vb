' Handles the printer and layout controls of the form. Clicking a printer in the grid loads its
' stored print info from an Access database through OleDb. It then fills the paper size and print
' quality lists from that printer and tries to preselect the values stored for the current form
' entry in DgvFormulare. Form-level fields such as aktAufkl, con, cmd and reader are reused on
' every call. Several handlers turn the save button orange-red once Formular_geladen is set,
' marking unsaved changes.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class FrmDeck
    Inherits System.Windows.Forms.Form

#Region "Initialisierung"
#End Region

#Region "Definitionen"
    ''' <summary>
    ''' Groups a column and row count with a starting column and row.
    ''' </summary>
    Private Structure PageDetails
        Dim columns As Integer
        Dim rows As Integer
        Dim startCol As Integer
        Dim startRow As Integer
    End Structure


#End Region


#Region "Hintergrund"
    ''' <summary>
    ''' Checking the background option enables the colour button, forces the image list to "ohne
    ''' Bild" and locks it, so a colour and an image cannot both be chosen; unchecking unlocks the
    ''' list but keeps "ohne Bild" selected.
    ''' </summary>
    Private Sub CHKHintergrund_CheckedChanged(sender As Object, e As EventArgs) Handles CHKHintergrund.CheckedChanged
        If CHKHintergrund.Checked = True Then
            CMDBackFarbe.Enabled = True
            lstBilder.SelectedItem = "ohne Bild"
            lstBilder.Enabled = False
        Else
            CMDBackFarbe.Enabled = False
            lstBilder.Enabled = True
        End If
    End Sub
#End Region

#Region "Drucker auswählen"
    Private Sub DGVDrucker_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVDrucker.CellClick
        Dim gefunden As Boolean
        Cursor = Cursors.WaitCursor
        ' Column 0 of the current row holds the printer name; rowmerker keeps the row index for
        ' the margin cells read below.
        aktDrucker = DGVDrucker.Item(0, DGVDrucker.CurrentRow.Index).Value.ToString()
        rowmerker = DGVDrucker.CurrentRow.Index
        PrintDocument1.PrinterSettings.PrinterName = aktDrucker
        zähler = 0
        ' Druckereinstellungen laden und Papierformate abgleichen
        CBPapierformat.Items.Clear()
        CBDruckqualität.Items.Clear()
        RTBDruInf.Clear()

        ' The connection string is rebuilt from aktDB on every click, so a changed database path
        ' takes effect on the next selection.
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB

        cmd.Connection = con
        con.Open()
        cmd.CommandText = "select * from sysdruinf where drucker = ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@drucker", aktDrucker)

        ' Only the first matching row is used, and the column read is named by aktAufkl, so the
        ' printer info shown belongs to the current form entry.
        Try
            reader = cmd.ExecuteReader
            Do While reader.Read
                RTBDruInf.Text = reader(aktAufkl).ToString
                Exit Do
            Loop
            reader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message & System.Environment.NewLine & "Druckinfos einlesen fehlgeschlagen!")
        End Try
        con.Close()
        cmd.Parameters.Clear()

        ' Columns 1 and 2 hold the horizontal and vertical margins; an empty cell gives 0,
        ' otherwise CInt converts it, e.g. "5" becomes 5, and non-numeric text throws.
        If DGVDrucker.Item(1, rowmerker).Value.ToString <> "" Then
            LBLDRandH.Text = DGVDrucker.Item(1, rowmerker).Value.ToString
            aktDruckRandH = CInt(DGVDrucker.Item(1, rowmerker).Value.ToString)
        Else
            LBLDRandH.Text = "0"
            aktDruckRandH = 0
        End If
        If DGVDrucker.Item(2, rowmerker).Value.ToString <> "" Then
            LBLDRandV.Text = DGVDrucker.Item(2, rowmerker).Value.ToString
            aktDruckRandV = CInt(DGVDrucker.Item(2, rowmerker).Value.ToString)
        Else
            LBLDRandV.Text = "0"
            aktDruckRandV = 0
        End If
        For Each SinglePaperSize As PaperSize In PrintDocument1.PrinterSettings.PaperSizes
            CBPapierformat.Items.Add(SinglePaperSize.PaperName)
        Next
        ' Qualities are listed by their resolution kind name, such as "High" or "Draft", which
        ' must match the stored text for preselection.
        For Each SinglePrintResolution As PrinterResolution In Printer.PrinterResolutions
            CBDruckqualität.Items.Add(SinglePrintResolution.Kind.ToString)
        Next

        ' Takes the paper name from column 13 and the quality from column 16 of the first row
        ' whose column 1 equals aktAufkl; with no such row the earlier values remain.
        For r As Integer = 0 To DgvFormulare.Rows.Count - 1
            If DgvFormulare.Item(1, r).Value.ToString = aktAufkl Then
                aktPapiergröße = DgvFormulare.Item(13, r).Value.ToString
                aktDruckqualität = DgvFormulare.Item(16, r).Value.ToString
                Exit For
            End If
        Next

        ' Eingelesene Format in CBPapierformat auswählen
        CBPapierformat.Text = ""
        ' Matching needs the exact paper name; with no match nothing is selected and a warning is
        ' shown.
        CBPapierformat.BackColor = Color.Red
        For p As Integer = 0 To CBPapierformat.Items.Count - 1
            If CBPapierformat.Items(p).ToString = aktPapiergröße Then
                CBPapierformat.SelectedIndex = p
                gefunden = True
                Exit For
            End If
        Next
        If gefunden = False Then
            MessageBox.Show("Keine Papiergröße ausgewählt!", "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Reset so the quality search reports its own result, not the paper result.
        gefunden = False
        ' Druckqualität aus DB auswählen
        CBDruckqualität.Text = ""
        CBDruckqualität.BackColor = Color.Red
        For d As Integer = 0 To CBDruckqualität.Items.Count - 1
            If CBDruckqualität.Items(d).ToString = aktDruckqualität Then
                CBDruckqualität.SelectedIndex = d
                gefunden = True
                Exit For
            End If
        Next
        If gefunden = False Then
            MessageBox.Show("Keine Druckqualität ausgewählt!", "Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' A printer change after a form is loaded counts as an unsaved change.
        If Formular_geladen = True Then
            CMDFormularspeichern.BackColor = Color.OrangeRed
        End If
        Cursor = Cursors.Default
    End Sub
#End Region

#Region "Absenderlogo"
    Private Sub CHKLogo_CheckedChanged(sender As Object, e As EventArgs) Handles CHKLogo.CheckedChanged
        If CHKLogo.Checked = True Then
            GBAbslogo.Enabled = True
        Else
            GBAbslogo.Enabled = False
        End If
    End Sub

#End Region

#Region "Ausrichten"
    Private Sub RBRechtsbündig_CheckedChanged(sender As Object, e As EventArgs) Handles RBRechtsbündig.CheckedChanged
        If (Formular_geladen = True) Then
            If RBRechtsbündig.Checked = True Then
                ' The left offset is sheet width minus the label width in its spinner, e.g.
                ' 210 - 100 = 110. A value outside the control's range throws.
                updrdLinks.Value = CDec(aktBlattH) - UPDBreite.Value
                CMDFormularspeichern.BackColor = Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left alignment puts the left offset at 0; both alignment handlers ignore changes until
    ''' Formular_geladen is true, so setting the radio buttons during loading neither moves the
    ''' offset nor flags a change.
    ''' </summary>
    Private Sub RBlinksbündig_CheckedChanged(sender As Object, e As EventArgs) Handles RBlinksbündig.CheckedChanged
        If (Formular_geladen = True) Then
            If RBlinksbündig.Checked = True Then
                updrdLinks.Value = 0
                CMDFormularspeichern.BackColor = Color.OrangeRed
            End If
        End If
    End Sub
#End Region

End Class
