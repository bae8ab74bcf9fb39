''' <summary>
''' Closes itself on the first timer tick, while its cancel button only sets Abbruch to True.
''' </summary>
Public Class FrmProgress

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled first so the tick cannot fire again during closing.
        Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub CMDAbbruch_Click(sender As Object, e As EventArgs) Handles CMDAbbruch.Click
        Abbruch = True
    End Sub

End Class
