Partial Class frmDoors
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.flpDoorGroups = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.btnRestoreGroups = New System.Windows.Forms.Button()
        Me.ComboDoors = New System.Windows.Forms.ComboBox()
        Me.dgvExitDoors = New System.Windows.Forms.DataGridView()
        Me.ColRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colGroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControlDoor = New System.Windows.Forms.TabControl()
        Me.TabBasic = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblBuilding = New System.Windows.Forms.Label()
        Me.comboBuildings = New System.Windows.Forms.ComboBox()
        Me.lblFloor = New System.Windows.Forms.Label()
        Me.comboFloors = New System.Windows.Forms.ComboBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.ComboDeviceModel = New System.Windows.Forms.ComboBox()
        Me.lblDoorGroup = New System.Windows.Forms.Label()
        Me.ComboDoorGroups = New System.Windows.Forms.ComboBox()
        Me.btnAddAG = New System.Windows.Forms.Button()
        Me.lblOpenTime = New System.Windows.Forms.Label()
        Me.txtOpenTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMaxOpenTime = New System.Windows.Forms.Label()
        Me.CheckToggle = New System.Windows.Forms.CheckBox()
        Me.Check3Sec = New System.Windows.Forms.CheckBox()
        Me.CheckHolidays = New System.Windows.Forms.CheckBox()
        Me.CheckIgnoreTimeRestriction = New System.Windows.Forms.CheckBox()
        Me.lblCreditDectementValue = New System.Windows.Forms.Label()
        Me.CheckEnableCredit = New System.Windows.Forms.CheckBox()
        Me.lblCreditValues = New System.Windows.Forms.Label()
        Me.txtCreditDecrementValue = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBacklight = New System.Windows.Forms.CheckBox()
        Me.CheckEnablePrivacyButton = New System.Windows.Forms.CheckBox()
        Me.CheckSignalBadClock = New System.Windows.Forms.CheckBox()
        Me.CheckMailbox = New System.Windows.Forms.CheckBox()
        Me.checkFeedbackIgnore = New System.Windows.Forms.CheckBox()
        Me.CheckSaveUserEvents = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureDevice = New System.Windows.Forms.PictureBox()
        Me.lblReaderWeb = New System.Windows.Forms.Label()
        Me.TabAutoAction = New System.Windows.Forms.TabPage()
        Me.flpAutoAction = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblAutoOpen1 = New System.Windows.Forms.Label()
        Me.lblOpenTime1 = New System.Windows.Forms.Label()
        Me.ComboStartHour1 = New System.Windows.Forms.ComboBox()
        Me.lblCloseTime1 = New System.Windows.Forms.Label()
        Me.ComboEndHour1 = New System.Windows.Forms.ComboBox()
        Me.CheckMon1 = New System.Windows.Forms.CheckBox()
        Me.CheckTue1 = New System.Windows.Forms.CheckBox()
        Me.CheckWed1 = New System.Windows.Forms.CheckBox()
        Me.CheckThu1 = New System.Windows.Forms.CheckBox()
        Me.CheckFri1 = New System.Windows.Forms.CheckBox()
        Me.CheckSat1 = New System.Windows.Forms.CheckBox()
        Me.CheckSun1 = New System.Windows.Forms.CheckBox()
        Me.CheckHol1 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lblAutoOpen2 = New System.Windows.Forms.Label()
        Me.lblOpenTime2 = New System.Windows.Forms.Label()
        Me.ComboStartHour2 = New System.Windows.Forms.ComboBox()
        Me.lblCloseTime2 = New System.Windows.Forms.Label()
        Me.ComboEndHour2 = New System.Windows.Forms.ComboBox()
        Me.CheckMon2 = New System.Windows.Forms.CheckBox()
        Me.CheckTue2 = New System.Windows.Forms.CheckBox()
        Me.CheckWed2 = New System.Windows.Forms.CheckBox()
        Me.CheckThu2 = New System.Windows.Forms.CheckBox()
        Me.CheckFri2 = New System.Windows.Forms.CheckBox()
        Me.CheckSat2 = New System.Windows.Forms.CheckBox()
        Me.CheckSun2 = New System.Windows.Forms.CheckBox()
        Me.CheckHol2 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.lblTZInfo = New System.Windows.Forms.Label()
        Me.TabPageCards = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClearClassic = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.checkResetKeysCounters = New System.Windows.Forms.CheckBox()
        Me.CheckReadLockClock = New System.Windows.Forms.CheckBox()
        Me.CheckClockAllLock = New System.Windows.Forms.CheckBox()
        Me.lblConfigCard = New System.Windows.Forms.Label()
        Me.CheckSetClock = New System.Windows.Forms.CheckBox()
        Me.lblClearCard = New System.Windows.Forms.Label()
        Me.lblClockCard = New System.Windows.Forms.Label()
        Me.btnInitCard = New System.Windows.Forms.Button()
        Me.btnConfigCard = New System.Windows.Forms.Button()
        Me.btnClockCard = New System.Windows.Forms.Button()
        Me.btnClearCard = New System.Windows.Forms.Button()
        Me.lblInitCard = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpCardTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpCardDate = New System.Windows.Forms.DateTimePicker()
        Me.CheckCardTime = New System.Windows.Forms.CheckBox()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.dgvDoors = New BoundDataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpMainButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpUserButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAddAlRoomInFloor = New System.Windows.Forms.Button()
        Me.btnMakeResetRFFile = New System.Windows.Forms.Button()
        Me.btnDeleteDoor = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TmrClock = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMain.SuspendLayout()
        Me.flpDoorGroups.SuspendLayout()
        CType(Me.dgvExitDoors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlDoor.SuspendLayout()
        Me.TabBasic.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.PictureDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAutoAction.SuspendLayout()
        Me.flpAutoAction.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCards.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgvDoors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpMainButtons.SuspendLayout()
        Me.flpUserButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.Controls.Add(Me.flpDoorGroups, 2, 2)
        Me.tlpMain.Controls.Add(Me.ComboDoors, 0, 0)
        Me.tlpMain.Controls.Add(Me.dgvExitDoors, 2, 0)
        Me.tlpMain.Controls.Add(Me.TabControlDoor, 1, 0)
        Me.tlpMain.Controls.Add(Me.ButtonHelp, 0, 3)
        Me.tlpMain.Controls.Add(Me.dgvDoors, 0, 1)
        Me.tlpMain.Controls.Add(Me.flpMainButtons, 1, 3)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 4
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(983, 702)
        Me.tlpMain.TabIndex = 2
        '
        'flpDoorGroups
        '
        Me.flpDoorGroups.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.flpDoorGroups.AutoSize = True
        Me.flpDoorGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpDoorGroups.Controls.Add(Me.btnAllGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnClearGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnRestoreGroups)
        Me.flpDoorGroups.Location = New System.Drawing.Point(783, 614)
        Me.flpDoorGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.flpDoorGroups.Name = "flpDoorGroups"
        Me.flpDoorGroups.Size = New System.Drawing.Size(150, 30)
        Me.flpDoorGroups.TabIndex = 58
        '
        'btnAllGroups
        '
        Me.btnAllGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAllGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAllGroups.FlatAppearance.BorderSize = 0
        Me.btnAllGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllGroups.Image = My.Resources.Resources.imgChecked
        Me.btnAllGroups.Location = New System.Drawing.Point(10, 0)
        Me.btnAllGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnAllGroups.Name = "btnAllGroups"
        Me.btnAllGroups.Size = New System.Drawing.Size(30, 30)
        Me.btnAllGroups.TabIndex = 0
        Me.btnAllGroups.UseVisualStyleBackColor = False
        '
        'btnClearGroups
        '
        Me.btnClearGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearGroups.FlatAppearance.BorderSize = 0
        Me.btnClearGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearGroups.Image = My.Resources.Resources.imgUnchecked
        Me.btnClearGroups.Location = New System.Drawing.Point(60, 0)
        Me.btnClearGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnClearGroups.Name = "btnClearGroups"
        Me.btnClearGroups.Size = New System.Drawing.Size(30, 30)
        Me.btnClearGroups.TabIndex = 1
        Me.btnClearGroups.UseVisualStyleBackColor = False
        '
        'btnRestoreGroups
        '
        Me.btnRestoreGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRestoreGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRestoreGroups.FlatAppearance.BorderSize = 0
        Me.btnRestoreGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestoreGroups.Image = My.Resources.Resources.imgRestore24x24
        Me.btnRestoreGroups.Location = New System.Drawing.Point(110, 0)
        Me.btnRestoreGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnRestoreGroups.Name = "btnRestoreGroups"
        Me.btnRestoreGroups.Size = New System.Drawing.Size(30, 30)
        Me.btnRestoreGroups.TabIndex = 2
        Me.btnRestoreGroups.UseVisualStyleBackColor = False
        '
        'ComboDoors
        '
        Me.ComboDoors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboDoors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboDoors.DisplayMember = "Name"
        Me.ComboDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboDoors.DropDownWidth = 300
        Me.ComboDoors.FormattingEnabled = True
        Me.ComboDoors.Location = New System.Drawing.Point(3, 3)
        Me.ComboDoors.Name = "ComboDoors"
        Me.ComboDoors.Size = New System.Drawing.Size(244, 24)
        Me.ComboDoors.TabIndex = 57
        Me.ComboDoors.ValueMember = "RedBr"
        '
        'dgvExitDoors
        '
        Me.dgvExitDoors.AllowUserToAddRows = False
        Me.dgvExitDoors.AllowUserToDeleteRows = False
        Me.dgvExitDoors.AllowUserToResizeRows = False
        Me.dgvExitDoors.BackgroundColor = System.Drawing.Color.White
        Me.dgvExitDoors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExitDoors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvExitDoors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExitDoors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRedBr, Me.ColCheck, Me.colGroupName})
        Me.dgvExitDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExitDoors.Enabled = False
        Me.dgvExitDoors.Location = New System.Drawing.Point(737, 4)
        Me.dgvExitDoors.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvExitDoors.MultiSelect = False
        Me.dgvExitDoors.Name = "dgvExitDoors"
        Me.dgvExitDoors.RowHeadersVisible = False
        Me.tlpMain.SetRowSpan(Me.dgvExitDoors, 2)
        Me.dgvExitDoors.Size = New System.Drawing.Size(242, 606)
        Me.dgvExitDoors.TabIndex = 0
        '
        'ColRedBr
        '
        Me.ColRedBr.DataPropertyName = "RedBr"
        Me.ColRedBr.HeaderText = "#"
        Me.ColRedBr.Name = "ColRedBr"
        Me.ColRedBr.ReadOnly = True
        Me.ColRedBr.Visible = False
        '
        'ColCheck
        '
        Me.ColCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCheck.Width = 25
        '
        'colGroupName
        '
        Me.colGroupName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGroupName.DataPropertyName = "Name"
        Me.colGroupName.HeaderText = "colGroupName"
        Me.colGroupName.Name = "colGroupName"
        Me.colGroupName.ReadOnly = True
        '
        'TabControlDoor
        '
        Me.TabControlDoor.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControlDoor.Controls.Add(Me.TabBasic)
        Me.TabControlDoor.Controls.Add(Me.TabAutoAction)
        Me.TabControlDoor.Controls.Add(Me.TabPageCards)
        Me.TabControlDoor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDoor.Enabled = False
        Me.TabControlDoor.HotTrack = True
        Me.TabControlDoor.Location = New System.Drawing.Point(254, 4)
        Me.TabControlDoor.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlDoor.Name = "TabControlDoor"
        Me.tlpMain.SetRowSpan(Me.TabControlDoor, 3)
        Me.TabControlDoor.SelectedIndex = 0
        Me.TabControlDoor.Size = New System.Drawing.Size(475, 636)
        Me.TabControlDoor.TabIndex = 56
        '
        'TabBasic
        '
        Me.TabBasic.AutoScroll = True
        Me.TabBasic.BackColor = System.Drawing.Color.White
        Me.TabBasic.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabBasic.Location = New System.Drawing.Point(4, 28)
        Me.TabBasic.Margin = New System.Windows.Forms.Padding(0)
        Me.TabBasic.Name = "TabBasic"
        Me.TabBasic.Size = New System.Drawing.Size(467, 604)
        Me.TabBasic.TabIndex = 0
        Me.TabBasic.Text = "TabBasic"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.Controls.Add(Me.lblBuilding)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboBuildings)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblFloor)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboFloors)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblName)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtName)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDevice)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboDeviceModel)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDoorGroup)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboDoorGroups)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAddAG)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblOpenTime)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtOpenTime)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblMaxOpenTime)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckToggle)
        Me.FlowLayoutPanel2.Controls.Add(Me.Check3Sec)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckHolidays)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckIgnoreTimeRestriction)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblCreditDectementValue)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckEnableCredit)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblCreditValues)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtCreditDecrementValue)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckBacklight)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckEnablePrivacyButton)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckSignalBadClock)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckMailbox)
        Me.FlowLayoutPanel2.Controls.Add(Me.checkFeedbackIgnore)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckSaveUserEvents)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel2.Controls.Add(Me.PictureDevice)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblReaderWeb)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(467, 604)
        Me.FlowLayoutPanel2.TabIndex = 4
        '
        'lblBuilding
        '
        Me.lblBuilding.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBuilding.AutoSize = True
        Me.lblBuilding.Location = New System.Drawing.Point(7, 7)
        Me.lblBuilding.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblBuilding.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblBuilding.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblBuilding.Name = "lblBuilding"
        Me.lblBuilding.Size = New System.Drawing.Size(150, 16)
        Me.lblBuilding.TabIndex = 54
        Me.lblBuilding.Text = "lblBuilding"
        '
        'comboBuildings
        '
        Me.comboBuildings.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.comboBuildings.DisplayMember = "Name"
        Me.comboBuildings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.comboBuildings.Enabled = False
        Me.FlowLayoutPanel2.SetFlowBreak(Me.comboBuildings, True)
        Me.comboBuildings.FormattingEnabled = True
        Me.comboBuildings.Location = New System.Drawing.Point(167, 3)
        Me.comboBuildings.Name = "comboBuildings"
        Me.comboBuildings.Size = New System.Drawing.Size(279, 24)
        Me.comboBuildings.TabIndex = 56
        Me.comboBuildings.ValueMember = "RedBr"
        '
        'lblFloor
        '
        Me.lblFloor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFloor.AutoSize = True
        Me.lblFloor.Location = New System.Drawing.Point(7, 37)
        Me.lblFloor.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblFloor.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblFloor.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblFloor.Name = "lblFloor"
        Me.lblFloor.Size = New System.Drawing.Size(150, 16)
        Me.lblFloor.TabIndex = 58
        Me.lblFloor.Text = "lblFloor"
        '
        'comboFloors
        '
        Me.comboFloors.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboFloors.DisplayMember = "Name"
        Me.comboFloors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.comboFloors.Enabled = False
        Me.FlowLayoutPanel2.SetFlowBreak(Me.comboFloors, True)
        Me.comboFloors.FormattingEnabled = True
        Me.comboFloors.Location = New System.Drawing.Point(167, 33)
        Me.comboFloors.Name = "comboFloors"
        Me.comboFloors.Size = New System.Drawing.Size(279, 24)
        Me.comboFloors.TabIndex = 59
        Me.comboFloors.ValueMember = "RedBr"
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(7, 66)
        Me.lblName.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblName.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblName.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(150, 16)
        Me.lblName.TabIndex = 55
        Me.lblName.Text = "lblName"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel2.SetFlowBreak(Me.txtName, True)
        Me.txtName.Location = New System.Drawing.Point(167, 63)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(279, 22)
        Me.txtName.TabIndex = 57
        '
        'lblDevice
        '
        Me.lblDevice.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(7, 95)
        Me.lblDevice.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDevice.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblDevice.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(150, 16)
        Me.lblDevice.TabIndex = 60
        Me.lblDevice.Text = "lblDevice"
        '
        'ComboDeviceModel
        '
        Me.ComboDeviceModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDeviceModel.DisplayMember = "Name"
        Me.ComboDeviceModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel2.SetFlowBreak(Me.ComboDeviceModel, True)
        Me.ComboDeviceModel.FormattingEnabled = True
        Me.ComboDeviceModel.Location = New System.Drawing.Point(167, 91)
        Me.ComboDeviceModel.Name = "ComboDeviceModel"
        Me.ComboDeviceModel.Size = New System.Drawing.Size(279, 24)
        Me.ComboDeviceModel.TabIndex = 65
        Me.ComboDeviceModel.ValueMember = "RedBr"
        '
        'lblDoorGroup
        '
        Me.lblDoorGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoorGroup.AutoSize = True
        Me.lblDoorGroup.Location = New System.Drawing.Point(7, 125)
        Me.lblDoorGroup.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDoorGroup.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblDoorGroup.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblDoorGroup.Name = "lblDoorGroup"
        Me.lblDoorGroup.Size = New System.Drawing.Size(150, 16)
        Me.lblDoorGroup.TabIndex = 82
        Me.lblDoorGroup.Text = "lblDoorGroup"
        '
        'ComboDoorGroups
        '
        Me.ComboDoorGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDoorGroups.DisplayMember = "Name"
        Me.ComboDoorGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDoorGroups.DropDownWidth = 400
        Me.ComboDoorGroups.FormattingEnabled = True
        Me.ComboDoorGroups.Location = New System.Drawing.Point(167, 121)
        Me.ComboDoorGroups.Name = "ComboDoorGroups"
        Me.ComboDoorGroups.Size = New System.Drawing.Size(249, 24)
        Me.ComboDoorGroups.TabIndex = 83
        Me.ComboDoorGroups.ValueMember = "RedBr"
        '
        'btnAddAG
        '
        Me.btnAddAG.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAddAG.BackgroundImage = My.Resources.Resources.imgAdd
        Me.btnAddAG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAddAG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddAG.FlatAppearance.BorderSize = 0
        Me.btnAddAG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel2.SetFlowBreak(Me.btnAddAG, True)
        Me.btnAddAG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAG.Location = New System.Drawing.Point(419, 121)
        Me.btnAddAG.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddAG.Name = "btnAddAG"
        Me.btnAddAG.Size = New System.Drawing.Size(24, 24)
        Me.btnAddAG.TabIndex = 84
        Me.btnAddAG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddAG.UseVisualStyleBackColor = False
        '
        'lblOpenTime
        '
        Me.lblOpenTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime.AutoSize = True
        Me.lblOpenTime.Location = New System.Drawing.Point(7, 155)
        Me.lblOpenTime.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.lblOpenTime.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblOpenTime.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblOpenTime.Name = "lblOpenTime"
        Me.lblOpenTime.Size = New System.Drawing.Size(150, 16)
        Me.lblOpenTime.TabIndex = 64
        Me.lblOpenTime.Text = "lblOpenTime"
        '
        'txtOpenTime
        '
        Me.txtOpenTime.Location = New System.Drawing.Point(168, 152)
        Me.txtOpenTime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOpenTime.MaxLength = 3
        Me.txtOpenTime.Name = "txtOpenTime"
        Me.txtOpenTime.Size = New System.Drawing.Size(55, 22)
        Me.txtOpenTime.TabIndex = 71
        Me.txtOpenTime.Text = "3"
        Me.txtOpenTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(231, 155)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "1 - "
        '
        'lblMaxOpenTime
        '
        Me.lblMaxOpenTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMaxOpenTime.AutoSize = True
        Me.lblMaxOpenTime.Location = New System.Drawing.Point(255, 155)
        Me.lblMaxOpenTime.Margin = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.lblMaxOpenTime.Name = "lblMaxOpenTime"
        Me.lblMaxOpenTime.Size = New System.Drawing.Size(28, 16)
        Me.lblMaxOpenTime.TabIndex = 72
        Me.lblMaxOpenTime.Text = "255"
        '
        'CheckToggle
        '
        Me.CheckToggle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckToggle.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckToggle, True)
        Me.CheckToggle.Location = New System.Drawing.Point(289, 153)
        Me.CheckToggle.Margin = New System.Windows.Forms.Padding(2, 5, 2, 5)
        Me.CheckToggle.Name = "CheckToggle"
        Me.CheckToggle.Size = New System.Drawing.Size(108, 20)
        Me.CheckToggle.TabIndex = 70
        Me.CheckToggle.Text = "CheckToggle"
        Me.CheckToggle.UseVisualStyleBackColor = True
        '
        'Check3Sec
        '
        Me.Check3Sec.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Check3Sec.AutoSize = True
        Me.Check3Sec.Checked = True
        Me.Check3Sec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Check3Sec, True)
        Me.Check3Sec.Location = New System.Drawing.Point(168, 180)
        Me.Check3Sec.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.Check3Sec.Name = "Check3Sec"
        Me.Check3Sec.Size = New System.Drawing.Size(95, 20)
        Me.Check3Sec.TabIndex = 88
        Me.Check3Sec.Text = "Check3Sec"
        Me.Check3Sec.UseVisualStyleBackColor = True
        '
        'CheckHolidays
        '
        Me.CheckHolidays.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckHolidays.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckHolidays, True)
        Me.CheckHolidays.Location = New System.Drawing.Point(168, 204)
        Me.CheckHolidays.Margin = New System.Windows.Forms.Padding(168, 2, 7, 2)
        Me.CheckHolidays.Name = "CheckHolidays"
        Me.CheckHolidays.Size = New System.Drawing.Size(118, 20)
        Me.CheckHolidays.TabIndex = 79
        Me.CheckHolidays.Text = "CheckHolidays"
        Me.CheckHolidays.UseVisualStyleBackColor = True
        '
        'CheckIgnoreTimeRestriction
        '
        Me.CheckIgnoreTimeRestriction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckIgnoreTimeRestriction.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckIgnoreTimeRestriction, True)
        Me.CheckIgnoreTimeRestriction.Location = New System.Drawing.Point(168, 228)
        Me.CheckIgnoreTimeRestriction.Margin = New System.Windows.Forms.Padding(168, 2, 7, 2)
        Me.CheckIgnoreTimeRestriction.Name = "CheckIgnoreTimeRestriction"
        Me.CheckIgnoreTimeRestriction.Size = New System.Drawing.Size(196, 20)
        Me.CheckIgnoreTimeRestriction.TabIndex = 90
        Me.CheckIgnoreTimeRestriction.Text = "CheckIgnoreTimeRestriction"
        Me.CheckIgnoreTimeRestriction.UseVisualStyleBackColor = True
        '
        'lblCreditDectementValue
        '
        Me.lblCreditDectementValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCreditDectementValue.AutoSize = True
        Me.lblCreditDectementValue.Location = New System.Drawing.Point(4, 250)
        Me.lblCreditDectementValue.Margin = New System.Windows.Forms.Padding(4, 0, 7, 0)
        Me.lblCreditDectementValue.MaximumSize = New System.Drawing.Size(150, 0)
        Me.lblCreditDectementValue.MinimumSize = New System.Drawing.Size(150, 0)
        Me.lblCreditDectementValue.Name = "lblCreditDectementValue"
        Me.lblCreditDectementValue.Size = New System.Drawing.Size(150, 32)
        Me.lblCreditDectementValue.TabIndex = 73
        Me.lblCreditDectementValue.Text = "lblCreditDectementValue"
        '
        'CheckEnableCredit
        '
        Me.CheckEnableCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnableCredit.AutoSize = True
        Me.CheckEnableCredit.Location = New System.Drawing.Point(168, 259)
        Me.CheckEnableCredit.Margin = New System.Windows.Forms.Padding(7, 2, 7, 2)
        Me.CheckEnableCredit.Name = "CheckEnableCredit"
        Me.CheckEnableCredit.Size = New System.Drawing.Size(15, 14)
        Me.CheckEnableCredit.TabIndex = 70
        Me.CheckEnableCredit.UseVisualStyleBackColor = True
        '
        'lblCreditValues
        '
        Me.lblCreditValues.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCreditValues.AutoSize = True
        Me.lblCreditValues.Location = New System.Drawing.Point(194, 258)
        Me.lblCreditValues.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCreditValues.Name = "lblCreditValues"
        Me.lblCreditValues.Size = New System.Drawing.Size(98, 16)
        Me.lblCreditValues.TabIndex = 72
        Me.lblCreditValues.Text = "lblCreditValues"
        Me.lblCreditValues.Visible = False
        '
        'txtCreditDecrementValue
        '
        Me.txtCreditDecrementValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCreditDecrementValue.Location = New System.Drawing.Point(300, 255)
        Me.txtCreditDecrementValue.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCreditDecrementValue.MaxLength = 3
        Me.txtCreditDecrementValue.Name = "txtCreditDecrementValue"
        Me.txtCreditDecrementValue.Size = New System.Drawing.Size(77, 22)
        Me.txtCreditDecrementValue.TabIndex = 71
        Me.txtCreditDecrementValue.Text = "0"
        Me.txtCreditDecrementValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCreditDecrementValue.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label2, True)
        Me.Label2.Location = New System.Drawing.Point(384, 258)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 97
        '
        'CheckBacklight
        '
        Me.CheckBacklight.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBacklight.AutoSize = True
        Me.CheckBacklight.Checked = True
        Me.CheckBacklight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckBacklight, True)
        Me.CheckBacklight.Location = New System.Drawing.Point(168, 284)
        Me.CheckBacklight.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.CheckBacklight.Name = "CheckBacklight"
        Me.CheckBacklight.Size = New System.Drawing.Size(119, 20)
        Me.CheckBacklight.TabIndex = 66
        Me.CheckBacklight.Text = "CheckBacklight"
        Me.CheckBacklight.UseVisualStyleBackColor = True
        '
        'CheckEnablePrivacyButton
        '
        Me.CheckEnablePrivacyButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnablePrivacyButton.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckEnablePrivacyButton, True)
        Me.CheckEnablePrivacyButton.Location = New System.Drawing.Point(168, 308)
        Me.CheckEnablePrivacyButton.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.CheckEnablePrivacyButton.Name = "CheckEnablePrivacyButton"
        Me.CheckEnablePrivacyButton.Size = New System.Drawing.Size(189, 20)
        Me.CheckEnablePrivacyButton.TabIndex = 67
        Me.CheckEnablePrivacyButton.Text = "CheckEnablePrivacyButton"
        Me.CheckEnablePrivacyButton.UseVisualStyleBackColor = True
        '
        'CheckSignalBadClock
        '
        Me.CheckSignalBadClock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSignalBadClock.AutoSize = True
        Me.CheckSignalBadClock.Checked = True
        Me.CheckSignalBadClock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckSignalBadClock, True)
        Me.CheckSignalBadClock.Location = New System.Drawing.Point(168, 332)
        Me.CheckSignalBadClock.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.CheckSignalBadClock.Name = "CheckSignalBadClock"
        Me.CheckSignalBadClock.Size = New System.Drawing.Size(161, 20)
        Me.CheckSignalBadClock.TabIndex = 69
        Me.CheckSignalBadClock.Text = "CheckSignalBadClock"
        Me.CheckSignalBadClock.UseVisualStyleBackColor = True
        '
        'CheckMailbox
        '
        Me.CheckMailbox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMailbox.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckMailbox, True)
        Me.CheckMailbox.Location = New System.Drawing.Point(168, 356)
        Me.CheckMailbox.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.CheckMailbox.Name = "CheckMailbox"
        Me.CheckMailbox.Size = New System.Drawing.Size(111, 20)
        Me.CheckMailbox.TabIndex = 92
        Me.CheckMailbox.Text = "CheckMailbox"
        Me.CheckMailbox.UseVisualStyleBackColor = True
        Me.CheckMailbox.Visible = False
        '
        'checkFeedbackIgnore
        '
        Me.checkFeedbackIgnore.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.checkFeedbackIgnore.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.checkFeedbackIgnore, True)
        Me.checkFeedbackIgnore.Location = New System.Drawing.Point(168, 380)
        Me.checkFeedbackIgnore.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.checkFeedbackIgnore.Name = "checkFeedbackIgnore"
        Me.checkFeedbackIgnore.Size = New System.Drawing.Size(162, 20)
        Me.checkFeedbackIgnore.TabIndex = 94
        Me.checkFeedbackIgnore.Text = "checkFeedbackIgnore"
        Me.checkFeedbackIgnore.UseVisualStyleBackColor = True
        Me.checkFeedbackIgnore.Visible = False
        '
        'CheckSaveUserEvents
        '
        Me.CheckSaveUserEvents.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSaveUserEvents.AutoSize = True
        Me.CheckSaveUserEvents.Checked = True
        Me.CheckSaveUserEvents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckSaveUserEvents, True)
        Me.CheckSaveUserEvents.Location = New System.Drawing.Point(168, 404)
        Me.CheckSaveUserEvents.Margin = New System.Windows.Forms.Padding(168, 2, 0, 2)
        Me.CheckSaveUserEvents.Name = "CheckSaveUserEvents"
        Me.CheckSaveUserEvents.Size = New System.Drawing.Size(166, 20)
        Me.CheckSaveUserEvents.TabIndex = 93
        Me.CheckSaveUserEvents.Text = "CheckSaveUserEvents"
        Me.CheckSaveUserEvents.UseVisualStyleBackColor = True
        Me.CheckSaveUserEvents.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(4, 485)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.MaximumSize = New System.Drawing.Size(150, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 20)
        Me.Label3.TabIndex = 98
        '
        'PictureDevice
        '
        Me.PictureDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FlowLayoutPanel2.SetFlowBreak(Me.PictureDevice, True)
        Me.PictureDevice.Location = New System.Drawing.Point(10, 428)
        Me.PictureDevice.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureDevice.Name = "PictureDevice"
        Me.PictureDevice.Size = New System.Drawing.Size(251, 135)
        Me.PictureDevice.TabIndex = 80
        Me.PictureDevice.TabStop = False
        '
        'lblReaderWeb
        '
        Me.lblReaderWeb.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblReaderWeb.AutoSize = True
        Me.lblReaderWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FlowLayoutPanel2.SetFlowBreak(Me.lblReaderWeb, True)
        Me.lblReaderWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReaderWeb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblReaderWeb.Location = New System.Drawing.Point(4, 565)
        Me.lblReaderWeb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReaderWeb.Name = "lblReaderWeb"
        Me.lblReaderWeb.Size = New System.Drawing.Size(122, 20)
        Me.lblReaderWeb.TabIndex = 81
        Me.lblReaderWeb.Text = "lblReaderWeb"
        '
        'TabAutoAction
        '
        Me.TabAutoAction.AutoScroll = True
        Me.TabAutoAction.BackColor = System.Drawing.Color.White
        Me.TabAutoAction.Controls.Add(Me.flpAutoAction)
        Me.TabAutoAction.Location = New System.Drawing.Point(4, 28)
        Me.TabAutoAction.Margin = New System.Windows.Forms.Padding(4)
        Me.TabAutoAction.Name = "TabAutoAction"
        Me.TabAutoAction.Size = New System.Drawing.Size(467, 604)
        Me.TabAutoAction.TabIndex = 3
        Me.TabAutoAction.Text = "TabAutoAction"
        '
        'flpAutoAction
        '
        Me.flpAutoAction.AutoScroll = True
        Me.flpAutoAction.Controls.Add(Me.lblAutoOpen1)
        Me.flpAutoAction.Controls.Add(Me.lblOpenTime1)
        Me.flpAutoAction.Controls.Add(Me.ComboStartHour1)
        Me.flpAutoAction.Controls.Add(Me.lblCloseTime1)
        Me.flpAutoAction.Controls.Add(Me.ComboEndHour1)
        Me.flpAutoAction.Controls.Add(Me.CheckMon1)
        Me.flpAutoAction.Controls.Add(Me.CheckTue1)
        Me.flpAutoAction.Controls.Add(Me.CheckWed1)
        Me.flpAutoAction.Controls.Add(Me.CheckThu1)
        Me.flpAutoAction.Controls.Add(Me.CheckFri1)
        Me.flpAutoAction.Controls.Add(Me.CheckSat1)
        Me.flpAutoAction.Controls.Add(Me.CheckSun1)
        Me.flpAutoAction.Controls.Add(Me.CheckHol1)
        Me.flpAutoAction.Controls.Add(Me.Button3)
        Me.flpAutoAction.Controls.Add(Me.Button7)
        Me.flpAutoAction.Controls.Add(Me.lblAutoOpen2)
        Me.flpAutoAction.Controls.Add(Me.lblOpenTime2)
        Me.flpAutoAction.Controls.Add(Me.ComboStartHour2)
        Me.flpAutoAction.Controls.Add(Me.lblCloseTime2)
        Me.flpAutoAction.Controls.Add(Me.ComboEndHour2)
        Me.flpAutoAction.Controls.Add(Me.CheckMon2)
        Me.flpAutoAction.Controls.Add(Me.CheckTue2)
        Me.flpAutoAction.Controls.Add(Me.CheckWed2)
        Me.flpAutoAction.Controls.Add(Me.CheckThu2)
        Me.flpAutoAction.Controls.Add(Me.CheckFri2)
        Me.flpAutoAction.Controls.Add(Me.CheckSat2)
        Me.flpAutoAction.Controls.Add(Me.CheckSun2)
        Me.flpAutoAction.Controls.Add(Me.CheckHol2)
        Me.flpAutoAction.Controls.Add(Me.Button4)
        Me.flpAutoAction.Controls.Add(Me.Button8)
        Me.flpAutoAction.Controls.Add(Me.PictureBox12)
        Me.flpAutoAction.Controls.Add(Me.PictureBox13)
        Me.flpAutoAction.Controls.Add(Me.PictureBox14)
        Me.flpAutoAction.Controls.Add(Me.lblTZInfo)
        Me.flpAutoAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpAutoAction.Location = New System.Drawing.Point(0, 0)
        Me.flpAutoAction.Margin = New System.Windows.Forms.Padding(4)
        Me.flpAutoAction.Name = "flpAutoAction"
        Me.flpAutoAction.Size = New System.Drawing.Size(467, 604)
        Me.flpAutoAction.TabIndex = 1
        '
        'lblAutoOpen1
        '
        Me.lblAutoOpen1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAutoOpen1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.lblAutoOpen1, True)
        Me.lblAutoOpen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoOpen1.Location = New System.Drawing.Point(4, 6)
        Me.lblAutoOpen1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 0)
        Me.lblAutoOpen1.Name = "lblAutoOpen1"
        Me.lblAutoOpen1.Size = New System.Drawing.Size(100, 16)
        Me.lblAutoOpen1.TabIndex = 0
        Me.lblAutoOpen1.Text = "lblAutoOpen1"
        '
        'lblOpenTime1
        '
        Me.lblOpenTime1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime1.AutoSize = True
        Me.lblOpenTime1.Location = New System.Drawing.Point(4, 30)
        Me.lblOpenTime1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOpenTime1.Name = "lblOpenTime1"
        Me.lblOpenTime1.Size = New System.Drawing.Size(92, 16)
        Me.lblOpenTime1.TabIndex = 61
        Me.lblOpenTime1.Text = "lblOpenTime1"
        '
        'ComboStartHour1
        '
        Me.ComboStartHour1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboStartHour1.BackColor = System.Drawing.Color.White
        Me.ComboStartHour1.DisplayMember = "Key"
        Me.ComboStartHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStartHour1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboStartHour1.ForeColor = System.Drawing.Color.Black
        Me.ComboStartHour1.FormattingEnabled = True
        Me.ComboStartHour1.Location = New System.Drawing.Point(104, 26)
        Me.ComboStartHour1.Margin = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.ComboStartHour1.Name = "ComboStartHour1"
        Me.ComboStartHour1.Size = New System.Drawing.Size(78, 24)
        Me.ComboStartHour1.TabIndex = 117
        Me.ComboStartHour1.ValueMember = "Value"
        '
        'lblCloseTime1
        '
        Me.lblCloseTime1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCloseTime1.AutoSize = True
        Me.lblCloseTime1.Location = New System.Drawing.Point(186, 30)
        Me.lblCloseTime1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCloseTime1.Name = "lblCloseTime1"
        Me.lblCloseTime1.Size = New System.Drawing.Size(94, 16)
        Me.lblCloseTime1.TabIndex = 65
        Me.lblCloseTime1.Text = "lblCloseTime1"
        '
        'ComboEndHour1
        '
        Me.ComboEndHour1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboEndHour1.BackColor = System.Drawing.Color.White
        Me.ComboEndHour1.DisplayMember = "Key"
        Me.ComboEndHour1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flpAutoAction.SetFlowBreak(Me.ComboEndHour1, True)
        Me.ComboEndHour1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboEndHour1.ForeColor = System.Drawing.Color.Black
        Me.ComboEndHour1.FormattingEnabled = True
        Me.ComboEndHour1.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.ComboEndHour1.Location = New System.Drawing.Point(288, 26)
        Me.ComboEndHour1.Margin = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.ComboEndHour1.Name = "ComboEndHour1"
        Me.ComboEndHour1.Size = New System.Drawing.Size(78, 24)
        Me.ComboEndHour1.TabIndex = 126
        Me.ComboEndHour1.ValueMember = "Value"
        '
        'CheckMon1
        '
        Me.CheckMon1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMon1.AutoSize = True
        Me.CheckMon1.Location = New System.Drawing.Point(4, 58)
        Me.CheckMon1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckMon1.Name = "CheckMon1"
        Me.CheckMon1.Size = New System.Drawing.Size(97, 20)
        Me.CheckMon1.TabIndex = 10
        Me.CheckMon1.Text = "CheckMon1"
        Me.CheckMon1.UseVisualStyleBackColor = True
        '
        'CheckTue1
        '
        Me.CheckTue1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckTue1.AutoSize = True
        Me.CheckTue1.Location = New System.Drawing.Point(109, 58)
        Me.CheckTue1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckTue1.Name = "CheckTue1"
        Me.CheckTue1.Size = New System.Drawing.Size(95, 20)
        Me.CheckTue1.TabIndex = 62
        Me.CheckTue1.Text = "CheckTue1"
        Me.CheckTue1.UseVisualStyleBackColor = True
        '
        'CheckWed1
        '
        Me.CheckWed1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckWed1.AutoSize = True
        Me.CheckWed1.Location = New System.Drawing.Point(212, 58)
        Me.CheckWed1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckWed1.Name = "CheckWed1"
        Me.CheckWed1.Size = New System.Drawing.Size(100, 20)
        Me.CheckWed1.TabIndex = 63
        Me.CheckWed1.Text = "CheckWed1"
        Me.CheckWed1.UseVisualStyleBackColor = True
        '
        'CheckThu1
        '
        Me.CheckThu1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckThu1.AutoSize = True
        Me.CheckThu1.Location = New System.Drawing.Point(320, 58)
        Me.CheckThu1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckThu1.Name = "CheckThu1"
        Me.CheckThu1.Size = New System.Drawing.Size(94, 20)
        Me.CheckThu1.TabIndex = 64
        Me.CheckThu1.Text = "CheckThu1"
        Me.CheckThu1.UseVisualStyleBackColor = True
        '
        'CheckFri1
        '
        Me.CheckFri1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckFri1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckFri1, True)
        Me.CheckFri1.Location = New System.Drawing.Point(4, 86)
        Me.CheckFri1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckFri1.Name = "CheckFri1"
        Me.CheckFri1.Size = New System.Drawing.Size(86, 20)
        Me.CheckFri1.TabIndex = 65
        Me.CheckFri1.Text = "CheckFri1"
        Me.CheckFri1.UseVisualStyleBackColor = True
        '
        'CheckSat1
        '
        Me.CheckSat1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSat1.AutoSize = True
        Me.CheckSat1.Location = New System.Drawing.Point(4, 114)
        Me.CheckSat1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSat1.Name = "CheckSat1"
        Me.CheckSat1.Size = New System.Drawing.Size(91, 20)
        Me.CheckSat1.TabIndex = 66
        Me.CheckSat1.Text = "CheckSat1"
        Me.CheckSat1.UseVisualStyleBackColor = True
        '
        'CheckSun1
        '
        Me.CheckSun1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSun1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckSun1, True)
        Me.CheckSun1.Location = New System.Drawing.Point(103, 114)
        Me.CheckSun1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSun1.Name = "CheckSun1"
        Me.CheckSun1.Size = New System.Drawing.Size(94, 20)
        Me.CheckSun1.TabIndex = 67
        Me.CheckSun1.Text = "CheckSun1"
        Me.CheckSun1.UseVisualStyleBackColor = True
        '
        'CheckHol1
        '
        Me.CheckHol1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckHol1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckHol1, True)
        Me.CheckHol1.Location = New System.Drawing.Point(4, 147)
        Me.CheckHol1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckHol1.Name = "CheckHol1"
        Me.CheckHol1.Size = New System.Drawing.Size(92, 20)
        Me.CheckHol1.TabIndex = 68
        Me.CheckHol1.Text = "CheckHol1"
        Me.CheckHol1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.Resources.imgChecked
        Me.Button3.Location = New System.Drawing.Point(4, 180)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 30)
        Me.Button3.TabIndex = 103
        Me.Button3.Tag = "0"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.flpAutoAction.SetFlowBreak(Me.Button7, True)
        Me.Button7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.Resources.imgUnchecked
        Me.Button7.Location = New System.Drawing.Point(44, 180)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(32, 30)
        Me.Button7.TabIndex = 107
        Me.Button7.Tag = "0"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'lblAutoOpen2
        '
        Me.lblAutoOpen2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAutoOpen2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.lblAutoOpen2, True)
        Me.lblAutoOpen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoOpen2.Location = New System.Drawing.Point(4, 251)
        Me.lblAutoOpen2.Margin = New System.Windows.Forms.Padding(4, 37, 4, 0)
        Me.lblAutoOpen2.Name = "lblAutoOpen2"
        Me.lblAutoOpen2.Size = New System.Drawing.Size(100, 16)
        Me.lblAutoOpen2.TabIndex = 116
        Me.lblAutoOpen2.Text = "lblAutoOpen2"
        '
        'lblOpenTime2
        '
        Me.lblOpenTime2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime2.AutoSize = True
        Me.lblOpenTime2.Location = New System.Drawing.Point(4, 275)
        Me.lblOpenTime2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOpenTime2.Name = "lblOpenTime2"
        Me.lblOpenTime2.Size = New System.Drawing.Size(92, 16)
        Me.lblOpenTime2.TabIndex = 108
        Me.lblOpenTime2.Text = "lblOpenTime2"
        '
        'ComboStartHour2
        '
        Me.ComboStartHour2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboStartHour2.BackColor = System.Drawing.Color.White
        Me.ComboStartHour2.DisplayMember = "Key"
        Me.ComboStartHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStartHour2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboStartHour2.ForeColor = System.Drawing.Color.Black
        Me.ComboStartHour2.FormattingEnabled = True
        Me.ComboStartHour2.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.ComboStartHour2.Location = New System.Drawing.Point(104, 271)
        Me.ComboStartHour2.Margin = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.ComboStartHour2.Name = "ComboStartHour2"
        Me.ComboStartHour2.Size = New System.Drawing.Size(78, 24)
        Me.ComboStartHour2.TabIndex = 130
        Me.ComboStartHour2.ValueMember = "Value"
        '
        'lblCloseTime2
        '
        Me.lblCloseTime2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCloseTime2.AutoSize = True
        Me.lblCloseTime2.Location = New System.Drawing.Point(186, 275)
        Me.lblCloseTime2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCloseTime2.Name = "lblCloseTime2"
        Me.lblCloseTime2.Size = New System.Drawing.Size(94, 16)
        Me.lblCloseTime2.TabIndex = 112
        Me.lblCloseTime2.Text = "lblCloseTime2"
        '
        'ComboEndHour2
        '
        Me.ComboEndHour2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboEndHour2.BackColor = System.Drawing.Color.White
        Me.ComboEndHour2.DisplayMember = "Key"
        Me.ComboEndHour2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.flpAutoAction.SetFlowBreak(Me.ComboEndHour2, True)
        Me.ComboEndHour2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboEndHour2.ForeColor = System.Drawing.Color.Black
        Me.ComboEndHour2.FormattingEnabled = True
        Me.ComboEndHour2.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.ComboEndHour2.Location = New System.Drawing.Point(288, 271)
        Me.ComboEndHour2.Margin = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.ComboEndHour2.Name = "ComboEndHour2"
        Me.ComboEndHour2.Size = New System.Drawing.Size(78, 24)
        Me.ComboEndHour2.TabIndex = 131
        Me.ComboEndHour2.ValueMember = "Value"
        '
        'CheckMon2
        '
        Me.CheckMon2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckMon2.AutoSize = True
        Me.CheckMon2.Location = New System.Drawing.Point(4, 303)
        Me.CheckMon2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckMon2.Name = "CheckMon2"
        Me.CheckMon2.Size = New System.Drawing.Size(97, 20)
        Me.CheckMon2.TabIndex = 77
        Me.CheckMon2.Text = "CheckMon2"
        Me.CheckMon2.UseVisualStyleBackColor = True
        '
        'CheckTue2
        '
        Me.CheckTue2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckTue2.AutoSize = True
        Me.CheckTue2.Location = New System.Drawing.Point(109, 303)
        Me.CheckTue2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckTue2.Name = "CheckTue2"
        Me.CheckTue2.Size = New System.Drawing.Size(95, 20)
        Me.CheckTue2.TabIndex = 73
        Me.CheckTue2.Text = "CheckTue2"
        Me.CheckTue2.UseVisualStyleBackColor = True
        '
        'CheckWed2
        '
        Me.CheckWed2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckWed2.AutoSize = True
        Me.CheckWed2.Location = New System.Drawing.Point(212, 303)
        Me.CheckWed2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckWed2.Name = "CheckWed2"
        Me.CheckWed2.Size = New System.Drawing.Size(100, 20)
        Me.CheckWed2.TabIndex = 74
        Me.CheckWed2.Text = "CheckWed2"
        Me.CheckWed2.UseVisualStyleBackColor = True
        '
        'CheckThu2
        '
        Me.CheckThu2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckThu2.AutoSize = True
        Me.CheckThu2.Location = New System.Drawing.Point(320, 303)
        Me.CheckThu2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckThu2.Name = "CheckThu2"
        Me.CheckThu2.Size = New System.Drawing.Size(94, 20)
        Me.CheckThu2.TabIndex = 70
        Me.CheckThu2.Text = "CheckThu2"
        Me.CheckThu2.UseVisualStyleBackColor = True
        '
        'CheckFri2
        '
        Me.CheckFri2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckFri2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckFri2, True)
        Me.CheckFri2.Location = New System.Drawing.Point(4, 331)
        Me.CheckFri2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckFri2.Name = "CheckFri2"
        Me.CheckFri2.Size = New System.Drawing.Size(86, 20)
        Me.CheckFri2.TabIndex = 75
        Me.CheckFri2.Text = "CheckFri2"
        Me.CheckFri2.UseVisualStyleBackColor = True
        '
        'CheckSat2
        '
        Me.CheckSat2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckSat2.AutoSize = True
        Me.CheckSat2.Location = New System.Drawing.Point(4, 359)
        Me.CheckSat2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSat2.Name = "CheckSat2"
        Me.CheckSat2.Size = New System.Drawing.Size(91, 20)
        Me.CheckSat2.TabIndex = 78
        Me.CheckSat2.Text = "CheckSat2"
        Me.CheckSat2.UseVisualStyleBackColor = True
        '
        'CheckSun2
        '
        Me.CheckSun2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckSun2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckSun2, True)
        Me.CheckSun2.Location = New System.Drawing.Point(103, 359)
        Me.CheckSun2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSun2.Name = "CheckSun2"
        Me.CheckSun2.Size = New System.Drawing.Size(94, 20)
        Me.CheckSun2.TabIndex = 79
        Me.CheckSun2.Text = "CheckSun2"
        Me.CheckSun2.UseVisualStyleBackColor = True
        '
        'CheckHol2
        '
        Me.CheckHol2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckHol2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckHol2, True)
        Me.CheckHol2.Location = New System.Drawing.Point(4, 392)
        Me.CheckHol2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckHol2.Name = "CheckHol2"
        Me.CheckHol2.Size = New System.Drawing.Size(92, 20)
        Me.CheckHol2.TabIndex = 76
        Me.CheckHol2.Text = "CheckHol2"
        Me.CheckHol2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.Resources.imgChecked
        Me.Button4.Location = New System.Drawing.Point(4, 425)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 30)
        Me.Button4.TabIndex = 104
        Me.Button4.Tag = "1"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.flpAutoAction.SetFlowBreak(Me.Button8, True)
        Me.Button8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Image = My.Resources.Resources.imgUnchecked
        Me.Button8.Location = New System.Drawing.Point(44, 425)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(32, 30)
        Me.Button8.TabIndex = 108
        Me.Button8.Tag = "1"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox12.BackgroundImage = My.Resources.Resources.imgReader6
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox12.Location = New System.Drawing.Point(3, 479)
        Me.PictureBox12.Margin = New System.Windows.Forms.Padding(3, 20, 3, 3)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(36, 24)
        Me.PictureBox12.TabIndex = 133
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox13.BackgroundImage = My.Resources.Resources.imgReader8
        Me.PictureBox13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox13.Location = New System.Drawing.Point(45, 479)
        Me.PictureBox13.Margin = New System.Windows.Forms.Padding(3, 20, 3, 3)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(28, 24)
        Me.PictureBox13.TabIndex = 135
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.imgReader7
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox14.Location = New System.Drawing.Point(79, 479)
        Me.PictureBox14.Margin = New System.Windows.Forms.Padding(3, 20, 3, 3)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(16, 24)
        Me.PictureBox14.TabIndex = 134
        Me.PictureBox14.TabStop = False
        '
        'lblTZInfo
        '
        Me.lblTZInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTZInfo.AutoSize = True
        Me.lblTZInfo.BackColor = System.Drawing.Color.Yellow
        Me.flpAutoAction.SetFlowBreak(Me.lblTZInfo, True)
        Me.lblTZInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTZInfo.Location = New System.Drawing.Point(101, 482)
        Me.lblTZInfo.Margin = New System.Windows.Forms.Padding(3, 20, 3, 3)
        Me.lblTZInfo.Name = "lblTZInfo"
        Me.lblTZInfo.Size = New System.Drawing.Size(64, 18)
        Me.lblTZInfo.TabIndex = 132
        Me.lblTZInfo.Text = "lblTZInfo"
        '
        'TabPageCards
        '
        Me.TabPageCards.AutoScroll = True
        Me.TabPageCards.BackColor = System.Drawing.Color.White
        Me.TabPageCards.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPageCards.Location = New System.Drawing.Point(4, 28)
        Me.TabPageCards.Name = "TabPageCards"
        Me.TabPageCards.Size = New System.Drawing.Size(467, 604)
        Me.TabPageCards.TabIndex = 5
        Me.TabPageCards.Text = "TabPageCards"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClearClassic, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.checkResetKeysCounters, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckReadLockClock, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckClockAllLock, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.lblConfigCard, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckSetClock, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblClearCard, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblClockCard, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.btnInitCard, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnConfigCard, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClockCard, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClearCard, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.lblInitCard, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 13
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(467, 454)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'btnClearClassic
        '
        Me.btnClearClassic.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearClassic.AutoSize = True
        Me.btnClearClassic.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearClassic.Image = My.Resources.Resources.imgClearCard
        Me.btnClearClassic.Location = New System.Drawing.Point(3, 393)
        Me.btnClearClassic.Name = "btnClearClassic"
        Me.btnClearClassic.Size = New System.Drawing.Size(102, 58)
        Me.btnClearClassic.TabIndex = 68
        Me.btnClearClassic.Text = "Clear Classic"
        Me.btnClearClassic.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClearClassic.UseVisualStyleBackColor = False
        Me.btnClearClassic.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Image = My.Resources.Resources.imgClearCard
        Me.Button1.Location = New System.Drawing.Point(3, 309)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 58)
        Me.Button1.TabIndex = 67
        Me.Button1.Text = "Button1"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'checkResetKeysCounters
        '
        Me.checkResetKeysCounters.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.checkResetKeysCounters.AutoSize = True
        Me.checkResetKeysCounters.Location = New System.Drawing.Point(111, 109)
        Me.checkResetKeysCounters.Name = "checkResetKeysCounters"
        Me.checkResetKeysCounters.Size = New System.Drawing.Size(181, 20)
        Me.checkResetKeysCounters.TabIndex = 65
        Me.checkResetKeysCounters.Text = "checkResetKeysCounters"
        Me.checkResetKeysCounters.UseVisualStyleBackColor = True
        '
        'CheckReadLockClock
        '
        Me.CheckReadLockClock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckReadLockClock.AutoSize = True
        Me.CheckReadLockClock.Location = New System.Drawing.Point(111, 183)
        Me.CheckReadLockClock.Name = "CheckReadLockClock"
        Me.CheckReadLockClock.Size = New System.Drawing.Size(161, 20)
        Me.CheckReadLockClock.TabIndex = 59
        Me.CheckReadLockClock.Text = "CheckReadLockClock"
        Me.CheckReadLockClock.UseVisualStyleBackColor = True
        '
        'CheckClockAllLock
        '
        Me.CheckClockAllLock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckClockAllLock.AutoSize = True
        Me.CheckClockAllLock.Location = New System.Drawing.Point(111, 151)
        Me.CheckClockAllLock.Name = "CheckClockAllLock"
        Me.CheckClockAllLock.Size = New System.Drawing.Size(142, 20)
        Me.CheckClockAllLock.TabIndex = 58
        Me.CheckClockAllLock.Text = "CheckClockAllLock"
        Me.CheckClockAllLock.UseVisualStyleBackColor = True
        '
        'lblConfigCard
        '
        Me.lblConfigCard.AutoSize = True
        Me.lblConfigCard.BackColor = System.Drawing.SystemColors.Info
        Me.lblConfigCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblConfigCard.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblConfigCard.Location = New System.Drawing.Point(469, 77)
        Me.lblConfigCard.Margin = New System.Windows.Forms.Padding(3)
        Me.lblConfigCard.Name = "lblConfigCard"
        Me.TableLayoutPanel2.SetRowSpan(Me.lblConfigCard, 2)
        Me.lblConfigCard.Size = New System.Drawing.Size(1, 58)
        Me.lblConfigCard.TabIndex = 8
        Me.lblConfigCard.Text = "lblConfigCard"
        Me.lblConfigCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckSetClock
        '
        Me.CheckSetClock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSetClock.AutoSize = True
        Me.CheckSetClock.Checked = True
        Me.CheckSetClock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckSetClock.Location = New System.Drawing.Point(111, 77)
        Me.CheckSetClock.Name = "CheckSetClock"
        Me.CheckSetClock.Size = New System.Drawing.Size(118, 20)
        Me.CheckSetClock.TabIndex = 0
        Me.CheckSetClock.Text = "CheckSetClock"
        Me.CheckSetClock.UseVisualStyleBackColor = True
        '
        'lblClearCard
        '
        Me.lblClearCard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClearCard.AutoSize = True
        Me.lblClearCard.BackColor = System.Drawing.SystemColors.Info
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblClearCard, 3)
        Me.lblClearCard.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblClearCard.Location = New System.Drawing.Point(111, 225)
        Me.lblClearCard.Margin = New System.Windows.Forms.Padding(3)
        Me.lblClearCard.Name = "lblClearCard"
        Me.lblClearCard.Size = New System.Drawing.Size(353, 58)
        Me.lblClearCard.TabIndex = 10
        Me.lblClearCard.Text = "lblClearCard"
        Me.lblClearCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClockCard
        '
        Me.lblClockCard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClockCard.AutoSize = True
        Me.lblClockCard.BackColor = System.Drawing.SystemColors.Info
        Me.lblClockCard.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblClockCard.Location = New System.Drawing.Point(469, 151)
        Me.lblClockCard.Margin = New System.Windows.Forms.Padding(3)
        Me.lblClockCard.Name = "lblClockCard"
        Me.TableLayoutPanel2.SetRowSpan(Me.lblClockCard, 2)
        Me.lblClockCard.Size = New System.Drawing.Size(1, 58)
        Me.lblClockCard.TabIndex = 9
        Me.lblClockCard.Text = "lblClockCard"
        Me.lblClockCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnInitCard
        '
        Me.btnInitCard.AutoSize = True
        Me.btnInitCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnInitCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnInitCard.Image = My.Resources.Resources.imgInitCard
        Me.btnInitCard.Location = New System.Drawing.Point(3, 3)
        Me.btnInitCard.Name = "btnInitCard"
        Me.btnInitCard.Size = New System.Drawing.Size(102, 58)
        Me.btnInitCard.TabIndex = 2
        Me.btnInitCard.Text = "btnInitCard"
        Me.btnInitCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInitCard.UseVisualStyleBackColor = False
        '
        'btnConfigCard
        '
        Me.btnConfigCard.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfigCard.AutoSize = True
        Me.btnConfigCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnConfigCard.Image = My.Resources.Resources.imgConfigCard
        Me.btnConfigCard.Location = New System.Drawing.Point(3, 77)
        Me.btnConfigCard.Name = "btnConfigCard"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnConfigCard, 2)
        Me.btnConfigCard.Size = New System.Drawing.Size(102, 58)
        Me.btnConfigCard.TabIndex = 3
        Me.btnConfigCard.Text = "btnConfigCard"
        Me.btnConfigCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnConfigCard.UseVisualStyleBackColor = False
        '
        'btnClockCard
        '
        Me.btnClockCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClockCard.AutoSize = True
        Me.btnClockCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClockCard.Image = My.Resources.Resources.imgClockCard
        Me.btnClockCard.Location = New System.Drawing.Point(3, 151)
        Me.btnClockCard.Name = "btnClockCard"
        Me.TableLayoutPanel2.SetRowSpan(Me.btnClockCard, 2)
        Me.btnClockCard.Size = New System.Drawing.Size(102, 58)
        Me.btnClockCard.TabIndex = 4
        Me.btnClockCard.Text = "btnClockCard"
        Me.btnClockCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClockCard.UseVisualStyleBackColor = False
        '
        'btnClearCard
        '
        Me.btnClearCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearCard.AutoSize = True
        Me.btnClearCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearCard.Image = My.Resources.Resources.imgClearCard
        Me.btnClearCard.Location = New System.Drawing.Point(3, 225)
        Me.btnClearCard.Name = "btnClearCard"
        Me.btnClearCard.Size = New System.Drawing.Size(102, 58)
        Me.btnClearCard.TabIndex = 5
        Me.btnClearCard.Text = "btnClearCard"
        Me.btnClearCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClearCard.UseVisualStyleBackColor = False
        '
        'lblInitCard
        '
        Me.lblInitCard.AutoSize = True
        Me.lblInitCard.BackColor = System.Drawing.SystemColors.Info
        Me.lblInitCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInitCard.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblInitCard.Location = New System.Drawing.Point(469, 3)
        Me.lblInitCard.Margin = New System.Windows.Forms.Padding(3)
        Me.lblInitCard.Name = "lblInitCard"
        Me.lblInitCard.Size = New System.Drawing.Size(1, 58)
        Me.lblInitCard.TabIndex = 7
        Me.lblInitCard.Text = "lblInitCard"
        Me.lblInitCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dtpCardTime, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.dtpCardDate, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckCardTime, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(295, 3)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel3, 7)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(171, 206)
        Me.TableLayoutPanel3.TabIndex = 66
        '
        'dtpCardTime
        '
        Me.dtpCardTime.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtpCardTime.Enabled = False
        Me.dtpCardTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCardTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpCardTime.Location = New System.Drawing.Point(3, 123)
        Me.dtpCardTime.Name = "dtpCardTime"
        Me.dtpCardTime.ShowUpDown = True
        Me.dtpCardTime.Size = New System.Drawing.Size(165, 29)
        Me.dtpCardTime.TabIndex = 2
        '
        'dtpCardDate
        '
        Me.dtpCardDate.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dtpCardDate.Enabled = False
        Me.dtpCardDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpCardDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpCardDate.Location = New System.Drawing.Point(3, 88)
        Me.dtpCardDate.Name = "dtpCardDate"
        Me.dtpCardDate.Size = New System.Drawing.Size(165, 29)
        Me.dtpCardDate.TabIndex = 1
        '
        'CheckCardTime
        '
        Me.CheckCardTime.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CheckCardTime.AutoSize = True
        Me.CheckCardTime.Checked = True
        Me.CheckCardTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCardTime.Location = New System.Drawing.Point(20, 62)
        Me.CheckCardTime.Name = "CheckCardTime"
        Me.CheckCardTime.Size = New System.Drawing.Size(130, 20)
        Me.CheckCardTime.TabIndex = 0
        Me.CheckCardTime.Text = "CheckTimeValue"
        Me.CheckCardTime.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(5, 659)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(5)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 52
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'dgvDoors
        '
        Me.dgvDoors.AllowUserToAddRows = False
        Me.dgvDoors.AllowUserToDeleteRows = False
        Me.dgvDoors.AllowUserToResizeColumns = False
        Me.dgvDoors.AllowUserToResizeRows = False
        Me.dgvDoors.BackgroundColor = System.Drawing.Color.White
        Me.dgvDoors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvDoors.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgvDoors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDoors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDoors.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDoors.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDoors.Enabled = False
        Me.dgvDoors.Location = New System.Drawing.Point(4, 34)
        Me.dgvDoors.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDoors.MultiSelect = False
        Me.dgvDoors.Name = "dgvDoors"
        Me.dgvDoors.ReadOnly = True
        Me.dgvDoors.RowHeadersVisible = False
        Me.tlpMain.SetRowSpan(Me.dgvDoors, 2)
        Me.dgvDoors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDoors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDoors.ShowCellToolTips = False
        Me.dgvDoors.ShowEditingIcon = False
        Me.dgvDoors.Size = New System.Drawing.Size(242, 606)
        Me.dgvDoors.StandardTab = True
        Me.dgvDoors.TabIndex = 54
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "colName"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'flpMainButtons
        '
        Me.flpMainButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.flpMainButtons.AutoSize = True
        Me.flpMainButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.SetColumnSpan(Me.flpMainButtons, 2)
        Me.flpMainButtons.Controls.Add(Me.flpUserButtons)
        Me.flpMainButtons.Controls.Add(Me.btnAdd)
        Me.flpMainButtons.Controls.Add(Me.btnExit)
        Me.flpMainButtons.Location = New System.Drawing.Point(374, 644)
        Me.flpMainButtons.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.flpMainButtons.Name = "flpMainButtons"
        Me.flpMainButtons.Size = New System.Drawing.Size(605, 58)
        Me.flpMainButtons.TabIndex = 55
        '
        'flpUserButtons
        '
        Me.flpUserButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpUserButtons.AutoSize = True
        Me.flpUserButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpUserButtons.Controls.Add(Me.btnAddAlRoomInFloor)
        Me.flpUserButtons.Controls.Add(Me.btnMakeResetRFFile)
        Me.flpUserButtons.Controls.Add(Me.btnDeleteDoor)
        Me.flpUserButtons.Controls.Add(Me.btnSave)
        Me.flpUserButtons.Enabled = False
        Me.flpUserButtons.Location = New System.Drawing.Point(3, 0)
        Me.flpUserButtons.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.flpUserButtons.Name = "flpUserButtons"
        Me.flpUserButtons.Size = New System.Drawing.Size(471, 58)
        Me.flpUserButtons.TabIndex = 57
        '
        'btnAddAlRoomInFloor
        '
        Me.btnAddAlRoomInFloor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAlRoomInFloor.AutoSize = True
        Me.btnAddAlRoomInFloor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAddAlRoomInFloor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddAlRoomInFloor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAlRoomInFloor.Image = My.Resources.Resources.imgAdd
        Me.btnAddAlRoomInFloor.Location = New System.Drawing.Point(3, 0)
        Me.btnAddAlRoomInFloor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnAddAlRoomInFloor.Name = "btnAddAlRoomInFloor"
        Me.btnAddAlRoomInFloor.Size = New System.Drawing.Size(139, 58)
        Me.btnAddAlRoomInFloor.TabIndex = 62
        Me.btnAddAlRoomInFloor.Text = "Add 50 doors in floor"
        Me.btnAddAlRoomInFloor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddAlRoomInFloor.UseVisualStyleBackColor = False
        Me.btnAddAlRoomInFloor.Visible = False
        '
        'btnMakeResetRFFile
        '
        Me.btnMakeResetRFFile.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnMakeResetRFFile.Location = New System.Drawing.Point(148, 3)
        Me.btnMakeResetRFFile.Name = "btnMakeResetRFFile"
        Me.btnMakeResetRFFile.Size = New System.Drawing.Size(136, 26)
        Me.btnMakeResetRFFile.TabIndex = 2
        Me.btnMakeResetRFFile.Text = "Make Reset RF File"
        Me.btnMakeResetRFFile.UseVisualStyleBackColor = True
        Me.btnMakeResetRFFile.Visible = False
        '
        'btnDeleteDoor
        '
        Me.btnDeleteDoor.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDeleteDoor.AutoSize = True
        Me.btnDeleteDoor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDeleteDoor.BackColor = System.Drawing.Color.White
        Me.btnDeleteDoor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteDoor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteDoor.Image = My.Resources.Resources.imgBin
        Me.btnDeleteDoor.Location = New System.Drawing.Point(290, 0)
        Me.btnDeleteDoor.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnDeleteDoor.Name = "btnDeleteDoor"
        Me.btnDeleteDoor.Size = New System.Drawing.Size(105, 58)
        Me.btnDeleteDoor.TabIndex = 61
        Me.btnDeleteDoor.Text = "btnDeleteDoor"
        Me.btnDeleteDoor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDeleteDoor.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(401, 0)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 58)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.AutoSize = True
        Me.btnAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = My.Resources.Resources.imgAdd
        Me.btnAdd.Location = New System.Drawing.Point(480, 0)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(60, 58)
        Me.btnAdd.TabIndex = 51
        Me.btnAdd.Text = "btnAdd"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(546, 0)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TmrClock
        '
        Me.TmrClock.Enabled = True
        Me.TmrClock.Interval = 1000
        '
        'frmDoors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(983, 702)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDoors"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDoors"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.flpDoorGroups.ResumeLayout(False)
        CType(Me.dgvExitDoors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlDoor.ResumeLayout(False)
        Me.TabBasic.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.PictureDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAutoAction.ResumeLayout(False)
        Me.flpAutoAction.ResumeLayout(False)
        Me.flpAutoAction.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCards.ResumeLayout(False)
        Me.TabPageCards.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgvDoors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpMainButtons.ResumeLayout(False)
        Me.flpMainButtons.PerformLayout()
        Me.flpUserButtons.ResumeLayout(False)
        Me.flpUserButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
