' Stand-in for the ADGV filtering grid (AdvancedDataGridView), which no package registry serves.
' It is a DataGridView whose column headers open a menu (left click) to sort a column or filter it
' by its values. The menu only builds SortString and FilterString in DataView syntax and raises
' SortStringChanged / FilterStringChanged; the form applies them to its BindingSource.

Namespace ADGV

    ''' <summary>What the header menu of a column offers.</summary>
    Public Enum ADGVColumnHeaderCellBehavior
        DisabledHidden = 0
        Disabled = 1
        Sorting = 2
        Filtering = 3
        SortingFiltering = 4
    End Enum

    ''' <summary>Precision to which date values are grouped in the filter menu (finest last; any higher value means Second).</summary>
    Public Enum ADGVFilterMenuDateTimeGrouping
        Year = 0
        Month = 1
        Day = 2
        Hour = 3
        Minute = 4
        Second = 5
    End Enum

    Public Class AdvancedDataGridView
        Inherits DataGridView

        Public Event SortStringChanged As EventHandler
        Public Event FilterStringChanged As EventHandler

        Public Property DefaultCellBehavior As ADGVColumnHeaderCellBehavior = ADGVColumnHeaderCellBehavior.SortingFiltering
        Public Property DefaultDateTimeGrouping As ADGVFilterMenuDateTimeGrouping = ADGVFilterMenuDateTimeGrouping.Second

        Private ReadOnly columnBehavior As New Dictionary(Of DataGridViewColumn, ADGVColumnHeaderCellBehavior)
        ' Per data column: the values left checked in its filter menu (a column is absent when not filtered).
        Private ReadOnly columnFilters As New Dictionary(Of String, List(Of Object))
        Private _SortString As String = ""
        Private _FilterString As String = ""

        ''' <summary>"Column ASC" or "Column DESC" ([Column] when the name needs it); empty when not sorted.</summary>
        Public ReadOnly Property SortString As String
            Get
                Return _SortString
            End Get
        End Property

        ''' <summary>The filters of all columns joined with AND; empty when nothing is filtered.</summary>
        Public ReadOnly Property FilterString As String
            Get
                Return _FilterString
            End Get
        End Property

        Public Sub SetFilterBehavior(behavior As ADGVColumnHeaderCellBehavior, column As DataGridViewColumn)
            If column IsNot Nothing Then columnBehavior(column) = behavior
        End Sub

        Private Function BehaviorOf(column As DataGridViewColumn) As ADGVColumnHeaderCellBehavior
            If columnBehavior.ContainsKey(column) Then Return columnBehavior(column)
            Return DefaultCellBehavior
        End Function

        ''' <summary>
        ''' A picture cell shows its bytes as an image, and an empty one (DBNull) the image of its
        ''' cell style's NullValue or none, as the framework's grid does (Mono's grid throws there).
        ''' </summary>
        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            If e.ColumnIndex >= 0 AndAlso TypeOf Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                If e.Value Is DBNull.Value Then
                    e.Value = TryCast(e.CellStyle.NullValue, Image)
                    e.FormattingApplied = True
                ElseIf TypeOf e.Value Is Byte() Then
                    e.Value = New System.Drawing.ImageConverter().ConvertFrom(e.Value)
                    e.FormattingApplied = True
                End If
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim menu As ContextMenuStrip = BuildMenu(Columns(e.ColumnIndex))
            If menu.Items.Count = 0 Then Exit Sub
            Dim rect As Rectangle = GetCellDisplayRectangle(e.ColumnIndex, -1, False)
            menu.Show(Me, New Point(rect.Left, rect.Bottom))
        End Sub

        ''' <summary>The header menu of one column, built from the current data each time it opens.</summary>
        Public Function BuildMenu(column As DataGridViewColumn) As ContextMenuStrip
            Dim menu As New ContextMenuStrip
            Dim behavior As ADGVColumnHeaderCellBehavior = BehaviorOf(column)
            Dim field As String = column.DataPropertyName
            If field = "" Then Return menu

            If behavior = ADGVColumnHeaderCellBehavior.Sorting OrElse behavior = ADGVColumnHeaderCellBehavior.SortingFiltering Then
                menu.Items.Add("Sort ascending", Nothing, Sub() SortBy(column, System.ComponentModel.ListSortDirection.Ascending))
                menu.Items.Add("Sort descending", Nothing, Sub() SortBy(column, System.ComponentModel.ListSortDirection.Descending))
                menu.Items.Add("Clear sort", Nothing, Sub() ClearSort())
            End If

            If behavior = ADGVColumnHeaderCellBehavior.Filtering OrElse behavior = ADGVColumnHeaderCellBehavior.SortingFiltering Then
                If menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                menu.Items.Add("Clear filter", Nothing, Sub() SetColumnFilter(field, Nothing))
                Dim values As List(Of Object) = DistinctValues(field)
                For Each value As Object In values
                    Dim item As New ToolStripMenuItem(ValueText(value)) With {
                        .Checked = Not columnFilters.ContainsKey(field) OrElse columnFilters(field).Contains(value)}
                    Dim v As Object = value
                    ' A click takes the value out of the filter (or back in).
                    AddHandler item.Click, Sub() ToggleValue(field, v, values)
                    menu.Items.Add(item)
                Next
            End If
            Return menu
        End Function

        Public Sub SortBy(column As DataGridViewColumn, direction As System.ComponentModel.ListSortDirection)
            For Each c As DataGridViewColumn In Columns
                c.HeaderCell.SortGlyphDirection = SortOrder.None
            Next
            column.HeaderCell.SortGlyphDirection = If(direction = System.ComponentModel.ListSortDirection.Ascending, SortOrder.Ascending, SortOrder.Descending)
            ' A plain name goes without brackets: Mono's BindingSource.Sort does not take them.
            Dim name As String = column.DataPropertyName
            If Not System.Text.RegularExpressions.Regex.IsMatch(name, "^\w+$") Then name = "[" & name & "]"
            SetSortString(String.Format("{0} {1}", name, If(direction = System.ComponentModel.ListSortDirection.Ascending, "ASC", "DESC")))
        End Sub

        Public Sub ClearSort()
            For Each c As DataGridViewColumn In Columns
                c.HeaderCell.SortGlyphDirection = SortOrder.None
            Next
            SetSortString("")
        End Sub

        Private Sub SetSortString(value As String)
            If value = _SortString Then Exit Sub
            _SortString = value
            RaiseEvent SortStringChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ToggleValue(field As String, value As Object, allValues As List(Of Object))
            Dim kept As List(Of Object) = If(columnFilters.ContainsKey(field), New List(Of Object)(columnFilters(field)), New List(Of Object)(allValues))
            If kept.Contains(value) Then kept.Remove(value) Else kept.Add(value)
            ' Every value checked again is the same as no filter on the column.
            SetColumnFilter(field, If(kept.Count = allValues.Count, Nothing, kept))
        End Sub

        ''' <summary>Keeps only the rows whose value in field is one of values (Nothing removes the column's filter).</summary>
        Public Sub SetColumnFilter(field As String, values As List(Of Object))
            If values Is Nothing Then columnFilters.Remove(field) Else columnFilters(field) = values
            Dim parts As New List(Of String)
            For Each kv As KeyValuePair(Of String, List(Of Object)) In columnFilters
                parts.Add("(" & ColumnFilterText(kv.Key, kv.Value) & ")")
            Next
            Dim text As String = String.Join(" AND ", parts)
            If text = _FilterString Then Exit Sub
            _FilterString = text
            RaiseEvent FilterStringChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>One column's condition in DataView syntax: dates by range of their group, others by value.</summary>
        Private Function ColumnFilterText(field As String, values As List(Of Object)) As String
            If values.Count = 0 Then Return "1 = 0"
            Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Dim conditions As New List(Of String)
            Dim literals As New List(Of String)
            For Each value As Object In values
                If value Is DBNull.Value Then
                    conditions.Add(String.Format("[{0}] IS NULL", field))
                ElseIf TypeOf value Is Date Then
                    Dim first As Date = CDate(value)
                    conditions.Add(String.Format(inv, "([{0}] >= #{1:MM/dd/yyyy HH:mm:ss}# AND [{0}] < #{2:MM/dd/yyyy HH:mm:ss}#)", field, first, GroupEnd(first)))
                ElseIf TypeOf value Is String Then
                    literals.Add("'" & CStr(value).Replace("'", "''") & "'")
                ElseIf TypeOf value Is Boolean Then
                    literals.Add(If(CBool(value), "True", "False"))
                Else
                    literals.Add(Convert.ToString(value, inv))
                End If
            Next
            If literals.Count > 0 Then conditions.Add(String.Format("[{0}] IN ({1})", field, String.Join(", ", literals)))
            Return String.Join(" OR ", conditions)
        End Function

        Private Function Grouping() As ADGVFilterMenuDateTimeGrouping
            Return If(DefaultDateTimeGrouping > ADGVFilterMenuDateTimeGrouping.Second, ADGVFilterMenuDateTimeGrouping.Second, DefaultDateTimeGrouping)
        End Function

        Private Function GroupStart(d As Date) As Date
            Select Case Grouping()
                Case ADGVFilterMenuDateTimeGrouping.Year : Return New Date(d.Year, 1, 1)
                Case ADGVFilterMenuDateTimeGrouping.Month : Return New Date(d.Year, d.Month, 1)
                Case ADGVFilterMenuDateTimeGrouping.Day : Return d.Date
                Case ADGVFilterMenuDateTimeGrouping.Hour : Return New Date(d.Year, d.Month, d.Day, d.Hour, 0, 0)
                Case ADGVFilterMenuDateTimeGrouping.Minute : Return New Date(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0)
                Case Else : Return New Date(d.Year, d.Month, d.Day, d.Hour, d.Minute, d.Second)
            End Select
        End Function

        Private Function GroupEnd(first As Date) As Date
            Select Case Grouping()
                Case ADGVFilterMenuDateTimeGrouping.Year : Return first.AddYears(1)
                Case ADGVFilterMenuDateTimeGrouping.Month : Return first.AddMonths(1)
                Case ADGVFilterMenuDateTimeGrouping.Day : Return first.AddDays(1)
                Case ADGVFilterMenuDateTimeGrouping.Hour : Return first.AddHours(1)
                Case ADGVFilterMenuDateTimeGrouping.Minute : Return first.AddMinutes(1)
                Case Else : Return first.AddSeconds(1)
            End Select
        End Function

        Private Function ValueText(value As Object) As String
            If value Is DBNull.Value OrElse value.Equals("") Then Return "(Blanks)"
            If TypeOf value Is Date Then
                Select Case Grouping()
                    Case ADGVFilterMenuDateTimeGrouping.Year : Return CDate(value).ToString("yyyy")
                    Case ADGVFilterMenuDateTimeGrouping.Month : Return CDate(value).ToString("yyyy-MM")
                    Case ADGVFilterMenuDateTimeGrouping.Day : Return CDate(value).ToShortDateString
                End Select
            End If
            Return value.ToString
        End Function

        ''' <summary>The distinct values (dates grouped) of one column of the table behind the grid, sorted.</summary>
        Private Function DistinctValues(field As String) As List(Of Object)
            Dim values As New List(Of Object)
            Dim table As System.Data.DataTable = SourceTable()
            If table Is Nothing OrElse Not table.Columns.Contains(field) Then Return values
            If table.Columns(field).DataType Is GetType(Byte()) Then Return values
            For Each row As System.Data.DataRow In table.Rows
                If row.RowState = System.Data.DataRowState.Deleted Then Continue For
                Dim value As Object = row(field)
                If TypeOf value Is Date Then value = GroupStart(CDate(value))
                If Not values.Contains(value) Then values.Add(value)
            Next
            values.Sort(Function(a, b)
                            If a Is DBNull.Value Then Return If(b Is DBNull.Value, 0, -1)
                            If b Is DBNull.Value Then Return 1
                            Return System.Collections.Comparer.Default.Compare(a, b)
                        End Function)
            Return values
        End Function

        Private Function SourceTable() As System.Data.DataTable
            Dim source As Object = DataSource
            If TypeOf source Is BindingSource Then source = DirectCast(source, BindingSource).List
            If TypeOf source Is System.Data.DataView Then Return DirectCast(source, System.Data.DataView).Table
            Return TryCast(source, System.Data.DataTable)
        End Function

    End Class

End Namespace
