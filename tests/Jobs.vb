Imports System.Diagnostics
Imports System.IO

''' <summary>Each job runs in a program process of its own, on fresh sample data.</summary>
Public Class Jobs
    Public Shared Function Szenarienliste() As IEnumerable(Of Object())
        Return GetType(Szenarien).GetMethods().Where(Function(m) m.Name.StartsWith("J")).Select(Function(m) New Object() {m.Name})
    End Function

    ''' <summary>Neustart_&lt;scenario&gt; runs after it in a new program process, on the data it left.</summary>
    <Theory>
    <MemberData(NameOf(Szenarienliste))>
    Public Sub Job(ByVal Szenario As String)
        Lauf(Szenario)
        If GetType(Szenarien).GetMethod("Neustart_" & Szenario) IsNot Nothing Then Lauf("Neustart_" & Szenario & " weiter")
    End Sub

    Private Sub Lauf(ByVal Szenario As String)
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(Treiber.Ordner, "Etiketten.Tests.exe") & """ " & Szenario) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Now and then a new X client is refused while the last one is still being let go.
        For Versuch As Integer = 1 To 3
            Using Lauf As Process = Process.Start(Start)
                Dim Ausgabe = Lauf.StandardOutput.ReadToEndAsync()
                Dim Fehler = Lauf.StandardError.ReadToEndAsync()
                If Not Lauf.WaitForExit(120000) Then
                    Lauf.Kill()
                    Assert.True(False, Szenario & ": nach 120 s abgebrochen" & Environment.NewLine & Ausgabe.Result)
                End If
                If Fehler.Result.Contains("Could not open display") And Versuch < 3 Then Continue For
                Dim Ergebnis As String() = Ausgabe.Result.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
                Assert.True(Ergebnis.Contains("BESTANDEN") Or Ergebnis.Contains("BEENDET"), Ausgabe.Result & Fehler.Result)
                Exit For
            End Using
        Next
    End Sub
End Class
