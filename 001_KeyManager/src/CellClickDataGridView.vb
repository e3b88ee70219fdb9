''' <summary>
''' A DataGridView for the paired Allow/Denied grids, whose CellMouseClick handlers move the clicked
''' row to the other grid (they change the flag the grid's filtered view selects on). Mono's
''' DataGridView raises CellMouseClick from OnMouseClick and then reads the clicked cell again by
''' its row index; when the row was the grid's last one and has left the view, that read throws
''' (index out of range) and ends the program. The .NET Framework raises CellMouseClick last, after
''' its own work on the click. This grid raises it once the base OnMouseClick is done, as there.
''' </summary>
Friend Class CellClickDataGridView
    Inherits System.Windows.Forms.DataGridView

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
