Imports System
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports System.Linq

''' <summary>
''' Writes one grid to a new workbook as a side effect of construction. The file is created, filled
''' and closed inside New, so no caller-side save or close is needed.
''' </summary>
Public Class DataGridViewToExcel
    Public Property FileName As String
    Public Property SpreadSheet As SpreadsheetDocument
    Public Property Source As DataGridView

    Public Sub New(Optional ByVal filePath As String = Nothing,
                   Optional ByVal dgv As DataGridView = Nothing,
                   Optional sheetName As String = "Sheet1")

        ' The constructor re-creates the document on every call. When it returns without error,
        ' SpreadSheet has been closed and the file is on disk.
        SpreadSheet = Nothing ' initialize

        If dgv IsNot Nothing Then
            Source = dgv
        End If

        If filePath IsNot Nothing Then
            FileName = filePath
        End If

        Try
            ' Uses FileName and Source as set just above. A missing path or grid fails inside this
            ' Try and comes out as the rethrown Exception.
            CreateExcelPartsAndObjects() ' create overwrite file
            AddWorksheet(sheetName)
            ' create worksheet
            Dim worksheet As Worksheet =
        SpreadSheet.WorkbookPart.WorksheetParts.First().Worksheet
            'Sort DisplayIndices to identify hidden columns
            Dim HiddenColumnDisplayIndex As Integer() = {}
            ' Records the DisplayIndex of every column that will not be exported: hidden columns
            ' and Byte() columns. Header and data cells are both placed by shifting left past
            ' these positions.
            For Each column As DataGridViewColumn In Source.Columns
                'Add hidden columns and binary columns to the list
                If Not column.Visible OrElse
                       column.ValueType = GetType(Byte()) Then
                    Array.Resize(HiddenColumnDisplayIndex,
                            HiddenColumnDisplayIndex.Count + 1)
                    HiddenColumnDisplayIndex(HiddenColumnDisplayIndex.Count - 1) =
                            column.DisplayIndex
                End If
            Next

            'sort ascending
            Array.Sort(HiddenColumnDisplayIndex)
            'reverse the list so highest numbers come first
            Array.Reverse(HiddenColumnDisplayIndex)

            ' create header columns

            For Each column As DataGridViewColumn In Source.Columns
                'skip the hidden columns
                If Not HiddenColumnDisplayIndex.Contains(column.DisplayIndex) Then
                    Dim columnDisplayIndex2 As Integer = column.DisplayIndex
                    For Each HiddenColumn As Integer In HiddenColumnDisplayIndex
                        ' Only skipped columns to the left move this column. Example: skipped {3,
                        ' 1} and DisplayIndex 4 gives 4 - 2 = 2.
                        If HiddenColumn < columnDisplayIndex2 Then
                            columnDisplayIndex2 -= 1
                        End If
                        'in this foreach loop, we subtract one from the column index so
                        'we get the initial starting point for the cell only
                        'avoiding intersecting the hidden columns
                    Next
                    ' DisplayIndex is 0-based and spreadsheet columns are 1-based, so 2 becomes
                    ' column 3 ("C").
                    columnDisplayIndex2 += 1

                    SetCellValue(worksheet, Convert.ToUInt32(columnDisplayIndex2),
                 1, CellValues.String, column.HeaderText)
                    ' Must follow SetCellValue. That call creates the Column entry for this index,
                    ' and SetColumnWidth returns False when no Columns element exists yet.
                    SetColumnWidth(worksheet, columnDisplayIndex2, 30)
                End If
            Next
            ' Row 1 holds the headers, so data starts at row 2.
            Dim rowCounter As UInteger = 2
            For Each row As DataGridViewRow In dgv.Rows
                If row.IsNewRow Then Continue For
                For Each cell As DataGridViewCell In row.Cells
                    'skip the hidden columns
                    If Not HiddenColumnDisplayIndex.Contains(Source.Columns(cell.ColumnIndex).DisplayIndex) Then
                        ' Same mapping as the header loop, so each value lands under its header.
                        Dim columnDisplayIndex As Integer =
                    Source.Columns(cell.ColumnIndex).DisplayIndex
                        For Each HiddenColumn As Integer In HiddenColumnDisplayIndex
                            If HiddenColumn < columnDisplayIndex Then
                                columnDisplayIndex -= 1
                            End If
                        Next
                        columnDisplayIndex += 1

                        ' Null cell values are written as empty strings, so every exported column
                        ' gets a cell in every row.
                        If cell.Value IsNot Nothing Then
                            SetCellValue(worksheet, Convert.ToUInt32(columnDisplayIndex),
                         rowCounter, CellValues.String, cell.Value.ToString())
                        Else
                            SetCellValue(worksheet, Convert.ToUInt32(columnDisplayIndex),
                         rowCounter, CellValues.String, String.Empty)
                        End If
                    End If

                Next
                rowCounter += 1
            Next
            ' save worksheet
            worksheet.Save()
            ' save to disk
            SpreadSheet.Close()

        Catch ex As Exception
            If SpreadSheet IsNot Nothing Then
                Try
                    SpreadSheet.Dispose()
                Catch
                End Try
            End If
            ' Only the message of the original exception is carried into the new one.
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ' Create workbookpart
    Public Function CreateExcelPartsAndObjects() _
     As SpreadsheetDocument
        Try
            ' With autoSave off, each part is saved explicitly below. Close then writes the
            ' package.
            SpreadSheet = SpreadsheetDocument.Create(FileName,
                       type:=
                            SpreadsheetDocumentType.Workbook,
                                    autoSave:=False)
            SpreadSheet.AddWorkbookPart()
            SpreadSheet.WorkbookPart.Workbook = New Workbook()
            SpreadSheet.WorkbookPart.Workbook.Save()

            ' add sheets object to workbook
            SpreadSheet.WorkbookPart.Workbook.Sheets = New Sheets()
            SpreadSheet.WorkbookPart.Workbook.Save()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
        ' This is the same document that is stored in SpreadSheet.
        Return SpreadSheet
    End Function

    ' Create worksheet with specified name
    Private Sub AddWorksheet(ByVal name As String)
        ' get sheets collection
        Dim sheets As Sheets =
          SpreadSheet.WorkbookPart.Workbook.GetFirstChild(Of Sheets)()

        ' create sheet with data
        Dim newWorksheetPart = SpreadSheet.WorkbookPart.AddNewPart(Of WorksheetPart)()
        ' SetCellValue looks up this SheetData with GetFirstChild, so the worksheet must start
        ' with one.
        newWorksheetPart.Worksheet = New Worksheet(New SheetData())
        newWorksheetPart.Worksheet.Save()

        ' append new worksheet and associate with workbook
        Dim sheet As New Sheet() With
            {
                .Id =
                 SpreadSheet.WorkbookPart.GetIdOfPart(newWorksheetPart),
                .SheetId =
                 CType(SpreadSheet.WorkbookPart.Workbook.Sheets.Count + 1,
                       UInteger),
                .Name = name
            }

        ' SheetId was computed before this Append, so the first sheet gets 1.
        sheets.Append(sheet)
        SpreadSheet.WorkbookPart.Workbook.Save()
    End Sub

    ' Add cell containing the specified value, create header and/or row if necessary
    Private Function SetCellValue( _
     ByVal worksheet As Worksheet,
     ByVal columnIndex As UInteger,
     ByVal rowIndex As UInteger,
     ByVal valueType As CellValues,
     ByVal value As String,
     ByVal Optional styleIndex As UInteger? = Nothing,
     ByVal Optional save As Boolean = True) As Boolean

        Dim sheetData = worksheet.GetFirstChild(Of SheetData)()
        Dim targetCell As Cell = Nothing
        Dim existingPreviousCell As Cell = Nothing
        ' Example: column 3, row 2 gives "C2".
        Dim newCellReference As String = ColumnNameFromIndex(columnIndex) & rowIndex

        ' find row exists ?
        Dim rowItems = From item In sheetData.Elements(Of Row)()
                       Where UInt32Value.ToUInt32(item.RowIndex) = rowIndex
                       Select item
        Dim rowExists As Row = If(rowItems.Count = 0,
                                  Nothing,
                                  rowItems.First)

        Dim newRow As Row = rowExists
        ' Row Exists ?
        If rowExists Is Nothing Then
            ' if no, create row
            newRow = New Row With
                     {
                      .RowIndex = rowIndex
                     }
            ' Rows must stay in ascending order. The new row goes after the nearest lower row that
            ' exists. If none exists, previousRow stays Nothing and the row is placed first.
            Dim previousRowIndex As Integer = CType(rowIndex, Integer) - 1
            Dim previousRow As Row = Nothing
            Do Until previousRowIndex < 1
                Dim tmp = previousRowIndex
                Dim previousRowItems =
                From item In sheetData.Elements(Of Row)()
                Where UInt32Value.ToUInt32(item.RowIndex) = tmp
                Select item
                previousRow =
                If(previousRowItems.Count = 0, Nothing, previousRowItems.First)

                If previousRow IsNot Nothing Then Exit Do
                previousRowIndex -= 1
            Loop
            ' new row goes after previous row found
            sheetData.InsertAfter(newRow, previousRow)
        End If

        ' Find cell
        Dim cellItems = From item In newRow.Elements(Of Cell)()
                        Where item.CellReference.Value = newCellReference
                        Select item
        Dim cellExists As Cell =
                If(cellItems.Count > 0, cellItems.First, Nothing)

        ' is cell defined?
        If cellExists IsNot Nothing Then
            ' yes, assign new cell to target
            targetCell = cellExists
        Else
            ' no, cell is not defined
            ' so we must create a cell object
            ' find the previous cell in this row
            Dim previousColumnIndex As Integer = CInt(columnIndex - 1)
            ' move to previous cell, if available
            Do Until previousColumnIndex < 1
                ' next previous column
                Dim tmp2 = previousColumnIndex
                Dim cellItems2 = From itemin In newRow.Elements(Of Cell)()
                                 Where (itemin.CellReference.Value = (ColumnNameFromIndex(CUInt(tmp2)) & rowIndex))
                                 Select itemin
                ' assign if prior column cell exists
                existingPreviousCell = If(
            cellItems2.Count = 0, Nothing, cellItems2.First)
                If existingPreviousCell IsNot Nothing Then Exit Do
                previousColumnIndex -= 1
            Loop
            targetCell = New Cell()
            targetCell.CellReference = newCellReference
            ' Same ordering rule for cells: the new cell goes after the nearest lower column in
            ' this row.
            newRow.InsertAfter(targetCell, existingPreviousCell)

        End If
        ' column header exists ?
        Dim columns = worksheet.Elements(Of Columns)().FirstOrDefault()

        ' > no columns defined
        If columns Is Nothing Then
            ' ad create columns object
            columns =
        worksheet.InsertAt(New Columns(),
                           0)
        End If
        ' does header exist?
        Dim columnHeaderItems = From item In
                                columns.Elements(Of Column)()
                                Where UInt32Value.ToUInt32(item.Min) = columnIndex
                                Select item
        ' Matching uses Min only. Every Column created here has Min = Max = columnIndex. It starts
        ' at width 9, which SetColumnWidth may overwrite.
        If columnHeaderItems.Count = 0 Then
            ' header does not exist, so create it
            ' start by finding prior column
            Dim previousColumnIndex As Integer = CInt(columnIndex - 1)
            ' if prior column header is found this will contain it
            Dim previousColumnHeader As Column = Nothing
            Do Until previousColumnIndex < 1
                ' shadow for closure
                Dim tmp2 = previousColumnIndex
                Dim previousColumnHeaderItems = From item In columns.Elements(Of Column)()
                                                Where UInt32Value.ToUInt32(item.Min) = tmp2
                                                Select item

                previousColumnHeader = previousColumnHeaderItems.FirstOrDefault()
                ' if found, exit loop
                If previousColumnHeader IsNot Nothing Then Exit Do
                ' if not found, move to prior column
                previousColumnIndex -= 1
            Loop
            '           insert header after previous column header
            columns.InsertAfter(New Column With
                                {.Min = columnIndex,
                                 .Max = columnIndex,
                                 .CustomWidth = True,
                                 .Width = 9},
                                previousColumnHeader)
        End If

        ' assign value to target cell
        targetCell.CellValue = New CellValue(value)
        ' assign data type to cell
        If Not valueType = CellValues.Date Then
            ' Date leaves DataType unset. Every call in this class passes String.
            targetCell.DataType = New EnumValue(Of CellValues)(valueType)
        End If
        ' save worksheet if save specified
        If save Then
            ' save defaults to True, so every cell written saves the whole worksheet.
            worksheet.Save()
        End If

        ' Always returns True.
        Return True
    End Function

    ' Given just the column number (like 2), this returns the column name (like "B").
    Private Function ColumnNameFromIndex(ByVal columnIndex As UInteger) _
     As String
        Dim remainder As UInteger
        Dim columnName As String = ""
        Do While columnIndex > 0
            ' Bijective base 26. Example: 28 gives (27 Mod 26) = 1 for "B", then 27 / 26 rounds to
            ' 1 for "A", giving "AB". An index of 0 returns "".
            remainder = CType(((columnIndex - 1) Mod 26), UInteger)
            columnName = Convert.ToChar(Convert.ToInt64("A"c) + remainder).ToString() & columnName
            columnIndex = CType(((columnIndex - remainder) / 26), UInteger)
        Loop
        Return columnName
    End Function

    ' If column header exists set width.
    Private Function SetColumnWidth( _
     ByVal worksheet As Worksheet,
     ByVal columnIndex As Integer,
     ByVal width As Integer) As Boolean
        ' have columns been defined?
        Dim columns = worksheet.Elements(Of Columns)().FirstOrDefault()
        If columns Is Nothing Then
            Return False
        End If

        ' does header exist?
        Dim columnHeaderItems =
       From item In columns.Elements(Of Column)()
       Where UInt32Value.ToUInt32(item.Min) = columnIndex
       Select item
        Dim columnHeader =
         columnHeaderItems.FirstOrDefault()

        If columns Is Nothing Then
            Return False
        End If

        ' Sets the width on the Column that has Min = columnIndex.
        columnHeader.Width = CType(width, DoubleValue)
        columnHeader.CustomWidth = CType(True, BooleanValue)

        worksheet.Save()
        Return True
    End Function

End Class
