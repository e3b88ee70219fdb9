''' <summary>
''' A DataGridView for grids bound to a list, whose RowEnter handlers read the entered row's
''' DataBoundItem. When the list drops the current row, Mono's DataGridView moves the current cell
''' to the following row before it takes the dropped row out, and raises RowEnter with that row's
''' old index; when that row was the last one, the list no longer holds an item at that index and
''' DataBoundItem is Nothing. Once the row is out, Mono enters the new current row again with its
''' right index, as the .NET Framework does (which raises no such early call). This grid leaves out
''' the early RowEnter whose row has no bound item.
''' </summary>
Friend Class BoundDataGridView
    Inherits System.Windows.Forms.DataGridView

    Protected Overrides Sub OnRowEnter(e As DataGridViewCellEventArgs)
        If DataSource IsNot Nothing AndAlso e.RowIndex >= 0 AndAlso Rows(e.RowIndex).DataBoundItem Is Nothing Then Exit Sub
        MyBase.OnRowEnter(e)
    End Sub

End Class
