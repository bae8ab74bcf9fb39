Imports System.Diagnostics
Imports System.IO

''' <summary>Each job runs in a program process of its own, on fresh sample data.</summary>
Public Class Jobs
    <Theory>
    <InlineData("J01_Start")>
    Public Sub Job(ByVal Szenario As String)
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(Treiber.Ordner, "Etiketten.Tests.exe") & """ " & Szenario) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using Lauf As Process = Process.Start(Start)
            Dim Ausgabe As String = Lauf.StandardOutput.ReadToEndAsync().Result
            If Not Lauf.WaitForExit(120000) Then
                Lauf.Kill()
                Assert.True(False, Szenario & ": nach 120 s abgebrochen" & Environment.NewLine & Ausgabe)
            End If
            Assert.True(Lauf.ExitCode = 0, Ausgabe & Lauf.StandardError.ReadToEnd())
        End Using
    End Sub
End Class
