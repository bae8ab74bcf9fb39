Namespace My
    ''' <summary>Start: das Hauptfenster ist FrmDeck.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Etiketten.FrmDeck
        End Sub
    End Class
End Namespace
