Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Runs one scenario inside the program as its user runs it: this exe lies in a \Debug\ folder,
''' so FrmDeck_Load takes that folder as the program folder, which gets fresh sample data first
''' (not with a second argument: then the program restarts on the data the first run left).
''' The scenario runs once the main window is shown; Nachher_&lt;scenario&gt;, if there is one,
''' runs after the window has closed. Prints BESTANDEN or the failure. Mono's finalizers may still
''' crash after that, so the printed line is the result, not the exit code.
''' </summary>
Public Module Treiber
    Public ReadOnly Ordner As String = AppDomain.CurrentDomain.BaseDirectory
    Private Fehlschlag As Exception

    Public Function Main(ByVal Argumente() As String) As Integer
        If Argumente.Length = 1 Then Beispieldaten()
        Dim Szenario As MethodInfo = GetType(Szenarien).GetMethod(Argumente(0))
        Dim Hauptfenster As Form = Global.Etiketten.My.MyProject.Forms.FrmDeck
        ' Ends the program itself during the scenario (Datei > beenden): that is its result.
        Dim Läuft As Boolean
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() If Läuft Then Console.WriteLine("BEENDET")
        AddHandler Hauptfenster.Shown, Sub()
                                           Läuft = True
                                           Try
                                               Szenario.Invoke(Nothing, Nothing)
                                           Catch ex As TargetInvocationException
                                               Fehlschlag = ex.InnerException
                                           End Try
                                           Läuft = False
                                           If Dialoge.Unerwartet IsNot Nothing And Fehlschlag Is Nothing Then Fehlschlag = New Exception("unerwarteter Dialog: " & Dialoge.Unerwartet)
                                           Application.Exit()
                                       End Sub
        Dialoge.Starten()
        Application.Run(Hauptfenster)
        Dim Danach As MethodInfo = GetType(Szenarien).GetMethod("Nachher_" & Argumente(0))
        If Fehlschlag Is Nothing And Danach IsNot Nothing Then
            Try
                Danach.Invoke(Nothing, Nothing)
            Catch ex As TargetInvocationException
                Fehlschlag = ex.InnerException
            End Try
        End If
        Console.WriteLine(If(Fehlschlag Is Nothing, "BESTANDEN", Fehlschlag.ToString & Environment.NewLine & "Dialoge: " & String.Join(" | ", Dialoge.Meldungen)))
        ' Exit also ends the threads that a file dialog leaves running.
        Environment.Exit(If(Fehlschlag Is Nothing, 0, 1))
        Return 0
    End Function

    ''' <summary>Daten\etik.accdb neu aus etik.sql, dazu die Beispielbilder, Logos und Hintergründe.</summary>
    Private Sub Beispieldaten()
        For Each Teil As String In {"Daten", "Logos", "pics"}
            If Directory.Exists(Path.Combine(Ordner, Teil)) Then Directory.Delete(Path.Combine(Ordner, Teil), True)
        Next
        Dim Beispiel As String = Path.Combine(Ordner, "Beispiel")
        For Each Datei As String In Directory.GetFiles(Beispiel, "*", SearchOption.AllDirectories)
            Dim Ziel As String = Path.Combine(Ordner, Datei.Substring(Beispiel.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(Ziel))
            File.Copy(Datei, Ziel)
        Next
        Ausführen(File.ReadAllText(Path.Combine(Ordner, "Daten", "etik.sql")))
    End Sub

    ''' <summary>SQL direkt auf der Datenbank des Programms, für Vorbereitung und Prüfung.</summary>
    Public Function Ausführen(ByVal Sql As String) As Integer
        Using Verbindung As New SqliteConnection("Data Source=" & Path.Combine(Ordner, "Daten", "etik.accdb") & ";Version=3")
            Verbindung.Open()
            Using Befehl As New SqliteCommand(Sql, Verbindung)
                Return Befehl.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Public Function Wert(ByVal Sql As String) As String
        Using Verbindung As New SqliteConnection("Data Source=" & Path.Combine(Ordner, "Daten", "etik.accdb") & ";Version=3")
            Verbindung.Open()
            Using Befehl As New SqliteCommand(Sql, Verbindung)
                Return Convert.ToString(Befehl.ExecuteScalar())
            End Using
        End Using
    End Function
End Module
