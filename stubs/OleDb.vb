' Stand-in for System.Data.OleDb with the Jet provider (Access .accdb/.mdb), which Mono lacks
' ("OleDb is not implemented"). The database behind "Data Source=" is a SQLite file, opened
' through Mono.Data.Sqlite. The program's Jet SQL is translated here: [name] brackets, "?"
' parameters by position, "delete * from", "SELECT * INTO new FROM old" and the bare column
' name index. Declared in the global namespace so that the program's calls bind to it before
' its "Imports System.Data.OleDb".
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Implements IDisposable

    Public Property ConnectionString As String
    Friend Sqlite As SqliteConnection

    Public Sub New()
    End Sub

    Public Sub New(ByVal Verbindung As String)
        ConnectionString = Verbindung
    End Sub

    Public Sub Open()
        ' Opening a connection that is already open returns quietly in this stub, whereas
        ' OleDbConnection.Open throws InvalidOperationException.
        If Sqlite IsNot Nothing Then Return
        Sqlite = JetPfad.Öffnen(ConnectionString)
    End Sub

    Public Sub Close()
        If Sqlite Is Nothing Then Return
        Sqlite.Close()
        Sqlite.Dispose()
        Sqlite = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

    ''' <summary>Only "Tables": TABLE_NAME and TABLE_TYPE ("TABLE" for the user's tables).</summary>
    Public Function GetSchema(ByVal Sammlung As String) As DataTable
        ' Any collection name gives this same table list in this stub. OleDbConnection.GetSchema
        ' returns a different schema for each collection and throws for a name it does not know.
        Dim Tabelle As New DataTable(Sammlung)
        Tabelle.Columns.Add("TABLE_NAME", GetType(String))
        Tabelle.Columns.Add("TABLE_TYPE", GetType(String))
        Using Befehl As New SqliteCommand("select name, type from sqlite_master where type in ('table', 'view') order by name", Sqlite),
              Leser As SqliteDataReader = Befehl.ExecuteReader()
            While Leser.Read()
                Dim Name As String = Leser.GetString(0)
                Dim Art As String = If(Name.StartsWith("sqlite_"), "SYSTEM TABLE", If(Leser.GetString(1) = "view", "VIEW", "TABLE"))
                Tabelle.Rows.Add(Name, Art)
            End While
        End Using
        Return Tabelle
    End Function
End Class

Public Class OleDbCommand
    Implements IDisposable

    Public Property Connection As OleDbConnection
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(ByVal Text As String, ByVal Verbindung As OleDbConnection)
        CommandText = Text
        Connection = Verbindung
    End Sub

    Public Function ExecuteNonQuery() As Integer
        Dim Kopie As Match = Regex.Match(CommandText.Trim(), "^select\s+\*\s+into\s+(\S+)\s+from\s+(\S+)$", RegexOptions.IgnoreCase)
        If Kopie.Success Then Return TabelleKopieren(Kopie.Groups(1).Value, Kopie.Groups(2).Value)
        Using Befehl As SqliteCommand = Vorbereiten()
            Return Befehl.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Reads all rows at once, so the connection is free for other commands meanwhile.</summary>
    Public Function ExecuteReader() As OleDbDataReader
        Dim Tabelle As New DataTable
        Using Befehl As SqliteCommand = Vorbereiten(), Leser As SqliteDataReader = Befehl.ExecuteReader()
            For Spalte As Integer = 0 To Leser.FieldCount - 1
                Tabelle.Columns.Add(New DataColumn With {.ColumnName = "c" & Spalte, .Caption = Leser.GetName(Spalte), .DataType = GetType(Object)})
            Next
            While Leser.Read()
                Dim Werte(Leser.FieldCount - 1) As Object
                Leser.GetValues(Werte)
                Tabelle.Rows.Add(Werte)
            End While
        End Using
        Return New OleDbDataReader(Tabelle)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    Private Function Vorbereiten() As SqliteCommand
        If Connection Is Nothing OrElse Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
        Dim Befehl As New SqliteCommand(JetSql.Übersetzen(CommandText), Connection.Sqlite)
        For Each Wert As Object In Parameters.Werte
            Befehl.Parameters.Add(New SqliteParameter With {.Value = If(Wert, DBNull.Value)})
        Next
        Return Befehl
    End Function

    ''' <summary>SELECT INTO: the new table gets the old one's definition, so its counter keeps counting.</summary>
    Private Function TabelleKopieren(ByVal Neu As String, ByVal Alt As String) As Integer
        Neu = Neu.Trim("["c, "]"c)
        Alt = Alt.Trim("["c, "]"c)
        Dim Definition As String
        Using Befehl As New SqliteCommand("select sql from sqlite_master where type = 'table' and name = ? collate nocase", Connection.Sqlite)
            Befehl.Parameters.Add(New SqliteParameter With {.Value = Alt})
            Definition = TryCast(Befehl.ExecuteScalar(), String)
        End Using
        If Definition Is Nothing Then Throw New InvalidOperationException("Die Tabelle '" & Alt & "' gibt es nicht.")
        Definition = Regex.Replace(Definition, "^\s*create\s+table\s+(""[^""]+""|\[[^\]]+\]|\S+)", "CREATE TABLE [" & Neu & "]", RegexOptions.IgnoreCase)
        Using Befehl As New SqliteCommand(Definition, Connection.Sqlite)
            Befehl.ExecuteNonQuery()
        End Using
        Using Befehl As New SqliteCommand("insert into [" & Neu & "] select * from [" & Alt & "]", Connection.Sqlite)
            Return Befehl.ExecuteNonQuery()
        End Using
    End Function
End Class

''' <summary>Parameters go into the statement by position, as with Jet; their names count for nothing.</summary>
Public Class OleDbParameterCollection
    Friend ReadOnly Werte As New List(Of Object)

    Public Sub AddWithValue(ByVal Name As String, ByVal Wert As Object)
        Werte.Add(Wert)
    End Sub

    Public Sub Clear()
        Werte.Clear()
    End Sub
End Class

Public Class OleDbDataReader
    Implements IDisposable

    Private ReadOnly Tabelle As DataTable
    Private Zeile As Integer = -1

    Friend Sub New(ByVal Daten As DataTable)
        Tabelle = Daten
    End Sub

    Public Function Read() As Boolean
        Zeile += 1
        Return Zeile < Tabelle.Rows.Count
    End Function

    Public ReadOnly Property HasRows As Boolean
        Get
            Return Tabelle.Rows.Count > 0
        End Get
    End Property

    Public ReadOnly Property FieldCount As Integer
        Get
            Return Tabelle.Columns.Count
        End Get
    End Property

    Public Function GetName(ByVal Spalte As Integer) As String
        Return Tabelle.Columns(Spalte).Caption
    End Function

    Default Public ReadOnly Property Item(ByVal Spalte As Integer) As Object
        Get
            Return Tabelle.Rows(Zeile)(Spalte)
        End Get
    End Property

    ''' <summary>Column names in any case, as Jet takes them (umlauts too).</summary>
    Default Public ReadOnly Property Item(ByVal Name As String) As Object
        Get
            For Spalte As Integer = 0 To Tabelle.Columns.Count - 1
                If String.Equals(Tabelle.Columns(Spalte).Caption, Name, StringComparison.OrdinalIgnoreCase) Then Return Item(Spalte)
            Next
            Throw New IndexOutOfRangeException(Name)
        End Get
    End Property

    ''' <summary>
    ''' Close does nothing here, so Read goes on working afterwards. A real OleDbDataReader throws
    ''' on Read once it is closed.
    ''' </summary>
    Public Sub Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

''' <summary>Jet's SQL into SQLite's, outside the string literals only.</summary>
Friend Module JetSql
    Public Function Übersetzen(ByVal Sql As String) As String
        Dim Teile() As String = Regex.Split(Sql, "('(?:[^']|'')*')")
        For t As Integer = 0 To Teile.Length - 1 Step 2
            Dim Teil As String = Regex.Replace(Teile(t), "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            Teile(t) = Regex.Replace(Teil, "(?<![\[\w])index(?![\]\w])", "[index]", RegexOptions.IgnoreCase)
        Next
        Return String.Concat(Teile)
    End Function
End Module

''' <summary>The file behind a Jet connection string ("Provider=...; Data Source=path").</summary>
Friend Module JetPfad
    Public Function Datei(ByVal Verbindung As String) As String
        Dim Treffer As Match = Regex.Match(Verbindung, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
        If Not Treffer.Success Then Throw New ArgumentException("Keine Data Source: " & Verbindung)
        Dim Pfad As String = Treffer.Groups(1).Value.Trim()
        If IO.Path.DirectorySeparatorChar = "/"c Then Pfad = Pfad.Replace("\"c, "/"c)
        Return Pfad
    End Function

    Public Function Öffnen(ByVal Verbindung As String) As SqliteConnection
        Dim Pfad As String = Datei(Verbindung)
        If Not IO.File.Exists(Pfad) Then Throw New IO.FileNotFoundException("Die Datenbank '" & Pfad & "' gibt es nicht.", Pfad)
        Dim Sqlite As New SqliteConnection("Data Source=" & Pfad & ";Version=3")
        Sqlite.Open()
        Return Sqlite
    End Function
End Module
