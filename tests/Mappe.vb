Imports System.IO
Imports System.IO.Compression

''' <summary>Writes a small .xlsx workbook (text cells only) for the series tests.</summary>
Public Module Mappe
    ''' <summary>
    ''' Each dictionary entry becomes one sheet, numbered from 1 in enumeration order and named by
    ''' its key. Each String() of its value becomes one row of inline text cells, and an empty array
    ''' gives a sheet with no rows.
    ''' </summary>
    Public Sub Schreiben(ByVal Datei As String, ByVal Blätter As Dictionary(Of String, String()()))
        Const Haupt As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Const Bez As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Dim Teile As New Dictionary(Of String, String)
        Dim Typen As String = ""
        Dim Liste As String = ""
        Dim Verweise As String = ""
        Dim n As Integer = 0
        For Each Blatt In Blätter
            n += 1
            Dim Zeilen As New Text.StringBuilder
            For z As Integer = 0 To Blatt.Value.Length - 1
                Zeilen.Append("<row r=""" & (z + 1) & """>")
                For s As Integer = 0 To Blatt.Value(z).Length - 1
                    ' Cell s of row z gets the column letter ChrW(65 + s) and the row number z +
                    ' 1. The third cell of the first row, for example, is C1.
                    Zeilen.Append("<c r=""" & ChrW(65 + s) & (z + 1) & """ t=""inlineStr""><is><t>" & Blatt.Value(z)(s) & "</t></is></c>")
                Next
                Zeilen.Append("</row>")
            Next
            Teile("xl/worksheets/sheet" & n & ".xml") = "<worksheet xmlns=""" & Haupt & """><sheetData>" & Zeilen.ToString & "</sheetData></worksheet>"
            Typen &= "<Override PartName=""/xl/worksheets/sheet" & n & ".xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>"
            ' One n ties the parts together. The second sheet gets sheetId 2 and r:id rId2, and
            ' rId2 in the workbook's relationships points at worksheets/sheet2.xml.
            Liste &= "<sheet name=""" & Blatt.Key & """ sheetId=""" & n & """ r:id=""rId" & n & """/>"
            Verweise &= "<Relationship Id=""rId" & n & """ Type=""" & Bez & "/worksheet"" Target=""worksheets/sheet" & n & ".xml""/>"
        Next
        Teile("[Content_Types].xml") = "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>" & Typen & "</Types>"
        ' A reader finds xl/workbook.xml only through this package-level relationship.
        Teile("_rels/.rels") = "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""" & Bez & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"
        Teile("xl/workbook.xml") = "<workbook xmlns=""" & Haupt & """ xmlns:r=""" & Bez & """><sheets>" & Liste & "</sheets></workbook>"
        Teile("xl/_rels/workbook.xml.rels") = "<Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships"">" & Verweise & "</Relationships>"
        ' ZipArchiveMode.Create needs a new file and fails on an existing one, so an older
        ' workbook of the same name is removed first.
        If File.Exists(Datei) Then File.Delete(Datei)
        Using Archiv As ZipArchive = ZipFile.Open(Datei, ZipArchiveMode.Create)
            For Each Teil In Teile
                ' StreamWriter writes UTF-8 without a byte order mark, which XML assumes when no
                ' encoding is declared. That is how umlauts and ß, as in Dorfstraße, come through.
                Using Schreiber As New StreamWriter(Archiv.CreateEntry(Teil.Key).Open())
                    Schreiber.Write(Teil.Value)
                End Using
            Next
        End Using
    End Sub
End Module
