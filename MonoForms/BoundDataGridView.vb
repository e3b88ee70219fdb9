''' <summary>
''' A DataGridView bound to a list that its own event handlers change. Mono's DataGridView differs
''' from the .NET Framework's in two places where such a change lands in the middle of its work:
''' - When the list drops the current row, Mono moves the current cell to the following row before
'''   it takes the dropped row out and raises RowEnter with that row's old index, where the list
'''   already holds the item after it or, when that row was the last one, no item (DataBoundItem is
'''   Nothing). Once the row is out, Mono enters the new current row again with its right index, as
'''   the framework does (which raises no such early call). The early RowEnter without an item is
'''   left out here.
''' - After raising CellMouseClick, Mono's OnMouseClick reads the clicked cell again by its index;
'''   a handler that moves the clicked row out of the grid (to the grid of the other choice) leaves
'''   no row there and the click throws. Here CellMouseClick is raised once the click is handled.
''' </summary>
Friend Class BoundDataGridView
    Inherits System.Windows.Forms.DataGridView

    Protected Overrides Sub OnRowEnter(e As DataGridViewCellEventArgs)
        If DataSource IsNot Nothing AndAlso e.RowIndex >= 0 AndAlso Rows(e.RowIndex).DataBoundItem Is Nothing Then Exit Sub
        MyBase.OnRowEnter(e)
    End Sub

    Private inMouseClick As Boolean
    Private pendingClick As DataGridViewCellMouseEventArgs

    Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
        inMouseClick = True
        Try
            MyBase.OnMouseClick(e)
        Finally
            inMouseClick = False
        End Try
        If pendingClick IsNot Nothing Then
            Dim click As DataGridViewCellMouseEventArgs = pendingClick
            pendingClick = Nothing
            MyBase.OnCellMouseClick(click)
        End If
    End Sub

    Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
        If inMouseClick Then
            pendingClick = e
        Else
            MyBase.OnCellMouseClick(e)
        End If
    End Sub

End Class
