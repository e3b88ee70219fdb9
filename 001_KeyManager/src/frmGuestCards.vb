''' <summary>
''' A form that programs a guest card. On load it takes the system settings, doors, cards, time
''' zones and door groups either from the shared global tables (Access database) or from fresh
''' queries, then applies the guest settings to the pickers, day buttons and door-group grids. The
''' day buttons and date pickers set the validity range. Clicks in the two group grids flip the
''' SelectedX flag of rows in dtDoorGroups, which moves those rows between the optional and denied
''' views. Issuing reads the presented card, requires it to be an Owner = 1 row in dtCards, copies
''' the form values into that row, writes the card and then saves the table.
''' </summary>
Public Class frmGuestCards
    ''' <summary>
    ''' Settings are looked up with Rows.Find by name (for example "GuestDefaultDays"), and each row
    ''' holds its value in Value1. So this table needs a primary key on the name, and every setting
    ''' read in Load must exist, or indexing the Nothing result throws.
    ''' </summary>
    Private dtSistem As DataTable
    Private dtTimeZones As DataTable
    Private dtDoors As DataTable
    Private dtCards As DataTable
    Private dtDoorGroups As DataTable

#Region "Sistem Arguments"
    ''' <summary>
    ''' Text of the GuestOptionalDoorGroups setting, inserted verbatim into "RedBr IN (...)" filter
    ''' expressions, so it must be a comma-separated key list; when empty the group grids are left
    ''' unbound.
    ''' </summary>
    Private groupFilter As String

    ''' <summary>
    ''' These settings are filled once in Load and then read by ResetValues and btnIssueCard_Click.
    ''' </summary>
    Private DefaultStartHour As Date
    Private EnableStartHour As Boolean
    Private EnableFromDate As Boolean
    Private DefaultEndHour As Date
    Private EnableEndHour As Boolean
    Private GuestDefaultDays As Integer
    Private GuestMaxDays As Integer
    Private DescriptionIsMandatory As Boolean
#End Region

#Region "Form Events"
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        
        'Language Resources
        Me.Text = My.Resources.GuestCard
        Me.lblRoom.Text = If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room)
        Me.lblDescription.Text = My.Resources.Description
        Me.lblValidityStart.Text = My.Resources.repValidFrom
        Me.lblValidityEnd.Text = My.Resources.repValidTo
        Me.lblDaysFromNow.Text = String.Format("{0} ({1} - {2})", My.Resources.repDays, My.Resources.From, My.Resources.ToX)
        Me.lblTimeZone.Text = My.Resources.TimeZoneForOptionalAccess
        ' Places the combo 10 pixels right of its label and stretches it to 20 pixels short of the
        ' form width.
        Me.comboTimeZone.Left = lblTimeZone.Left + lblTimeZone.Width + 10
        Me.comboTimeZone.Width = Me.Width - comboTimeZone.Left - 20

        Me.lblGuestsOptionalDoorGroups.Text = String.Format("{0} {1}", My.Resources.GuestOptionalAccess,
                                                            If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
        Me.colNameGroup.HeaderText = My.Resources.OptionalX
        Me.colGroupNameOFF.HeaderText = My.Resources.Denied

        Me.btnIssueCard.Text = My.Resources.IssueGuestCard
        Me.btnExit.Text = My.Resources.CloseX
    End Sub
    Private Sub frmGuestCards_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With Access the fields reference the same global DataTable objects, so SelectedX edits
        ' and card row changes made here are seen in the shared tables.
        If KeyManagerSettings.DBIsAccess = True Then
            dtSistem = gdtSistem
            dtDoors = gdtDoors
            dtCards = gdtCards
            dtTimeZones = gdtTimeZones
            dtDoorGroups = gdtDoorGroups
        Else
            dtSistem = fnSet_DA_Sistem("SELECT * FROM Sistem")
            dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
            ' Only Owner = 1 cards are loaded, which is what btnIssueCard_Click relies on to
            ' recognise a guest card.
            dtCards = fnSet_DA_Cards("SELECT * FROM Cards WHERE Owner = 1")
            dtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")
            dtDoorGroups = fnSet_DA_DoorGroups()
        End If

        comboTimeZone.DataSource = New BindingSource(dtTimeZones, Nothing)
        comboTimeZone.SelectedValue = CInt(dtSistem.Rows.Find("GuestDefaultTimeZone")("Value1"))
        comboTimeZone.Enabled = CBool(dtSistem.Rows.Find("EnableGuestTimeZoneDoors")("Value1"))

        DefaultStartHour = Convert.ToDateTime(dtSistem.Rows.Find("GuestStartHour")("Value1").ToString)
        EnableStartHour = CBool(dtSistem.Rows.Find("EnableGuestStartHourChange")("Value1"))
        EnableFromDate = CBool(dtSistem.Rows.Find("EnableGuestFromDate")("Value1"))
        DefaultEndHour = Convert.ToDateTime(dtSistem.Rows.Find("GuestEndHour")("Value1").ToString)
        EnableEndHour = CBool(dtSistem.Rows.Find("EnableGuestEndHourChange")("Value1"))
        GuestDefaultDays = CInt(dtSistem.Rows.Find("GuestDefaultDays")("Value1"))
        GuestMaxDays = CInt(dtSistem.Rows.Find("GuestMaxDays")("Value1"))
        DescriptionIsMandatory = CBool(dtSistem.Rows.Find("GuestDescription")("Value1"))

        ' The asterisk marks the description as required, matching the check in
        ' btnIssueCard_Click.
        If DescriptionIsMandatory = True Then lblDescription.Text &= " *"

        dtpTimeFrom.Enabled = EnableStartHour
        dtpDateFrom.Enabled = EnableFromDate
        dtpTimeTo.Enabled = EnableEndHour

        ' Must run after the settings above are read, since ResetValues uses them.
        Call ResetValues()

        ' Hides day buttons above the maximum: with GuestMaxDays = 14, buttons 15 to 30 vanish; at
        ' 31 or more all stay visible. Buttons whose text is not numeric are untouched.
        If GuestMaxDays < 31 Then
            For Each btn As Button In flpValues.Controls.OfType(Of Button)()
                If IsNumeric(btn.Text) = True Then btn.Visible = (CInt(btn.Text) <= GuestMaxDays)
            Next
        End If
        ' Only doors with DoorType = 1 are offered; the selected RedBr value is later stored in
        ' GuestRooms.
        ComboDoors.DataSource = New BindingSource(New DataView(dtDoors, "DoorType = 1", "", DataViewRowState.CurrentRows), Nothing)
        ComboDoors.ValueMember = "RedBr"
        ComboDoors.DisplayMember = "Name"

        groupFilter = dtSistem.Rows.Find("GuestOptionalDoorGroups")("Value1").ToString
        If groupFilter.Length > 0 Then
            dgvGroups.AutoGenerateColumns = False
            ' Two live views over the same table, split by SelectedX and sorted by Name, so
            ' changing a row's SelectedX makes it leave one grid and appear in the other.
            dgvGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, $"(RedBr IN ({groupFilter})) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
            dgvGroupsOFF.AutoGenerateColumns = False
            dgvGroupsOFF.DataSource = New BindingSource(New DataView(dtDoorGroups, $"(RedBr IN ({groupFilter})) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
        End If
    End Sub
#End Region

#Region "Buttons / Click / Move / Value Changed Events"
    Private Sub dtpDateFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtpDateFrom.ValueChanged, dtpDateTo.ValueChanged
        ' Whole calendar days between the two dates, ignoring time of day: from the 3rd to the
        ' 10th shows 7, and it goes negative when the end precedes the start.
        Me.lblDays.Text = DateDiff(DateInterval.Day, dtpDateFrom.Value.Date, dtpDateTo.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1).ToString
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click,
                                                                        Button5.Click, Button6.Click, Button7.Click, Button8.Click,
                                                                        Button9.Click, Button10.Click, Button11.Click, Button12.Click,
                                                                        Button13.Click, Button14.Click, Button15.Click, Button16.Click,
                                                                        Button17.Click, Button18.Click, Button19.Click, Button20.Click,
                                                                        Button21.Click, Button22.Click, Button23.Click, Button24.Click,
                                                                        Button25.Click, Button26.Click, Button27.Click, Button28.Click,
                                                                        Button29.Click, Button30.Click, Button0.Click
        ' Each button's text is a day count: the end becomes the start plus that many days, so a
        ' start on the 5th with button "7" gives the 12th. The change then refreshes lblDays
        ' through dtpDateFrom_ValueChanged.
        dtpDateTo.Value = dtpDateFrom.Value.AddDays(CInt(CType(sender, Button).Text))
    End Sub
    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= 4294967294) AndAlso (e.ColumnIndex = colGroupSelectOFF.Index) Then
            ' The group key is read from the key column of the clicked row; clearing SelectedX
            ' moves the group to dgvGroupsOFF.
            dtDoorGroups.Rows.Find(CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value))("SelectedX") = False
        End If
    End Sub
    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= 4294967294) AndAlso (e.ColumnIndex = colGroupSelectON.Index) Then
            ' Setting SelectedX moves the group from the denied grid into the optional grid.
            dtDoorGroups.Rows.Find(CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value))("SelectedX") = True
        End If
    End Sub
    Private Sub dgvGroups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= 4294967294) Then
            Dim groupDetail As String = $"{vbCrLf}{If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)}"
            ' Lists the names of every door whose DoorGroup equals the clicked group's key.
            For Each row As DataRow In dtDoors.Select($"DoorGroup = {dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value}")
                groupDetail &= $"{vbCrLf}{row.Item("Name")}"
            Next
            MsgBox(groupDetail)
        End If
    End Sub
    Private Sub dgvGroupsOFF_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupsOFF.CellDoubleClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= 4294967294) Then
            Dim groupDetail As String = $"{vbCrLf}{If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors)}"
            For Each row As DataRow In dtDoors.Select($"DoorGroup = {dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value}")
                groupDetail &= $"{vbCrLf}{row.Item("Name")}"
            Next
            MsgBox(groupDetail)
        End If
    End Sub
    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' Selects only the groups named in groupFilter.
        For Each row As DataRow In dtDoorGroups.Select($"RedBr IN ({groupFilter})")
            row("SelectedX") = True
        Next
    End Sub
    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        ' Unlike btnAllGroups_Click, this clears every door group row, including rows outside
        ' groupFilter.
        For Each row As DataRow In dtDoorGroups.Rows
            row("SelectedX") = False
        Next
    End Sub
    Private Sub btnIssueCard_Click(sender As Object, e As EventArgs) Handles btnIssueCard.Click
        Try
            If (DescriptionIsMandatory = True) AndAlso (txtDescription.Text.Length = 0) Then
                MsgBox(My.Resources.FillGuestDescription)
                txtDescription.Focus()
                Exit Sub
            End If

            ' When the start date may not be edited it is forced to today before the day count, so
            ' the range always starts on the issuing day.
            If EnableFromDate = False Then
                dtpDateFrom.Value = Now.Date
            End If

            ' Counted in calendar days: the same day gives 0 and is accepted; with GuestMaxDays =
            ' 14, the 1st to the 16th gives 15 and is rejected.
            Dim issueDays As Long = DateDiff(DateInterval.Day, dtpDateFrom.Value.Date, dtpDateTo.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If issueDays < 0 Then
                MessageBox.Show(My.Resources.StartIsAfterEnd, btnIssueCard.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf issueDays > GuestMaxDays Then
                MessageBox.Show($"{My.Resources.ValidityOverMaxDays} ({GuestMaxDays}).", btnIssueCard.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim currentCardDetails As CardIDDetails = GetCardID(False, True)
            ' A failed card read ends the issue with no further message from this method.
            If currentCardDetails.IsCard = False Then Exit Sub

            ' Matches the card's ID string against RedBr among Owner = 1 rows; any other card is
            ' refused.
            Dim currentGuestCard As DataRow = dtCards.Select($"RedBr = '{currentCardDetails.IDString}' AND Owner = 1").FirstOrDefault
            If currentGuestCard Is Nothing Then
                MsgBox(My.Resources.CardIsNotGuestCard)
                Exit Sub
            End If

            currentGuestCard("Detail1") = txtDescription.Text
            currentGuestCard("Options1") = 9 'Guest Card Options
            ' Joins the picker date with the picked time of day rounded to whole minutes: 14:30:45
            ' is 870.75 minutes, CInt gives 871, so the stored start is 14:31.
            currentGuestCard("ValidStart") = DateSerial(dtpDateFrom.Value.Year, dtpDateFrom.Value.Month, dtpDateFrom.Value.Day).AddMinutes(CInt(dtpTimeFrom.Value.TimeOfDay.TotalMinutes))
            currentGuestCard("ValidEnd") = DateSerial(dtpDateTo.Value.Year, dtpDateTo.Value.Month, dtpDateTo.Value.Day).AddMinutes(CInt(dtpTimeTo.Value.TimeOfDay.TotalMinutes))
            currentGuestCard("GuestRooms") = ComboDoors.SelectedValue.ToString
            currentGuestCard("TZ") = CInt(comboTimeZone.SelectedValue)

            Dim groupList As New List(Of Integer)
            ' Collects SelectedX groups from all rows, not only those in groupFilter. Key 0 is
            ' then dropped and the rest joined, so {3, 5, 8} becomes "3,5,8" and no selection
            ' gives an empty string.
            For Each row As DataRow In dtDoorGroups.Rows
                If CBool(row("SelectedX")) = True Then groupList.Add(CInt(row("RedBr")))
            Next
            groupList.Remove(0)
            currentGuestCard("DoorGroups") = Join(Array.ConvertAll(groupList.ToArray, Function(x) x.ToString), ",")

            ' The card is written first and the table saved only after that succeeds; if the save
            ' then fails, the card is already written and only the message reports it.
            If WriteUserCard(True, True, dtDoors, currentGuestCard, "00000000000000") = False Then Exit Sub
            If fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards) = False Then
                MsgBox(My.Resources.FailToUpdateDatabase)
            Else
                ' Log entry 1006 records room, description and end date and time against the card
                ' ID.
                subWriteProgramLog(1006, $"{ComboDoors.Text} >> {txtDescription.Text} >> {dtpDateTo.Value:yyyy.MM.dd} {dtpTimeTo.Value:HH:mm}", currentCardDetails.IDString)
                MsgBox(My.Resources.CardCreated)
            End If
        Catch ex As Exception
            ' Any exception ends the issue with the method name and the exception message.
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "issueguestcard")
    End Sub
#End Region

    Sub ResetValues()
        ' When the start hour may be changed, the picker starts at the current time; otherwise it
        ' shows the configured default.
        dtpTimeFrom.Value = If(EnableStartHour = True, Now(), DefaultStartHour)
        dtpDateFrom.Value = Now.Date
        dtpTimeTo.Value = DefaultEndHour
        ' Default end is today plus GuestDefaultDays; only its date part is later used, the time
        ' coming from dtpTimeTo.
        dtpDateTo.Value = Now.AddDays(GuestDefaultDays)
    End Sub
End Class
