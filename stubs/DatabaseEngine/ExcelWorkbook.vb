' Stand-in for the Access database engine's Excel 12.0 driver (OLE DB on an .xlsx workbook):
' reads the workbook through DocumentFormat.OpenXml into one table per sheet, named as the
' driver names it (Sheet1$), with the first row as column names and the cells' text as values.
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.Text.RegularExpressions

Namespace Global.DatabaseEngine

    Friend Module ExcelWorkbook

        Friend Function Read(ByVal File As String) As DataSet
            Dim Sheets As New DataSet
            Using Document As SpreadsheetDocument = SpreadsheetDocument.Open(File, False)
                Dim Part As WorkbookPart = Document.WorkbookPart
                Dim SharedText As List(Of String) = If(Part.SharedStringTablePart Is Nothing, New List(Of String),
                    Part.SharedStringTablePart.SharedStringTable.Elements(Of SharedStringItem).Select(Function(x) x.InnerText).ToList)
                For Each Entry As Sheet In Part.Workbook.Sheets.Elements(Of Sheet)()
                    Dim Table As DataTable = Sheets.Tables.Add(Entry.Name.Value & "$")
                    For Each SheetRow As Row In CType(Part.GetPartById(Entry.Id.Value), WorksheetPart).Worksheet.Descendants(Of Row)()
                        Dim Values As New Dictionary(Of Integer, String)
                        Dim Column As Integer = -1
                        For Each SheetCell As Cell In SheetRow.Elements(Of Cell)()
                            ' A cell without a reference follows the one before it.
                            Column = If(SheetCell.CellReference Is Nothing, Column + 1, ColumnIndex(SheetCell.CellReference.Value))
                            Dim Text As String = If(SheetCell.CellValue Is Nothing, SheetCell.InnerText, SheetCell.CellValue.Text)
                            If SheetCell.DataType IsNot Nothing AndAlso SheetCell.DataType.Value = CellValues.SharedString Then Text = SharedText(CInt(Text))
                            If Text <> "" Then Values(Column) = Text
                        Next
                        If Values.Count = 0 Then Continue For
                        Dim Last As Integer = Values.Keys.Max
                        If Table.Columns.Count = 0 Then
                            ' Header cells name the columns; an empty one is F1, F2 ... by position.
                            For i As Integer = 0 To Last
                                Table.Columns.Add(If(Values.ContainsKey(i), Values(i), $"F{i + 1}"), GetType(String))
                            Next
                            Continue For
                        End If
                        For i As Integer = Table.Columns.Count To Last
                            Table.Columns.Add($"F{i + 1}", GetType(String))
                        Next
                        Dim NewRow As DataRow = Table.NewRow
                        For Each Value As KeyValuePair(Of Integer, String) In Values
                            NewRow(Value.Key) = Value.Value
                        Next
                        Table.Rows.Add(NewRow)
                    Next
                Next
            End Using
            Return Sheets
        End Function

        ''' <summary>
        ''' A = 0, B = 1 ... AA = 26 from a cell reference such as "AB12".
        ''' </summary>
        Private Function ColumnIndex(ByVal Reference As String) As Integer
            Dim Index As Integer = 0
            For Each Letter As Char In Reference.TakeWhile(Function(c) Char.IsLetter(c))
                Index = Index * 26 + (AscW(Char.ToUpper(Letter)) - AscW("A"c) + 1)
            Next
            Return Index - 1
        End Function

        ''' <summary>
        ''' The sheet a SELECT * FROM [Sheet$] reads.
        ''' </summary>
        Friend Function SheetTable(ByVal Sheets As DataSet, ByVal CommandText As String) As DataTable
            Dim Name As String = Regex.Match(CommandText, "FROM\s+\[([^\]]+)\]", RegexOptions.IgnoreCase).Groups(1).Value.Trim("'"c)
            If Not Sheets.Tables.Contains(Name) Then Throw New InvalidOperationException($"The Microsoft Access database engine could not find the object '{Name}'.")
            Return Sheets.Tables(Name).Copy()
        End Function
    End Module

End Namespace
