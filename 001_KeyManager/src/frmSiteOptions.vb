''' <summary>
''' Edits site-wide settings kept as key/value rows of the Sistem table, where each setting is found
''' by its primary key and its value sits in Value1. For an existing site, Load fills the controls
''' from those rows, and Save writes them back and pushes the table through fnDatabaseUpdate. Door
''' groups carry a SelectedX flag that two filtered grids share, so toggling the flag moves a group
''' between the grids. That flag is read from and written back to one comma-separated setting. For a
''' new site only the mode panel is usable, guest options stay hidden and Save writes nothing.
''' </summary>
Public Class frmSiteOptions

    Private ReadOnly IsNewSite As Boolean
    ''' <summary>
    ''' These tables remain Nothing when IsNewSite is True, because Load fills them only for an
    ''' existing site.
    ''' </summary>
    Private dtSistem As DataTable, dtDoors As DataTable, dtDoorGroups As DataTable, dtTimeZones As DataTable
    Public Sub New(ByVal _IsNewSite As Boolean)
        InitializeComponent()
        IsNewSite = _IsNewSite


        'Defaults settings
        lblSite.Text = My.Resources.SiteName
        Me.Text = My.Resources.SiteOptions
        lblSector.Text = String.Format("Mifare Classic - {0}", My.Resources.UseSectors)
        lblSectorChangeWarning.Text = My.Resources.SectorChangeWarning
        ' Putting the disable entry at index 0 lets the combo index be stored as the "Card Sector"
        ' value directly, with 0 meaning disabled.
        ComboSectors.Items.Insert(0, My.Resources.DisableX)
        lblHotelMode.Text = My.Resources.SystemMode
        rbHotelMode.Text = If(Alrevo, My.Resources.AlrevoHotelMode, My.Resources.HotelMode)
        rbAccessMode.Text = If(Alrevo, My.Resources.AlrevoAccessControl, My.Resources.AccessControl)
        ' The SysMode placeholder is replaced with the mode label's text, so this must run after
        ' lblHotelMode.Text is set.
        lblHotelModeHelp.Text = Replace(My.Resources.HotelModeHelp, "SysMode", lblHotelMode.Text)
        lblGuestOptions.Text = My.Resources.GuestOptions
        lblGuestStartHour.Text = My.Resources.GuestStartHour
        CheckEnableStartHourChange.Text = My.Resources.EnableStartHourChange
        checkEnableFromDate.Text = My.Resources.EnableFromDate
        lblGuestEndHour.Text = My.Resources.GuestEndHour
        CheckEnableEndHourChange.Text = My.Resources.AllowEndDateChange
        lblGuestDefaultDays.Text = My.Resources.GuestDefaultDays
        lblGuestMaxDays.Text = My.Resources.GuestMaxDays
        CheckMandatoryGuestDescription.Text = My.Resources.MandatoryGuestDescription
        CheckEnableGuestTimezoneForDoors.Text = String.Format("{0} {1}", My.Resources.EnableGuestTimezoneForDoors, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
        lblGuestDefaultTimeZone.Text = My.Resources.GuestDefaultTimeZone
        lblGuestsOptionalDoorGroups.Text = String.Format("{0} {1}", My.Resources.GuestOptionalAccess, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
        colNameGroup.HeaderText = My.Resources.OptionalX
        colGroupNameOFF.HeaderText = My.Resources.Denied

        ' The system mode can be chosen only when creating a site; an existing site shows its
        ' stored mode without allowing a change.
        flpMode.Enabled = _IsNewSite

        btnSave.Text = My.Resources.SaveX
        btnExit.Text = If(IsNewSite, My.Resources.CancelX, My.Resources.CloseX)
    End Sub

    Private Sub frmSiteOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            If IsNewSite Then
                ' A new site starts on index 1, the first entry after the disable entry.
                ComboSectors.SelectedIndex = 1
            Else
                ' With Access the form edits the shared global tables themselves, so SelectedX and
                ' Value1 changes land in them; otherwise it queries its own tables.
                If KeyManagerSettings.DBIsAccess Then
                    dtSistem = gdtSistem
                    dtDoorGroups = gdtDoorGroups
                    dtDoors = gdtDoors
                    dtTimeZones = gdtTimeZones
                Else
                    dtSistem = fnSet_DA_Sistem("SELECT * FROM Sistem")
                    dtDoorGroups = fnSet_DA_DoorGroups()
                    dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
                    dtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")
                End If

                ' Rows.Find relies on Sistem's primary key; a missing setting returns Nothing, the
                ' indexer throws, and the Catch shows a message with the remaining controls left
                ' unfilled.
                txtSiteName.Text = dtSistem.Rows.Find("SiteName")("Value1").ToString
                ComboSectors.SelectedIndex = CInt(dtSistem.Rows.Find("Card Sector")("Value1"))
                rbHotelMode.Checked = CBool(dtSistem.Rows.Find("HotelMode")("Value1"))

                ' The hour is stored as "HH:mm" text (see Save), so for "14:00" it parses to
                ' today's date at 14:00 and only the time is used.
                dtpGuestStartHour.Value = Convert.ToDateTime(dtSistem.Rows.Find("GuestStartHour")("Value1").ToString)
                checkEnableFromDate.Checked = CBool(dtSistem.Rows.Find("EnableGuestFromDate")("Value1"))
                CheckEnableStartHourChange.Checked = CBool(dtSistem.Rows.Find("EnableGuestStartHourChange")("Value1"))
                dtpGuestEndHour.Value = Convert.ToDateTime(dtSistem.Rows.Find("GuestEndHour")("Value1").ToString)
                CheckEnableEndHourChange.Checked = CBool(dtSistem.Rows.Find("EnableGuestEndHourChange")("Value1"))
                txtGuestDefaultDays.Text = dtSistem.Rows.Find("GuestDefaultDays")("Value1").ToString
                txtGuestMaxDays.Text = dtSistem.Rows.Find("GuestMaxDays")("Value1").ToString
                CheckMandatoryGuestDescription.Checked = CBool(dtSistem.Rows.Find("GuestDescription")("Value1"))
                CheckEnableGuestTimezoneForDoors.Checked = CBool(dtSistem.Rows.Find("EnableGuestTimeZoneDoors")("Value1"))
                'Time zone
                comboTimeZone.DataSource = New BindingSource(dtTimeZones, Nothing)
                ' Set after binding, because the value is matched against the bound time zone
                ' rows.
                comboTimeZone.SelectedValue = CInt(dtSistem.Rows.Find("GuestDefaultTimeZone")("Value1"))

                dgvGroups.AutoGenerateColumns = False
                ' Both views filter the same dtDoorGroups, excluding RedBr 0, so changing a row's
                ' SelectedX moves it to the other grid without rebinding.
                dgvGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

                dgvGroupsOFF.AutoGenerateColumns = False
                dgvGroupsOFF.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

                ' The stored list then overwrites every SelectedX flag, so the grids show the
                ' saved selection rather than whatever the table held.
                fillDoorGroupsGrid(dtSistem.Rows.Find("GuestOptionalDoorGroups")("Value1").ToString)
            End If

            'Guest options
            rbkHotelMode_CheckedChanged(Nothing, Nothing)
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmSiteOptions_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Checks run only when closing with OK; e.Cancel keeps the form open, and both checks run,
        ' so both messages can appear.
        If DialogResult = Windows.Forms.DialogResult.OK Then
            If txtSiteName.TextLength = 0 Then
                MsgBox(My.Resources.EnterSiteName)
                ActiveControl = txtSiteName
                e.Cancel = True
            End If

            If rbHotelMode.Checked = False AndAlso rbAccessMode.Checked = False Then
                MsgBox(My.Resources.SelectSystemMode)
                e.Cancel = True
            End If
        End If
    End Sub

#Region "Guest Options"

    Private Sub txtGuestMaxDays_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGuestDefaultDays.KeyPress, txtGuestMaxDays.KeyPress
        ' Handled takes the filter's result, and True discards the key.
        e.Handled = KeyPressFilters.isNumericText(Asc(e.KeyChar))
    End Sub

    Private Sub rbkHotelMode_CheckedChanged(sender As Object, e As EventArgs) Handles rbHotelMode.CheckedChanged
        flpGuestOptions.Visible = rbHotelMode.Checked AndAlso IsNewSite = False
    End Sub

#End Region

#Region "Door Groups"

    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        ' A click in the move-off column clears SelectedX on the group found by its RedBr key; the
        ' view filters then shift it to the other grid.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294L AndAlso e.ColumnIndex = colGroupSelectOFF.Index Then
            dtDoorGroups.Rows.Find(CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value))("SelectedX") = False
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294L AndAlso e.ColumnIndex = colGroupSelectON.Index Then
            dtDoorGroups.Rows.Find(CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value))("SelectedX") = True
        End If
    End Sub

    Private Sub dgvGroups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294L Then
            Dim DoorsInfo As String = String.Format("{0}{1}", vbCrLf, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))

            ' The group number is put into a filter, e.g. group 3 gives "DoorGroup = 3", and
            ' matching door names are listed one per line under the heading.
            Dim Doors() As DataRow = dtDoors.Select(String.Format("DoorGroup = {0}", dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value))

            For Each Door As DataRow In Doors
                DoorsInfo += String.Format("{0}{1}", vbCrLf, Door("Name"))
            Next

            MsgBox(DoorsInfo)
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupsOFF.CellDoubleClick
        If e.RowIndex >= 0 AndAlso e.RowIndex <= 4294967294L Then
            Dim DoorsInfo As String = String.Format("{0}{1}", vbCrLf, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))

            Dim Doors() As DataRow = dtDoors.Select(String.Format("DoorGroup = {0}", dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value))

            For Each Door As DataRow In Doors
                DoorsInfo += String.Format("{0}{1}", vbCrLf, Door("Name"))
            Next

            MsgBox(DoorsInfo)
        End If
    End Sub

    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' This also flags any RedBr 0 group, which no grid shows; fillDoorGroupRow drops 0 when
        ' saving.
        For Each row As DataRow In dtDoorGroups.Rows
            row("SelectedX") = True
        Next
    End Sub

    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        For Each row As DataRow In dtDoorGroups.Rows
            row("SelectedX") = False
        Next
    End Sub

    Private Sub btnRestoreGroups_Click(sender As Object, e As EventArgs) Handles btnRestoreGroups.Click
        ' Discards unsaved toggles by reapplying the list currently held in dtSistem.
        fillDoorGroupsGrid(dtSistem.Rows.Find("GuestOptionalDoorGroups")("Value1").ToString)
    End Sub

#End Region

#Region "Buttons"

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            If Not IsNewSite Then
                ' A guest time zone is required before any setting is written.
                If comboTimeZone.Text = "" Then
                    MsgBox(My.Resources.SelectGuestsTimeZone)
                    Exit Sub
                End If

                dtSistem.Rows.Find("SiteName")("Value1") = txtSiteName.Text
                dtSistem.Rows.Find("Card Sector")("Value1") = ComboSectors.SelectedIndex
                dtSistem.Rows.Find("HotelMode")("Value1") = rbHotelMode.Checked

                ' Saved as text such as "14:00", which Load converts back with Convert.ToDateTime.
                dtSistem.Rows.Find("GuestStartHour")("Value1") = Format(dtpGuestStartHour.Value, "HH:mm")
                dtSistem.Rows.Find("EnableGuestFromDate")("Value1") = checkEnableFromDate.Checked
                dtSistem.Rows.Find("EnableGuestStartHourChange")("Value1") = CheckEnableStartHourChange.Checked
                dtSistem.Rows.Find("GuestEndHour")("Value1") = Format(dtpGuestEndHour.Value, "HH:mm")
                dtSistem.Rows.Find("EnableGuestEndHourChange")("Value1") = CheckEnableEndHourChange.Checked
                dtSistem.Rows.Find("GuestDefaultDays")("Value1") = txtGuestDefaultDays.Text
                dtSistem.Rows.Find("GuestMaxDays")("Value1") = txtGuestMaxDays.Text
                dtSistem.Rows.Find("GuestDescription")("Value1") = CheckMandatoryGuestDescription.Checked
                dtSistem.Rows.Find("EnableGuestTimeZoneDoors")("Value1") = CheckEnableGuestTimezoneForDoors.Checked
                'Time zone
                dtSistem.Rows.Find("GuestDefaultTimeZone")("Value1") = CInt(comboTimeZone.SelectedValue)
                ' Rebuilds the optional door group list from the current SelectedX flags into this
                ' row's Value1.
                fillDoorGroupRow(dtSistem.Rows.Find("GuestOptionalDoorGroups"))

                ' Both the Access and SQL adapters are passed, and the confirmation shows only
                ' when the update reports success.
                If fnDatabaseUpdate(dtSistem, gACC_DA_Sistem, gSQL_DA_Sistem) Then MsgBox(My.Resources.ChangesSaved)
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        If Not IsNewSite Then Close()
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "siteoptions")
    End Sub

#End Region

#Region "Functions"

    Public Sub fillDoorGroupsGrid(ByVal doorGroups As String)

        Dim doorGroupsArray As Integer() = {}
        ' An empty setting leaves the array empty so every group ends up deselected; splitting ""
        ' would give one empty item that CInt cannot convert.
        If doorGroups.Length > 0 Then
            ' For "2,5" this gives {2, 5}; any non-numeric item throws to the caller.
            doorGroupsArray = Array.ConvertAll(Split(doorGroups, ","), Function(x) CInt(x))

        End If
        For Each rowDG As DataRow In dtDoorGroups.Rows
            ' With {2, 5}, only the groups whose RedBr is 2 or 5 become selected and every other
            ' group is cleared.
            rowDG("SelectedX") = doorGroupsArray.Contains(CInt(rowDG("RedBr")))
        Next
    End Sub

    Public Sub fillDoorGroupRow(ByRef rowDG As DataRow)
        Dim doorGroups As New List(Of Integer)
        For Each rowDoorGroup As DataRow In dtDoorGroups.Rows
            If CBool(rowDoorGroup("SelectedX")) Then doorGroups.Add(CInt(rowDoorGroup("RedBr")))
        Next
        ' Drops one 0 entry, since group 0 is shown in neither grid but can be flagged by Select
        ' All.
        doorGroups.Remove(0)

        ' Selected groups 2 and 5 become "2,5"; none selected gives an empty string, which
        ' fillDoorGroupsGrid reads as no groups.
        rowDG("Value1") = Join(Array.ConvertAll(doorGroups.ToArray, Function(x) x.ToString), ",")
    End Sub

#End Region
End Class
