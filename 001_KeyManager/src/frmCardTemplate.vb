''' <summary>
''' Collects the settings for a new card template in a dialog, adds them as a row to the caller's
''' card template table and writes that table to the database. The constructor binds paired grids to
''' DataViews over the caller's door group, floor and building tables, filtered on each row's
''' SelectedX flag. The click handlers therefore only flip that flag, and the row moves between the
''' selected and unselected grid by itself. Load clears every flag first, so each opening starts
''' with nothing selected. The access type decides which panel is shown and whether floors or
''' buildings are saved.
''' </summary>
Public Class frmCardTemplate
    ''' <summary>
    ''' Receives the new template row and is searched for duplicate names; it is the caller's own
    ''' table, so the added row is visible to the caller after saving.
    ''' </summary>
    Dim dtCardTemplates As DataTable
    ReadOnly dtTimeZones As DataTable
    ReadOnly dtDoorGroups As DataTable
    ReadOnly dtFloors As DataTable
    ReadOnly dtBuildings As DataTable
    ''' <summary>
    ''' Decides whether the reader options panel is prepared and whether the floor and building
    ''' grids get bound at all.
    ''' </summary>
    ReadOnly haveXPRDoors As Boolean

    Public Sub New(ByRef _dtCardTemplates As DataTable, ByRef _dtTimeZones As DataTable, ByRef _dtDoorGroups As DataTable, ByRef _dtFloors As DataTable, ByRef _dtBuildings As DataTable, _haveXPRDoors As Boolean)
        InitializeComponent()
        ' The tables are kept as the same instances the caller passed, so SelectedX changes made
        ' here also show in the caller's tables.
        dtCardTemplates = _dtCardTemplates
        dtTimeZones = _dtTimeZones
        dtDoorGroups = _dtDoorGroups
        dtFloors = _dtFloors
        dtBuildings = _dtBuildings
        haveXPRDoors = _haveXPRDoors

        Try
            dtCardTemplates = _dtCardTemplates

            tlpDoors.Dock = DockStyle.Fill
            tlpFloors.Dock = DockStyle.Fill
            tlpBuildings.Dock = DockStyle.Fill
            PictureBoxSystem.Dock = DockStyle.Fill
            ' Image.FromFile throws if the file is absent; the Catch then shows the message and
            ' every setup step after this one is skipped.
            PictureBoxSystem.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/OEM/BackgroundLogo.png")
            Me.Text = My.Resources.CardTemplate

            lblName.Text = My.Resources.repName
            lblDescription.Text = My.Resources.Description
            lblAccessType.Text = My.Resources.AccessType
            lblValidFrom.Text = My.Resources.repValidFrom
            lblValidTo.Text = My.Resources.repValidTo

            lblTimeZone.Text = My.Resources.TimeZone
            lblColor.Text = My.Resources.Color
            btnColor.Text = My.Resources.SetColor

            If haveXPRDoors Then
                ' Rows.Contains looks up the primary key of the device model table, so each reader
                ' picture appears only if a model with key 1 or 4 exists.
                picReader1.Visible = gdtDeviceModels.Rows.Contains(1)
                picReader4.Visible = gdtDeviceModels.Rows.Contains(4)
                lblXPRGroup.Text = OEM.ReaderGroups(0)

                CheckOverridePrivacy.Text = My.Resources.OverridePrivacy
                Check3SecOpen.Text = My.Resources.Keep3SecOpen
                CheckPublicAccess247.Text = My.Resources.PublicAccess247
                CheckGuestAccess247.Text = My.Resources.GuestAccess247

                lblCredit.Text = My.Resources.Credit
                CheckCredit.Text = My.Resources.UnlimitedCredit
            Else
                flpXPRReaders.Visible = False
            End If

            colNameGroup.HeaderText = My.Resources.CommonDoorGroups
            ' The header text tells the user the limits that dgvFloorsOFF and dgvBuildingsOFF
            ' enforce on clicks: 8 floors and 16 buildings.
            If LoggedSite.HotelMode Then
                ColFloorName.HeaderText = String.Format("{0} {1} {2}", My.Resources.LimitWarning, 8, My.Resources.Floors)
                colBuildingName.HeaderText = String.Format("{0} {1} {2}", My.Resources.LimitWarning, 16, My.Resources.Buildings)
            Else
                CheckGuestAccess247.Visible = False
            End If

            dgvGroups.AutoGenerateColumns = False
            ' Selected groups: only rows with RedBr above 0 and SelectedX true, sorted by name;
            ' CurrentRows keeps deleted rows out.
            dgvGroups.DataSource = New BindingSource(New DataView(
                                                    dtDoorGroups, "(RedBr > 0) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)

            dgvGroupsOFF.AutoGenerateColumns = False
            ' Same filter with SelectedX false, so every group with RedBr above 0 sits in exactly
            ' one of the two grids.
            dgvGroupsOFF.DataSource = New BindingSource(New DataView(
                                                    dtDoorGroups, "(RedBr > 0) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)

            ' Floor and building grids are bound only in hotel mode with reader doors; otherwise
            ' they stay empty and clicks on them find no rows.
            If LoggedSite.HotelMode AndAlso haveXPRDoors Then
                dgvFloors.AutoGenerateColumns = False
                ' Floors with RedBr of 65280 or more are excluded from both floor grids and also
                ' from what SaveCard collects.
                dgvFloors.DataSource = New BindingSource(New DataView(
                                                    dtFloors, "(RedBr < 65280) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)

                dgvFloorsOFF.AutoGenerateColumns = False
                dgvFloorsOFF.DataSource = New BindingSource(New DataView(
                                                    dtFloors, "(RedBr < 65280) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)

                dgvBuildings.AutoGenerateColumns = False
                ' Buildings with RedBr of 255 or more are excluded, matching the filter SaveCard
                ' uses.
                dgvBuildings.DataSource = New BindingSource(New DataView(
                                                    dtBuildings, "(RedBr < 255) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)

                dgvBuildingsOFF.AutoGenerateColumns = False
                dgvBuildingsOFF.DataSource = New BindingSource(New DataView(
                                                    dtBuildings, "(RedBr < 255) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows),
                                                    Nothing)
            End If

            btnSave.Text = My.Resources.SaveX
            btnCancel.Text = My.Resources.CloseX

            If LoggedSite.HotelMode Then
                ComboAccessType.DataSource = New BindingSource(gdtAccessTypes, Nothing)
            Else
                ' Outside hotel mode only the access types whose RedBr is 0 or 3 can be chosen, so
                ' the floor and building cases in SaveCard are never reached.
                Dim dvAccTypeRelevantHotel As New DataView(gdtAccessTypes, "RedBr IN (0, 3)", "", DataViewRowState.CurrentRows)
                ComboAccessType.DataSource = New BindingSource(dvAccTypeRelevantHotel, Nothing)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comboTimeZone.DataSource = New BindingSource(dtTimeZones, Nothing)
        ' Starts on the time zone whose value member is 1.
        comboTimeZone.SelectedValue = 1

        dtpFrom.Value = Now
        ' The default validity runs from now to one year ahead; the Leave handlers round these
        ' times only after the user visits a picker.
        dtpTo.Value = Now.AddYears(1)

        ' Set allowed doors
        For Each rowX As DataRow In dtDoorGroups.Rows
            rowX.Item("SelectedX") = False
        Next

        If LoggedSite.HotelMode Then
            For Each rowX As DataRow In dtFloors.Rows
                rowX.Item("SelectedX") = False
            Next

            For Each rowX As DataRow In dtBuildings.Rows
                rowX.Item("SelectedX") = False
            Next
        End If
    End Sub

    Private Sub ComboAccessType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAccessType.SelectedIndexChanged
        ' The chosen value picks which docked panel comes to the front: 1 shows floors, 2 shows
        ' buildings, and 0 and 3 show the logo.
        Select Case CByte(ComboAccessType.SelectedValue)
            Case 0
                PictureBoxSystem.BringToFront()
            Case 1
                tlpFloors.BringToFront()
            Case 2
                tlpBuildings.BringToFront()
            Case 3
                PictureBoxSystem.BringToFront()
        End Select
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        Dim s As New ColorDialog With {
            .AllowFullOpen = True,
            .Color = lblCardColor.BackColor,
            .AnyColor = True,
            .FullOpen = True
        }
        If s.ShowDialog = DialogResult.OK Then
            lblCardColor.BackColor = s.Color
        End If
    End Sub

    Private Sub dtpTo_Leave(sender As Object, e As EventArgs) Handles dtpTo.Leave
        ' Rounds down to a 5 minute step and drops seconds, e.g. 10:47:30 becomes 10:45:00; (-47)
        ' Mod 5 is -2.
        dtpTo.Value = dtpTo.Value.AddMinutes(-dtpTo.Value.Minute Mod 5).AddSeconds(-dtpTo.Value.Second)
    End Sub

    Private Sub dtpFrom_Leave(sender As Object, e As EventArgs) Handles dtpFrom.Leave
        ' Moves forward to the next 5 minute step and drops seconds, e.g. 10:47:30 becomes
        ' 10:50:00. A time already on a step still advances, so 10:45 becomes 10:50.
        dtpFrom.Value = dtpFrom.Value.AddMinutes(5 - dtpFrom.Value.Minute Mod 5).AddSeconds(-dtpFrom.Value.Second)
    End Sub

    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colGroupSelectOFF.Index Then
            ' The hidden RedBr column holds the primary key, which Rows.Find needs to reach the
            ' underlying row; clearing SelectedX moves it to the unselected grid.
            Dim intSelectedRowRedBr = CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value)
            dtDoorGroups.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = False
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colGroupSelectON.Index Then
            Dim intSelectedRowRedBr = CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value)
            dtDoorGroups.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = True
        End If
    End Sub

    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' Only groups with RedBr above 0 are selected, the same set both group grids show.
        For Each rowX As DataRow In dtDoorGroups.Select("RedBr > 0")
            rowX.Item("SelectedX") = True
        Next
    End Sub

    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        For Each rowX As DataRow In dtDoorGroups.Rows
            rowX.Item("SelectedX") = False
        Next
    End Sub

    Private Sub dgvFloors_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloors.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectFloor.Index Then
            Dim intSelectedRowRedBr = CInt(dgvFloors.Item(colRedBrFlors.Index, e.RowIndex).Value)
            dtFloors.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = False
        End If
    End Sub

    Private Sub dgvFloorsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloorsOFF.CellMouseClick
        ' Adding is refused once the selected floor grid already shows 8 rows; the click is
        ' ignored without a message.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectFloorOFF.Index AndAlso dgvFloors.RowCount < 8 Then
            Dim intSelectedRowRedBr = CInt(dgvFloorsOFF.Item(colRedBrFlorsOFF.Index, e.RowIndex).Value)
            dtFloors.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = True
        End If
    End Sub

    Private Sub btnClearFloors_Click(sender As Object, e As EventArgs) Handles btnClearFloors.Click
        For Each rowX As DataRow In dtFloors.Select("SelectedX = TRUE")
            rowX.Item("SelectedX") = False
        Next
    End Sub

    Private Sub dgvBuildings_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildings.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectBuilding.Index Then
            Dim intSelectedRowRedBr = CInt(dgvBuildings.Item(colRedBrBuildings.Index, e.RowIndex).Value)
            dtBuildings.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = False
        End If
    End Sub

    Private Sub dgvBuildingsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildingsOFF.CellMouseClick
        ' Same rule for buildings, with a limit of 16 rows in the selected grid.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectBuildingOFF.Index AndAlso dgvBuildings.RowCount < 16 Then
            Dim intSelectedRowRedBr = CInt(dgvBuildingsOFF.Item(colRedBrBuildingsOFF.Index, e.RowIndex).Value)
            dtBuildings.Rows.Find(intSelectedRowRedBr).Item("SelectedX") = True
        End If
    End Sub

    Private Sub btnClearBuildings_Click(sender As Object, e As EventArgs) Handles btnClearBuildings.Click
        For Each rowX As DataRow In dtBuildings.Select("SelectedX = TRUE")
            rowX.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' CheckCardsRights receives the shown access type text; when it refuses, nothing is saved
        ' and the dialog stays open.
        If Not CheckCardsRights(ComboAccessType.Text) Then
            MsgBox($"{My.Resources.NoCardPermission} {ComboAccessType.Text} {My.Resources.Cards}")
            Exit Sub
        End If

        If SaveCard() Then
            ' Setting DialogResult closes a form shown with ShowDialog, so the dialog stays open
            ' when saving fails.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel2_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Public Function SaveCard() As Boolean
        Try
            If txtName.TextLength = 0 Then
                ' An empty name returns False without a message; the cursor moving to the box is
                ' the only hint.
                txtName.Focus()
                Return False
            End If

            ' Single quotes are doubled so a name such as O'Hara does not break the Select filter;
            ' a match on an existing name stops the save.
            If dtCardTemplates.Select($"Name = '{txtName.Text.Replace("'", "''")}'").Count > 0 Then
                MsgBox(My.Resources.NameExists)
                Return False
            End If

            Dim rowX As DataRow = dtCardTemplates.NewRow()
            rowX("RedBr") = 0
            rowX("Name") = txtName.Text
            rowX("Detail1") = txtDescription.Text()
            rowX("ValidStart") = dtpFrom.Value
            rowX("ValidEnd") = dtpTo.Value
            rowX("CardType") = SystemCardTypes.GuestCard
            rowX("AccessType") = CByte(ComboAccessType.SelectedValue)
            rowX("Credit") = 0

            ' The access type fills the top three bits and the check boxes fill bits 0 to 4. For
            ' example, access type 2 with keep open and unlimited credit gives 64 + 2 + 16 = 82.
            Dim bytOptions As Byte = (CByte(ComboAccessType.SelectedValue) << 5)
            If CheckOverridePrivacy.Checked Then
                bytOptions += 1
            End If

            If Check3SecOpen.Checked Then bytOptions += 2
            If CheckPublicAccess247.Checked Then bytOptions += 4
            If CheckGuestAccess247.Checked Then bytOptions += 8
            If CheckCredit.Checked Then bytOptions += 16
            rowX("Options1") = bytOptions

            rowX("TZ") = CInt(comboTimeZone.SelectedValue)
            ' The lists default to empty strings; only the branch for the chosen access type below
            ' fills Floors or Buildings.
            rowX("GuestRooms") = ""
            rowX("Floors") = ""
            rowX("Buildings") = ""

            fillDoorGroupRow(rowX)

            Dim arrSelectedIndexes = New List(Of Integer)

            Select Case CByte(ComboAccessType.SelectedValue)
                Case 1
                    Dim arrDtFloorsSelected = dtFloors.Select("(RedBr < 65280) AND (SelectedX = TRUE)")
                    For Each rowFloor As DataRow In arrDtFloorsSelected
                        arrSelectedIndexes.Add(CInt(rowFloor("RedBr")))
                    Next
                    ' Stores the selected RedBr values as a comma list such as "3,5,9"; with
                    ' nothing selected it stays empty.
                    rowX("Floors") = Join(Array.ConvertAll(arrSelectedIndexes.ToArray, Function(x) x.ToString), ",")
                Case 2
                    Dim arrDtBuildingsSelected = dtBuildings.Select("(RedBr < 255) AND (SelectedX = TRUE)")
                    For Each rowFloor As DataRow In arrDtBuildingsSelected
                        arrSelectedIndexes.Add(CInt(rowFloor("RedBr")))
                    Next
                    rowX("Buildings") = Join(Array.ConvertAll(arrSelectedIndexes.ToArray, Function(x) x.ToString), ",")
                ' Access types 0 and 3 save no floor or building list.
                Case 0
                Case 3
            End Select

            ' The colour is stored as its packed ARGB integer.
            rowX("Color") = lblCardColor.BackColor.ToArgb

            ' NewRow returns a detached row, so it is added to the table here, just before the
            ' database update.
            If rowX.RowState = DataRowState.Detached Then dtCardTemplates.Rows.Add(rowX)
            ' A False result from the update is passed straight back, so the caller keeps the
            ' dialog open.
            If Not fnDatabaseUpdateWithAutoincrement(dtCardTemplates, gACC_DA_CardTemplates, gsql_DA_CardTemplates) Then
                Return False
            End If
        Catch ex As Exception
            ' Any error is shown and reported as a failed save instead of being passed to the
            ' button handler.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
            Return False
        End Try

        Return True
    End Function

    Public Sub fillDoorGroupRow(ByRef rowCardTemplate As DataRow)
        Dim arrSelectedIndexes = New List(Of Integer)
        ' Walks every row of the table, not only the rows shown in the grids, and collects RedBr
        ' for each row whose SelectedX is true.
        For Each rowX As DataRow In dtDoorGroups.Rows
            If CBool(rowX.Item("SelectedX")) Then
                arrSelectedIndexes.Add(CInt(rowX.Item("RedBr")))
            End If
        Next

        ' Written in table order, e.g. "1,4,7"; with no group selected the column gets an empty
        ' string.
        rowCardTemplate("DoorGroups") = Join(Array.ConvertAll(arrSelectedIndexes.ToArray, Function(x) x.ToString), ",")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the help page for card templates.
        ShowHelp(Me, "cardtemplates")
    End Sub

End Class
