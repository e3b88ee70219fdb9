' Shows the floors and, for the selected floor, the rooms on it, and lets the user add, rename or
' delete floors. On load it uses the shared global tables when the database is Access, and
' otherwise loads its own tables by query. Entering a floor row stores that row in rowFloor and
' refilters the room view. The Add, Edit and Delete buttons act on that shared selection and write
' changes back through fnDatabaseUpdate. A floor key is its building key shifted left 8 bits plus
' an index, and room keys for a floor fall strictly between floor << 8 and (floor + 1) << 8.
Imports System.ComponentModel
Imports Key_Manager.modDatabase

Public Class frmFloors
    Private dtBuildings As DataTable
    Private dtFloors As DataTable
    Private dtDoors As DataTable
    Private dvRooms As DataView
    Private rowFloor As DataRow

    Public Sub New()
        'This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.Floors
        dgvFloors.AutoGenerateColumns = False
        colName.HeaderText = My.Resources.Floors
        colBuilding.HeaderText = My.Resources.Buildings
        ' The room column header depends on the Alrevo flag, as do the delete message and the help
        ' topic.
        colGuestRoom.HeaderText = If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms)
        btnAdd.Text = My.Resources.Add
        btnEdit.Text = My.Resources.Edit
        btnDelete.Text = My.Resources.DeleteX
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmFloors_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            If (modKeyManagerSettings.KeyManagerSettings.DBIsAccess) Then
                dtBuildings = gdtBuildings
                dtFloors = gdtFloors
                dtDoors = gdtDoors
            Else
                dtBuildings = fnSet_DA_Buildings("SELECT * FROM Buildings")
                dtFloors = fnSet_DA_Floors("SELECT * FROM Floors")
                dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
            End If

            dgvRooms.AutoGenerateColumns = False
            ' Starts with the same "RedBr = 0" filter that RowEnter applies when no floor row is
            ' current.
            dvRooms = New DataView(dtDoors, "RedBr = 0", "Name", DataViewRowState.CurrentRows)
            dgvRooms.DataSource = New BindingSource(dvRooms, Nothing)

            colBuilding.ValueMember = "RedBr"
            colBuilding.DisplayMember = "Name"
            colBuilding.DataSource = New BindingSource(dtBuildings, Nothing)

            ' Lists only floors whose key is below &HFF00, sorted by name.
            dgvFloors.DataSource = New BindingSource(New DataView(dtFloors, String.Format("RedBr < {0}", &HFF00), "Name", DataViewRowState.CurrentRows), Nothing)
            ' Attached by hand rather than with Handles, so FormClosing detaches this same
            ' delegate.
            AddHandler dgvFloors.RowEnter, AddressOf dgvFloors_RowEnter

            If dgvFloors.Rows.Count > 0 Then
                ' Fills the room list for the first current row at once, instead of waiting for
                ' the user to enter a row.
                dgvFloors_RowEnter(dgvFloors, New DataGridViewCellEventArgs(0, dgvFloors.CurrentRow.Index))
            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub frmFloors_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        RemoveHandler dgvFloors.RowEnter, AddressOf dgvFloors_RowEnter
    End Sub

    Private Sub dgvFloors_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then
            rowFloor = Nothing
            dvRooms.RowFilter = "RedBr = 0"
            Exit Sub
        End If

        ' rowFloor is the selection that Edit and Delete act on.
        rowFloor = CType(dgvFloors.Rows(e.RowIndex).DataBoundItem, DataRowView).Row

        Dim floor As Integer = CInt(rowFloor("RedBr"))
        ' For example, floor key 513 gives "RedBr > 131328 AND RedBr < 131584", because 513 << 8 =
        ' 131328 and 514 << 8 = 131584.
        dvRooms.RowFilter = String.Format("RedBr > {0} AND RedBr < {1}", floor << 8, (floor + 1) << 8)
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Using Forma As New frmFloor(0)
            If Forma.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Dim row As DataRow = dtFloors.NewRow
            Dim iBuilding As Integer = CInt(Forma.comboBuildings.SelectedValue)

            Dim i As Integer
            ' Finds the lowest index from 1 to 250 not yet used under the building. For building
            ' 2, the keys checked are 513, 514 and so on. If all 250 are taken, the loop ends with
            ' i = 251.
            For i = 1 To 250
                If Not dtFloors.Rows.Contains((iBuilding << 8) + i) Then
                    Exit For
                End If
            Next
            row("RedBr") = (iBuilding << 8) + i

            row("Name") = Forma.txtName.Text
            row("Building") = iBuilding

            dtFloors.Rows.Add(row)
            fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors)
            End Using

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            If (IsNothing(rowFloor)) Then Exit Sub

            ' The dialog gets the floor key, but only the name is copied back, so the key and
            ' building stay the same.
            Dim Forma As New frmFloor(CInt(rowFloor("RedBr")))
            If Forma.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            rowFloor("Name") = Forma.txtName.Text

            fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors)

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try

            ' The floor with key 1001 is never deleted.
            If (IsNothing(rowFloor)) OrElse CInt(rowFloor("RedBr")) = 1001 Then Exit Sub

            ' Counts doors whose Floor column equals this floor key. Deletion is refused while any
            ' remain.
            Dim N As Integer = dtDoors.Select("Floor = " + rowFloor("RedBr").ToString()).Count
            If (N > 0) Then
                MsgBox(My.Resources.msgDeleteRoomFirstF & vbCrLf & vbCrLf & N.ToString & " " & If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms))
                Exit Sub
            End If
            If MsgBox(My.Resources.msgDeleteFloor, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            ' Delete only marks the row; fnDatabaseUpdate then sends the deletion to the database.
            rowFloor.Delete()

            fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors)

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, If(Alrevo, "floorsSud", "floors"))
    End Sub
End Class
