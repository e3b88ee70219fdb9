' Event handlers for a user and card management form. They delete users and cards, add cards, load
' card templates, edit the card detail fields, and choose which door groups, guest doors, floors
' and buildings a card covers. The current selections live in the shared RowUser and rowCard rows:
' dgvCards_RowEnter sets rowCard, and the card handlers and Restore buttons read it afterwards.
' Door, floor and building choices are kept as a SelectedX flag on rows of the shared DataTables.
' In each pair of grids, clicking the select column in the plain grid clears the flag, and
' clicking it in the OFF grid sets it. Deletions and edits are saved by handing the changed
' DataTable and its two data adapters to fnDatabaseUpdate.
Imports System.Data.SqlTypes
Imports Camera_NET
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports MWC
Imports DirectShowLib
Imports Camera_NET.ImageSourceHelpers
Imports System.Data.SqlClient

Partial Public Class frmUsers
    Inherits Form

#Region "Users"

    ''' <summary>
    ''' Deletes the selected user after three checks: it must not be a system account, must own no
    ''' cards, and must be confirmed. Early exits leave the sub before EnableUserTable runs, so the
    ''' table is re-enabled only after the normal path or an exception.
    ''' </summary>
    Private Sub btnDeleteUser_Click(sender As Object, e As EventArgs) Handles btnDeleteUser.Click
        Try
            If IsNothing(RowUser) Then Exit Sub
            ' Users whose RedBr is below 3 are treated as system accounts and are never deleted.
            If CInt(RowUser.Item("RedBr")) < 3 Then
                MsgBox(My.Resources.Resources.UserIsSystemCannotDelete)
                Exit Sub
            End If

            ' A user is refused deletion while any row in dtCards has Owner equal to the user's
            ' RedBr.
            If dtCards.Select(String.Format("Owner = {0}", RowUser.Item("RedBr"))).FirstOrDefault IsNot Nothing Then
                MessageBox.Show(My.Resources.Resources.UserHaveCardsDelete, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MsgBox(My.Resources.Resources.DeleteUser + " " + RowUser.Item("Name").ToString + "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Delete only marks the row; fnDatabaseUpdate then pushes the change through the
                ' user adapters.
                RowUser.Delete()
                fnDatabaseUpdate(dtUsers, gACC_DA_Users, gSQL_DA_Users)
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        EnableUserTable()
    End Sub

    ''' <summary>
    ''' Keeps rowCard in step with the card grid by taking the DataRow behind the bound DataRowView.
    ''' A negative row index clears rowCard and disables the card sub-buttons. fillCardDetails runs
    ''' in both cases, so the detail panel always reflects the current rowCard.
    ''' </summary>
    Private Sub dgvCards_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then
            rowCard = Nothing
            flpCardSubButtons.Enabled = False
        Else
            rowCard = DirectCast(dgvCards.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            flpCardSubButtons.Enabled = True
        End If
        fillCardDetails()
    End Sub

    ''' <summary>
    ''' Rounds the end time to the nearest 5 minutes and drops the seconds. Adding 150 s (half of 5
    ''' minutes) and then truncating the minutes to a multiple of 5 gives rounding. For example,
    ''' 10:07:40 becomes 10:10:10 and then 10:10, while 10:07:20 becomes 10:09:50 and then 10:05. At
    ''' 23:58 it rolls into the next day at 00:00.
    ''' </summary>
    Private Sub dtpTo_Leave(sender As Object, e As EventArgs) Handles dtpTo.Leave
        Dim dt As Date = dtpTo.Value
        dt = dt.AddSeconds(150)
        dtpTo.Value = dt.Date.AddHours(dt.Hour).AddMinutes((dt.Minute \ 5) * 5)
    End Sub

    ''' <summary>
    ''' Shows a readable summary of the selected time zone's two periods, decoded from the packed
    ''' integers TZ1 and TZ2. dtTimeZones needs a primary key for Rows.Find.
    ''' </summary>
    Private Sub btnTZInfo_Click(sender As Object, e As EventArgs) Handles btnTZInfo.Click
        If comboTimeZone.SelectedIndex >= 0 Then
            Dim rowTZ As DataRow = dtTimeZones.Rows.Find(comboTimeZone.SelectedValue)
            If rowTZ IsNot Nothing Then
                Dim Info As String = String.Format("{0} {1}{2}{3}", My.Resources.Resources.TimeZone, rowTZ.Item("Name"), vbCrLf, vbCrLf)
                Info = Info & String.Format("{0} 1 - ", My.Resources.Resources.ValidityDays)
                ' Bits 0-7 are weekday flags indexed into WeekdaysList, so that list needs an
                ' entry for every set bit up to index 7. Bits 8-15 hold the start and bits 16-23
                ' the end, each counted in 10-minute steps.
                Dim tmpTZ1 As Integer = rowTZ.Item("TZ1")
                Dim tmpFromH As Integer = (tmpTZ1 >> 8) And &HFF
                Dim tmpToH As Integer = (tmpTZ1 >> 16) And &HFF
                For i = 0 To 7
                    If (tmpTZ1 And 1 << i) > 0 Then
                        Info = Info & String.Format(", {0}", WeekdaysList(i))
                    End If
                Next
                ' A step count is shown as count\6 hours and (count Mod 6) tens of minutes, with a
                ' literal 0 appended. For example, 51 gives 8 and 3, shown as 8:30.
                Info = Info & String.Format("{0}{1} 1 - {2}:{3}0 - {4}:{5}0", vbCrLf, My.Resources.Resources.ValidityHours, tmpFromH \ 6, tmpFromH Mod 6, tmpToH \ 6, tmpToH Mod 6)

                Info = Info & vbCrLf
                Dim tmpTZ2 As Integer = rowTZ.Item("TZ2")
                tmpFromH = (tmpTZ2 >> 8) And &HFF
                tmpToH = (tmpTZ2 >> 16) And &HFF
                Info = Info & String.Format("{0}{1} 2 - ", vbCrLf, My.Resources.Resources.ValidityDays)
                For i = 0 To 7
                    If (tmpTZ2 And 1 << i) > 0 Then
                        Info = Info & String.Format(", {0}", WeekdaysList(i))
                    End If
                Next
                Info = Info & String.Format("{0}{1} 2 - {2}:{3}0 - {4}:{5}0", vbCrLf, My.Resources.Resources.ValidityHours, tmpFromH \ 6, tmpFromH Mod 6, tmpToH \ 6, tmpToH Mod 6)
                MsgBox(Info)
            End If
        End If
    End Sub

#Region "Left panel - Users, Cards, Photo, buttons"

    ''' <summary>
    ''' Brings to the front the panel that matches the access type: 0 rooms, 1 floors, 2 buildings,
    ''' 3 system picture. Any other value leaves the panels as they are.
    ''' </summary>
    Private Sub ComboAccessType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAccessType.SelectedIndexChanged
        Select Case CByte(ComboAccessType.SelectedValue)
            Case 0
                tlpRooms.BringToFront()
            Case 1
                tlpFloors.BringToFront()
            Case 2
                tlpBuildings.BringToFront()
            Case 3
                PictureBoxSystem.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' The manage-credit button is visible only while the credit option is unchecked.
    ''' </summary>
    Private Sub CheckCredit_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCredit.CheckedChanged
        btnManageCredit.Visible = Not CheckCredit.Checked
    End Sub

    ''' <summary>
    ''' Setting Handled to the filter's result drops the keystroke whenever isNumericText returns
    ''' True.
    ''' </summary>
    Private Sub txtCredit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCredit.KeyPress
        e.Handled = KeyPressFilters.isNumericText(Asc(e.KeyChar))
    End Sub

    ''' <summary>
    ''' An empty field becomes 0, and values above 65534 are clamped to 65534 when focus leaves.
    ''' </summary>
    Private Sub txtCredit_Leave(sender As Object, e As EventArgs) Handles txtCredit.Leave
        If txtCredit.TextLength = 0 Then txtCredit.Text = "0"
        If CInt(txtCredit.Text) > 65534 Then txtCredit.Text = "65534"
    End Sub

    ''' <summary>
    ''' Opens the credit dialog for the card ID shown in hex, but only if the user has rights for
    ''' the chosen access type.
    ''' </summary>
    Private Sub btnManageCredit_Click(sender As Object, e As EventArgs) Handles btnManageCredit.Click
        If Not CheckCardsRights(ComboAccessType.Text) Then
            MsgBox(String.Format("{0} {1} {2}", My.Resources.Resources.NoCardPermission, ComboAccessType.Text, My.Resources.Resources.Cards))
            Exit Sub
        End If
        Dim Credit As New frmCredit(lblCardIDHex.Text)
        Credit.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the credit stored on the card. The value is shown only if the read succeeds and the
    ''' card's ID string equals the selected row's RedBr, so credit from a different card never
    ''' lands in this row's field.
    ''' </summary>
    Private Sub btnReadCredit_Click(sender As Object, e As EventArgs) Handles btnReadCredit.Click
        If rowCard Is Nothing Then Exit Sub
        Dim CardCredit As CardCreditInfo = ReadCardCredit()
        If CardCredit.Success = False Then
            MessageBox.Show(My.Resources.Resources.ErrorReadingCardProperties, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If CardCredit.IDString <> rowCard.Item("RedBr").ToString Then
            MessageBox.Show(My.Resources.Resources.CardNoMatch, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        txtCredit.Text = CardCredit.Credit.ToString
    End Sub

    ''' <summary>
    ''' By the time MouseClick runs, the checkbox has already toggled, so Checked holds the
    ''' requested new state. That state picks the add or remove question. With no card selected, or
    ''' on No, the toggle is undone; on Yes the flag is saved to dtCards.
    ''' </summary>
    Private Sub CheckBlasklisted_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckBlasklisted.MouseClick
        If rowCard Is Nothing Then
            CheckBlasklisted.Checked = Not CheckBlasklisted.Checked
            Exit Sub
        End If
        If MsgBox(If(CheckBlasklisted.Checked, My.Resources.Resources.AddToBlacklistQuestion, My.Resources.Resources.RemoveFromBlacklistQuestion), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            rowCard.Item("Blacklisted") = CheckBlasklisted.Checked
            fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)
        Else
            CheckBlasklisted.Checked = Not CheckBlasklisted.Checked
        End If
    End Sub

    ''' <summary>
    ''' Edits the card colour. The dialog opens on the current colour, and only OK applies a new
    ''' one.
    ''' </summary>
    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        Dim dlgColor As New ColorDialog
        dlgColor.AllowFullOpen = True
        dlgColor.Color = lblCardColor.BackColor
        dlgColor.AnyColor = True
        dlgColor.FullOpen = True
        If dlgColor.ShowDialog() = DialogResult.OK Then
            lblCardColor.BackColor = dlgColor.Color
        End If
    End Sub

    ''' <summary>
    ''' Same 5-minute rounding as dtpTo_Leave. For example, 14:02:29 becomes 14:04:59 and then
    ''' 14:00.
    ''' </summary>
    Private Sub dtpFrom_Leave(sender As Object, e As EventArgs) Handles dtpFrom.Leave
        Dim dt As Date = dtpFrom.Value
        dt = dt.AddSeconds(150)
        dtpFrom.Value = dt.Date.AddHours(dt.Hour).AddMinutes((dt.Minute \ 5) * 5)
    End Sub

#End Region

#Region "Rooms, Groups, Doors"

    ''' <summary>
    ''' The upper bound is above any Integer row index, so in effect only header clicks (negative
    ''' index) are skipped. Clicking the select column unchecks the group found by its key in
    ''' ColRedBrGroup.
    ''' </summary>
    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colGroupSelectOFF.Index Then
                dtDoorGroups.Rows.Find(CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: in the OFF grid, the select column sets the group's SelectedX
    ''' to True.
    ''' </summary>
    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colGroupSelectON.Index Then
                dtDoorGroups.Rows.Find(CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a group lists the names of all doors whose DoorGroup equals the group key.
    ''' The heading text depends on modVarijabli.Alrevo.
    ''' </summary>
    Private Sub dgvGroups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            Dim DoorsList As String = String.Format("{0}{1}", vbCrLf, If(modVarijabli.Alrevo = True, My.Resources.Resources.AlrevoDoors, My.Resources.Resources.Doors))
            Dim Groups() As DataRow = (dtDoors.Select(String.Format("DoorGroup = {0}", dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value)))
            For Each door As DataRow In Groups
                DoorsList = DoorsList & String.Format("{0}{1}", vbCrLf, door.Item("Name"))
            Next
            MsgBox(DoorsList)
        End If
    End Sub

    ''' <summary>
    ''' Same door listing as for dgvGroups, but keyed from the OFF grid's key column.
    ''' </summary>
    Private Sub dgvGroupsOFF_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupsOFF.CellDoubleClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            Dim DoorsList As String = String.Format("{0}{1}", vbCrLf, If(modVarijabli.Alrevo = True, My.Resources.Resources.AlrevoDoors, My.Resources.Resources.Doors))
            Dim Groups() As DataRow = (dtDoors.Select(String.Format("DoorGroup = {0}", dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value)))
            For Each door As DataRow In Groups
                DoorsList = DoorsList & String.Format("{0}{1}", vbCrLf, door.Item("Name"))
            Next
            MsgBox(DoorsList)
        End If
    End Sub

    ''' <summary>
    ''' Marks every door group as selected, whatever its current state.
    ''' </summary>
    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        For Each Door As DataRow In dtDoorGroups.Rows
            Door.Item("SelectedX") = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the selection on every door group.
    ''' </summary>
    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        For Each Door As DataRow In dtDoorGroups.Rows
            Door.Item("SelectedX") = False
        Next
    End Sub

    ''' <summary>
    ''' Discards unsaved group choices by rebuilding them from the selected card through
    ''' fillDoorGroupsGrid.
    ''' </summary>
    Private Sub btnRestoreGroups_Click(sender As Object, e As EventArgs) Handles btnRestoreGroups.Click
        fillDoorGroupsGrid(rowCard)
    End Sub

    ''' <summary>
    ''' Unselects a guest door of this device family using the key in colRedBrGuestsXPR.
    ''' </summary>
    Private Sub dgvGuestDoorsXPR_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsXPR.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = ColSelectDoorXPR.Index Then
                dtDoors.Rows.Find(CInt(dgvGuestDoorsXPR.Item(colRedBrGuestsXPR.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A door is added only while the selected grid shows fewer than 5 rows, which caps these
    ''' clicks at 5 guest doors.
    ''' </summary>
    Private Sub dgvGuestDoorsXPROFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsXPROFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = ColSelectDoorXPROFF.Index Then
                If dgvGuestDoorsXPR.RowCount < 5 Then dtDoors.Rows.Find(CInt(dgvGuestDoorsXPROFF.Item(colRedBrGuestsXPROFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears only selected doors with DoorType 1 and DeviceModel 1, 2 or 9; doors of other models
    ''' keep their flags.
    ''' </summary>
    Private Sub btnClearDoorsXPR_Click(sender As Object, e As EventArgs) Handles btnClearDoorsXPR.Click
        For Each Door As DataRow In dtDoors.Select(String.Format("(DoorType = {0}) AND (SelectedX = TRUE) AND (DeviceModel IN {1})", 1, "(1,2,9)"))
            Door.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnRestoreDoorsXPR_Click(sender As Object, e As EventArgs) Handles btnRestoreDoorsXPR.Click
        ' GuestRooms is a comma-separated list of integers, empty for none, and rowCard has to be set.
        Dim RoomsArray() As Integer = Array.ConvertAll(rowCard.Item("GuestRooms").ToString.Split({","c}, StringSplitOptions.RemoveEmptyEntries), Function(x) CInt(x))
        ' Within the same DoorType 1 and model 1, 2, 9 set, a door ends up selected exactly when
        ' its RedBr is in the list. For example, "3,7" selects doors 3 and 7 and unselects the
        ' rest, and an empty list unselects them all.
        For Each Door As DataRow In dtDoors.Select(String.Format("(DoorType = {0}) AND (DeviceModel IN {1})", 1, "(1,2,9)"))
            Door.Item("SelectedX") = RoomsArray.Contains(CInt(Door.Item("RedBr")))
        Next
    End Sub

    ''' <summary>
    ''' Unselects a guest door in the model 6, 7, 8 family using the key in colRedBrGuestsUZ.
    ''' </summary>
    Private Sub dgvGuestDoorsUZ_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsUZ.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = ColSelectDoorUZ.Index Then
                dtDoors.Rows.Find(CInt(dgvGuestDoorsUZ.Item(colRedBrGuestsUZ.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selection is allowed only while the selected grid has fewer than 16 rows, capping these
    ''' clicks at 16 doors.
    ''' </summary>
    Private Sub dgvGuestDoorsUZOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsUZOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = ColSelectDoorUZOff.Index AndAlso dgvGuestDoorsUZ.RowCount < 16 Then
                dtDoors.Rows.Find(CInt(dgvGuestDoorsUZOFF.Item(colRedBrGuestsUZOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears selected doors of DoorType 1 and DeviceModel 6, 7 or 8 only.
    ''' </summary>
    Private Sub btnClearDoorsUZ_Click(sender As Object, e As EventArgs) Handles btnClearDoorsUZ.Click
        For Each Door As DataRow In dtDoors.Select(String.Format("(DoorType = {0}) AND (SelectedX = TRUE) AND (DeviceModel IN {1})", 1, "(6,7,8)"))
            Door.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnRestoreDoorsUZ_Click(sender As Object, e As EventArgs) Handles btnRestoreDoorsUZ.Click
        ' Reads the same GuestRooms list as the XPR restore, but applies it only to models 6, 7
        ' and 8. Doors of other models are left unchanged.
        Dim RoomsArray() As Integer = Array.ConvertAll(rowCard.Item("GuestRooms").ToString.Split({","c}, StringSplitOptions.RemoveEmptyEntries), Function(x) CInt(x))
        For Each Door As DataRow In dtDoors.Select(String.Format("(DoorType = {0}) AND (DeviceModel IN {1})", 1, "(6,7,8)"))
            Door.Item("SelectedX") = RoomsArray.Contains(CInt(Door.Item("RedBr")))
        Next
    End Sub

#End Region

#Region "Floors"

    ''' <summary>
    ''' Unselects the floor whose key is in colRedBrFlors.
    ''' </summary>
    Private Sub dgvFloors_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloors.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colSelectFloor.Index Then
                dtFloors.Rows.Find(CInt(dgvFloors.Item(colRedBrFlors.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A floor is added only while fewer than 8 are shown as selected.
    ''' </summary>
    Private Sub dgvFloorsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloorsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colSelectFloorOFF.Index Then
                If dgvFloors.RowCount < 8 Then dtFloors.Rows.Find(CInt(dgvFloorsOFF.Item(colRedBrFlorsOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every selected floor.
    ''' </summary>
    Private Sub btnClearFloors_Click(sender As Object, e As EventArgs) Handles btnClearFloors.Click
        For Each floor As DataRow In dtFloors.Select("SelectedX = TRUE")
            floor.Item("SelectedX") = False
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds floor choices from the selected card, dropping unsaved changes.
    ''' </summary>
    Private Sub btnRestoreFloors_Click(sender As Object, e As EventArgs) Handles btnRestoreFloors.Click
        fillFloorsGrid(rowCard)
    End Sub

#End Region

#Region "Buildings"

    ''' <summary>
    ''' Unselects the building whose key is in colRedBrBuildings.
    ''' </summary>
    Private Sub dgvBuildings_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildings.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colSelectBuilding.Index Then
                dtBuildings.Rows.Find(CInt(dgvBuildings.Item(colRedBrBuildings.Index, e.RowIndex).Value)).Item("SelectedX") = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A building is added only while fewer than 16 are shown as selected.
    ''' </summary>
    Private Sub dgvBuildingsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildingsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294 Then
            If e.ColumnIndex = colSelectBuildingOFF.Index Then
                If dgvBuildings.RowCount < 16 Then dtBuildings.Rows.Find(CInt(dgvBuildingsOFF.Item(colRedBrBuildingsOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every selected building.
    ''' </summary>
    Private Sub btnClearBuildings_Click(sender As Object, e As EventArgs) Handles btnClearBuildings.Click
        For Each building As DataRow In dtBuildings.Select("SelectedX = TRUE")
            building.Item("SelectedX") = False
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds building choices from the selected card.
    ''' </summary>
    Private Sub btnRestoreBuildings_Click(sender As Object, e As EventArgs) Handles btnRestoreBuildings.Click
        fillBuildingsGrid(rowCard)
    End Sub

#End Region

#End Region

#Region "Cards"

    ''' <summary>
    ''' Deletes the selected card after its checks: the owner is not a system account, the user has
    ''' rights for the card's access type, the card has expired, and it is not the newest generation
    ''' of its UZID. Deletion also needs confirmation.
    ''' </summary>
    Private Sub btnDeleteCard_Click(sender As Object, e As EventArgs) Handles btnDeleteCard.Click
        If rowCard Is Nothing Then Exit Sub
        ' The system-account test is made on RowUser, the user shown, not on the card row itself.
        If CInt(RowUser.Item("RedBr")) < 3 Then
            MessageBox.Show(My.Resources.Resources.ThisIsSystemAccount, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            If CheckCardsRights(dgvCards.CurrentRow.Cells(ColAccessType.Index).FormattedValue.ToString) = False Then
                MsgBox(String.Format("{0} {1} {2}", My.Resources.Resources.NoCardPermission, dgvCards.CurrentRow.Cells(ColAccessType.Index).Value, My.Resources.Resources.Cards))
                Exit Sub
            End If

            ' A card still valid (ValidEnd after Now) is never deleted.
            If CDate(rowCard.Item("ValidEnd")) > Now Then
                MessageBox.Show(My.Resources.Resources.CardNotExpiredToDelete, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim uzId As Integer = rowCard.Item("UZID")
            Dim uzGen As Integer = rowCard.Item("UZGeneration")
            ' When UZID and UZGeneration are both positive, deletion is refused unless some card
            ' with the same UZID has a higher generation. With generations 1 and 2, generation 2
            ' is blocked and generation 1 may be deleted.
            If uzId > 0 AndAlso uzGen > 0 AndAlso dtCards.Select(String.Format("UZID = {0} AND UZGeneration > {1}", uzId, uzGen)).FirstOrDefault Is Nothing Then
                MessageBox.Show(My.Resources.Resources.CardGenerationLastToDelete, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Number and name are captured before Delete, because a deleted DataRow's current
            ' values can no longer be read for the log entry.
            Dim CardNumber As String = rowCard.Item("RedBr").ToString
            Dim CardName As String = rowCard.Item("Detail1").ToString
            If MsgBox(String.Format("{0}{1}{2}?{3}{4}{5}", My.Resources.Resources.DeleteKey, vbCrLf, rowCard.Item("RedBr"), vbCrLf, vbCrLf, CardName), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                flpCardSubButtons.Enabled = False
                rowCard.Delete()
                fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)
                ' Log event 1004 records the deleted card's name and number.
                subWriteProgramLog(1004, CardName, CardNumber)
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a card for the selected, non-system user. AddNewCardToDB returns True on success, and
    ''' only then are log event 1001 with the hex card ID and the confirmation shown.
    ''' </summary>
    Private Sub btnAddCard_Click(sender As Object, e As EventArgs) Handles btnAddCard.Click
        Try
            If RowUser Is Nothing Then
                MsgBox(My.Resources.Resources.SelectUser)
                Exit Sub
            End If
            If CInt(RowUser.Item("RedBr")) < 3 Then
                MessageBox.Show(My.Resources.Resources.ThisIsSystemAccount, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If AddNewCardToDB() Then
                Call subWriteProgramLog(1001, "", lblCardIDHex.Text)
                MsgBox(My.Resources.Resources.CardCreated)
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception ," & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the card editor from a template row picked in frmTemplatesList; nothing changes unless
    ''' the dialog returns OK. Setting the access type first also raises SelectedIndexChanged, which
    ''' brings the matching panel to the front.
    ''' </summary>
    Private Sub btnLoadTemplate_Click(sender As Object, e As EventArgs) Handles btnLoadTemplate.Click
        Dim rowCardTemplate As DataRow
        Try
            Dim dlgTemplatesList As New frmTemplatesList(dtCardTemplates)
            If dlgTemplatesList.ShowDialog <> DialogResult.OK Then Exit Sub
            rowCardTemplate = TryCast(dlgTemplatesList.comboTemplates.SelectedItem, DataRowView).Row
            Dim at As Integer = rowCardTemplate.Item("AccessType")
            ComboAccessType.SelectedValue = at
            ' In hotel mode, group, floor and building choices are cleared before the template's
            ' are applied. The handlers are called directly, and their arguments are not used.
            If LoggedSite.HotelMode Then
                btnClearGroups_Click(btnClearGroups, Nothing)
                btnClearFloors_Click(btnClearFloors, Nothing)
                btnClearBuildings_Click(btnClearBuildings, Nothing)
            End If
            ' The template row goes through the same fill routines used for cards. Door groups are
            ' always filled, and floors or buildings only for access types 1 and 2.
            fillDoorGroupsGrid(rowCardTemplate)
            Select Case at
                Case 1
                    fillFloorsGrid(rowCardTemplate)
                Case 2
                    fillBuildingsGrid(rowCardTemplate)
                Case 0 ' Rooms
                Case 3 ' System
            End Select
            lblCardColor.BackColor = Color.FromArgb(CInt(rowCardTemplate.Item("Color")))
            dtpFrom.Value = rowCardTemplate.Item("ValidStart")
            dtpTo.Value = rowCardTemplate.Item("ValidEnd")
            ' Options1 bits: 0x01 override privacy, 0x02 three-second open, 0x04 public 24/7, 0x08
            ' guest 24/7, 0x10 credit. For example, 0x13 sets override privacy, three-second open
            ' and credit. Checking credit also hides the manage-credit button through
            ' CheckCredit_CheckedChanged.
            Dim Options1 As Byte = rowCardTemplate.Item("Options1")
            CheckOverridePrivacy.Checked = (Options1 And &H1) = 1
            Check3SecOpen.Checked = (Options1 And &H2) = &H2
            CheckPublicAccess247.Checked = (Options1 And &H4) = 4
            CheckGuestAccess247.Checked = (Options1 And &H8) = 8
            CheckCredit.Checked = (Options1 And &H10) > 0
            comboTimeZone.SelectedValue = CInt(rowCardTemplate.Item("TZ"))
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception ," & ex.Message)
        End Try
    End Sub

#End Region


End Class
