' Works on Access databases through the Jet 4.0 OLE DB provider: it creates a fixed-layout table,
' adds and drops columns, checks whether a column exists, lists tables, copies a table and reads
' column names. Schema changes go through an ADOX catalog on an ADODB connection to aktDB, while
' reads use OleDb, the shared con/cmd/reader objects, or a local OleDbConnection. Table listing
' and column reading target prüfDB, and the other routines target aktDB, with aktTab naming the
' table in both cases. Results land in Tabs/TabAnz and SpaNam/Spaltanz, and failures are signalled
' by a Boolean return or by setting Fehler. TableExists only sees what the last Tableprüf call
' stored.
Imports System.Data.OleDb
Module modDB
    ''' <summary>
    ''' Scratch objects shared by NeueTabelle and NeueSpalte; each column is built here, appended,
    ''' and then replaced by a fresh instance before the next one.
    ''' </summary>
    Dim column As ADOX.Column
    Dim idx As ADOX.Index
    ''' <summary>
    ''' Opened by each ADOX routine and closed before it returns; Tableprüf and Tablekop declare a
    ''' local OleDbConnection of the same name that hides this one.
    ''' </summary>
    Public oConn As ADODB.Connection
    ''' <summary>
    ''' Rebuilt by every routine from aktDB or prüfDB, so it holds whichever connection string was
    ''' built most recently.
    ''' </summary>
    Public SConn As String
    Dim oTable As ADOX.Table
    Public bSkipSystemTables As Boolean
    Public oTablelist
    ''' <summary>
    ''' Indices 0 to 99 give room for at most 100 table names; Tableprüf fills it and TableExists
    ''' reads it.
    ''' </summary>
    Public Tabs(99) As String
    ''' <summary>
    ''' Number of filled Tabs entries after the last Tableprüf that finished without error.
    ''' </summary>
    Public TabAnz As Integer
    ''' <summary>
    ''' Builds a table named aktTab for aktDB in memory, then creates it in the file with one
    ''' catalog append; it starts with an auto-numbered integer key and continues with mostly text
    ''' columns.
    ''' </summary>
    Public Sub NeueTabelle()
        SConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        oConn.Open(SConn)
        Dim oCatalog As New ADOX.Catalog()
        oCatalog.ActiveConnection = oConn
        '... Anlegen einer Tabelle in der Datenbank
        oTable = New ADOX.Table()
        oTable.Name = aktTab
        oTable.ParentCatalog = oCatalog
        'Spalten anfügen Autowert
        column = New ADOX.Column
        With column
            ' ParentCatalog must be set before reading provider properties such as AutoIncrement
            ' or Nullable, because ADOX gets those properties from the provider through the
            ' catalog.
            .ParentCatalog = oCatalog
            .Name = "index"
            .Type = ADOX.DataTypeEnum.adInteger
            .Properties.item("AutoIncrement").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Primärschlüssel anfügen
        idx = New ADOX.Index
        ' A non-null, unique primary key over the "index" column; it joins the table before the
        ' table joins the catalog, so key and table are created together.
        With idx
            .Name = "Primaerschluessel"
            .IndexNulls = ADOX.AllowNullsEnum.adIndexNullsDisallow
            .PrimaryKey = True
            .Unique = True
            .Columns.Append("index", ADOX.DataTypeEnum.adVarWChar, 0)
        End With
        oTable.Indexes.Append(idx, Reflection.Missing.Value)
        'Spalten anfügen name und art
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "name"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "art"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 50
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalten anfügen links, breite, oben, höhe
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "links"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "breite"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "oben"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "höhe"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen font
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "font"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 250
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen fontsize
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "fontsize"
            ' fontsize is a single-precision number and format an integer, while every other
            ' column besides the key is text limited to its DefinedSize in characters.
            .Type = ADOX.DataTypeEnum.adSingle
            .DefinedSize = 10
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen format
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "format"
            .Type = ADOX.DataTypeEnum.adInteger
            .DefinedSize = 10
            ' From format onward each column is marked Nullable, so rows may leave it empty; the
            ' earlier columns do not set this property.
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen forecolor
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "forecolor"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen backcolor
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "backcolor"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen align
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "align"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen textinh
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "textinh"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen grafik
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "grafik"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
        'Spalte anfügen ausblend
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = "ausblend"
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 10
            .Properties.item("Nullable").Value = True
        End With
        oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)

        ' Only this append writes the table into the database file; all earlier steps changed only
        ' in-memory objects.
        oCatalog.Tables.Append(oTable)
        oConn.Close()
        oTable = Nothing
        oCatalog = Nothing
    End Sub
    ''' <summary>
    ''' The reader supplies column names even for a table with no rows; the match uses VB's =
    ''' operator. Example: for columns index, name, art and aktcol "art", the loop stops at i = 2
    ''' and the function returns True.
    ''' </summary>
    Public Function Spalte_vorhanden(ByRef aktcol As String) As Boolean
        vorhanden = False
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        cmd.Connection = con
        cmd.CommandText = "select * from " & aktTab
        con.Open()
        Try
            reader = cmd.ExecuteReader()
            For i = 0 To reader.FieldCount - 1
                If reader.GetName(i) = aktcol Then
                    vorhanden = True
                    Exit For
                End If
            Next
            reader.Close()
            con.Close()
            If vorhanden = True Then
                Return True
            End If
        Catch ex As Exception
            con.Close()
            Return False
        End Try
        con.Close()
        Return False
    End Function
    ''' <summary>
    ''' Adds a nullable 255-character text column to the existing table aktTab; because that table
    ''' already belongs to the catalog, the append changes the file immediately.
    ''' </summary>
    Public Function NeueSpalte(ByVal aktcol As String) As Boolean
        SConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        oConn.Open(SConn)
        Dim oCatalog As New ADOX.Catalog
        oCatalog.ActiveConnection = oConn
        oTable = oCatalog.Tables.Item(aktTab)
        'Spalte anfügen
        column = New ADOX.Column
        With column
            .ParentCatalog = oCatalog
            .Name = aktcol
            .Type = ADOX.DataTypeEnum.adVarWChar
            .DefinedSize = 255
            .Properties.item("Nullable").Value = True
        End With
        ' Only the append is guarded; errors while opening the connection or looking up the table
        ' reach the caller.
        Try
            oTable.Columns.Append(column, ADOX.DataTypeEnum.adVarWChar, 0)
            oTable = Nothing
            oCatalog = Nothing
            oConn.Close()
            Return True
        Catch ex As Exception
            oTable = Nothing
            oCatalog = Nothing
            oConn.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Drops the column named by the module-level aktCol, not a parameter; a failure is shown and
    ''' sets Fehler instead of being thrown, so callers continue and check Fehler.
    ''' </summary>
    Public Sub Spalte_löschen()
        SConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
        oConn = New ADODB.Connection
        oConn.Open(SConn)
        Dim oCatalog As New ADOX.Catalog
        oCatalog.ActiveConnection = oConn
        oTable = oCatalog.Tables.Item(aktTab)
        'Spalte löschen
        Try
            oTable.Columns.Delete(aktCol)
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Spalte '" & aktCol & "' in der Tabelle '" & aktTab & "' löschen fehlgeschlagen! Vorgang wird, wenn möglich, fortgesetzt.")
            Fehler = True
        End Try
        oConn.Close()
        oTable = Nothing
        oCatalog = Nothing
    End Sub
    ''' <summary>
    ''' Lists the tables of prüfDB, not aktDB, into Tabs and TabAnz.
    ''' </summary>
    Public Sub Tableprüf()
        bSkipSystemTables = True
        Dim oConn As OleDbConnection = Nothing
        ' Clearing all slots first keeps names from an earlier call from being matched by
        ' TableExists.
        For i = 0 To 99
            Tabs(i) = ""
        Next
        i = 0
        Try
            SConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & prüfDB
            oConn = New OleDbConnection(SConn)
            oConn.Open()
            Dim dtbl As DataTable = oConn.GetSchema("Tables")
            For Each dRow As DataRow In dtbl.Rows
                ' With bSkipSystemTables set to True, only rows whose TABLE_TYPE is exactly
                ' "TABLE" count, so views and system tables are skipped.
                If bSkipSystemTables = False OrElse dRow("TABLE_TYPE").ToString = "TABLE" Then
                    Tabs(i) = dRow("TABLE_NAME").ToString
                    i = i + 1
                End If
            Next
            ' Example: three user tables fill Tabs(0) to Tabs(2) and set TabAnz to 3. A 101st
            ' table raises an index error at Tabs(100), which the Catch reports; TabAnz then keeps
            ' its earlier value.
            TabAnz = i
        Catch exp As Exception
            MessageBox.Show(exp.Message & Environment.NewLine & "Fehler beim Ermitteln der Access-Tabellen!", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The null-conditional call covers the case where the constructor threw and oConn is
            ' still Nothing.
            oConn?.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Checks only the names Tabs got from the last Tableprüf call, that is against prüfDB, without
    ''' querying any database. Table names do not depend on case.
    ''' </summary>
    Public Function TableExists(ByVal akttab As String) As Boolean
        ' Every slot is scanned, not just the first TabAnz, so cleared slots take part in the
        ' comparison too.
        For i As Integer = 0 To 99
            If LCase(akttab) = LCase(Tabs(i)) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Runs a Jet make-table query in aktDB that creates a table named by Meldung with the columns
    ''' and rows of koptab; both names are inserted into the SQL as given.
    ''' </summary>
    Public Function Tablekop(ByVal koptab As String) As Boolean
        bSkipSystemTables = True
        Dim oConn As OleDbConnection = Nothing
        Try
            SConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & aktDB
            oConn = New OleDbConnection(SConn)
            oConn.Open()
            Dim ocmd As OleDbCommand
            ocmd = New OleDbCommand
            ocmd.Connection = oConn
            ocmd.CommandText = "SELECT * INTO " & Meldung & " FROM " & koptab
            ocmd.ExecuteNonQuery()
            ocmd.Dispose()
            oConn?.Close()
            Return True
        Catch exp As Exception
            MessageBox.Show(exp.Message)
            oConn?.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the columns of aktTab from prüfDB, the same file Tableprüf lists, while the
    ''' schema-changing routines work on aktDB.
    ''' </summary>
    Public Sub Spaltennamen_auslesen()
        ' Clears slots 0 to 100 so that a table with fewer columns leaves no names from an earlier
        ' call behind.
        For i As Integer = 0 To 100
            SpaNam(i) = ""
        Next
        con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & prüfDB
        cmd.Connection = con
        ' Brackets allow table names that contain spaces, as in FrmQuelle's own query.
        cmd.CommandText = "select * from [" & aktTab & "]"
        con.Open()
        Try
            reader = cmd.ExecuteReader()
            ' The names come from the reader's columns, so a table without rows has them too.
            For i As Integer = 0 To reader.FieldCount - 1
                SpaNam(i) = reader.GetName(i)
            Next
            Spaltanz = reader.FieldCount
        Catch ex As Exception
            MessageBox.Show(ex.Message & Environment.NewLine & "Die Tabellenspalten von '" & aktTab & "' konnten nicht ausgelesen werden!")
            ' On failure Spaltanz keeps its earlier value, so callers should check Fehler before
            ' using it.
            Fehler = True
        End Try
        reader.Close()
        If con IsNot Nothing Then
            con.Close()
        End If
    End Sub
End Module
