Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Builds the controls that the parts of frmUsers declare. Label1, lblCreditValue and btnAdd50Cards are used by no code and are not placed.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnDetail2 = New System.Windows.Forms.Button()
        Me.btnDetail1 = New System.Windows.Forms.Button()
        Me.btnDetail6 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnFindCards = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblIDHex = New System.Windows.Forms.Label()
        Me.lblCardIDHex = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblAccessType = New System.Windows.Forms.Label()
        Me.ComboAccessType = New System.Windows.Forms.ComboBox()
        Me.lblValidTo = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.comboTimeZone = New System.Windows.Forms.ComboBox()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblCardColor = New System.Windows.Forms.Label()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.CheckBlasklisted = New System.Windows.Forms.CheckBox()
        Me.flpXPRReaders = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblXPRGroup = New System.Windows.Forms.Label()
        Me.lblValidFrom = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.CheckOverridePrivacy = New System.Windows.Forms.CheckBox()
        Me.Check3SecOpen = New System.Windows.Forms.CheckBox()
        Me.CheckPublicAccess247 = New System.Windows.Forms.CheckBox()
        Me.CheckGuestAccess247 = New System.Windows.Forms.CheckBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.CheckCredit = New System.Windows.Forms.CheckBox()
        Me.txtCredit = New System.Windows.Forms.TextBox()
        Me.lblCreditValue = New System.Windows.Forms.Label()
        Me.btnManageCredit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tlpBuildings = New System.Windows.Forms.TableLayoutPanel()
        Me.lblBuilding = New System.Windows.Forms.Label()
        Me.dgvBuildingsOFF = New BoundDataGridView()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClearBuildings = New System.Windows.Forms.Button()
        Me.btnRestoreBuildings = New System.Windows.Forms.Button()
        Me.dgvBuildings = New BoundDataGridView()
        Me.tlpFloors = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFloor = New System.Windows.Forms.Label()
        Me.dgvFloorsOFF = New BoundDataGridView()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClearFloors = New System.Windows.Forms.Button()
        Me.btnRestoreFloors = New System.Windows.Forms.Button()
        Me.dgvFloors = New BoundDataGridView()
        Me.tlpRooms = New System.Windows.Forms.TableLayoutPanel()
        Me.lblApartmentUZ = New System.Windows.Forms.Label()
        Me.lblApartmentXPR = New System.Windows.Forms.Label()
        Me.flpRoomsXPR = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClearDoorsXPR = New System.Windows.Forms.Button()
        Me.btnRestoreDoorsXPR = New System.Windows.Forms.Button()
        Me.flpRoomsUZ = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClearDoorsUZ = New System.Windows.Forms.Button()
        Me.btnRestoreDoorsUZ = New System.Windows.Forms.Button()
        Me.dgvGuestDoorsUZOFF = New BoundDataGridView()
        Me.dgvGuestDoorsXPROFF = New BoundDataGridView()
        Me.dgvGroupsOFF = New BoundDataGridView()
        Me.dgvGuestDoorsUZ = New BoundDataGridView()
        Me.dgvGroups = New BoundDataGridView()
        Me.dgvGuestDoorsXPR = New BoundDataGridView()
        Me.flpDoorGroups = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.btnRestoreGroups = New System.Windows.Forms.Button()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.PictureBoxSystem = New System.Windows.Forms.PictureBox()
        Me.flpCardButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnWriteCard = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnLoadTemplate = New System.Windows.Forms.Button()
        Me.btnSaveTemplate = New System.Windows.Forms.Button()
        Me.dgvCards = New BoundDataGridView()
        Me.dgvUsers = New BoundDataGridView()
        Me.btnAddCard = New System.Windows.Forms.Button()
        Me.btnReplaceCard = New System.Windows.Forms.Button()
        Me.btnDeleteCard = New System.Windows.Forms.Button()
        Me.TabControlUsers = New System.Windows.Forms.TabControl()
        Me.TabBasic = New System.Windows.Forms.TabPage()
        Me.TabCards = New System.Windows.Forms.TabPage()
        Me.tlpCards = New System.Windows.Forms.TableLayoutPanel()
        Me.tableBasic = New System.Windows.Forms.TableLayoutPanel()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.txtPhones = New System.Windows.Forms.TextBox()
        Me.txtEmails = New System.Windows.Forms.TextBox()
        Me.ComboDepartment = New System.Windows.Forms.ComboBox()
        Me.txtDetail6 = New System.Windows.Forms.TextBox()
        Me.txtDetail5 = New System.Windows.Forms.TextBox()
        Me.txtDetail4 = New System.Windows.Forms.TextBox()
        Me.txtDetail3 = New System.Windows.Forms.TextBox()
        Me.txtDetail2 = New System.Windows.Forms.TextBox()
        Me.txtDetail1 = New System.Windows.Forms.TextBox()
        Me.txtEmplID = New System.Windows.Forms.TextBox()
        Me.lblPhoto = New System.Windows.Forms.Label()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblEmployeeID = New System.Windows.Forms.Label()
        Me.lblDetail1 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDetail2 = New System.Windows.Forms.Label()
        Me.lblDetail3 = New System.Windows.Forms.Label()
        Me.lblDetail4 = New System.Windows.Forms.Label()
        Me.lblDetail5 = New System.Windows.Forms.Label()
        Me.lblDetail6 = New System.Windows.Forms.Label()
        Me.lblEmails = New System.Windows.Forms.Label()
        Me.lblPhones = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSetFoto = New System.Windows.Forms.Button()
        Me.btnWebcam = New System.Windows.Forms.Button()
        Me.btnUnsetFoto = New System.Windows.Forms.Button()
        Me.btnDeleteUser = New System.Windows.Forms.Button()
        Me.colRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTZInfo = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.flpApartmentsUZ = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpApartmentsXPR = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.colRedBrCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccessType = New LookupComboBoxColumn()
        Me.ColBlacklisted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colReplacedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReplacing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectBuilding = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colBuildingName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrBuildings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectFloor = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFloorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrFlors = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectDoorUZOff = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDoorNameUZOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsUZOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectDoorXPROFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDoorNameXPROFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsXPROFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGroupSelectON = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colGroupNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroupOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectDoorUZ = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDoorNameUZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsUZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGroupSelectOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colNameGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectDoorXPR = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDoorNameXPR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsXPR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpUserButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.colSelectBuildingOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colBuildingNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrBuildingsOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectFloorOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFloorNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrFlorsOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAdd50Cards = New System.Windows.Forms.Button()
        Me.ComboUsers = New System.Windows.Forms.ComboBox()
        Me.flpCardSubButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnReadCredit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.picReader4 = New System.Windows.Forms.PictureBox()
        Me.picReader1 = New System.Windows.Forms.PictureBox()
        Me.picReader2 = New System.Windows.Forms.PictureBox()
        Me.btnDetail5 = New System.Windows.Forms.Button()
        Me.btnDetail4 = New System.Windows.Forms.Button()
        Me.btnDetail3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.btnDetail2.Name = "btnDetail2"
        Me.btnDetail1.Name = "btnDetail1"
        Me.btnDetail6.Name = "btnDetail6"
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.btnAdd.Name = "btnAdd"
        Me.btnExit.Name = "btnExit"
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.btnFindCards.Name = "btnFindCards"
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.lblIDHex.Name = "lblIDHex"
        Me.lblCardIDHex.Name = "lblCardIDHex"
        Me.lblDescription.Name = "lblDescription"
        Me.txtDescription.Name = "txtDescription"
        Me.lblAccessType.Name = "lblAccessType"
        Me.ComboAccessType.Name = "ComboAccessType"
        Me.lblValidTo.Name = "lblValidTo"
        Me.dtpTo.Name = "dtpTo"
        Me.Label1.Name = "Label1"
        Me.lblTimeZone.Name = "lblTimeZone"
        Me.comboTimeZone.Name = "comboTimeZone"
        Me.lblColor.Name = "lblColor"
        Me.lblCardColor.Name = "lblCardColor"
        Me.btnColor.Name = "btnColor"
        Me.CheckBlasklisted.Name = "CheckBlasklisted"
        Me.flpXPRReaders.Name = "flpXPRReaders"
        Me.lblXPRGroup.Name = "lblXPRGroup"
        Me.lblValidFrom.Name = "lblValidFrom"
        Me.dtpFrom.Name = "dtpFrom"
        Me.CheckOverridePrivacy.Name = "CheckOverridePrivacy"
        Me.Check3SecOpen.Name = "Check3SecOpen"
        Me.CheckPublicAccess247.Name = "CheckPublicAccess247"
        Me.CheckGuestAccess247.Name = "CheckGuestAccess247"
        Me.lblCredit.Name = "lblCredit"
        Me.CheckCredit.Name = "CheckCredit"
        Me.txtCredit.Name = "txtCredit"
        Me.lblCreditValue.Name = "lblCreditValue"
        Me.btnManageCredit.Name = "btnManageCredit"
        Me.Panel1.Name = "Panel1"
        Me.tlpBuildings.Name = "tlpBuildings"
        Me.lblBuilding.Name = "lblBuilding"
        Me.dgvBuildingsOFF.Name = "dgvBuildingsOFF"
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.btnClearBuildings.Name = "btnClearBuildings"
        Me.btnRestoreBuildings.Name = "btnRestoreBuildings"
        Me.dgvBuildings.Name = "dgvBuildings"
        Me.tlpFloors.Name = "tlpFloors"
        Me.lblFloor.Name = "lblFloor"
        Me.dgvFloorsOFF.Name = "dgvFloorsOFF"
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.btnClearFloors.Name = "btnClearFloors"
        Me.btnRestoreFloors.Name = "btnRestoreFloors"
        Me.dgvFloors.Name = "dgvFloors"
        Me.tlpRooms.Name = "tlpRooms"
        Me.lblApartmentUZ.Name = "lblApartmentUZ"
        Me.lblApartmentXPR.Name = "lblApartmentXPR"
        Me.flpRoomsXPR.Name = "flpRoomsXPR"
        Me.btnClearDoorsXPR.Name = "btnClearDoorsXPR"
        Me.btnRestoreDoorsXPR.Name = "btnRestoreDoorsXPR"
        Me.flpRoomsUZ.Name = "flpRoomsUZ"
        Me.btnClearDoorsUZ.Name = "btnClearDoorsUZ"
        Me.btnRestoreDoorsUZ.Name = "btnRestoreDoorsUZ"
        Me.dgvGuestDoorsUZOFF.Name = "dgvGuestDoorsUZOFF"
        Me.dgvGuestDoorsXPROFF.Name = "dgvGuestDoorsXPROFF"
        Me.dgvGroupsOFF.Name = "dgvGroupsOFF"
        Me.dgvGuestDoorsUZ.Name = "dgvGuestDoorsUZ"
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGuestDoorsXPR.Name = "dgvGuestDoorsXPR"
        Me.flpDoorGroups.Name = "flpDoorGroups"
        Me.btnAllGroups.Name = "btnAllGroups"
        Me.btnClearGroups.Name = "btnClearGroups"
        Me.btnRestoreGroups.Name = "btnRestoreGroups"
        Me.lblGroup.Name = "lblGroup"
        Me.PictureBoxSystem.Name = "PictureBoxSystem"
        Me.flpCardButtons.Name = "flpCardButtons"
        Me.btnWriteCard.Name = "btnWriteCard"
        Me.btnPrint.Name = "btnPrint"
        Me.btnLoadTemplate.Name = "btnLoadTemplate"
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.dgvCards.Name = "dgvCards"
        Me.dgvUsers.Name = "dgvUsers"
        Me.btnAddCard.Name = "btnAddCard"
        Me.btnReplaceCard.Name = "btnReplaceCard"
        Me.btnDeleteCard.Name = "btnDeleteCard"
        Me.TabControlUsers.Name = "TabControlUsers"
        Me.TabBasic.Name = "TabBasic"
        Me.TabCards.Name = "TabCards"
        Me.tlpCards.Name = "tlpCards"
        Me.tableBasic.Name = "tableBasic"
        Me.picFoto.Name = "picFoto"
        Me.txtPhones.Name = "txtPhones"
        Me.txtEmails.Name = "txtEmails"
        Me.ComboDepartment.Name = "ComboDepartment"
        Me.txtDetail6.Name = "txtDetail6"
        Me.txtDetail5.Name = "txtDetail5"
        Me.txtDetail4.Name = "txtDetail4"
        Me.txtDetail3.Name = "txtDetail3"
        Me.txtDetail2.Name = "txtDetail2"
        Me.txtDetail1.Name = "txtDetail1"
        Me.txtEmplID.Name = "txtEmplID"
        Me.lblPhoto.Name = "lblPhoto"
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblEmployeeID.Name = "lblEmployeeID"
        Me.lblDetail1.Name = "lblDetail1"
        Me.lblName.Name = "lblName"
        Me.txtName.Name = "txtName"
        Me.lblDetail2.Name = "lblDetail2"
        Me.lblDetail3.Name = "lblDetail3"
        Me.lblDetail4.Name = "lblDetail4"
        Me.lblDetail5.Name = "lblDetail5"
        Me.lblDetail6.Name = "lblDetail6"
        Me.lblEmails.Name = "lblEmails"
        Me.lblPhones.Name = "lblPhones"
        Me.btnSave.Name = "btnSave"
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.btnSetFoto.Name = "btnSetFoto"
        Me.btnWebcam.Name = "btnWebcam"
        Me.btnUnsetFoto.Name = "btnUnsetFoto"
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.colRedBr.Name = "colRedBr"
        Me.colName.Name = "colName"
        Me.btnTZInfo.Name = "btnTZInfo"
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.flpApartmentsUZ.Name = "flpApartmentsUZ"
        Me.flpApartmentsXPR.Name = "flpApartmentsXPR"
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox14.Name = "PictureBox14"
        Me.colRedBrCard.Name = "colRedBrCard"
        Me.colDescription.Name = "colDescription"
        Me.ColEnd.Name = "ColEnd"
        Me.ColAccessType.Name = "ColAccessType"
        Me.ColBlacklisted.Name = "ColBlacklisted"
        Me.colReplacedBy.Name = "colReplacedBy"
        Me.colReplacing.Name = "colReplacing"
        Me.colSelectBuilding.Name = "colSelectBuilding"
        Me.colBuildingName.Name = "colBuildingName"
        Me.colRedBrBuildings.Name = "colRedBrBuildings"
        Me.colSelectFloor.Name = "colSelectFloor"
        Me.ColFloorName.Name = "ColFloorName"
        Me.colRedBrFlors.Name = "colRedBrFlors"
        Me.ColSelectDoorUZOff.Name = "ColSelectDoorUZOff"
        Me.ColDoorNameUZOFF.Name = "ColDoorNameUZOFF"
        Me.colRedBrGuestsUZOFF.Name = "colRedBrGuestsUZOFF"
        Me.ColSelectDoorXPROFF.Name = "ColSelectDoorXPROFF"
        Me.ColDoorNameXPROFF.Name = "ColDoorNameXPROFF"
        Me.colRedBrGuestsXPROFF.Name = "colRedBrGuestsXPROFF"
        Me.colGroupSelectON.Name = "colGroupSelectON"
        Me.colGroupNameOFF.Name = "colGroupNameOFF"
        Me.ColRedBrGroupOFF.Name = "ColRedBrGroupOFF"
        Me.ColSelectDoorUZ.Name = "ColSelectDoorUZ"
        Me.ColDoorNameUZ.Name = "ColDoorNameUZ"
        Me.colRedBrGuestsUZ.Name = "colRedBrGuestsUZ"
        Me.colGroupSelectOFF.Name = "colGroupSelectOFF"
        Me.colNameGroup.Name = "colNameGroup"
        Me.ColRedBrGroup.Name = "ColRedBrGroup"
        Me.ColSelectDoorXPR.Name = "ColSelectDoorXPR"
        Me.ColDoorNameXPR.Name = "ColDoorNameXPR"
        Me.colRedBrGuestsXPR.Name = "colRedBrGuestsXPR"
        Me.flpUserButtons.Name = "flpUserButtons"
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.colSelectBuildingOFF.Name = "colSelectBuildingOFF"
        Me.colBuildingNameOFF.Name = "colBuildingNameOFF"
        Me.colRedBrBuildingsOFF.Name = "colRedBrBuildingsOFF"
        Me.colSelectFloorOFF.Name = "colSelectFloorOFF"
        Me.ColFloorNameOFF.Name = "ColFloorNameOFF"
        Me.colRedBrFlorsOFF.Name = "colRedBrFlorsOFF"
        Me.btnAdd50Cards.Name = "btnAdd50Cards"
        Me.ComboUsers.Name = "ComboUsers"
        Me.flpCardSubButtons.Name = "flpCardSubButtons"
        Me.btnReadCredit.Name = "btnReadCredit"
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.picReader4.Name = "picReader4"
        Me.picReader1.Name = "picReader1"
        Me.picReader2.Name = "picReader2"
        Me.btnDetail5.Name = "btnDetail5"
        Me.btnDetail4.Name = "btnDetail4"
        Me.btnDetail3.Name = "btnDetail3"
        '
        'TableLayoutPanel1
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControlUsers, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.Text = My.Resources.Resources.Help
        Me.btnExit.AutoSize = True
        Me.btnFindCards.AutoSize = True
        'FlowLayoutPanel1
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnExit, Me.btnFindCards})
        'TableLayoutPanel3
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.Controls.Add(Me.ComboUsers, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dgvUsers, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.flpUserButtons, 0, 2)
        'ComboUsers
        Me.ComboUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'dgvUsers
        Me.dgvUsers.AllowUserToAddRows = False
        Me.dgvUsers.AllowUserToDeleteRows = False
        Me.dgvUsers.AllowUserToResizeRows = False
        Me.dgvUsers.ReadOnly = True
        Me.dgvUsers.RowHeadersVisible = False
        Me.dgvUsers.MultiSelect = False
        Me.dgvUsers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUsers.BackgroundColor = System.Drawing.Color.White
        Me.dgvUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUsers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRedBr, Me.colName})
        Me.colRedBr.DataPropertyName = "RedBr"
        Me.colRedBr.Visible = False
        Me.colName.DataPropertyName = "Name"
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.btnAdd.AutoSize = True
        Me.btnDeleteUser.AutoSize = True
        'flpUserButtons
        Me.flpUserButtons.AutoSize = True
        Me.flpUserButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpUserButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAdd, Me.btnDeleteUser})
        'TabControlUsers
        Me.TabControlUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlUsers.Controls.Add(Me.TabBasic)
        Me.TabControlUsers.Controls.Add(Me.TabCards)
        Me.TabBasic.TabIndex = 0
        Me.TabBasic.Controls.Add(Me.tableBasic)
        Me.TabCards.TabIndex = 1
        Me.TabCards.Controls.Add(Me.tlpCards)
        'tableBasic
        Me.tableBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableBasic.ColumnCount = 3
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowCount = 14
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableBasic.Controls.Add(Me.lblName, 0, 0)
        Me.tableBasic.Controls.Add(Me.txtName, 1, 0)
        Me.tableBasic.Controls.Add(Me.lblEmployeeID, 0, 1)
        Me.tableBasic.Controls.Add(Me.txtEmplID, 1, 1)
        Me.tableBasic.Controls.Add(Me.lblDepartment, 0, 2)
        Me.tableBasic.Controls.Add(Me.ComboDepartment, 1, 2)
        Me.tableBasic.Controls.Add(Me.lblPhoto, 0, 3)
        Me.tableBasic.Controls.Add(Me.FlowLayoutPanel9, 1, 3)
        Me.tableBasic.Controls.Add(Me.lblEmails, 0, 4)
        Me.tableBasic.Controls.Add(Me.txtEmails, 1, 4)
        Me.tableBasic.Controls.Add(Me.lblPhones, 0, 5)
        Me.tableBasic.Controls.Add(Me.txtPhones, 1, 5)
        Me.tableBasic.Controls.Add(Me.lblDetail1, 0, 6)
        Me.tableBasic.Controls.Add(Me.txtDetail1, 1, 6)
        Me.tableBasic.Controls.Add(Me.btnDetail1, 2, 6)
        Me.tableBasic.Controls.Add(Me.lblDetail2, 0, 7)
        Me.tableBasic.Controls.Add(Me.txtDetail2, 1, 7)
        Me.tableBasic.Controls.Add(Me.btnDetail2, 2, 7)
        Me.tableBasic.Controls.Add(Me.lblDetail3, 0, 8)
        Me.tableBasic.Controls.Add(Me.txtDetail3, 1, 8)
        Me.tableBasic.Controls.Add(Me.btnDetail3, 2, 8)
        Me.tableBasic.Controls.Add(Me.lblDetail4, 0, 9)
        Me.tableBasic.Controls.Add(Me.txtDetail4, 1, 9)
        Me.tableBasic.Controls.Add(Me.btnDetail4, 2, 9)
        Me.tableBasic.Controls.Add(Me.lblDetail5, 0, 10)
        Me.tableBasic.Controls.Add(Me.txtDetail5, 1, 10)
        Me.tableBasic.Controls.Add(Me.btnDetail5, 2, 10)
        Me.tableBasic.Controls.Add(Me.lblDetail6, 0, 11)
        Me.tableBasic.Controls.Add(Me.txtDetail6, 1, 11)
        Me.tableBasic.Controls.Add(Me.btnDetail6, 2, 11)
        Me.tableBasic.Controls.Add(Me.FlowLayoutPanel5, 1, 12)
        Me.tableBasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.tableBasic.AutoSize = True
        Me.lblName.AutoSize = True
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmployeeID.AutoSize = True
        Me.lblEmployeeID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPhoto.AutoSize = True
        Me.lblPhoto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmails.AutoSize = True
        Me.lblEmails.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPhones.AutoSize = True
        Me.lblPhones.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail1.AutoSize = True
        Me.lblDetail1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail2.AutoSize = True
        Me.lblDetail2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail3.AutoSize = True
        Me.lblDetail3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail4.AutoSize = True
        Me.lblDetail4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail5.AutoSize = True
        Me.lblDetail5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail6.AutoSize = True
        Me.lblDetail6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtName.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEmplID.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtEmails.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtPhones.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ComboDepartment.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail1.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail2.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail3.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail4.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail5.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDetail6.Anchor = CType(System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtName.MaxLength = 50
        Me.ComboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDepartment.DisplayMember = "Name"
        Me.ComboDepartment.ValueMember = "RedBr"
        Me.btnDetail1.AutoSize = True
        Me.btnDetail1.Text = My.Resources.Resources.Edit
        Me.btnDetail1.Tag = "1"
        Me.btnDetail2.AutoSize = True
        Me.btnDetail2.Text = My.Resources.Resources.Edit
        Me.btnDetail2.Tag = "2"
        Me.btnDetail3.AutoSize = True
        Me.btnDetail3.Text = My.Resources.Resources.Edit
        Me.btnDetail3.Tag = "3"
        Me.btnDetail4.AutoSize = True
        Me.btnDetail4.Text = My.Resources.Resources.Edit
        Me.btnDetail4.Tag = "4"
        Me.btnDetail5.AutoSize = True
        Me.btnDetail5.Text = My.Resources.Resources.Edit
        Me.btnDetail5.Tag = "5"
        Me.btnDetail6.AutoSize = True
        Me.btnDetail6.Text = My.Resources.Resources.Edit
        Me.btnDetail6.Tag = "6"
        'picFoto
        Me.picFoto.Size = New System.Drawing.Size(124, 148)
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFoto.BackColor = System.Drawing.Color.White
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnSetFoto.AutoSize = True
        Me.btnWebcam.AutoSize = True
        Me.btnUnsetFoto.AutoSize = True
        Me.btnSave.AutoSize = True
        'FlowLayoutPanel9
        Me.FlowLayoutPanel9.AutoSize = True
        Me.FlowLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel9.Controls.AddRange(New System.Windows.Forms.Control() {Me.picFoto, Me.btnSetFoto, Me.btnWebcam, Me.btnUnsetFoto})
        'FlowLayoutPanel5
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSave})
        'tlpCards
        Me.tlpCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCards.ColumnCount = 3
        Me.tlpCards.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.tlpCards.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tlpCards.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.tlpCards.RowCount = 3
        Me.tlpCards.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.tlpCards.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpCards.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCards.Controls.Add(Me.dgvCards, 0, 0)
        Me.tlpCards.SetColumnSpan(Me.dgvCards, 3)
        Me.tlpCards.Controls.Add(Me.flpCardButtons, 0, 1)
        Me.tlpCards.SetColumnSpan(Me.flpCardButtons, 3)
        Me.tlpCards.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.tlpCards.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.tlpCards.Controls.Add(Me.Panel1, 2, 2)
        'dgvCards
        Me.dgvCards.AllowUserToAddRows = False
        Me.dgvCards.AllowUserToDeleteRows = False
        Me.dgvCards.AllowUserToResizeRows = False
        Me.dgvCards.ReadOnly = True
        Me.dgvCards.RowHeadersVisible = False
        Me.dgvCards.MultiSelect = False
        Me.dgvCards.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCards.BackgroundColor = System.Drawing.Color.White
        Me.dgvCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCards.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRedBrCard, Me.colDescription, Me.ColEnd, Me.ColAccessType, Me.ColBlacklisted, Me.colReplacedBy, Me.colReplacing})
        Me.colRedBrCard.DataPropertyName = "RedBr"
        Me.colRedBrCard.Width = 130
        Me.colDescription.DataPropertyName = "Detail1"
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColEnd.DataPropertyName = "ValidEnd"
        Me.ColEnd.Width = 130
        Me.ColAccessType.DataPropertyName = "AccessType"
        Me.ColAccessType.Width = 130
        Me.ColBlacklisted.DataPropertyName = "Blacklisted"
        Me.ColBlacklisted.Width = 130
        Me.colReplacedBy.DataPropertyName = "ReplacedBy"
        Me.colReplacedBy.Width = 130
        Me.colReplacing.DataPropertyName = "Replacing"
        Me.colReplacing.Width = 130
        Me.ColEnd.DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
        Me.ColAccessType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.btnAddCard.AutoSize = True
        Me.btnWriteCard.AutoSize = True
        Me.btnReplaceCard.AutoSize = True
        Me.btnDeleteCard.AutoSize = True
        Me.btnPrint.AutoSize = True
        Me.btnLoadTemplate.AutoSize = True
        Me.btnSaveTemplate.AutoSize = True
        'flpCardSubButtons
        Me.flpCardSubButtons.AutoSize = True
        Me.flpCardSubButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpCardSubButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnWriteCard, Me.btnReplaceCard, Me.btnDeleteCard, Me.btnPrint, Me.btnLoadTemplate, Me.btnSaveTemplate})
        Me.flpCardSubButtons.Dock = System.Windows.Forms.DockStyle.None
        Me.flpCardSubButtons.Margin = New System.Windows.Forms.Padding(0)
        'flpCardButtons
        Me.flpCardButtons.AutoSize = True
        Me.flpCardButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpCardButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAddCard, Me.flpCardSubButtons})
        'TableLayoutPanel4
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.flpXPRReaders, 1, 0)
        'FlowLayoutPanel2
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.WrapContents = False
        Me.FlowLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIDHex, Me.lblCardIDHex, Me.lblDescription, Me.txtDescription, Me.lblAccessType, Me.ComboAccessType, Me.lblValidTo, Me.dtpTo, Me.lblTimeZone, Me.comboTimeZone, Me.btnTZInfo, Me.lblColor, Me.lblCardColor, Me.btnColor, Me.CheckBlasklisted})
        'flpXPRReaders
        Me.flpXPRReaders.AutoSize = True
        Me.flpXPRReaders.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpXPRReaders.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flpXPRReaders.WrapContents = False
        Me.flpXPRReaders.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblXPRGroup, Me.picReader1, Me.picReader2, Me.picReader4, Me.lblValidFrom, Me.dtpFrom, Me.CheckOverridePrivacy, Me.Check3SecOpen, Me.CheckPublicAccess247, Me.CheckGuestAccess247, Me.lblCredit, Me.CheckCredit, Me.txtCredit, Me.btnManageCredit, Me.btnReadCredit})
        Me.lblIDHex.AutoSize = True
        Me.lblCardIDHex.AutoSize = True
        Me.lblDescription.AutoSize = True
        Me.lblAccessType.AutoSize = True
        Me.lblValidTo.AutoSize = True
        Me.lblTimeZone.AutoSize = True
        Me.lblColor.AutoSize = True
        Me.lblXPRGroup.AutoSize = True
        Me.lblValidFrom.AutoSize = True
        Me.lblCredit.AutoSize = True
        Me.CheckBlasklisted.AutoSize = True
        Me.CheckOverridePrivacy.AutoSize = True
        Me.Check3SecOpen.AutoSize = True
        Me.CheckPublicAccess247.AutoSize = True
        Me.CheckGuestAccess247.AutoSize = True
        Me.CheckCredit.AutoSize = True
        Me.lblCardIDHex.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.txtDescription.Width = 170
        Me.ComboAccessType.Width = 170
        Me.comboTimeZone.Width = 170
        Me.dtpTo.Width = 170
        Me.dtpFrom.Width = 170
        Me.txtCredit.Width = 170
        Me.ComboAccessType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAccessType.DisplayMember = "AccessType"
        Me.ComboAccessType.ValueMember = "RedBr"
        Me.comboTimeZone.DisplayMember = "Name"
        Me.comboTimeZone.ValueMember = "RedBr"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.CustomFormat = "dd.MM.yyyy HH:mm"
        Me.txtDescription.MaxLength = 50
        Me.lblCardColor.Size = New System.Drawing.Size(60, 20)
        Me.lblCardColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCardColor.BackColor = System.Drawing.Color.White
        Me.txtCredit.Text = "0"
        Me.btnTZInfo.AutoSize = True
        Me.btnTZInfo.Text = "Time zone info"
        Me.btnColor.AutoSize = True
        Me.btnManageCredit.AutoSize = True
        Me.btnReadCredit.AutoSize = True
        Me.picReader1.BackgroundImage = My.Resources.Resources.imgReader1
        Me.picReader1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader1.Size = New System.Drawing.Size(32, 32)
        Me.picReader2.BackgroundImage = My.Resources.Resources.imgReader2
        Me.picReader2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader2.Size = New System.Drawing.Size(32, 32)
        Me.picReader4.BackgroundImage = My.Resources.Resources.imgReader4
        Me.picReader4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.imgReader1
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.imgReader2
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.imgReader4
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.BackgroundImage = My.Resources.Resources.imgReader6
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.BackgroundImage = My.Resources.Resources.imgReader7
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.imgReader8
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        'TableLayoutPanel2
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel2.Controls.Add(Me.lblGroup, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvGroups, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvGroupsOFF, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.flpDoorGroups, 0, 3)
        Me.lblGroup.AutoSize = True
        'dgvGroups
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AllowUserToResizeRows = False
        Me.dgvGroups.ReadOnly = True
        Me.dgvGroups.RowHeadersVisible = False
        Me.dgvGroups.MultiSelect = False
        Me.dgvGroups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectOFF, Me.colNameGroup, Me.ColRedBrGroup})
        Me.colGroupSelectOFF.Image = My.Resources.Resources.imgChecked
        Me.colGroupSelectOFF.HeaderText = ""
        Me.colGroupSelectOFF.Width = 30
        Me.colNameGroup.DataPropertyName = "Name"
        Me.colNameGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRedBrGroup.DataPropertyName = "RedBr"
        Me.ColRedBrGroup.Visible = False
        'dgvGroupsOFF
        Me.dgvGroupsOFF.AllowUserToAddRows = False
        Me.dgvGroupsOFF.AllowUserToDeleteRows = False
        Me.dgvGroupsOFF.AllowUserToResizeRows = False
        Me.dgvGroupsOFF.ReadOnly = True
        Me.dgvGroupsOFF.RowHeadersVisible = False
        Me.dgvGroupsOFF.MultiSelect = False
        Me.dgvGroupsOFF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGroupsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroupsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroupsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectON, Me.colGroupNameOFF, Me.ColRedBrGroupOFF})
        Me.colGroupSelectON.Image = My.Resources.Resources.imgUnchecked
        Me.colGroupSelectON.HeaderText = ""
        Me.colGroupSelectON.Width = 30
        Me.colGroupNameOFF.DataPropertyName = "Name"
        Me.colGroupNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColRedBrGroupOFF.DataPropertyName = "RedBr"
        Me.ColRedBrGroupOFF.Visible = False
        Me.btnAllGroups.AutoSize = True
        Me.btnAllGroups.Text = "All"
        Me.btnClearGroups.AutoSize = True
        Me.btnClearGroups.Text = "Clear"
        Me.btnRestoreGroups.AutoSize = True
        Me.btnRestoreGroups.Text = "Restore"
        'flpDoorGroups
        Me.flpDoorGroups.AutoSize = True
        Me.flpDoorGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpDoorGroups.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAllGroups, Me.btnClearGroups, Me.btnRestoreGroups})
        'Panel1
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.tlpRooms, Me.tlpFloors, Me.tlpBuildings, Me.PictureBoxSystem})
        Me.PictureBoxSystem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        'tlpRooms
        Me.tlpRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRooms.ColumnCount = 2
        Me.tlpRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.RowCount = 4
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpRooms.Controls.Add(Me.flpApartmentsXPR, 0, 0)
        Me.tlpRooms.Controls.Add(Me.flpApartmentsUZ, 1, 0)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsXPR, 0, 1)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsUZ, 1, 1)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsXPROFF, 0, 2)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsUZOFF, 1, 2)
        Me.tlpRooms.Controls.Add(Me.flpRoomsXPR, 0, 3)
        Me.tlpRooms.Controls.Add(Me.flpRoomsUZ, 1, 3)
        'flpApartmentsXPR
        Me.flpApartmentsXPR.AutoSize = True
        Me.flpApartmentsXPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpApartmentsXPR.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblApartmentXPR, Me.PictureBox1, Me.PictureBox2, Me.PictureBox4})
        'flpApartmentsUZ
        Me.flpApartmentsUZ.AutoSize = True
        Me.flpApartmentsUZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpApartmentsUZ.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblApartmentUZ, Me.PictureBox12, Me.PictureBox13, Me.PictureBox14})
        Me.lblApartmentXPR.AutoSize = True
        Me.lblApartmentXPR.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblApartmentUZ.AutoSize = True
        Me.lblApartmentUZ.MaximumSize = New System.Drawing.Size(200, 0)
        'dgvGuestDoorsXPR
        Me.dgvGuestDoorsXPR.AllowUserToAddRows = False
        Me.dgvGuestDoorsXPR.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsXPR.AllowUserToResizeRows = False
        Me.dgvGuestDoorsXPR.ReadOnly = True
        Me.dgvGuestDoorsXPR.RowHeadersVisible = False
        Me.dgvGuestDoorsXPR.MultiSelect = False
        Me.dgvGuestDoorsXPR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGuestDoorsXPR.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsXPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGuestDoorsXPR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorXPR, Me.ColDoorNameXPR, Me.colRedBrGuestsXPR})
        Me.ColSelectDoorXPR.Image = My.Resources.Resources.imgChecked
        Me.ColSelectDoorXPR.HeaderText = ""
        Me.ColSelectDoorXPR.Width = 30
        Me.ColDoorNameXPR.DataPropertyName = "Name"
        Me.ColDoorNameXPR.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrGuestsXPR.DataPropertyName = "RedBr"
        Me.colRedBrGuestsXPR.Visible = False
        'dgvGuestDoorsXPROFF
        Me.dgvGuestDoorsXPROFF.AllowUserToAddRows = False
        Me.dgvGuestDoorsXPROFF.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsXPROFF.AllowUserToResizeRows = False
        Me.dgvGuestDoorsXPROFF.ReadOnly = True
        Me.dgvGuestDoorsXPROFF.RowHeadersVisible = False
        Me.dgvGuestDoorsXPROFF.MultiSelect = False
        Me.dgvGuestDoorsXPROFF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGuestDoorsXPROFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsXPROFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGuestDoorsXPROFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorXPROFF, Me.ColDoorNameXPROFF, Me.colRedBrGuestsXPROFF})
        Me.ColSelectDoorXPROFF.Image = My.Resources.Resources.imgUnchecked
        Me.ColSelectDoorXPROFF.HeaderText = ""
        Me.ColSelectDoorXPROFF.Width = 30
        Me.ColDoorNameXPROFF.DataPropertyName = "Name"
        Me.ColDoorNameXPROFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrGuestsXPROFF.DataPropertyName = "RedBr"
        Me.colRedBrGuestsXPROFF.Visible = False
        'dgvGuestDoorsUZ
        Me.dgvGuestDoorsUZ.AllowUserToAddRows = False
        Me.dgvGuestDoorsUZ.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsUZ.AllowUserToResizeRows = False
        Me.dgvGuestDoorsUZ.ReadOnly = True
        Me.dgvGuestDoorsUZ.RowHeadersVisible = False
        Me.dgvGuestDoorsUZ.MultiSelect = False
        Me.dgvGuestDoorsUZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGuestDoorsUZ.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsUZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGuestDoorsUZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorUZ, Me.ColDoorNameUZ, Me.colRedBrGuestsUZ})
        Me.ColSelectDoorUZ.Image = My.Resources.Resources.imgChecked
        Me.ColSelectDoorUZ.HeaderText = ""
        Me.ColSelectDoorUZ.Width = 30
        Me.ColDoorNameUZ.DataPropertyName = "Name"
        Me.ColDoorNameUZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrGuestsUZ.DataPropertyName = "RedBr"
        Me.colRedBrGuestsUZ.Visible = False
        'dgvGuestDoorsUZOFF
        Me.dgvGuestDoorsUZOFF.AllowUserToAddRows = False
        Me.dgvGuestDoorsUZOFF.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsUZOFF.AllowUserToResizeRows = False
        Me.dgvGuestDoorsUZOFF.ReadOnly = True
        Me.dgvGuestDoorsUZOFF.RowHeadersVisible = False
        Me.dgvGuestDoorsUZOFF.MultiSelect = False
        Me.dgvGuestDoorsUZOFF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGuestDoorsUZOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsUZOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGuestDoorsUZOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorUZOff, Me.ColDoorNameUZOFF, Me.colRedBrGuestsUZOFF})
        Me.ColSelectDoorUZOff.Image = My.Resources.Resources.imgUnchecked
        Me.ColSelectDoorUZOff.HeaderText = ""
        Me.ColSelectDoorUZOff.Width = 30
        Me.ColDoorNameUZOFF.DataPropertyName = "Name"
        Me.ColDoorNameUZOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrGuestsUZOFF.DataPropertyName = "RedBr"
        Me.colRedBrGuestsUZOFF.Visible = False
        Me.btnClearDoorsXPR.AutoSize = True
        Me.btnClearDoorsXPR.Text = "Clear"
        Me.btnRestoreDoorsXPR.AutoSize = True
        Me.btnRestoreDoorsXPR.Text = "Restore"
        Me.btnClearDoorsUZ.AutoSize = True
        Me.btnClearDoorsUZ.Text = "Clear"
        Me.btnRestoreDoorsUZ.AutoSize = True
        Me.btnRestoreDoorsUZ.Text = "Restore"
        'flpRoomsXPR
        Me.flpRoomsXPR.AutoSize = True
        Me.flpRoomsXPR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpRoomsXPR.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClearDoorsXPR, Me.btnRestoreDoorsXPR})
        'flpRoomsUZ
        Me.flpRoomsUZ.AutoSize = True
        Me.flpRoomsUZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpRoomsUZ.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClearDoorsUZ, Me.btnRestoreDoorsUZ})
        'tlpFloors
        Me.tlpFloors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpFloors.ColumnCount = 1
        Me.tlpFloors.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFloors.RowCount = 4
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpFloors.Controls.Add(Me.lblFloor, 0, 0)
        Me.tlpFloors.Controls.Add(Me.dgvFloors, 0, 1)
        Me.tlpFloors.Controls.Add(Me.dgvFloorsOFF, 0, 2)
        Me.tlpFloors.Controls.Add(Me.FlowLayoutPanel6, 0, 3)
        Me.lblFloor.AutoSize = True
        'dgvFloors
        Me.dgvFloors.AllowUserToAddRows = False
        Me.dgvFloors.AllowUserToDeleteRows = False
        Me.dgvFloors.AllowUserToResizeRows = False
        Me.dgvFloors.ReadOnly = True
        Me.dgvFloors.RowHeadersVisible = False
        Me.dgvFloors.MultiSelect = False
        Me.dgvFloors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFloors.BackgroundColor = System.Drawing.Color.White
        Me.dgvFloors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFloors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelectFloor, Me.ColFloorName, Me.colRedBrFlors})
        Me.colSelectFloor.Image = My.Resources.Resources.imgChecked
        Me.colSelectFloor.HeaderText = ""
        Me.colSelectFloor.Width = 30
        Me.ColFloorName.DataPropertyName = "Name"
        Me.ColFloorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrFlors.DataPropertyName = "RedBr"
        Me.colRedBrFlors.Visible = False
        'dgvFloorsOFF
        Me.dgvFloorsOFF.AllowUserToAddRows = False
        Me.dgvFloorsOFF.AllowUserToDeleteRows = False
        Me.dgvFloorsOFF.AllowUserToResizeRows = False
        Me.dgvFloorsOFF.ReadOnly = True
        Me.dgvFloorsOFF.RowHeadersVisible = False
        Me.dgvFloorsOFF.MultiSelect = False
        Me.dgvFloorsOFF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFloorsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvFloorsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFloorsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelectFloorOFF, Me.ColFloorNameOFF, Me.colRedBrFlorsOFF})
        Me.colSelectFloorOFF.Image = My.Resources.Resources.imgUnchecked
        Me.colSelectFloorOFF.HeaderText = ""
        Me.colSelectFloorOFF.Width = 30
        Me.ColFloorNameOFF.DataPropertyName = "Name"
        Me.ColFloorNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrFlorsOFF.DataPropertyName = "RedBr"
        Me.colRedBrFlorsOFF.Visible = False
        Me.btnClearFloors.AutoSize = True
        Me.btnClearFloors.Text = "Clear"
        Me.btnRestoreFloors.AutoSize = True
        Me.btnRestoreFloors.Text = "Restore"
        'FlowLayoutPanel6
        Me.FlowLayoutPanel6.AutoSize = True
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClearFloors, Me.btnRestoreFloors})
        'tlpBuildings
        Me.tlpBuildings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBuildings.ColumnCount = 1
        Me.tlpBuildings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBuildings.RowCount = 4
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.tlpBuildings.Controls.Add(Me.lblBuilding, 0, 0)
        Me.tlpBuildings.Controls.Add(Me.dgvBuildings, 0, 1)
        Me.tlpBuildings.Controls.Add(Me.dgvBuildingsOFF, 0, 2)
        Me.tlpBuildings.Controls.Add(Me.FlowLayoutPanel7, 0, 3)
        Me.lblBuilding.AutoSize = True
        'dgvBuildings
        Me.dgvBuildings.AllowUserToAddRows = False
        Me.dgvBuildings.AllowUserToDeleteRows = False
        Me.dgvBuildings.AllowUserToResizeRows = False
        Me.dgvBuildings.ReadOnly = True
        Me.dgvBuildings.RowHeadersVisible = False
        Me.dgvBuildings.MultiSelect = False
        Me.dgvBuildings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBuildings.BackgroundColor = System.Drawing.Color.White
        Me.dgvBuildings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBuildings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelectBuilding, Me.colBuildingName, Me.colRedBrBuildings})
        Me.colSelectBuilding.Image = My.Resources.Resources.imgChecked
        Me.colSelectBuilding.HeaderText = ""
        Me.colSelectBuilding.Width = 30
        Me.colBuildingName.DataPropertyName = "Name"
        Me.colBuildingName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrBuildings.DataPropertyName = "RedBr"
        Me.colRedBrBuildings.Visible = False
        'dgvBuildingsOFF
        Me.dgvBuildingsOFF.AllowUserToAddRows = False
        Me.dgvBuildingsOFF.AllowUserToDeleteRows = False
        Me.dgvBuildingsOFF.AllowUserToResizeRows = False
        Me.dgvBuildingsOFF.ReadOnly = True
        Me.dgvBuildingsOFF.RowHeadersVisible = False
        Me.dgvBuildingsOFF.MultiSelect = False
        Me.dgvBuildingsOFF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBuildingsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvBuildingsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBuildingsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelectBuildingOFF, Me.colBuildingNameOFF, Me.colRedBrBuildingsOFF})
        Me.colSelectBuildingOFF.Image = My.Resources.Resources.imgUnchecked
        Me.colSelectBuildingOFF.HeaderText = ""
        Me.colSelectBuildingOFF.Width = 30
        Me.colBuildingNameOFF.DataPropertyName = "Name"
        Me.colBuildingNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colRedBrBuildingsOFF.DataPropertyName = "RedBr"
        Me.colRedBrBuildingsOFF.Visible = False
        Me.btnClearBuildings.AutoSize = True
        Me.btnClearBuildings.Text = "Clear"
        Me.btnRestoreBuildings.AutoSize = True
        Me.btnRestoreBuildings.Text = "Restore"
        'FlowLayoutPanel7
        Me.FlowLayoutPanel7.AutoSize = True
        Me.FlowLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel7.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClearBuildings, Me.btnRestoreBuildings})
        'frmUsers
        Me.ClientSize = New System.Drawing.Size(1200, 760)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmUsers"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents btnFindCards As Button
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents lblIDHex As Label
    Friend WithEvents lblCardIDHex As Label
    Friend WithEvents lblDescription As Label
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents lblAccessType As Label
    Friend WithEvents ComboAccessType As ComboBox
    Friend WithEvents lblValidTo As Label
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents lblTimeZone As Label
    Friend WithEvents comboTimeZone As ComboBox
    Friend WithEvents lblColor As Label
    Friend WithEvents lblCardColor As Label
    Friend WithEvents btnColor As Button
    Friend WithEvents CheckBlasklisted As CheckBox
    Friend WithEvents flpXPRReaders As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblXPRGroup As System.Windows.Forms.Label
    Friend WithEvents lblValidFrom As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckOverridePrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents Check3SecOpen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPublicAccess247 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGuestAccess247 As System.Windows.Forms.CheckBox
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents CheckCredit As System.Windows.Forms.CheckBox
    Friend WithEvents txtCredit As System.Windows.Forms.TextBox
    Friend WithEvents lblCreditValue As System.Windows.Forms.Label
    Friend WithEvents btnManageCredit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tlpBuildings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblBuilding As System.Windows.Forms.Label
    Friend WithEvents dgvBuildingsOFF As System.Windows.Forms.DataGridView
    Friend WithEvents FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClearBuildings As System.Windows.Forms.Button
    Friend WithEvents btnRestoreBuildings As System.Windows.Forms.Button
    Friend WithEvents dgvBuildings As System.Windows.Forms.DataGridView
    Friend WithEvents tlpFloors As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblFloor As System.Windows.Forms.Label
    Friend WithEvents dgvFloorsOFF As System.Windows.Forms.DataGridView
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClearFloors As System.Windows.Forms.Button
    Friend WithEvents btnRestoreFloors As System.Windows.Forms.Button
    Friend WithEvents dgvFloors As System.Windows.Forms.DataGridView
    Friend WithEvents tlpRooms As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblApartmentUZ As System.Windows.Forms.Label
    Friend WithEvents lblApartmentXPR As System.Windows.Forms.Label
    Friend WithEvents flpRoomsXPR As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClearDoorsXPR As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDoorsXPR As System.Windows.Forms.Button
    Friend WithEvents flpRoomsUZ As System.Windows.Forms.FlowLayoutPanel
End Class
