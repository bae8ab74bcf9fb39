' Stand-in for Excel's COM automation (Microsoft.Office.Interop.Excel), which this machine does not
' have: a workbook is read whole by the ExcelDataReader package (.xls and .xlsx), and its sheets,
' ranges and cells answer what the program asks of them.
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public ReadOnly Property Workbooks As Workbooks
        Public Property DisplayAlerts As Boolean = True

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Public ReadOnly Property Application As Application
        Private ReadOnly Offen As New List(Of Workbook)

        Friend Sub New(ByVal Besitzer As Application)
            Application = Besitzer
        End Sub

        Public Function Open(ByVal Datei As String) As Workbook
            Dim Mappe As New Workbook
            Using Strom As IO.FileStream = IO.File.Open(Datei, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite),
                  Leser As IExcelDataReader = ExcelReaderFactory.CreateReader(Strom)
                Do
                    Dim Blatt As New Worksheet(Leser.Name)
                    While Leser.Read()
                        Dim Werte(Leser.FieldCount - 1) As Object
                        For Spalte As Integer = 0 To Leser.FieldCount - 1
                            Werte(Spalte) = Leser.GetValue(Spalte)
                        Next
                        Blatt.Zeilen.Add(Werte)
                    End While
                    Mappe.Sheets.Liste.Add(Blatt)
                Loop While Leser.NextResult()
            End Using
            Offen.Add(Mappe)
            Return Mappe
        End Function

        Public Sub Close()
            Offen.Clear()
        End Sub
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets
    End Class

    Public Class Sheets
        Friend ReadOnly Liste As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property

        ''' <summary>A sheet by its number (from 1) or by its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                ' A name that no sheet has gives Nothing in this stub, unlike Excel, which raises
                ' an error. Names are also compared case-sensitively here, while Excel matches
                ' sheet names ignoring case.
                If TypeOf Index Is String Then Return Liste.Find(Function(Blatt) Blatt.Name = CStr(Index))
                Return Liste(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Name As String
        Friend ReadOnly Zeilen As New List(Of Object())

        Friend Sub New(ByVal Blattname As String)
            Name = Blattname
        End Sub

        ''' <summary>One cell by its address, such as "A12".</summary>
        Public ReadOnly Property Range(ByVal Adresse As String) As Range
            Get
                Dim Teile As Match = Regex.Match(Adresse.ToUpperInvariant(), "^([A-Z]+)(\d+)$")
                Dim Spalte As Integer = 0
                For Each Buchstabe As Char In Teile.Groups(1).Value
                    Spalte = Spalte * 26 + (AscW(Buchstabe) - AscW("A"c) + 1)
                Next
                Return Cells(CInt(Teile.Groups(2).Value), Spalte)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal Zeile As Integer, ByVal Spalte As Integer) As Range
            Get
                Dim Wert As Object = Nothing
                If Zeile <= Zeilen.Count AndAlso Spalte <= Zeilen(Zeile - 1).Length Then Wert = Zeilen(Zeile - 1)(Spalte - 1)
                Return New Range(If(TypeOf Wert Is String AndAlso CStr(Wert).Length = 0, Nothing, Wert))
            End Get
        End Property
    End Class

    Public Class Range
        ''' <summary>The cell's value; Nothing when it is empty.</summary>
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal Wert As Object)
            Value = Wert
        End Sub

        ''' <summary>The value as the sheet shows it.</summary>
        Public ReadOnly Property Text As String
            Get
                If Value Is Nothing Then Return ""
                ' Dates come out in the machine's short date format and every other value through
                ' ToString. Excel's Text instead applies the cell's own number format.
                If TypeOf Value Is Date Then Return CDate(Value).ToShortDateString()
                Return Value.ToString()
            End Get
        End Property
    End Class
End Namespace
