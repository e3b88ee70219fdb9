''' <summary>
''' A DataGridView bound to a list that its own event handlers change. Mono's DataGridView differs
''' from the .NET Framework's where the forms' RowEnter handlers and clicks rely on it:
''' - The framework raises RowLeave and RowEnter before the current cell moves, so that in RowEnter
'''   CurrentRow is still the row that is left (Nothing when none was current). Mono raises them
'''   once it has moved. Here they are raised before the move, as the framework does.
''' - The framework makes a row current when the grid is first shown, and raises RowEnter for the
'''   current row again when the grid takes the focus. Mono makes it current when the grid is bound,
'''   in the form's Load, before the forms attach their RowEnter handler, and raises nothing on
'''   focus. Here the current row is entered when the grid is first shown and on focus.
''' - When the list drops the current row, Mono moves the current cell to the following row before
'''   it takes the dropped row out, by that row's old index, where the list already holds the item
'''   after it or none. The framework enters the new current row once the dropped row is out, by its
'''   right index. Here that row is entered so.
''' - After raising CellMouseClick, Mono's OnMouseClick reads the clicked cell again by its index;
'''   a handler that moves the clicked row out of the grid (to the grid of the other choice) leaves
'''   no row there and the click throws. Here CellMouseClick is raised once the click is handled.
''' </summary>
Friend Class BoundDataGridView
    Inherits System.Windows.Forms.DataGridView

    ''' <summary>True while Mono moves the current cell: the RowEnter and RowLeave it raises then are left out.</summary>
    Private moving As Boolean
    ''' <summary>The current row was dropped from the list: its follower is entered once it is out.</summary>
    Private enterAfterRemove As Boolean
    ''' <summary>The grid has been shown, and the row made current before that entered.</summary>
    Private shown As Boolean

    Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
        Dim oldRow As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
        If moving OrElse rowIndex = oldRow Then Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        Dim list As IList = If(DataSource Is Nothing, Nothing, ListBindingHelper.GetList(DataSource, DataMember))
        Dim removing As Boolean = list IsNot Nothing AndAlso Rows.Count - If(AllowUserToAddRows, 1, 0) > list.Count
        If oldRow >= 0 Then OnRowLeave(New DataGridViewCellEventArgs(CurrentCell.ColumnIndex, oldRow))
        If rowIndex >= 0 AndAlso Not removing Then OnRowEnter(New DataGridViewCellEventArgs(columnIndex, rowIndex))
        enterAfterRemove = removing
        moving = True
        Try
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        Finally
            moving = False
        End Try
    End Function

    ''' <summary>Enters the current row as the framework enters a new one: with no current row in RowEnter.</summary>
    Private Sub EnterCurrentRowAgain()
        If CurrentCell Is Nothing Then Exit Sub
        Dim column As Integer = CurrentCell.ColumnIndex, row As Integer = CurrentCell.RowIndex
        moving = True
        MyBase.SetCurrentCellAddressCore(-1, -1, False, False, False)
        moving = False
        SetCurrentCellAddressCore(column, row, True, False, False)
    End Sub

    Protected Overrides Sub OnRowsRemoved(e As DataGridViewRowsRemovedEventArgs)
        MyBase.OnRowsRemoved(e)
        If Not enterAfterRemove Then Exit Sub
        enterAfterRemove = False
        EnterCurrentRowAgain()
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Not Visible OrElse shown Then Exit Sub
        shown = True
        EnterCurrentRowAgain()
    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        If CurrentCell IsNot Nothing Then OnRowEnter(New DataGridViewCellEventArgs(CurrentCell.ColumnIndex, CurrentCell.RowIndex))
    End Sub

    Protected Overrides Sub OnRowEnter(e As DataGridViewCellEventArgs)
        If Not moving Then MyBase.OnRowEnter(e)
    End Sub

    Protected Overrides Sub OnRowLeave(e As DataGridViewCellEventArgs)
        If Not moving Then MyBase.OnRowLeave(e)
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
