Imports System.Reflection

''' <summary>
''' Answers the program's modal dialogs from a queue, so that no test waits on one: "Ja", "Nein",
''' "OK", "Abbrechen", "Text:..." for an InputBox, "Datei:..." for the file dialog, "Farbe:..." for
''' the colour dialog and "Schrift:size" for the font dialog in Dialog.
''' Each dialog's message is kept in Meldungen. A dialog with no answer queued is cancelled and
''' noted in Unerwartet.
''' </summary>
Public Module Dialoge
    Public ReadOnly Antworten As New Queue(Of String)
    Public ReadOnly Meldungen As New List(Of String)
    Public Unerwartet As String
    Public Dialog As CommonDialog
    Private WithEvents Uhr As New Timer With {.Interval = 150}
    Private Gesehen As Form
    Private Seit As Date

    Public Sub Starten()
        Uhr.Start()
    End Sub

    Public Sub Antwort(ParamArray Werte() As String)
        For Each Wert As String In Werte
            Antworten.Enqueue(Wert)
        Next
    End Sub

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        For Each Fenster As Form In Application.OpenForms
            If Not Fenster.Modal Or Not Fenster.Visible Then Continue For
            Dim Text As String = Fenster.Text
            Dim Feld As FieldInfo = Fenster.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If Feld IsNot Nothing Then Text = CStr(Feld.GetValue(Fenster))
            ' A file dialog makes thumbnails in a thread of its own; closing it meanwhile can hang.
            If Not Fenster Is Gesehen Then Gesehen = Fenster : Seit = Date.Now
            ' A print preview shows its pages only after a moment.
            If Antworten.Count > 0 AndAlso (Antworten.Peek.StartsWith("Datei:") Or TypeOf Fenster Is PrintPreviewDialog) And Date.Now < Seit.AddSeconds(1.5) Then Exit For
            Meldungen.Add(Text)
            If Antworten.Count = 0 Then
                If Unerwartet Is Nothing Then Unerwartet = Text
                Fenster.DialogResult = DialogResult.Cancel
                Exit For
            End If
            Dim Nächste As String = Antworten.Dequeue()
            If Nächste.StartsWith("Text:") Then
                For Each c As Control In Fenster.Controls
                    If TypeOf c Is TextBox Then c.Text = Nächste.Substring(5)
                Next
                Fenster.DialogResult = DialogResult.OK
            ElseIf Nächste.StartsWith("Datei:") Then
                Privat(Dialog, "fileNameComboBox").Text = Nächste.Substring(6)
                CType(Privat(Dialog, "openSaveButton"), Button).PerformClick()
            ElseIf Nächste.StartsWith("Schrift:") Then
                ' notes the size that the font dialog shows, then answers with the size asked for
                Meldungen.Add("Schriftgröße " & CType(Dialog, FontDialog).Font.Size)
                CType(Dialog, FontDialog).Font = New Font(CType(Dialog, FontDialog).Font.FontFamily, CSng(Nächste.Substring(8)))
                Fenster.DialogResult = DialogResult.OK
            ElseIf Nächste.StartsWith("Farbe:") Then
                CType(Dialog, ColorDialog).Color = Color.FromName(Nächste.Substring(6))
                Fenster.DialogResult = DialogResult.OK
            Else
                Fenster.DialogResult = CType([Enum].Parse(GetType(DialogResult), If(Nächste = "Ja", "Yes", If(Nächste = "Nein", "No", If(Nächste = "Abbrechen", "Cancel", Nächste)))), DialogResult)
            End If
            Exit For
        Next
    End Sub

    Private Function Privat(ByVal Objekt As Object, ByVal Name As String) As Control
        Return CType(GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Objekt), Control)
    End Function
End Module
