''' <summary>
''' Lets the user add, rename and delete door groups, and shows the doors that belong to the group
''' chosen in the upper grid. On load it takes the door and group tables either from shared global
''' tables (Access) or from fresh data-adapter fills, then binds both grids through DataViews sorted
''' by name. Entering a group row stores that row in rowDoorGroup and refilters the door view by the
''' group's RedBr number. Add, edit and delete change dtDoorGroups and then write the table back
''' with fnDatabaseUpdate. The row-enter, rows-added and rows-removed handlers are attached after
''' binding and removed when the form closes.
''' </summary>
Public Class frmDoorGroups
    Private dtDoors As DataTable
    Private dtDoorGroups As DataTable
    ''' <summary>
    ''' Kept as a field so the row-enter handler can change its filter later.
    ''' </summary>
    Private dvDoors As DataView
    ''' <summary>
    ''' The group row last entered in the grid, or Nothing; edit and delete do nothing while it is
    ''' Nothing.
    ''' </summary>
    Private rowDoorGroup As DataRow

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = My.Resources.CommonDoorGroups
        colName.HeaderText = My.Resources.CommonDoorGroups
        colDoorName.HeaderText = If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)

        btnAdd.Text = My.Resources.Add
        btnEdit.Text = My.Resources.Edit
        btnDelete.Text = My.Resources.DeleteX
        btnExit.Text = My.Resources.CloseX

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmALs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If KeyManagerSettings.DBIsAccess Then
                'Doors in one DataTable
                dtDoors = gdtDoors
                dtDoorGroups = gdtDoorGroups
            Else
                ' Doors and DoorGroups separately 
                dtDoorGroups = fnSet_DA_DoorGroups()
                dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
            End If

            dgvDoorGroups.AutoGenerateColumns = False
            ' Group number 0 is left out of the list. Before any row is entered, the door grid
            ' shows only doors whose DoorGroup is 0.
            Dim dvDoorGroups As New DataView(dtDoorGroups, "RedBr <> 0", "Name", DataViewRowState.CurrentRows)
            dgvDoorGroups.DataSource = New BindingSource(dvDoorGroups, Nothing)

            dgvDoors.AutoGenerateColumns = False
            dvDoors = New DataView(dtDoors, "DoorGroup = 0", "Name", DataViewRowState.CurrentRows)
            dgvDoors.DataSource = New BindingSource(dvDoors, Nothing)

            ' These handlers are attached only after both grids are bound, so the row events
            ' raised by that first binding do not run them.
            AddHandler dgvDoorGroups.RowEnter, AddressOf dgvDoorGroups_RowEnter
            AddHandler dgvDoorGroups.RowsAdded, AddressOf dgvDoorGroups_RowsAdded
            AddHandler dgvDoorGroups.RowsRemoved, AddressOf dgvDoorGroups_RowsRemoved

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", " &
                   "Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmDoorGroups_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler dgvDoorGroups.RowEnter, AddressOf dgvDoorGroups_RowEnter
        RemoveHandler dgvDoorGroups.RowsAdded, AddressOf dgvDoorGroups_RowsAdded
        RemoveHandler dgvDoorGroups.RowsRemoved, AddressOf dgvDoorGroups_RowsRemoved
    End Sub

    Private Sub dgvDoorGroups_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)
        ' Group numbers handed out in btnAdd_Click go no higher than 255, so Add is switched off
        ' at that row count.
        btnAdd.Enabled = (dgvDoorGroups.Rows.Count < 255)
    End Sub

    Private Sub dgvDoorGroups_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        ' A negative index means no group row is current, so the selection is cleared and only
        ' group-0 doors are listed.
        If e.RowIndex < 0 Then
            rowDoorGroup = Nothing
            dvDoors.RowFilter = "DoorGroup = 0"
        Else
            rowDoorGroup = DirectCast(dgvDoorGroups.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' For example, entering a group whose RedBr cell is 7 sets the filter to "DoorGroup =
            ' 7".
            dvDoors.RowFilter = String.Format("DoorGroup = {0}", dgvDoorGroups(ColRedBr.Index, e.RowIndex).Value)
        End If
    End Sub

    Private Sub dgvDoorGroups_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs)
        btnAdd.Enabled = (dgvDoorGroups.Rows.Count < 255)
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim S As String = InputBox(My.Resources.EnterAGName)
            ' InputBox returns an empty string on Cancel as well as on empty input.
            If S.Length = 0 Then Exit Sub
            S = Microsoft.VisualBasic.Left(S, 50)
            ' Single quotes are doubled so the name stays one literal: A'B becomes Name = 'A''B'.
            ' The whole table is searched, including rows the grid hides.
            If dtDoorGroups.Select(String.Format("Name = '{0}'", S.Replace("'", "''"))).Count > 0 Then
                MsgBox(My.Resources.AGExists)
                Exit Sub
            End If

            ' Finds the lowest unused number from 2 upward. If 2, 3 and 5 are taken, the loop
            ' stops at 4. If 2 through 255 are all taken, it ends at 256 and the add is dropped
            ' without a message.
            Dim NewRedBr As Int32 = 2
            While dtDoorGroups.Rows.Contains(NewRedBr) AndAlso NewRedBr <= 255
                NewRedBr += 1
            End While
            If NewRedBr > 255 Then Exit Sub

            Dim RowNew As DataRow = dtDoorGroups.NewRow
            RowNew("RedBr") = NewRedBr
            RowNew("Name") = S
            dtDoorGroups.Rows.Add(RowNew)
            fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", " &
                   "Exception: ," & ex.Message)
        End Try

    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If rowDoorGroup Is Nothing Then Exit Sub
        Try
            ' The current name is offered as the default text.
            Dim S As String = InputBox(My.Resources.EnterAGName, My.Resources.CommonDoorGroups, rowDoorGroup("Name").ToString())
            If S.Length = 0 Then Exit Sub
            S = Microsoft.VisualBasic.Left(S, 50)
            ' Leaving out the row's own RedBr lets it keep its present name.
            If dtDoorGroups.Select(String.Format("Name = '{0}' AND RedBr <> {1}", S.Replace("'", "''"), rowDoorGroup("RedBr"))).Count > 0 Then
                MsgBox(My.Resources.AGExists)
                Exit Sub
            End If

            rowDoorGroup("Name") = S
            fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", " &
                   "Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If rowDoorGroup Is Nothing Then Exit Sub
        ' Group number 1 can never be deleted.
        If CInt(rowDoorGroup("RedBr")) = 1 Then Exit Sub
        Try
            ' Brisenje na Doorgroup
            Dim DoorsCounter As Int32 = dtDoors.Select("DoorGroup = " & rowDoorGroup("RedBr").ToString).Count
            If DoorsCounter > 0 Then
                MsgBox(My.Resources.DoorsInAG & vbCrLf & vbCrLf &
                       DoorsCounter.ToString & " " & If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
                Exit Sub
            End If

            If MsgBox(My.Resources.DeleteAG & " " & rowDoorGroup("Name").ToString & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Delete only marks the row; fnDatabaseUpdate then removes it from the database,
                ' and the view drops it from the grid.
                rowDoorGroup.Delete()
                fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod.Name & ", " &
                   "Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' The help topic depends on the Alrevo flag, like the door labels set in the constructor.
        ShowHelp(Me, If(Alrevo, "doorsgroupsSud", "doorsgroups"))
    End Sub
End Class
