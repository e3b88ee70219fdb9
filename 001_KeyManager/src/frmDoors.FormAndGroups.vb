' Sets up the window for editing doors (type 0) or rooms (any other type), loads its building,
' floor, door, door-group and device-model tables, and keeps the detail panel in step with the
' selected grid row. The constructor fixes the control set and localized captions from the type,
' and Load then binds the tables, wires the selection handlers and shows the first row. Selecting
' a row, in the grid or through ComboDoors, sets the shared rowDoor and refills the details. On
' closing, once a UZ door has been added, the Access database file is copied to a timestamped
' backup, while SQL setups only get a warning.
Partial Public Class frmDoors
    Inherits System.Windows.Forms.Form

    Dim IsXPRReader As Boolean = True

    ''' <summary>
    ''' Type 0 hides the exit-door grid, door-group panel and building and floor pickers; any other
    ''' value hides the common door-group picker and its add button. The title and the name column
    ''' header come from Alrevo resources when that flag is set.
    ''' </summary>
    Public Sub New(ByVal _DoorType As Byte)
        InitializeComponent()
        DoorType = _DoorType
        If DoorType = 0 Then
            dgvExitDoors.Visible = False
            flpDoorGroups.Visible = False
            lblFloor.Visible = False
            comboFloors.Visible = False
            lblBuilding.Visible = False
            comboBuildings.Visible = False
            Text = If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)
            colName.HeaderText = Text
        Else
            lblDoorGroup.Visible = False
            ComboDoorGroups.Visible = False
            btnAddAG.Visible = False
            lblBuilding.Text = My.Resources.repBuilding
            lblFloor.Text = My.Resources.repFloor
            Text = If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms)
            colName.HeaderText = Text
        End If
        dgvDoors.AutoGenerateColumns = False
        btnAdd.Text = My.Resources.Add
        btnExit.Text = My.Resources.CloseX
        TabBasic.Text = My.Resources.Basic
        lblName.Text = My.Resources.repName
        lblDevice.Text = My.Resources.Device
        lblDoorGroup.Text = My.Resources.CommonDoorsGroup
        lblOpenTime.Text = My.Resources.LockTime
        CheckToggle.Text = My.Resources.Toggle
        CheckHolidays.Text = My.Resources.Holidays
        CheckIgnoreTimeRestriction.Text = My.Resources.IgnoreTimeTestriction
        lblCreditDectementValue.Text = My.Resources.UseCredit
        ' The label shows the 0 to 255 range that a single byte can hold.
        lblCreditValues.Text = $"{My.Resources.CreditDecrementValue} (0 - 255)"
        CheckBacklight.Text = My.Resources.Backlight
        CheckEnablePrivacyButton.Text = My.Resources.EnablePrivacy
        CheckSignalBadClock.Text = My.Resources.SignalBadClock
        Check3Sec.Text = $"{My.Resources.AcceptToggleCards} ({My.Resources.Keep3SecOpen})"
        CheckMailbox.Text = My.Resources.MailBoxMode
        checkFeedbackIgnore.Text = My.Resources.DisableFeedback
        TabAutoAction.Text = My.Resources.FreeAccessPeriod
        lblAutoOpen1.Text = My.Resources.FreeAccessPeriod & " 1"
        lblOpenTime1.Text = My.Resources.From
        ' Each hour combo gets its own BindingSource over TZHours, so start and end selections
        ' keep separate positions instead of following one shared list.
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
        ' The "UZ" placeholder in the help text becomes the name of reader group 1.
        lblTZInfo.Text = Replace(My.Resources.TimeZoneHelp, "UZ", OEM.ReaderGroups(1))
        colGroupName.HeaderText = $"{My.Resources.AutomaticDoorAssignment}{vbCrLf}({My.Resources.GuestCard})"
        TabPageCards.Text = My.Resources.ConfigCard
        btnInitCard.Text = My.Resources.InitCard
        CheckCardTime.Text = My.Resources.CurrentTime
        ' Date and time pickers both start at the current moment.
        dtpCardDate.Value = Now
        dtpCardTime.Value = Now
        lblInitCard.Text = My.Resources.InitCardManual
        btnConfigCard.Text = My.Resources.ConfigCard
        CheckSetClock.Text = My.Resources.UpdateClock
        checkResetKeysCounters.Text = My.Resources.ResetKeyCounters
        lblConfigCard.Text = My.Resources.ConfigCardManual
        btnClockCard.Text = My.Resources.ClockCard
        CheckClockAllLock.Text = My.Resources.ValidForAllLocks
        CheckReadLockClock.Text = My.Resources.ReadClockFromLock
        lblClockCard.Text = My.Resources.ClockCardManual
        btnClearCard.Text = My.Resources.CLearCard
        lblClearCard.Text = My.Resources.CLearCardManual
        btnSave.Text = My.Resources.SaveX
        btnDeleteDoor.Text = My.Resources.DeleteX
    End Sub
    Private Sub frmDoors_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Access reuses the global tables already held in memory; other databases query every
            ' table afresh.
            Select Case KeyManagerSettings.DBIsAccess
                Case True
                    dtBuildings = gdtBuildings
                    dtFloors = gdtFloors
                    dtDoors = gdtDoors
                    dtDoorGroups = gdtDoorGroups
                Case False
                    dtBuildings = fnSet_DA_Buildings("SELECT * FROM Buildings")
                    dtFloors = fnSet_DA_Floors("SELECT * FROM Floors")
                    dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
                    dtDoorGroups = fnSet_DA_DoorGroups()
            End Select
            ' CByte throws if the site parameter isn't a number from 0 to 255, which lands in the
            ' Catch and closes the form.
            XPRSector = CByte(getSiteParameter("Card Sector"))
            comboBuildings.DataSource = New BindingSource(dtBuildings, Nothing)
            comboFloors.DataSource = New BindingSource(New DataView(dtFloors, "RedBr < 65280", "Name", DataViewRowState.CurrentRows), Nothing)    'ensure line mother rooms not in floors
            If DoorType = 1 Then
                ' Rooms list only DoorType 1 rows, and the exit-door grid shows every door group
                ' with a nonzero RedBr, ordered by RedBr.
                dgvDoors.DataSource = New BindingSource(New DataView(dtDoors, String.Format("DoorType = {0}", 1), "Name", DataViewRowState.CurrentRows), Nothing)
                dgvExitDoors.AutoGenerateColumns = False
                dgvExitDoors.DataSource = New BindingSource(New DataView(dtDoorGroups, "RedBr <> 0", "RedBr", DataViewRowState.CurrentRows), Nothing)
                ComboDoors.DataSource = New BindingSource(New DataView(dtDoors, String.Format("DoorType = {0}", 1), "Name", DataViewRowState.CurrentRows), Nothing)
            Else
                ' Any DoorType other than 1 lists the DoorType 0 rows.
                dgvDoors.DataSource = New BindingSource(New DataView(dtDoors, String.Format("DoorType = {0}", 0), "Name", DataViewRowState.CurrentRows), Nothing)
                ' ComboDoors gets its own DataView, separate from the grid's, so its position
                ' doesn't drag the grid's current row.
                ComboDoors.DataSource = New BindingSource(New DataView(dtDoors, String.Format("DoorType = {0}", 0), "Name", DataViewRowState.CurrentRows), Nothing)
            End If
            ComboDoors.DisplayMember = "Name"
            ComboDoors.ValueMember = "RedBr"
            ' Only groups with a positive RedBr are offered.
            ComboDoorGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, "RedBr > 0", "Name", DataViewRowState.CurrentRows), Nothing)
            ' One list for each free-access period, each ordered Sunday first through Saturday,
            ' with the holiday box last at index 7.
            listActionDays = {New List(Of CheckBox) From {CheckSun1, CheckMon1, CheckTue1, CheckWed1, CheckThu1, CheckFri1, CheckSat1, CheckHol1},
                              New List(Of CheckBox) From {CheckSun2, CheckMon2, CheckTue2, CheckWed2, CheckThu2, CheckFri2, CheckSat2, CheckHol2}}
            ' Only device models whose RedBr is 1, 2 or 9 are offered.
            dvDeviceModels = New DataView(gdtDeviceModels, $"RedBr IN {"(1,2,9)"}", "RedBr", DataViewRowState.CurrentRows)
            ComboDeviceModel.DataSource = New BindingSource(dvDeviceModels, Nothing)

            ' Handlers are attached only after the data sources are set, so the selection events
            ' that binding raises don't run them half-built.
            AddHandler ComboDoors.SelectedIndexChanged, AddressOf ComboDoors_SelectedIndexChanged
            AddHandler ComboDeviceModel.SelectedIndexChanged, AddressOf ComboDeviceModel_SelectedIndexChanged
            AddHandler dgvDoors.RowEnter, AddressOf dgvDoors_RowEnter
            ' The first row is shown explicitly; because formloaded is still False, the RowEnter
            ' guard lets it through.
            If dgvDoors.RowCount > 0 Then dgvDoors_RowEnter(dgvDoors, New DataGridViewCellEventArgs(colName.Index, 0))
            ' Set last, so every earlier step still counts as loading.
            formloaded = True
        Catch ex As Exception
            ' Any load failure reports the method name and closes the form.
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
            Close()
        End Try
    End Sub
    Private Sub frmDoors_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        RemoveHandler ComboDoors.SelectedIndexChanged, AddressOf ComboDoors_SelectedIndexChanged
        RemoveHandler ComboDeviceModel.SelectedIndexChanged, AddressOf ComboDeviceModel_SelectedIndexChanged
        RemoveHandler dgvDoors.RowEnter, AddressOf dgvDoors_RowEnter
        Try
            ' For Access the site file under Database is copied into RepositoryBackup, named after
            ' the site plus "Automatic backup" and a timestamp to the second.
            If UZDoorIsAdded = True Then
                If KeyManagerSettings.DBIsAccess Then
                    Dim BackupLocation = $"{My.Application.Info.DirectoryPath}\Database"
                    Dim backupRepository = $"{BackupLocation}\RepositoryBackup"
                    If Not IO.Directory.Exists(backupRepository) Then IO.Directory.CreateDirectory($"{backupRepository}\")
                    Dim backupTarget = $"{backupRepository}\{LoggedSite.SiteName} Automatic backup {Now:yyyy.MM.dd HH.mm.ss}.accdb"
                    Dim dbSource = $"{BackupLocation}\{LoggedSite.SiteName}.accdb"
                    IO.File.Copy(dbSource, backupTarget)
                    ' The resource's "lf" markers become line breaks and "dbfile" becomes the
                    ' backup path; answering Yes opens Explorer on the backup folder.
                    If MessageBox.Show(Replace(Replace(My.Resources.AutoBackupAccessDB, "lf", vbCrLf), "dbfile", backupTarget), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        System.Diagnostics.Process.Start("explorer.exe", backupRepository)
                    End If
                Else
                    ' Nothing is copied for SQL databases; the user is only warned.
                    MessageBox.Show(My.Resources.AutoBackupSQL, "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            ' A backup failure is only reported, and the form still closes.
            MsgBox("Error in " & Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the grid row whose Name cell equals the combo text, scrolls it to the top, selects it
    ''' and loads its details.
    ''' </summary>
    Private Sub ComboDoors_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            ' SelectedIndex is -1 when nothing is picked, for example while the list is rebound.
            If ComboDoors.SelectedIndex < 0 Then Return
            ' When no row matches, First throws and the Catch returns without changing the
            ' selection.
            Dim drv = (From r As DataGridViewRow In dgvDoors.Rows.Cast(Of DataGridViewRow)()
                       Where r.Cells("colName").Value.ToString = ComboDoors.Text).First
            If drv Is Nothing Then Return
            dgvDoors.FirstDisplayedScrollingRowIndex = drv.Index
            drv.Selected = True
            ' Setting Selected doesn't move CurrentRow, so RowEnter is called by hand; its guard
            ' passes because CurrentRow still points at the old row.
            dgvDoors_RowEnter(dgvDoors, New DataGridViewCellEventArgs(colName.Index, drv.Index))
        Catch
            Exit Sub
        End Try
    End Sub
    Private Sub dgvDoors_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        ' RowEnter fires before CurrentRow moves, so CurrentRow is still the row being left:
        ' moving from row 2 to row 5 gives 2 ≠ 5 and the details load, while re-entering row 2
        ' after loading is skipped.
        If dgvDoors.CurrentRow Is Nothing OrElse dgvDoors.CurrentRow.Index <> e.RowIndex OrElse Not formloaded Then
            ' A negative index means no row, so rowDoor is cleared along with the details.
            If e.RowIndex < 0 Then
                rowDoor = Nothing
                clearDoorDetails()
            Else
                ' rowDoor is the underlying DataRow, taken from the bound DataRowView rather than
                ' from the grid cells.
                rowDoor = CType(dgvDoors.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                fillDoorDetails()
            End If
        End If
    End Sub
    Private Sub dgvDoors_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvDoors.RowsAdded
        ' The editing controls are enabled only while the grid holds at least one row.
        EnableControls(dgvDoors.RowCount > 0)
    End Sub
    Private Sub dgvDoors_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvDoors.RowsRemoved
        ' Mono's grid empties itself here when its data source resets and refills it without
        ' RowsAdded, so the rows are counted once it is done (a closed form is left alone).
        If IsHandleCreated Then BeginInvoke(New Action(Sub() EnableControls(dgvDoors.RowCount > 0)))
    End Sub
    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' Ticks every exit-door group row.
        For Each row As DataGridViewRow In dgvExitDoors.Rows
            row.Cells("ColCheck").Value = True
        Next
    End Sub
    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        ' Unticks every exit-door group row.
        For Each row As DataGridViewRow In dgvExitDoors.Rows
            row.Cells("ColCheck").Value = False
        Next
    End Sub
    Private Sub btnRestoreGroups_Click(sender As Object, e As EventArgs) Handles btnRestoreGroups.Click
        ' Leaves the reset of the ticks to FillExitPath instead of setting cells here.
        FillExitPath()
    End Sub

End Class
