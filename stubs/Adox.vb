' Stand-in for the COM libraries ADODB (connection), ADOX (catalog: create a table, add and drop a
' column) and JRO (compact the database), which this machine does not have. They work on the
' same SQLite file as the OleDb stand-in. Text columns compare without regard to case, as Jet's do.
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Class Connection
        Friend Sqlite As SqliteConnection

        Public Sub Open(ByVal Verbindung As String)
            Sqlite = JetPfad.Öffnen(Verbindung)
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Return
            Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Friend Sub Ausführen(ByVal Sql As String)
            Using Befehl As New SqliteCommand(Sql, Sqlite)
                Befehl.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace

Namespace ADOX
    Public Enum DataTypeEnum
        adInteger = 3
        adSingle = 4
        adVarWChar = 202
    End Enum

    Public Enum AllowNullsEnum
        adIndexNullsAllow = 0
        adIndexNullsDisallow = 1
    End Enum

    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection
        Public ReadOnly Property Tables As Tables

        Public Sub New()
            Tables = New Tables(Me)
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly Katalog As Catalog

        Friend Sub New(ByVal Besitzer As Catalog)
            Katalog = Besitzer
        End Sub

        ''' <summary>An existing table: columns appended or deleted change it at once.</summary>
        Public ReadOnly Property Item(ByVal Name As String) As Table
            Get
                ' This stub returns a table for any name without checking that it exists, unlike
                ' ADOX, which raises an error for an unknown name.
                Return New Table With {.Name = Name, .ParentCatalog = Katalog, .Vorhanden = True}
            End Get
        End Property

        ''' <summary>Writes a new table with all the columns and the primary key it was given.</summary>
        Public Sub Append(ByVal Tabelle As Table)
            Dim Schlüssel As New List(Of String)
            For Each Index As Index In Tabelle.Indexes.Liste
                ' Only primary-key indexes end up in the created table. Unique and other indexes
                ' are dropped here, whereas ADOX creates them.
                If Index.PrimaryKey Then Schlüssel.AddRange(Index.Columns.Namen)
            Next
            Dim Teile As New List(Of String)
            For Each Spalte As Column In Tabelle.Columns.Liste
                If Spalte.AutoIncrement Then
                    Teile.Add("[" & Spalte.Name & "] INTEGER PRIMARY KEY AUTOINCREMENT")
                    Schlüssel.Remove(Spalte.Name)
                Else
                    Teile.Add(Spalte.Definition)
                End If
            Next
            If Schlüssel.Count > 0 Then Teile.Add("PRIMARY KEY ([" & String.Join("], [", Schlüssel) & "])")
            Katalog.ActiveConnection.Ausführen("CREATE TABLE [" & Tabelle.Name & "] (" & String.Join(", ", Teile) & ")")
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property Indexes As New Indexes
        Friend Vorhanden As Boolean

        Public Sub New()
            Columns = New Columns(Me)
        End Sub
    End Class

    Public Class Columns
        Private ReadOnly Tabelle As Table
        Friend ReadOnly Liste As New List(Of Column)
        Friend ReadOnly Namen As New List(Of String)

        Friend Sub New(ByVal Besitzer As Table)
            Tabelle = Besitzer
        End Sub

        ''' <summary>Appends a column (an existing table gets it at once), or, for an index, the name of one.</summary>
        Public Sub Append(ByVal Spalte As Object, ByVal Typ As DataTypeEnum, ByVal Größe As Integer)
            If TypeOf Spalte Is String Then
                Namen.Add(CStr(Spalte))
            ElseIf Tabelle IsNot Nothing AndAlso Tabelle.Vorhanden Then
                Tabelle.ParentCatalog.ActiveConnection.Ausführen("ALTER TABLE [" & Tabelle.Name & "] ADD COLUMN " & CType(Spalte, Column).Definition)
            Else
                Liste.Add(CType(Spalte, Column))
            End If
        End Sub

        Public Sub Delete(ByVal Name As String)
            Tabelle.ParentCatalog.ActiveConnection.Ausführen("ALTER TABLE [" & Tabelle.Name & "] DROP COLUMN [" & Name & "]")
        End Sub
    End Class

    Public Class Column
        Public Property Name As String
        Public Property Type As DataTypeEnum = DataTypeEnum.adVarWChar
        Public Property DefinedSize As Integer
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Properties As New Properties

        Friend ReadOnly Property AutoIncrement As Boolean
            Get
                Return Properties.Gesetzt("AutoIncrement")
            End Get
        End Property

        Friend ReadOnly Property Definition As String
            Get
                Select Case Type
                    Case DataTypeEnum.adInteger : Return "[" & Name & "] INTEGER"
                    Case DataTypeEnum.adSingle : Return "[" & Name & "] REAL"
                    Case Else : Return "[" & Name & "] VARCHAR(" & If(DefinedSize > 0, DefinedSize, 255) & ") COLLATE NOCASE"
                End Select
            End Get
        End Property
    End Class

    Public Class Properties
        Private ReadOnly Werte As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Item(ByVal Name As String) As [Property]
            Get
                If Not Werte.ContainsKey(Name) Then Werte(Name) = New [Property]
                Return Werte(Name)
            End Get
        End Property

        Friend Function Gesetzt(ByVal Name As String) As Boolean
            Return Werte.ContainsKey(Name) AndAlso Werte(Name).Value IsNot Nothing AndAlso CBool(Werte(Name).Value)
        End Function
    End Class

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Index
        Public Property Name As String
        Public Property IndexNulls As AllowNullsEnum
        Public Property PrimaryKey As Boolean
        Public Property Unique As Boolean
        Public ReadOnly Property Columns As New Columns(Nothing)
    End Class

    Public Class Indexes
        Friend ReadOnly Liste As New List(Of Index)

        Public Sub Append(ByVal Index As Index, ByVal Spalten As Object)
            ' The Spalten argument is ignored in this stub, while ADOX uses it for the index
            ' columns when an index is appended.
            Liste.Add(Index)
        End Sub
    End Class
End Namespace

Namespace JRO
    Public Class JetEngine
        ''' <summary>Writes the compacted copy of the old database to the new file.</summary>
        Public Sub CompactDatabase(ByVal Alt As String, ByVal Neu As String)
            Dim Ziel As String = JetPfad.Datei(Neu)
            If IO.File.Exists(Ziel) Then Throw New IO.IOException("Die Datei '" & Ziel & "' gibt es schon.")
            Using Sqlite As SqliteConnection = JetPfad.Öffnen(Alt), Befehl As New SqliteCommand("VACUUM INTO ?", Sqlite)
                Befehl.Parameters.Add(New SqliteParameter With {.Value = Ziel})
                Befehl.ExecuteNonQuery()
            End Using
        End Sub
    End Class
End Namespace
