' Shows the site's people in a grid and a lookup combo, and edits the selected person's details
' and photo. It also shows that person's cards and door-group, door, floor and building access
' lists. The constructor sets the localized texts. Load picks the data tables, builds filtered
' views over them, hides panels for device families or modes that are not present, and attaches
' the event handlers, which Closing detaches again. Entering a user row, directly or through the
' combo or after adding a user, fills the detail fields, filters the card view to that user and
' sets RowUser. btnSave writes the fields back into RowUser and pushes dtUsers to the database.
Partial Public Class frmUsers
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Me.Text = My.Resources.UsersX

        colName.HeaderText = My.Resources.UsersX

        btnFindCards.Text = My.Resources.OpenCardDetails
        btnAdd.Text = My.Resources.AddUser
        btnExit.Text = My.Resources.CloseX
        btnDeleteUser.Text = My.Resources.DeleteUser

        TabBasic.Text = My.Resources.UserInfo
        TabCards.Text = My.Resources.Cards

        lblName.Text = My.Resources.repName
        lblEmployeeID.Text = My.Resources.repEmployeeID
        lblDepartment.Text = My.Resources.repDepartment
        lblPhoto.Text = My.Resources.repImage

        btnSetFoto.Text = My.Resources.FromFile
        btnWebcam.Text = My.Resources.FromWebcam
        btnUnsetFoto.Text = My.Resources.DeleteX

        ' Each comma in the resource text is followed by a line break, so the label wraps after
        ' each item.
        lblEmails.Text = Replace(My.Resources.emailsseparated, ",", String.Format(",{0}", vbCrLf))
        lblPhones.Text = Replace(My.Resources.Phonesseparated, ",", String.Format(",{0}", vbCrLf))

        ' Needs at least six entries in LoggedSite.UserDetails; indexes 0 to 5 map in order to the
        ' six free-text detail labels.
        lblDetail1.Text = LoggedSite.UserDetails(0)
        lblDetail2.Text = LoggedSite.UserDetails(1)
        lblDetail3.Text = LoggedSite.UserDetails(2)
        lblDetail4.Text = LoggedSite.UserDetails(3)
        lblDetail5.Text = LoggedSite.UserDetails(4)
        lblDetail6.Text = LoggedSite.UserDetails(5)

        btnSave.Text = My.Resources.SaveX

        colRedBrCard.HeaderText = String.Format("{0}", My.Resources.repCardID)
        colDescription.HeaderText = My.Resources.Description
        ColEnd.HeaderText = My.Resources.repValidTo
        ColAccessType.HeaderText = My.Resources.AccessType
        ColBlacklisted.HeaderText = My.Resources.Blacklisted
        colReplacedBy.HeaderText = My.Resources.ReplacedBy
        colReplacing.HeaderText = My.Resources.Replacing

        btnDeleteCard.Text = My.Resources.DeleteX
        btnReplaceCard.Text = My.Resources.ReplaceCard
        btnAddCard.Text = My.Resources.AddCard

        tlpRooms.Dock = DockStyle.Fill
        tlpFloors.Dock = DockStyle.Fill
        tlpBuildings.Dock = DockStyle.Fill

        PictureBoxSystem.Dock = DockStyle.Fill

        ' The OEM/BackgroundLogo.png file must exist in the application directory, because
        ' Image.FromFile throws otherwise and the constructor has no handler.
        PictureBoxSystem.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/OEM/BackgroundLogo.png")

        lblIDHex.Text = String.Format("{0} (Hex)", My.Resources.repCardID)

        lblDescription.Text = My.Resources.Description

        lblAccessType.Text = My.Resources.AccessType

        lblValidFrom.Text = My.Resources.repValidFrom
        lblValidTo.Text = My.Resources.repValidTo
        Check3SecOpen.Text = My.Resources.Keep3SecOpen
        CheckBlasklisted.Text = My.Resources.Blacklisted
        lblTimeZone.Text = My.Resources.TimeZone

        lblColor.Text = My.Resources.Color
        btnColor.Text = My.Resources.SetColor

        Dim AllowText As String = My.Resources.Allow
        Dim DeniedText As String = My.Resources.Denied

        lblGroup.Text = My.Resources.CommonDoorGroups
        colNameGroup.HeaderText = AllowText
        colGroupNameOFF.HeaderText = DeniedText

        If LoggedSite.HotelMode Then

            ' The labels are built by plain concatenation with a fixed count in the middle, for
            ' example LimitWarning, 5, the room word and LimitWarning2 joined by spaces.
            lblApartmentXPR.Text = String.Format("{0} {1} {2} {3}", My.Resources.LimitWarning, 5, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms), My.Resources.LimitWarning2)
            lblApartmentUZ.Text = String.Format("{0} {1} {2} {3}", My.Resources.LimitWarning, 16, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms), My.Resources.LimitWarning2)

            lblFloor.Text = String.Format("{0} {1} {2}", My.Resources.LimitWarning, 8, My.Resources.Floors)
            lblBuilding.Text = String.Format("{0} {1} {2}", My.Resources.LimitWarning, 16, My.Resources.Buildings)

            ColDoorNameXPR.HeaderText = AllowText
            ColDoorNameUZ.HeaderText = AllowText
            ColFloorName.HeaderText = AllowText
            colBuildingName.HeaderText = AllowText

            ColDoorNameXPROFF.HeaderText = DeniedText
            ColDoorNameUZOFF.HeaderText = DeniedText
            ColFloorNameOFF.HeaderText = DeniedText
            colBuildingNameOFF.HeaderText = DeniedText
        Else
            ' The guest 24/7 option applies only in hotel mode, so it is hidden otherwise.
            CheckGuestAccess247.Visible = False
        End If

        btnLoadTemplate.Text = My.Resources.FillWithCardTemplate
        btnSaveTemplate.Text = My.Resources.SaveAsNewTemplate
        btnPrint.Text = My.Resources.Print
        btnWriteCard.Text = My.Resources.IssueCard

    End Sub

    Private Sub frmUsers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' With an Access database the form shares the global tables already in memory, so
            ' edits here are seen elsewhere. Otherwise each table is loaded fresh through its
            ' fnSet_DA_ helper.
            If KeyManagerSettings.DBIsAccess Then
                dtUsers = gdtUsers
                dtDepartments = gdtDepartments
                dtCards = gdtCards
                dtDoorGroups = gdtDoorGroups
                dtDoors = gdtDoors
                dtCardTemplates = gdtCardTemplates
                dtTimeZones = gdtTimeZones

                ' Floors and buildings are loaded only in hotel mode, and they are later used only
                ' when XPR doors exist as well.
                If (LoggedSite.HotelMode) Then
                    dtFloors = gdtFloors
                    dtBuildings = gdtBuildings
                End If

            Else
                dtUsers = fnSet_DA_Users("SELECT * From Users")
                dtDepartments = fnSet_DA_Departments()
                dtCards = fnSet_DA_Cards("SELECT * FROM Cards")
                dtDoorGroups = fnSet_DA_DoorGroups()
                dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
                dtCardTemplates = fnSet_DA_CardTemplates("SELECT * FROM CardTemplates")


                If (LoggedSite.HotelMode) Then
                    dtFloors = fnSet_DA_Floors("SELECT * FROM Floors")
                    dtBuildings = fnSet_DA_Buildings("Select * FROM Buildings")
                End If

                dtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")

            End If

            ' These two flags record whether any door belongs to DeviceModel 6, 7 or 8 (UZ) or to
            ' 1, 2 or 9 (XPR). They decide below which panels, grids and tlpRooms columns stay
            ' visible.
            haveUZDoors = dtDoors.Select(String.Format("DeviceModel IN {0}", "(6,7,8)")).FirstOrDefault() IsNot Nothing
            haveXPRDoors = dtDoors.Select(String.Format("DeviceModel IN {0}", "(1,2,9)")).FirstOrDefault() IsNot Nothing

            ' Users whose RedBr is 2 or less are left out of both the combo and the grid, so they
            ' can never become RowUser through this form.
            ComboUsers.DataSource = New BindingSource(New DataView(dtUsers, "RedBr > 2", "", DataViewRowState.CurrentRows), Nothing)
            ComboUsers.DisplayMember = "Name"
            ComboUsers.ValueMember = "RedBr"

            ComboDepartment.DataSource = New BindingSource(dtDepartments, Nothing)

            If (haveXPRDoors) Then
                lblXPRGroup.Text = OEM.ReaderGroups(0)

                picReader1.Visible = gdtDeviceModels.Rows.Contains(1)
                picReader4.Visible = gdtDeviceModels.Rows.Contains(4)

                CheckOverridePrivacy.Text = My.Resources.OverridePrivacy
                CheckPublicAccess247.Text = My.Resources.PublicAccess247
                CheckGuestAccess247.Text = My.Resources.GuestAccess247

                lblCredit.Text = My.Resources.Credit
                CheckCredit.Text = My.Resources.UnlimitedCredit

                PictureBox1.Visible = gdtDeviceModels.Rows.Contains(1)
                PictureBox4.Visible = gdtDeviceModels.Rows.Contains(4)
            Else
                flpXPRReaders.Visible = False
                flpApartmentsXPR.Visible = False
                dgvGuestDoorsXPR.Visible = False
                dgvGuestDoorsXPROFF.Visible = False
                flpRoomsXPR.Visible = False
                ' A zero column width collapses the XPR half of tlpRooms, so the hidden controls
                ' leave no gap.
                tlpRooms.ColumnStyles.Item(0).Width = 0
            End If

            If Not haveUZDoors Then
                flpApartmentsUZ.Visible = False
                dgvGuestDoorsUZ.Visible = False
                dgvGuestDoorsUZOFF.Visible = False
                flpRoomsUZ.Visible = False
                tlpRooms.ColumnStyles.Item(1).Width = 0
            End If

            ColAccessType.DisplayMember = "AccessType"
            ColAccessType.ValueMember = "RedBr"
            ColAccessType.DataSource = New BindingSource(gdtAccessTypes, Nothing)


            dgvCards.AutoGenerateColumns = False
            ' The filter starts at Owner = 0, and dgvUsers_RowEnter replaces it with the entered
            ' user's RedBr. The same view object stays bound throughout, so only the filter
            ' changes.
            dvUserCards = New DataView(dtCards, "Owner = 0", "", DataViewRowState.CurrentRows)
            dgvCards.DataSource = dvUserCards

            dgvUsers.AutoGenerateColumns = False
            dgvUsers.DataSource = New BindingSource(New DataView(dtUsers, "RedBr > 2", "", DataViewRowState.CurrentRows), Nothing)

            dgvGroups.AutoGenerateColumns = False
            ' One door-group table feeds two grids split on SelectedX: TRUE rows appear under the
            ' Allow header and FALSE rows under Denied. Both grids leave out RedBr 0 and sort by
            ' name.
            dgvGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
            dgvGroupsOFF.AutoGenerateColumns = False
            dgvGroupsOFF.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

            If LoggedSite.HotelMode Then

                If haveXPRDoors Then
                    dgvGuestDoorsXPR.AutoGenerateColumns = False
                    dgvGuestDoorsXPR.DataSource = New BindingSource(New DataView(dtDoors, String.Format("(DoorType = {0}) AND (SelectedX = TRUE) AND (DeviceModel IN {1})", 1, "(1,2,9)"), "Name ASC", DataViewRowState.CurrentRows), Nothing)
                    dgvGuestDoorsXPROFF.AutoGenerateColumns = False
                    dgvGuestDoorsXPROFF.DataSource = New BindingSource(New DataView(dtDoors, String.Format("(DoorType = {0}) AND (SelectedX = FALSE) AND (DeviceModel IN {1})", 1, "(1,2,9)"), "Name ASC", DataViewRowState.CurrentRows), Nothing)

                End If

                If haveUZDoors Then

                    dgvGuestDoorsUZ.AutoGenerateColumns = False
                    dgvGuestDoorsUZ.DataSource = New BindingSource(New DataView(dtDoors, String.Format("(DoorType = {0}) AND (SelectedX = TRUE) AND (DeviceModel IN {1})", 1, "(6,7,8)"), "Name ASC", DataViewRowState.CurrentRows), Nothing)
                    dgvGuestDoorsUZOFF.AutoGenerateColumns = False
                    dgvGuestDoorsUZOFF.DataSource = New BindingSource(New DataView(dtDoors, String.Format("(DoorType = {0}) AND (SelectedX = FALSE) AND (DeviceModel IN {1})", 1, "(6,7,8)"), "Name ASC", DataViewRowState.CurrentRows), Nothing)

                End If

                If haveXPRDoors Then
                    dgvFloors.AutoGenerateColumns = False
                    ' Floors with RedBr of 65280 or more and buildings with RedBr of 255 or more
                    ' are left out of both the Allow and Denied grids.
                    dgvFloors.DataSource = New BindingSource(New DataView(dtFloors, "(RedBr < 65280) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
                    dgvFloorsOFF.AutoGenerateColumns = False
                    dgvFloorsOFF.DataSource = New BindingSource(New DataView(dtFloors, "(RedBr < 65280) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

                    dgvBuildings.AutoGenerateColumns = False
                    dgvBuildings.DataSource = New BindingSource(New DataView(dtBuildings, "(RedBr < 255) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
                    dgvBuildingsOFF.AutoGenerateColumns = False
                    dgvBuildingsOFF.DataSource = New BindingSource(New DataView(dtBuildings, "(RedBr < 255) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)
                End If

            Else
                Panel1.Visible = False
                lblAccessType.Visible = False
                ComboAccessType.Visible = False
                ' Outside hotel mode the access-type controls and the third tlpCards column are
                ' hidden and collapsed.
                tlpCards.ColumnStyles.Item(2).Width = 0
            End If

            If haveXPRDoors Then
                btnManageCredit.Text = My.Resources.ManageCredit
                btnReadCredit.Text = My.Resources.ReadCard
            Else
                btnManageCredit.Visible = False
                btnReadCredit.Visible = False
            End If

            If LoggedSite.HotelMode Then
                ComboAccessType.DataSource = New BindingSource(gdtAccessTypes, Nothing)
            Else
                ' Outside hotel mode the access-type combo offers only the rows with RedBr 0 or 3.
                ' The card grid's access-type column still binds the full table, so any existing
                ' value can still be shown.
                Dim dv As DataView = New DataView(gdtAccessTypes, "RedBr IN (0, 3)", "", DataViewRowState.CurrentRows)
                ComboAccessType.DataSource = New BindingSource(dv, Nothing)
            End If

            comboTimeZone.DataSource = New BindingSource(dtTimeZones, Nothing)

            ' These handlers are attached only after every data source is bound, so the first
            ' events already see the filtered views. frmUsers_Closing removes them so the reader
            ' no longer calls into a closed form.
            AddHandler dgvCards.RowEnter, AddressOf dgvCards_RowEnter
            AddHandler dgvUsers.RowEnter, AddressOf dgvUsers_RowEnter

            AddHandler USBReader.USBEvent, AddressOf USBEventHandler

            AddHandler ComboUsers.SelectedIndexChanged, AddressOf ComboUsers_SelectedIndexChanged

            EnableUserTable()
            ' Sets the controls' enabled state from whichever USB reader is attached now. Later
            ' changes arrive through USBEventHandler.
            EnableControl(USBReader.AttachedDevice)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmUsers_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        RemoveHandler ComboUsers.SelectedIndexChanged, AddressOf ComboUsers_SelectedIndexChanged

        RemoveHandler USBReader.USBEvent, AddressOf USBEventHandler

        RemoveHandler dgvCards.RowEnter, AddressOf dgvCards_RowEnter
        RemoveHandler dgvUsers.RowEnter, AddressOf dgvUsers_RowEnter
    End Sub

    ''' <summary>
    ''' Keeps the grid in step with the combo: it finds the grid row with the same colRedBr, scrolls
    ''' to it, selects it and runs the row-enter logic. If no row matches, First throws and the
    ''' empty Catch ends the call quietly.
    ''' </summary>
    Private Sub ComboUsers_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            If ComboUsers.SelectedIndex < 0 Then
                Exit Sub
            End If
            Dim t As DataGridViewRow = dgvUsers.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CInt(r.Cells("colRedBr").Value).Equals(CInt(ComboUsers.SelectedValue))).First
            If t Is Nothing Then Exit Sub
            dgvUsers.FirstDisplayedScrollingRowIndex = t.Index
            t.Selected = True
            dgvUsers_RowEnter(dgvUsers, New DataGridViewCellEventArgs(colName.Index, t.Index))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' rowCard is cleared and the card sub-buttons are disabled on every user change, and they stay
    ''' so until a card row is entered again. A negative row index means no user, so the card filter
    ''' goes back to Owner = 0 and the fields are cleared.
    ''' </summary>
    Private Sub dgvUsers_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        rowCard = Nothing

        flpCardSubButtons.Enabled = False

        If e.RowIndex < 0 Then
            RowUser = Nothing
            dvUserCards.RowFilter = "Owner = 0"
            flpCardButtons.Enabled = False
            btnSave.Enabled = False
            clearUserDetails()
        Else
            RowUser = DirectCast(dgvUsers.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            ' For example, entering a user whose RedBr is 7 sets the filter to Owner = 7, so
            ' dgvCards lists only that user's cards.
            dvUserCards.RowFilter = String.Format("Owner = {0}", dgvUsers(colRedBr.Index, e.RowIndex).Value)
            flpCardButtons.Enabled = True
            btnSave.Enabled = CInt(RowUser("RedBr")) > 1
            fillUserDetails()
        End If
    End Sub

    Private Sub btnFindCards_Click(sender As Object, e As EventArgs) Handles btnFindCards.Click
        Me.Cursor = Cursors.WaitCursor
        btnFindCards.Enabled = False

        ' Switches to the cards page before FindCard runs. The button stays disabled and the wait
        ' cursor shows until FindCard returns.
        TabControlUsers.SelectedIndex = TabCards.TabIndex

        FindCard()

        btnFindCards.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The user dialog gets the same dtDepartments and dtUsers objects. After OK the code takes the
    ''' grid's last row as the new user, which works because the unsorted view lists rows in table
    ''' order and an added row comes last. EnableUserTable runs whether or not a user was added.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim frm As New frmUser(dtDepartments, dtUsers)
            Dim rs As DialogResult = frm.ShowDialog(Me)

            If rs = DialogResult.OK Then
                Dim r As DataGridViewRow = dgvUsers.Rows(dgvUsers.Rows.Count - 1)
                If r Is Nothing Then Exit Sub
                dgvUsers.FirstDisplayedScrollingRowIndex = r.Index
                r.Selected = True
                dgvUsers_RowEnter(dgvUsers, New DataGridViewCellEventArgs(colName.Index, r.Index))
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
        EnableUserTable()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The name is cut to 50 characters before the duplicate check, so two long names that share
    ''' their first 50 characters count as duplicates. Single quotes are doubled so the name stays a
    ''' valid DataTable.Select literal.
    ''' </summary>
    Private Sub btnAddDepartment_Click(sender As Object, e As EventArgs)
        Try
            Dim DepartmentName As String = InputBox(My.Resources.EnterDepartmentName, "", "")
            If DepartmentName.Length = 0 Then Exit Sub
            DepartmentName = Strings.Left(DepartmentName, 50)
            If dtDepartments.Select(String.Format("Name = '{0}'", DepartmentName.Replace("'", "''"))).Count > 0 Then
                MsgBox(My.Resources.msgDepartmentExist)
                Exit Sub
            End If

            Dim r = dtDepartments.NewRow
            ' RedBr is set to 0 before the update; fnDatabaseUpdateWithAutoincrement is the call
            ' that handles the autoincrement key.
            r("RedBr") = 0
            r("Name") = DepartmentName
            dtDepartments.Rows.Add(r)
            fnDatabaseUpdateWithAutoincrement(dtDepartments, gACC_DA_Departments, gSQL_DA_Departments)

            ' DoEvents lets the department combo take in the new row before the last item, the
            ' department just added, is selected.
            Application.DoEvents()
            ComboDepartment.SelectedIndex = ComboDepartment.Items.Count - 1

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnSetFoto_Click(sender As Object, e As EventArgs) Handles btnSetFoto.Click
        Try
            Dim ofg As OpenFileDialog = New OpenFileDialog With {.Filter = "Image Files (*.JPG, *.PNG, *.WMF, *.GIF, *.ICO, *.BMP)|*.jpg;*.png;*.wmf;*.gif;*.ico;*.bmp"}
            If ofg.ShowDialog <> DialogResult.OK Then Exit Sub

            ' The file's image goes through formatUserImage before display, and btnSave stores it
            ' in that form.
            picFoto.Image = formatUserImage(Image.FromFile(ofg.FileName))

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnWebcam_Click(sender As Object, e As EventArgs) Handles btnWebcam.Click
        ' frmCamera receives picFoto itself to fill in. The form is disposed by hand because a
        ' form shown with ShowDialog is not disposed when it closes.
        Dim frmSnap As New frmCamera(picFoto)
        frmSnap.ShowDialog()
        frmSnap.Dispose()
    End Sub

    Private Sub btnUnsetFoto_Click(sender As Object, e As EventArgs) Handles btnUnsetFoto.Click
        ' Clearing the picture only changes the screen. The stored photo becomes DBNull only when
        ' btnSave runs.
        picFoto.Image = Nothing
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The combo handler is detached while the bound user row is edited, so list refreshes
        ' caused by the edit do not run it and move the grid selection. Finally reattaches it on
        ' every exit path, early returns included.
        RemoveHandler ComboUsers.SelectedIndexChanged, AddressOf ComboUsers_SelectedIndexChanged

        Try
            If RowUser Is Nothing Then Exit Sub

            ' RedBr values below 3 mark system accounts, which are never saved here. This matches
            ' the RedBr > 2 filter on the grid.
            If CInt(RowUser("RedBr")) < 3 Then
                MessageBox.Show(My.Resources.ThisIsSystemAccount, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If txtName.TextLength = 0 Then
                txtName.Focus()
                Exit Sub
            End If

            ' The duplicate-name check skips the current row through RedBr <> its own value, so
            ' saving a user under an unchanged name passes.
            If dtUsers.Select(String.Format("Name = '{0}' AND RedBr <> '{1}'", txtName.Text.Replace("'", "''"), RowUser("RedBr"))).FirstOrDefault IsNot Nothing Then
                MsgBox(My.Resources.NameExists)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If


            RowUser("Name") = txtName.Text
            RowUser("EmployeeID") = txtEmplID.Text
            ' Department takes the combo's SelectedValue. An empty photo box stores DBNull, and
            ' any other image is stored as the bytes from FnImageToBytes.
            RowUser("Department") = ComboDepartment.SelectedValue

            If picFoto.Image Is Nothing Then
                RowUser("Foto") = DBNull.Value
            Else
                RowUser("Foto") = FnImageToBytes(picFoto.Image)
            End If

            RowUser("Phones") = txtPhones.Text
            RowUser("Emails") = txtEmails.Text
            RowUser("Detail1") = txtDetail1.Text
            RowUser("Detail2") = txtDetail2.Text
            RowUser("Detail3") = txtDetail3.Text
            RowUser("Detail4") = txtDetail4.Text
            RowUser("Detail5") = txtDetail5.Text
            RowUser("Detail6") = txtDetail6.Text

            ' Every field is written into the in-memory row first, and only this call sends the
            ' changed dtUsers rows to the database through the Access or SQL adapter.
            fnDatabaseUpdate(dtUsers, gACC_DA_Users, gSQL_DA_Users)

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        Finally
            AddHandler ComboUsers.SelectedIndexChanged, AddressOf ComboUsers_SelectedIndexChanged
        End Try
    End Sub


End Class
