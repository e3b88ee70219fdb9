' Dialog that collects the settings for one new door (DoorType 0) or room (any other DoorType) and
' returns DialogResult OK once they pass validation; it writes no row to dtDoors itself. The
' constructor stores the caller's DataTables, hides the controls that do not apply to the type and
' sets the captions. Load then binds the combos to those tables and applies reader-specific
' visibility. Changing the device model recomputes the IsUZReader/IsXPRReader pair and reruns
' SetVisibility. The add-building, add-floor and add-group buttons append rows to the shared
' tables and persist them at once through fnDatabaseUpdate.
Imports System.Reflection
Public Class frmDoor
#Region "Public Declarations"
    Friend listActionCombo() As System.Windows.Forms.ComboBox
    Friend listActionTime() As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Built in Load as two lists, one per free access period, each ordered Sunday through Saturday
    ''' and then Holiday (8 boxes). The select-all and clear-all handlers index them by the period
    ''' number stored in a button's Tag.
    ''' </summary>
    Friend listActionDays() As List(Of System.Windows.Forms.CheckBox)
    ''' <summary>
    ''' Set from the chosen device model. IsXPRReader starts True and is kept as the opposite of
    ''' IsUZReader, so SetVisibility runs again only when the reader family actually changes.
    ''' </summary>
    Dim IsUZReader As Boolean
    Dim IsXPRReader As Boolean = True
#End Region

#Region "Dim"
    Dim dtBuildings As DataTable
    Dim dtFloors As DataTable
    Dim ReadOnly dtDoors As DataTable
    Dim dtDoorGroups As DataTable
    Dim ReadOnly DoorType As Byte
#End Region

#Region "Constructor"
    Public Sub New(ByVal _DoorType As Byte, ByVal _dtDoors As DataTable, ByVal _dtDoorGroups As DataTable, ByVal _dtBuildings As DataTable, ByVal _dtFloors As DataTable)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dtDoors = _dtDoors
        dtDoorGroups = _dtDoorGroups
        DoorType = _DoorType
        dtBuildings = _dtBuildings
        dtFloors = _dtFloors

        ' Doors pick a door group and have no building, floor or exit path. Every other type takes
        ' the Else branch and gets building and floor instead of a group.
        If DoorType = 0 Then
            dgvExitDoors.Visible = False
            FlowLayoutPanel2.SetFlowBreak(comboBuildings, True)
            btnAddBuilding.Visible = False
            btnAddFloor.Visible = False
            lblFloor.Visible = False
            comboFloors.Visible = False
            lblBuilding.Visible = False
            comboBuildings.Visible = False

            TabControlDoor.TabPages.Remove(TabExitPath)
            lblDoorGroup.Text = My.Resources.CommonDoorsGroup
            ' Offered only while fewer than 255 groups exist, matching the 255-key limit that
            ' btnAddAG_Click enforces.
            CheckMakeDoorGroup.Visible = If(dtDoorGroups.Rows.Count < 255, True, False)
            CheckMakeDoorGroup.Text = My.Resources.CreateDoorgroupForDoor
        Else
            lblDoorGroup.Visible = False
            ComboDoorGroups.Visible = False
            btnAddAG.Visible = False
            lblBuilding.Text = My.Resources.repBuilding
            lblFloor.Text = My.Resources.repFloor
            TabExitPath.Text = My.Resources.AutomaticDoorAssignment
            ColName.HeaderText = My.Resources.CommonDoorGroups
            CheckMakeDoorGroup.Visible = False
        End If
        Me.Text = String.Format("{0} {1}", My.Resources.New1, If(DoorType = 0, If(Alrevo, My.Resources.AlrevoDoor, My.Resources.repDoor), If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room)))
        TabBasic.Text = My.Resources.Basic
        lblName.Text = My.Resources.repName
        lblDevice.Text = My.Resources.Device
        lblOpenTime.Text = My.Resources.LockTime
        CheckToggle.Text = My.Resources.Toggle
        CheckHolidays.Text = My.Resources.Holidays
        CheckIgnoreTimeRestriction.Text = My.Resources.IgnoreTimeTestriction
        lblCreditDectementValue.Text = My.Resources.UseCredit
        lblCreditValues.Text = String.Format("{0} (0 - 255)", My.Resources.CreditDecrementValue)
        CheckBacklight.Text = My.Resources.Backlight
        CheckEnablePrivacyButton.Text = My.Resources.EnablePrivacy
        CheckSignalBadClock.Text = My.Resources.SignalBadClock
        Check3Sec.Text = String.Format("{0} ({1})", My.Resources.AcceptToggleCards, My.Resources.Keep3SecOpen)
        CheckMailbox.Text = My.Resources.MailBoxMode
        checkFeedbackIgnore.Text = My.Resources.DisableFeedback

        TabAutoAction.Text = My.Resources.FreeAccessPeriod
        lblAutoOpen1.Text = My.Resources.FreeAccessPeriod & " 1"
        lblOpenTime1.Text = My.Resources.From
        ComboStartHour1.DataSource = New BindingSource(TZHours, Nothing)
        lblCloseTime1.Text = My.Resources.ToX
        ComboEndHour1.DataSource = New BindingSource(TZHours, Nothing)

        CheckMon1.Text = My.Resources.Monday
        CheckTue1.Text = My.Resources.Tuesday
        CheckWed1.Text = My.Resources.Wednesday
        CheckThu1.Text = My.Resources.Thursday
        CheckFri1.Text = My.Resources.Friday
        CheckSat1.Text = My.Resources.Saturday
        CheckSun1.Text = My.Resources.Sunday
        CheckHol1.Text = My.Resources.Holiday

        lblAutoOpen2.Text = My.Resources.FreeAccessPeriod & " 2"
        lblOpenTime2.Text = My.Resources.From
        ComboStartHour2.DataSource = New BindingSource(TZHours, Nothing)
        lblCloseTime2.Text = My.Resources.ToX
        ComboEndHour2.DataSource = New BindingSource(TZHours, Nothing)

        CheckMon2.Text = My.Resources.Monday
        CheckTue2.Text = My.Resources.Tuesday
        CheckWed2.Text = My.Resources.Wednesday
        CheckThu2.Text = My.Resources.Thursday
        CheckFri2.Text = My.Resources.Friday
        CheckSat2.Text = My.Resources.Saturday
        CheckSun2.Text = My.Resources.Sunday
        CheckHol2.Text = My.Resources.Holiday

        ' Puts OEM.ReaderGroups(1) wherever the literal "UZ" appears in the help text.
        lblTZInfo.Text = Replace(My.Resources.TimeZoneHelp, "UZ", OEM.ReaderGroups(1))

        btnSave.Text = My.Resources.SaveX
        btnExit.Text = My.Resources.CancelX

    End Sub
#End Region

#Region "Form"

    Private Sub frmDoor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ComboDeviceModel.DataSource = New BindingSource(gdtDeviceModels, Nothing)
            ' Lists only groups whose RedBr is above 0, sorted by name.
            ComboDoorGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, "RedBr > 0", "Name", DataViewRowState.CurrentRows), Nothing)
            comboBuildings.DataSource = New BindingSource(dtBuildings, Nothing)
            ' Floor keys are (Building << 8) + n, so this filter drops floors of building 255 and
            ' above (255 << 8 = 65280).
            comboFloors.DataSource = New BindingSource(New DataView(dtFloors, "RedBr < 65280", "Name", DataViewRowState.CurrentRows), Nothing)
            ' Raises comboFloors_SelectedIndexChanged, which also selects the matching building.
            ' With no floors this throws, and the Catch reports it.
            comboFloors.SelectedIndex = 0
            If DoorType = 1 Then
                dgvExitDoors.AutoGenerateColumns = False
                ' The exit-path grid shows every group with a nonzero RedBr, ordered by key rather
                ' than by name.
                dgvExitDoors.DataSource = New BindingSource(New DataView(dtDoorGroups, "RedBr <> 0", "RedBr", DataViewRowState.CurrentRows), Nothing)
            End If

            listActionDays = {New List(Of CheckBox) From {CheckSun1, CheckMon1, CheckTue1, CheckWed1, CheckThu1, CheckFri1, CheckSat1, CheckHol1},
                              New List(Of CheckBox) From {CheckSun2, CheckMon2, CheckTue2, CheckWed2, CheckThu2, CheckFri2, CheckSat2, CheckHol2}}

            ComboDeviceModel.SelectedIndex = 0
            ' Preselects the group whose key is 1. Nothing is selected if no such group is bound.
            ComboDoorGroups.SelectedValue = 1
            ' Starts every free access hour combo at "00".
            For Each combo As ComboBox In flpAutoAction.Controls.OfType(Of ComboBox)()
                combo.Text = "00"
            Next combo
            SetVisibility()
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtName.KeyPress
        ' The filter returns True for keys to reject, which marks them handled so they never reach
        ' the textbox.
        e.Handled = KeyPressFilters.isNameText(Asc(e.KeyChar))
    End Sub

    Private Sub btnAddBuilding_Click(sender As Object, e As EventArgs) Handles btnAddBuilding.Click
        Try
            Dim strBuilding As String = InputBox(My.Resources.Add)
            ' InputBox returns an empty string both on Cancel and on empty input, so both simply
            ' leave.
            If strBuilding.Length = 0 Then Return
            strBuilding = Strings.Left(strBuilding, 50)
            ' Doubling single quotes keeps the name a valid string literal inside the
            ' DataTable.Select filter.
            If dtBuildings.Select("Name = '" & strBuilding.Replace("'", "''") & "'").Count > 0 Then
                MsgBox(My.Resources.BuildingExists)
                Exit Sub
            End If
            ' Takes the lowest unused key from 1 to 250. With keys 1, 2 and 4 present it picks 3.
            ' Rows.Contains needs a primary key on the table.
            Dim RedBr As Integer = 1
            While RedBr <= 250
                If dtBuildings.Rows.Contains(RedBr) = False Then
                    Exit While
                End If
                RedBr += 1
            End While
            If RedBr > 250 Then
                MessageBox.Show(My.Resources.msgMaximumbuildings, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim row = dtBuildings.NewRow()
            row("RedBr") = RedBr
            row("Name") = strBuilding
            dtBuildings.Rows.Add(row)
            fnDatabaseUpdate(dtBuildings, gACC_DA_Buildings, gSQL_DA_Buildings)
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub comboFloors_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comboFloors.SelectedIndexChanged
        ' Looks up the selected floor by primary key and shows the building stored in its Building
        ' column.
        comboBuildings.SelectedValue = CInt(dtFloors.Rows.Find(CInt(comboFloors.SelectedValue))("Building"))
    End Sub

    Private Sub btnAddFloor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddFloor.Click
        Try
            ' frmFloor(0) supplies the building choice and the floor name.
            Using frmFL As New frmFloor(0)
            If frmFL.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
            Dim row = dtFloors.NewRow()
            Dim Building As Integer = CInt(frmFL.comboBuildings.SelectedValue)
            Dim RedBr As Integer = 1
            While RedBr <= 250
                ' Numbering restarts for each building in the high byte. For building 2, the first
                ' free key is tried from 513 (2 << 8 = 512, plus 1) up to 762.
                If dtFloors.Rows.Contains((Building << 8) + RedBr) = False Then
                    Exit While
                End If
                RedBr += 1
            End While
            If RedBr > 250 Then
                MessageBox.Show(My.Resources.msgMaximumFloors, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            row("RedBr") = (Building << 8) + RedBr
            row("Name") = frmFL.txtName.Text
            row("Building") = Building
            dtFloors.Rows.Add(row)
            fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors)
            ' Pumps pending messages so the bound floor view can include the new row before it is
            ' selected.
            Application.DoEvents()
            ' Selecting the new floor also moves the building combo through
            ' comboFloors_SelectedIndexChanged.
            comboFloors.SelectedValue = (Building << 8) + RedBr
            End Using
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ComboDeviceModel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboDeviceModel.SelectedIndexChanged
        ' The picture file is named after the model's value, for example Devices/8.png for model
        ' 8.
        Dim imgFilename As String = String.Format("{0}/Devices/{1}.png", My.Application.Info.DirectoryPath, ComboDeviceModel.SelectedValue)
        ' Image.FromFile keeps the file open, so the previous image is disposed only after it has
        ' been replaced.
        Dim oldImage As System.Drawing.Image = PictureDevice.BackgroundImage
        If System.IO.File.Exists(imgFilename) Then
            PictureDevice.BackgroundImage = System.Drawing.Image.FromFile(imgFilename)
        Else
            PictureDevice.BackgroundImage = Nothing
        End If
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' Shows the model's WebPage column, which lblReaderWeb_Click opens.
        lblReaderWeb.Text = (TryCast(ComboDeviceModel.SelectedItem, DataRowView)).Row.Item("WebPage").ToString
        Dim DeviceType = CByte(ComboDeviceModel.SelectedValue)
        IsUZReader = If(IsUZDevice(DeviceType), True, False)
        ' The backlight option applies only to models 1 and 2, and mailbox mode only to model 8.
        CheckBacklight.Visible = If(DeviceType = 1 OrElse DeviceType = 2, True, False)
        CheckMailbox.Visible = If(DeviceType = 8, True, False)
        ' The two flags are equal only when the reader family has just changed, so this flips
        ' IsXPRReader and refreshes the dependent controls.
        If IsXPRReader = IsUZReader Then
            IsXPRReader = Not IsUZReader
            SetVisibility()
        End If
    End Sub

    Private Sub CheckToggle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckToggle.CheckedChanged
        txtOpenTime.Enabled = Not CheckToggle.Checked
    End Sub

    ''' <summary>
    ''' Shared by the open time and credit value boxes, which both accept digits only.
    ''' </summary>
    Private Sub txtOpenTime_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtOpenTime.KeyPress, txtCreditDecrementValue.KeyPress
        e.Handled = KeyPressFilters.isNumericText(Asc(e.KeyChar))
    End Sub

    Private Sub CheckEnableCredit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEnableCredit.CheckedChanged
        txtCreditDecrementValue.Visible = CheckEnableCredit.Checked
        lblCreditValues.Visible = CheckEnableCredit.Checked
    End Sub

    Private Sub btnAddAG_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddAG.Click
        Try
            Dim newName As String = InputBox(My.Resources.EnterAGName)
            If newName.Length = 0 Then Return
            newName = Strings.Left(newName, 50)
            If dtDoorGroups.Select("Name = '" & newName.Replace("'", "''") & "'").Count > 0 Then
                MsgBox(My.Resources.AGExists)
                Exit Sub
            End If

            Dim RedBr As Integer = 1
            ' Group keys run from 1 to 255. As with buildings, the lowest gap is reused first.
            While RedBr <= 255
                If dtDoorGroups.Rows.Contains(RedBr) = False Then
                    Exit While
                End If
                RedBr += 1
            End While
            If RedBr > 255 Then
                MessageBox.Show(My.Resources.MaxGroupsMessage, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim row = dtDoorGroups.NewRow()
            row("RedBr") = RedBr
            row("Name") = newName
            dtDoorGroups.Rows.Add(row)
            fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
            ' Lets the bound group view pick up the new row so the SelectedValue below can find
            ' it.
            Application.DoEvents()
            ComboDoorGroups.SelectedValue = RedBr

        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub CheckMakeDoorGroup_CheckedChanged(sender As Object, e As EventArgs) Handles CheckMakeDoorGroup.CheckedChanged
        ' When a group is to be created for this door, choosing an existing group is disabled.
        ComboDoorGroups.Enabled = CheckMakeDoorGroup.Checked <> True
    End Sub

    Private Sub SelectAllDays_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click, Button4.Click
        ' The Tag holds 0 or 1 for the period, and indexes 0 to 7 cover all eight day boxes.
        Dim index As Integer = CInt(DirectCast(sender, Button).Tag)
        For day As Integer = 0 To 7
            listActionDays(index)(day).Checked = True
        Next
    End Sub

    Private Sub ClearAllDays_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click, Button8.Click
        Dim index As Integer = CInt(DirectCast(sender, Button).Tag)
        For day As Integer = 0 To 7
            listActionDays(index)(day).Checked = False
        Next
    End Sub

    Private Sub lblReaderWeb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblReaderWeb.Click
        If lblReaderWeb.Text.Length = 0 Then Exit Sub
        Try
            ' Hands the text to the shell, usually opening it in the browser. Any failure is
            ' ignored.
            System.Diagnostics.Process.Start(lblReaderWeb.Text)
        Catch
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Try
            ' An empty name only moves the focus back to the name box, with no message.
            If txtName.TextLength = 0 Then
                txtName.Focus()
                Exit Sub
            End If
            If comboFloors.SelectedIndex < 0 Then
                MessageBox.Show(My.Resources.SelectFloor, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Rooms are limited to 255 per building and floor combination.
            If DoorType = 1 AndAlso dtDoors.Select("Building = " & CInt(comboBuildings.SelectedValue).ToString & " AND Floor = " & CInt(comboFloors.SelectedValue).ToString).Count >= 255 Then
                MsgBox(String.Format("{0} ({1})", My.Resources.msgMaximumDoors, 255))
                comboFloors.Focus()
                Exit Sub
            End If
            ' The name must be unique across the whole doors table, whatever the type.
            Dim result() As DataRow = dtDoors.Select(String.Format("Name = '{0}'", txtName.Text.Replace("'", "''")))
            If result.Count > 0 Then
                MsgBox(My.Resources.NameExists)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If
            ' The limit is lblMaxOpenTime, which SetVisibility sets to 15 or 255. CInt on an empty
            ' box throws and ends in the Catch, so the dialog stays open.
            If CheckToggle.Checked = False AndAlso CInt(txtOpenTime.Text) > CInt(lblMaxOpenTime.Text) Then
                MsgBox(Replace(My.Resources.msgOpenTimesValue, " X", lblMaxOpenTime.Text))
                txtOpenTime.Focus()
                Exit Sub
            End If
            ' Credit values must fit in a byte (0 to 255).
            If CInt(txtCreditDecrementValue.Text) > 255 Then
                MsgBox(Replace(My.Resources.InvalidCreditDecriment, " X", 255.ToString))
                txtCreditDecrementValue.Focus()
                Exit Sub
            End If

            ' Reorders each period so that start comes no later than end. Start index 10 with end
            ' index 8 becomes start 8 and end 10.
            If ComboStartHour1.SelectedIndex > ComboEndHour1.SelectedIndex Then
                Dim selIndex As Integer = ComboStartHour1.SelectedIndex
                ComboStartHour1.SelectedIndex = ComboEndHour1.SelectedIndex
                ComboEndHour1.SelectedIndex = selIndex
            End If
            If ComboStartHour2.SelectedIndex > ComboEndHour2.SelectedIndex Then
                Dim selIndex As Integer = ComboStartHour2.SelectedIndex
                ComboStartHour2.SelectedIndex = ComboEndHour2.SelectedIndex
                ComboEndHour2.SelectedIndex = selIndex
            End If

            ' Rooms carry door group 0.
            If DoorType = 1 Then ComboDoorGroups.SelectedValue = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

#End Region

#Region "Routine"
    ''' <summary>
    ''' Privacy, bad-clock and credit options exist only for the XPR reader family. The credit value
    ''' box and label also need credit enabled.
    ''' </summary>
    Public Sub SetVisibility()
        CheckSignalBadClock.Visible = IsXPRReader
        CheckEnablePrivacyButton.Visible = IsXPRReader
        lblCreditValues.Visible = (IsXPRReader AndAlso CheckEnableCredit.Checked)
        txtCreditDecrementValue.Visible = (IsXPRReader AndAlso CheckEnableCredit.Checked)
        lblCreditDectementValue.Visible = IsXPRReader
        CheckEnableCredit.Visible = IsXPRReader
        ' UZ readers allow up to 15 for the lock time, other readers up to 255, and btnSave_Click
        ' checks against this label.
        lblMaxOpenTime.Text = If(IsUZReader, "15", "255")
    End Sub
#End Region

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' The help topic depends on the Alrevo flag.
        ShowHelp(Me, If(Alrevo, "doorssud", "doors"))
    End Sub

End Class
