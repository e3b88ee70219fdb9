''' <summary>
''' Edits the list of card templates. Each template is one row of a shared DataTable, and the door
''' groups, floors and buildings it grants are stored as comma-separated RedBr lists. The
''' constructor chooses where door data comes from: the global tables when the database is Access,
''' or fresh queries otherwise. It also sets flags for which door models exist. Load binds each
''' selection table to a pair of grids through DataViews filtered on SelectedX, so flipping that
''' flag moves a row from one grid to the other. Entering a grid row copies the template into the
''' controls through DisplayTemplate, and SaveCard writes the controls back and pushes the table
''' with fnDatabaseUpdate.
''' </summary>
Public Class frmCardTemplates
    Dim dtCardTemplates As DataTable
    ''' <summary>
    ''' Template row currently shown in the controls; it is Nothing when no row is entered, and Save
    ''' and Delete do nothing in that case.
    ''' </summary>
    Dim rowCardTemplate As DataRow
    Dim dtTimeZones As DataTable

    ''' <summary>
    ''' Set only in the constructor; each is True when at least one door has a DeviceModel in its
    ''' group of three.
    ''' </summary>
    ReadOnly haveUZDoors As Boolean
    ReadOnly haveXPRDoors As Boolean
    ReadOnly dtDoors As DataTable
    ''' <summary>
    ''' One table feeds both group grids, so a change to SelectedX here shows in both of them at
    ''' once.
    ''' </summary>
    Dim dtDoorGroups As DataTable
    ''' <summary>
    ''' Both are loaded only in hotel mode and stay Nothing otherwise, so every use of them sits
    ''' behind a HotelMode check.
    ''' </summary>
    Dim dtFloors As DataTable, dtBuildings As DataTable

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.CardTemplates
        Me.colName.HeaderText = My.Resources.CardTemplates
        ' With Access, the shared global doors table is reused, so SelectedX flags written to it
        ' are seen by other code that holds gdtDoors.
        If KeyManagerSettings.DBIsAccess Then
            dtDoors = gdtDoors
        Else
            dtDoors = fnSet_DA_Doors("SELECT RedBr, Name, DoorType, DeviceModel FROM Doors")
        End If
        ' Select returns every matching row, and FirstOrDefault is non-null when at least one door
        ' matches, so an empty doors table leaves both flags False.
        haveUZDoors = dtDoors.Select("DeviceModel IN (6,7,8)").FirstOrDefault IsNot Nothing
        haveXPRDoors = dtDoors.Select("DeviceModel IN (1,2,9)").FirstOrDefault IsNot Nothing

        Me.tlpDoors.Dock = DockStyle.Fill
        Me.tlpFloors.Dock = DockStyle.Fill
        Me.tlpBuildings.Dock = DockStyle.Fill
        Me.PictureBoxSystem.Dock = DockStyle.Fill
        Me.PictureBoxSystem.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/OEM/BackgroundLogo.png")

        Me.lblName.Text = My.Resources.repName
        Me.lblDescription.Text = My.Resources.Description
        Me.lblAccessType.Text = My.Resources.AccessType
        Me.lblValidFrom.Text = My.Resources.repValidFrom
        Me.lblValidTo.Text = My.Resources.repValidTo
        Me.lblTimeZone.Text = My.Resources.TimeZone
        Me.lblColor.Text = My.Resources.Color
        Me.btnColor.Text = My.Resources.SetColor

        ' Without any door of the 1, 2 or 9 models, the whole reader option panel is hidden
        ' instead of being labelled.
        If haveXPRDoors Then
            picReader1.Visible = gdtDeviceModels.Rows.Contains(1)
            picReader4.Visible = gdtDeviceModels.Rows.Contains(4)

            Me.lblXPRGroup.Text = OEM.ReaderGroups(0)

            Me.CheckOverridePrivacy.Text = My.Resources.OverridePrivacy
            Me.Check3SecOpen.Text = My.Resources.Keep3SecOpen
            Me.CheckPublicAccess247.Text = My.Resources.PublicAccess247
            Me.CheckGuestAccess247.Text = My.Resources.GuestAccess247
            Me.lblCredit.Text = My.Resources.Credit
            Me.CheckCredit.Text = My.Resources.UnlimitedCredit
        Else
            flpXPRReaders.Visible = False
        End If

        Me.colNameGroup.HeaderText = My.Resources.CommonDoorGroups

        Me.btnSave.Text = My.Resources.SaveX
        Me.btnDelete.Text = My.Resources.DeleteX
        Me.btnAdd.Text = My.Resources.Add
        Me.btnExit.Text = My.Resources.CloseX

    End Sub

    Private Sub frmCardTemplates_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Access mode binds to the global tables themselves, while other databases get new
            ' tables from queries.
            If KeyManagerSettings.DBIsAccess Then
                dtCardTemplates = gdtCardTemplates
                dtDoorGroups = gdtDoorGroups
                dtTimeZones = gdtTimeZones
                If LoggedSite.HotelMode Then
                    dtFloors = gdtFloors
                    dtBuildings = gdtBuildings
                End If
            Else
                dtCardTemplates = fnSet_DA_CardTemplates("SELECT * From CardTemplates")
                dtDoorGroups = fnSet_DA_DoorGroups()
                dtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")
                If LoggedSite.HotelMode Then
                    dtFloors = fnSet_DA_Floors("SELECT RedBr, Name FROM Floors")
                    dtBuildings = fnSet_DA_Buildings("Select * FROM Buildings")
                End If
            End If

            Me.dgvCardTemplates.AutoGenerateColumns = False
            Me.dgvCardTemplates.DataSource = dtCardTemplates

            If LoggedSite.HotelMode Then
                ' The limits 8 and 16 in these headers match the row counts checked in
                ' dgvFloorsOFF_CellMouseClick and dgvBuildingsOFF_CellMouseClick.
                ColFloorName.HeaderText = $"{ My.Resources.LimitWarning} {8} { My.Resources.Floors}"
                colBuildingName.HeaderText = $"{ My.Resources.LimitWarning} {16} { My.Resources.Buildings}"
            Else
                CheckGuestAccess247.Visible = False
            End If

            Dim db8 As New BindingSource
            Me.dgvGroups.AutoGenerateColumns = False
            ' The ON and OFF views use the same RedBr > 0 filter and differ only in SelectedX, so
            ' each row with a positive RedBr appears in exactly one of the two grids.
            db8.DataSource = New DataView(dtDoorGroups, $"(RedBr > 0) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows)
            Me.dgvGroups.DataSource = db8

            'dgvGroupsOFF
            Dim db9 As New BindingSource
            Me.dgvGroupsOFF.AutoGenerateColumns = False
            db9.DataSource = New DataView(dtDoorGroups, $"(RedBr > 0) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows)
            Me.dgvGroupsOFF.DataSource = db9



            ' Floor and building grids are bound only when the site is in hotel mode and XPR doors
            ' exist; otherwise they stay unbound.
            If LoggedSite.HotelMode AndAlso haveXPRDoors Then
                Me.dgvFloors.AutoGenerateColumns = False
                Dim db4 As New BindingSource
                ' Rows with RedBr at or above 65280 stay out of both floor grids, and SaveCard
                ' uses the same filter, so such rows are never stored.
                db4.DataSource = New DataView(dtFloors, $"(RedBr < 65280) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows)
                Me.dgvFloors.DataSource = db4

                'Floors OFF
                Me.dgvFloorsOFF.AutoGenerateColumns = False
                Dim db5 As New BindingSource
                db5.DataSource = New DataView(dtFloors, $"(RedBr < 65280) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows)
                Me.dgvFloorsOFF.DataSource = db5

                'Buildings
                Me.dgvBuildings.AutoGenerateColumns = False
                Dim db6 As New BindingSource
                db6.DataSource = New DataView(dtBuildings, $"(RedBr < 255) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows)
                Me.dgvBuildings.DataSource = db6

                'Buildings OFF
                Me.dgvBuildingsOFF.AutoGenerateColumns = False
                Dim db7 As New BindingSource
                db7.DataSource = New DataView(dtBuildings, $"(RedBr < 255) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows)
                Me.dgvBuildingsOFF.DataSource = db7
            End If

            If LoggedSite.HotelMode Then
                Dim db2 As New BindingSource
                db2.DataSource = gdtAccessTypes
                Me.ComboAccessType.DataSource = db2

            Else
                ' Outside hotel mode the combo offers only the access types whose RedBr is 0 or 3.
                Dim dv As New DataView(gdtAccessTypes, "RedBr IN (0, 3)", "", DataViewRowState.CurrentRows)
                Dim db2 As New BindingSource
                db2.DataSource = dv
                Me.ComboAccessType.DataSource = db2
            End If


            Dim db3 As New BindingSource
            db3.DataSource = dtTimeZones
            Me.comboTimeZone.DataSource = db3

            ' These handlers are attached only after every data source is set, so binding cannot
            ' run them before the tables exist; they are then called once by hand below.
            AddHandler Me.ComboAccessType.SelectedIndexChanged, AddressOf ComboAccessType_SelectedIndexChanged
            AddHandler Me.dgvCardTemplates.RowEnter, AddressOf dgvCardTemplates_RowEnter
            If Me.dgvCardTemplates.RowCount > 0 Then
                ' The grid does not raise RowEnter for its first row at this point, so that row is
                ' shown by calling the handler directly.
                dgvCardTemplates_RowEnter(dgvCardTemplates, New DataGridViewCellEventArgs(Me.colName.Index, dgvCardTemplates.CurrentRow.Index))
            End If
            ' Brings the panel for the combo's current access type to the front, because the
            ' handler was not attached when its value was first set.
            ComboAccessType_SelectedIndexChanged(Nothing, Nothing)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub


    Private Sub frmCardTemplates_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Detaches the handlers added in Load so that closing does not run them against controls
        ' being torn down.
        RemoveHandler Me.dgvCardTemplates.RowEnter, AddressOf dgvCardTemplates_RowEnter
        RemoveHandler Me.ComboAccessType.SelectedIndexChanged, AddressOf ComboAccessType_SelectedIndexChanged
    End Sub


    Private Sub dgvCardTemplates_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then
            rowCardTemplate = Nothing
            ClearDisplay()
        Else
            ' The row comes from DataBoundItem and not from a table index, so the right template
            ' is used even when the grid is sorted.
            rowCardTemplate = DirectCast(dgvCardTemplates.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            DisplayTemplate()
        End If
    End Sub

    Private Sub ComboAccessType_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Only the panel in front changes; the Unlimited and Credit types both show the background
        ' logo.
        Select Case CByte(ComboAccessType.SelectedValue)
            Case AccessTypes.Unlimited
                PictureBoxSystem.BringToFront()
            Case AccessTypes.Floors
                tlpFloors.BringToFront()
            Case AccessTypes.Buildings
                tlpBuildings.BringToFront()
            Case AccessTypes.Credit
                PictureBoxSystem.BringToFront()
        End Select
    End Sub

    Private Sub dtpTo_Leave(sender As Object, e As EventArgs) Handles dtpTo.Leave
        ' Unary minus binds tighter than Mod, so 17:42 gives -17 Mod 5 = -2 and becomes 17:15,
        ' always rounding down to a five-minute mark with seconds cleared.
        dtpTo.Value = dtpTo.Value.AddMinutes(-dtpTo.Value.Minute Mod 5).AddSeconds(-dtpTo.Value.Second)
    End Sub

    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
        Dim ColorDialog As New ColorDialog With {
            .AllowFullOpen = True,
            .Color = lblCardColor.BackColor,
            .AnyColor = True,
            .FullOpen = True
        }
        If ColorDialog.ShowDialog = DialogResult.OK Then
            lblCardColor.BackColor = ColorDialog.Color
        End If
    End Sub

    Private Sub dtpFrom_Leave(sender As Object, e As EventArgs) Handles dtpFrom.Leave
        ' Mod binds tighter than the subtraction, so 17 minutes adds 3 to reach 20, and 15 minutes
        ' adds 5, also reaching 20.
        dtpFrom.Value = dtpFrom.Value.AddMinutes(5 - dtpFrom.Value.Minute Mod 5).AddSeconds(-dtpFrom.Value.Second)
    End Sub


    'Groups
    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colGroupSelectOFF.Index Then
            ' Rows.Find searches the table's primary key, so the hidden RedBr column must hold
            ' that key; setting SelectedX to False moves the row into the OFF grid.
            dtDoorGroups.Rows.Find(CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value))("SelectedX") = False
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colGroupSelectON.Index Then
            dtDoorGroups.Rows.Find(CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value))("SelectedX") = True
        End If
    End Sub

    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        ' Only rows with RedBr above 0 are marked, because neither grid shows the others.
        For Each row As DataRow In dtDoorGroups.Select("RedBr > 0")
            row("SelectedX") = True
        Next row
    End Sub

    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        ' This clears every row, including those with RedBr 0 or below that neither grid shows.
        For Each row As DataRow In dtDoorGroups.Rows
            row("SelectedX") = False
        Next row
    End Sub

    Private Sub btnRestoreGroups_Click(sender As Object, e As EventArgs) Handles btnRestoreGroups.Click
        ' Re-reads the saved DoorGroups list, discarding any toggles not yet saved.
        fillDoorGroupsGrid()
    End Sub

    'Floor
    Private Sub dgvFloors_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloors.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectFloor.Index Then
            dtFloors.Rows.Find(CInt(dgvFloors.Item(colRedBrFlors.Index, e.RowIndex).Value))("SelectedX") = False
        End If
    End Sub

    Private Sub dgvFloorsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFloorsOFF.CellMouseClick
        ' A floor can be added only while fewer than 8 are selected; the check counts rows in the
        ' ON grid.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectFloorOFF.Index AndAlso dgvFloors.RowCount < 8 Then
            dtFloors.Rows.Find(CInt(dgvFloorsOFF.Item(colRedBrFlorsOFF.Index, e.RowIndex).Value))("SelectedX") = True
        End If
    End Sub

    Private Sub btnClearFloors_Click(sender As Object, e As EventArgs) Handles btnClearFloors.Click
        ' Only rows now selected are changed; clearing one moves it into the OFF grid.
        For Each row As DataRow In dtFloors.Select("SelectedX = TRUE")
            row("SelectedX") = False
        Next row
    End Sub

    Private Sub btnRestoreFloors_Click(sender As Object, e As EventArgs) Handles btnRestoreFloors.Click
        fillFloorsGrid()
    End Sub
    'Buildings
    Private Sub dgvBuildings_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildings.CellMouseClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectBuilding.Index Then
            dtBuildings.Rows.Find(CInt(dgvBuildings.Item(colRedBrBuildings.Index, e.RowIndex).Value))("SelectedX") = False
        End If
    End Sub

    Private Sub dgvBuildingsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBuildingsOFF.CellMouseClick
        ' The building limit is 16 selected rows, checked the same way as floors.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = colSelectBuildingOFF.Index AndAlso dgvBuildings.RowCount < 16 Then
            dtBuildings.Rows.Find(CInt(dgvBuildingsOFF.Item(colRedBrBuildingsOFF.Index, e.RowIndex).Value))("SelectedX") = True
        End If
    End Sub

    Private Sub btnClearBuildings_Click(sender As Object, e As EventArgs) Handles btnClearBuildings.Click
        For Each row As DataRow In dtBuildings.Select("SelectedX = TRUE")
            row("SelectedX") = False
        Next row
    End Sub

    Private Sub btnRestoreBuildings_Click(sender As Object, e As EventArgs) Handles btnRestoreBuildings.Click
        fillBuildingsGrid()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' The add dialog gets this form's tables and the XPR flag, and it is disposed by the
            ' Using block when it closes.
            Using frmCardTemplate As New frmCardTemplate(dtCardTemplates, dtTimeZones, dtDoorGroups, dtFloors, dtBuildings, haveXPRDoors)
                frmCardTemplate.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If rowCardTemplate IsNot Nothing Then SaveCard()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If IsNothing(rowCardTemplate) = False Then
            Dim s As String = String.Format("{0} {1}?", My.Resources.DeleteTemplate, rowCardTemplate("Name"))
            If vbYes = MsgBox(s, MsgBoxStyle.YesNo) Then
                ' Delete only marks the row; fnDatabaseUpdate then sends the deletion to the
                ' database.
                rowCardTemplate.Delete()
                fnDatabaseUpdate(dtCardTemplates, gACC_DA_CardTemplates, gsql_DA_CardTemplates)
            End If
        End If
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Sub DisplayTemplate()
        ' Clearing first makes sure selections left over from the previously shown template do not
        ' carry over.
        ClearDisplay()
        txtName.Text = rowCardTemplate("Name").ToString
        txtDescription.Text = rowCardTemplate("Detail1").ToString
        fillDoorGroupsGrid()

        Dim AccesType = CInt(rowCardTemplate("AccessType"))
        ' Setting the combo runs ComboAccessType_SelectedIndexChanged, which brings the matching
        ' panel to the front.
        ComboAccessType.SelectedValue = AccesType

        Select Case AccesType
            Case 0
                ' For access type 0 in hotel mode, GuestRooms such as "12,15" marks doors 12 and
                ' 15 in dtDoors and unmarks the rest.
                If LoggedSite.HotelMode AndAlso rowCardTemplate("GuestRooms").ToString.Length > 0 Then
                    Dim b = Split(rowCardTemplate("GuestRooms").ToString, ",")
                    Dim g = Array.ConvertAll(b, Function(x) CInt(x))
                    For Each row As DataRow In dtDoors.Rows
                        row.Item("SelectedX") = g.Contains(CInt(row.Item("RedBr")))
                    Next
                End If
            Case AccessTypes.Floors
                fillFloorsGrid()
            Case AccessTypes.Buildings
                fillBuildingsGrid()
        End Select

        'Colors
        lblCardColor.BackColor = Color.FromArgb(CInt(rowCardTemplate("Color")))

        'Check box
        dtpFrom.Value = CDate(rowCardTemplate("ValidStart"))
        dtpTo.Value = CDate(rowCardTemplate("ValidEnd"))
        ' Only the low five bits are read here; the access type that SaveCard puts in the upper
        ' bits does not affect these checks.
        Dim p = CByte(rowCardTemplate("Options1"))
        CheckOverridePrivacy.Checked = (p And 1) = 1
        Check3SecOpen.Checked = (p And 2) = 2
        CheckPublicAccess247.Checked = (p And 4) = 4
        CheckGuestAccess247.Checked = (p And 8) = 8
        CheckCredit.Checked = (p And 16) > 0
        comboTimeZone.SelectedValue = CInt(rowCardTemplate("TZ"))
    End Sub

    Sub ClearDisplay()
        ' Defaults: time zone 1, valid from now until one year from now, and nothing selected.
        comboTimeZone.SelectedValue = 1
        dtpFrom.Value = Now
        dtpTo.Value = Now.AddYears(1)

        For Each row As DataRow In dtDoorGroups.Rows
            row.Item("SelectedX") = False
        Next

        For Each row As DataRow In dtDoors.Rows
            row.Item("SelectedX") = False
        Next
        ' Floors and buildings exist only in hotel mode, which is why this part is guarded.
        If LoggedSite.HotelMode Then
            For Each row As DataRow In dtFloors.Rows
                row.Item("SelectedX") = False
            Next
            For Each row As DataRow In dtBuildings.Rows
                row.Item("SelectedX") = False
            Next
        End If
    End Sub

    Sub fillDoorGroupsGrid()
        ' When the stored list is empty, every row is unselected.
        Dim g As Integer() = {}
        ' A stored value of "4,9" becomes {4, 9}, and each group row is selected when its RedBr is
        ' in that array; CInt throws on any piece that is not a number.
        If rowCardTemplate("DoorGroups").ToString.Length > 0 Then
            Dim b = Split(rowCardTemplate("DoorGroups").ToString, ",")
            g = Array.ConvertAll(b, Function(x) CInt(x))
        End If
        For Each row As DataRow In dtDoorGroups.Rows
            row.Item("SelectedX") = g.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub

    ''' <summary>
    ''' Does the reverse of fillDoorGroupsGrid: selected rows with RedBr 3 and 7 give "3,7", and no
    ''' selected rows give an empty string.
    ''' </summary>
    Sub fillDoorGroupRow()
        Dim selected_list As New List(Of Integer)
        For Each row As DataRow In dtDoorGroups.Rows
            If CBool(row("SelectedX")) Then selected_list.Add(CInt(row("RedBr")))
        Next row
        rowCardTemplate("DoorGroups") = String.Join(",", Array.ConvertAll(selected_list.ToArray, Function(x) x.ToString))
    End Sub


    'Floors
    Sub fillFloorsGrid()
        Dim g As Integer() = {}
        ' Parses the same way as fillDoorGroupsGrid, using the Floors column and dtFloors.
        If rowCardTemplate("Floors").ToString.Length > 0 Then
            Dim b = Split(rowCardTemplate("Floors").ToString, ",")
            g = Array.ConvertAll(b, Function(x) CInt(x))
        End If
        For Each row As DataRow In dtFloors.Rows
            row.Item("SelectedX") = g.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub
    'Buildings
    Sub fillBuildingsGrid()
        Dim g As Integer() = {}
        ' Parses the same way as fillDoorGroupsGrid, using the Buildings column and dtBuildings.
        If rowCardTemplate("Buildings").ToString.Length > 0 Then
            Dim b = Split(rowCardTemplate("Buildings").ToString, ",")
            g = Array.ConvertAll(b, Function(x) CInt(x))
        End If
        For Each row As DataRow In dtBuildings.Rows
            row.Item("SelectedX") = g.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub
    Sub SaveCard()

        Try
            ' An empty name puts focus back on the text box and saves nothing.
            If txtName.TextLength = 0 Then
                txtName.Focus()
                Return
            ElseIf dtCardTemplates.Select($"Name = '{txtName.Text.Replace("'", "''")}' AND RedBr <> {CInt(rowCardTemplate("RedBr"))}").Count > 0 Then
                MsgBox(My.Resources.NameExists)
                Return
            End If

            rowCardTemplate("Name") = txtName.Text
            rowCardTemplate("Detail1") = txtDescription.Text
            rowCardTemplate("ValidStart") = dtpFrom.Value
            rowCardTemplate("ValidEnd") = dtpTo.Value
            rowCardTemplate("CardType") = SystemCardTypes.GuestCard
            rowCardTemplate("AccessType") = CByte(ComboAccessType.SelectedValue)
            rowCardTemplate("Credit") = 0

            ' The access type goes in the bits from 5 upward and each check box adds one low bit;
            ' type 2 with privacy and 3-second open checked gives 64 + 1 + 2 = 67.
            Dim pp = CByte(ComboAccessType.SelectedValue) << 5
            If CheckOverridePrivacy.Checked Then pp += 1
            If Check3SecOpen.Checked Then pp += 2
            If CheckPublicAccess247.Checked Then pp += 4
            If CheckGuestAccess247.Checked Then pp += 8
            If CheckCredit.Checked Then pp += 16
            rowCardTemplate("Options1") = pp
            rowCardTemplate("TZ") = CInt(comboTimeZone.SelectedValue)

            'rooms/floor/buildings
            rowCardTemplate("GuestRooms") = ""
            rowCardTemplate("Floors") = ""
            rowCardTemplate("Buildings") = ""

            fillDoorGroupRow()

            Dim selected_list As New List(Of Integer) 'floor/buildings
            Dim AccesType = CByte(ComboAccessType.SelectedValue)
            Select Case AccesType
                Case AccessTypes.Floors
                    ' Uses the same RedBr limit as the floor grids, so only rows the user could
                    ' see are saved.
                    For Each row As DataRow In dtFloors.Select("(RedBr < 65280) AND (SelectedX = TRUE)")
                        selected_list.Add(CInt(row("RedBr")))
                    Next
                    rowCardTemplate("Floors") = String.Join(",", Array.ConvertAll(selected_list.ToArray, Function(x) x.ToString))
                Case AccessTypes.Buildings
                    For Each row As DataRow In dtBuildings.Select("(RedBr < 255) AND (SelectedX = TRUE)")
                        selected_list.Add(CInt(row("RedBr")))
                    Next
                    rowCardTemplate("Buildings") = String.Join(",", Array.ConvertAll(selected_list.ToArray, Function(x) x.ToString))
            End Select

            rowCardTemplate("Color") = lblCardColor.BackColor.ToArgb
            ' UZCardFunction repeats the 3-second-open choice as 1 or 0.
            rowCardTemplate("UZCardFunction") = If(Check3SecOpen.Checked, 1, 0)

            ' The table is sent to the database only after every column is set, and any exception
            ' is reported in a message box.
            fnDatabaseUpdate(dtCardTemplates, gACC_DA_CardTemplates, gsql_DA_CardTemplates)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the help topic for card templates.
        ShowHelp(Me, "cardtemplates")
    End Sub
End Class
