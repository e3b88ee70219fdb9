<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoor))
        Me.CheckIgnoreTimeRestriction = New System.Windows.Forms.CheckBox()
        Me.Check3Sec = New System.Windows.Forms.CheckBox()
        Me.btnAddFloor = New System.Windows.Forms.Button()
        Me.btnAddAG = New System.Windows.Forms.Button()
        Me.ComboDoorGroups = New System.Windows.Forms.ComboBox()
        Me.lblDoorGroup = New System.Windows.Forms.Label()
        Me.CheckHolidays = New System.Windows.Forms.CheckBox()
        Me.CheckEnableCredit = New System.Windows.Forms.CheckBox()
        Me.lblCreditDectementValue = New System.Windows.Forms.Label()
        Me.txtCreditDecrementValue = New System.Windows.Forms.TextBox()
        Me.lblCreditValues = New System.Windows.Forms.Label()
        Me.CheckSignalBadClock = New System.Windows.Forms.CheckBox()
        Me.ComboDeviceModel = New System.Windows.Forms.ComboBox()
        Me.lblOpenTime = New System.Windows.Forms.Label()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lblFloor = New System.Windows.Forms.Label()
        Me.comboFloors = New System.Windows.Forms.ComboBox()
        Me.lblBuilding = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.comboBuildings = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.CheckBacklight = New System.Windows.Forms.CheckBox()
        Me.CheckToggle = New System.Windows.Forms.CheckBox()
        Me.txtOpenTime = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMaxOpenTime = New System.Windows.Forms.Label()
        Me.CheckEnablePrivacyButton = New System.Windows.Forms.CheckBox()
        Me.PictureDevice = New System.Windows.Forms.PictureBox()
        Me.lblReaderWeb = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControlDoor = New System.Windows.Forms.TabControl()
        Me.TabBasic = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAddBuilding = New System.Windows.Forms.Button()
        Me.CheckMakeDoorGroup = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckMailbox = New System.Windows.Forms.CheckBox()
        Me.checkFeedbackIgnore = New System.Windows.Forms.CheckBox()
        Me.CheckSaveUserEvents = New System.Windows.Forms.CheckBox()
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
        Me.lblTZInfo = New System.Windows.Forms.Label()
        Me.TabExitPath = New System.Windows.Forms.TabPage()
        Me.dgvExitDoors = New System.Windows.Forms.DataGridView()
        Me.ColRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.PictureDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControlDoor.SuspendLayout()
        Me.TabBasic.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TabAutoAction.SuspendLayout()
        Me.flpAutoAction.SuspendLayout()
        Me.TabExitPath.SuspendLayout()
        CType(Me.dgvExitDoors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckIgnoreTimeRestriction
        '
        Me.CheckIgnoreTimeRestriction.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckIgnoreTimeRestriction.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckIgnoreTimeRestriction, True)
        Me.CheckIgnoreTimeRestriction.Location = New System.Drawing.Point(213, 238)
        Me.CheckIgnoreTimeRestriction.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckIgnoreTimeRestriction.Name = "CheckIgnoreTimeRestriction"
        Me.CheckIgnoreTimeRestriction.Size = New System.Drawing.Size(197, 20)
        Me.CheckIgnoreTimeRestriction.TabIndex = 90
        Me.CheckIgnoreTimeRestriction.Text = "CheckIgnoreTimeRestriction"
        Me.CheckIgnoreTimeRestriction.UseVisualStyleBackColor = True
        '
        'Check3Sec
        '
        Me.Check3Sec.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Check3Sec.AutoSize = True
        Me.Check3Sec.Checked = True
        Me.Check3Sec.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Check3Sec, True)
        Me.Check3Sec.Location = New System.Drawing.Point(213, 190)
        Me.Check3Sec.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.Check3Sec.Name = "Check3Sec"
        Me.Check3Sec.Size = New System.Drawing.Size(96, 20)
        Me.Check3Sec.TabIndex = 88
        Me.Check3Sec.Text = "Check3Sec"
        Me.Check3Sec.UseVisualStyleBackColor = True
        '
        'btnAddFloor
        '
        Me.btnAddFloor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAddFloor.BackgroundImage = CType(resources.GetObject("btnAddFloor.BackgroundImage"), System.Drawing.Image)
        Me.btnAddFloor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddFloor.FlatAppearance.BorderSize = 0
        Me.btnAddFloor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel2.SetFlowBreak(Me.btnAddFloor, True)
        Me.btnAddFloor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddFloor.Location = New System.Drawing.Point(523, 30)
        Me.btnAddFloor.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnAddFloor.Name = "btnAddFloor"
        Me.btnAddFloor.Size = New System.Drawing.Size(24, 24)
        Me.btnAddFloor.TabIndex = 86
        Me.btnAddFloor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddFloor.UseVisualStyleBackColor = False
        '
        'btnAddAG
        '
        Me.btnAddAG.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAddAG.BackgroundImage = CType(resources.GetObject("btnAddAG.BackgroundImage"), System.Drawing.Image)
        Me.btnAddAG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddAG.FlatAppearance.BorderSize = 0
        Me.btnAddAG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel2.SetFlowBreak(Me.btnAddAG, True)
        Me.btnAddAG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAG.Location = New System.Drawing.Point(523, 112)
        Me.btnAddAG.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnAddAG.Name = "btnAddAG"
        Me.btnAddAG.Size = New System.Drawing.Size(24, 24)
        Me.btnAddAG.TabIndex = 84
        Me.btnAddAG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddAG.UseVisualStyleBackColor = False
        '
        'ComboDoorGroups
        '
        Me.ComboDoorGroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDoorGroups.DisplayMember = "Name"
        Me.ComboDoorGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDoorGroups.FormattingEnabled = True
        Me.ComboDoorGroups.Location = New System.Drawing.Point(214, 112)
        Me.ComboDoorGroups.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ComboDoorGroups.Name = "ComboDoorGroups"
        Me.ComboDoorGroups.Size = New System.Drawing.Size(300, 24)
        Me.ComboDoorGroups.TabIndex = 83
        Me.ComboDoorGroups.ValueMember = "RedBr"
        '
        'lblDoorGroup
        '
        Me.lblDoorGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDoorGroup.AutoSize = True
        Me.lblDoorGroup.Location = New System.Drawing.Point(5, 116)
        Me.lblDoorGroup.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDoorGroup.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblDoorGroup.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblDoorGroup.Name = "lblDoorGroup"
        Me.lblDoorGroup.Size = New System.Drawing.Size(200, 16)
        Me.lblDoorGroup.TabIndex = 82
        Me.lblDoorGroup.Text = "lblDoorGroup"
        '
        'CheckHolidays
        '
        Me.CheckHolidays.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckHolidays.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckHolidays, True)
        Me.CheckHolidays.Location = New System.Drawing.Point(213, 214)
        Me.CheckHolidays.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckHolidays.Name = "CheckHolidays"
        Me.CheckHolidays.Size = New System.Drawing.Size(119, 20)
        Me.CheckHolidays.TabIndex = 79
        Me.CheckHolidays.Text = "CheckHolidays"
        Me.CheckHolidays.UseVisualStyleBackColor = True
        '
        'CheckEnableCredit
        '
        Me.CheckEnableCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnableCredit.AutoSize = True
        Me.CheckEnableCredit.Location = New System.Drawing.Point(212, 267)
        Me.CheckEnableCredit.Margin = New System.Windows.Forms.Padding(4, 2, 5, 2)
        Me.CheckEnableCredit.Name = "CheckEnableCredit"
        Me.CheckEnableCredit.Size = New System.Drawing.Size(15, 14)
        Me.CheckEnableCredit.TabIndex = 70
        Me.CheckEnableCredit.UseVisualStyleBackColor = True
        '
        'lblCreditDectementValue
        '
        Me.lblCreditDectementValue.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCreditDectementValue.AutoSize = True
        Me.lblCreditDectementValue.Location = New System.Drawing.Point(3, 266)
        Me.lblCreditDectementValue.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.lblCreditDectementValue.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblCreditDectementValue.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblCreditDectementValue.Name = "lblCreditDectementValue"
        Me.lblCreditDectementValue.Size = New System.Drawing.Size(200, 16)
        Me.lblCreditDectementValue.TabIndex = 73
        Me.lblCreditDectementValue.Text = "lblCreditDectementValue"
        '
        'txtCreditDecrementValue
        '
        Me.txtCreditDecrementValue.Location = New System.Drawing.Point(340, 263)
        Me.txtCreditDecrementValue.MaxLength = 3
        Me.txtCreditDecrementValue.Name = "txtCreditDecrementValue"
        Me.txtCreditDecrementValue.Size = New System.Drawing.Size(59, 22)
        Me.txtCreditDecrementValue.TabIndex = 71
        Me.txtCreditDecrementValue.Text = "1"
        Me.txtCreditDecrementValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCreditDecrementValue.Visible = False
        '
        'lblCreditValues
        '
        Me.lblCreditValues.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCreditValues.AutoSize = True
        Me.lblCreditValues.Location = New System.Drawing.Point(235, 266)
        Me.lblCreditValues.Name = "lblCreditValues"
        Me.lblCreditValues.Size = New System.Drawing.Size(99, 16)
        Me.lblCreditValues.TabIndex = 72
        Me.lblCreditValues.Text = "lblCreditValues"
        Me.lblCreditValues.Visible = False
        '
        'CheckSignalBadClock
        '
        Me.CheckSignalBadClock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSignalBadClock.AutoSize = True
        Me.CheckSignalBadClock.Checked = True
        Me.CheckSignalBadClock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckSignalBadClock, True)
        Me.CheckSignalBadClock.Location = New System.Drawing.Point(213, 338)
        Me.CheckSignalBadClock.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckSignalBadClock.Name = "CheckSignalBadClock"
        Me.CheckSignalBadClock.Size = New System.Drawing.Size(162, 20)
        Me.CheckSignalBadClock.TabIndex = 69
        Me.CheckSignalBadClock.Text = "CheckSignalBadClock"
        Me.CheckSignalBadClock.UseVisualStyleBackColor = True
        '
        'ComboDeviceModel
        '
        Me.ComboDeviceModel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDeviceModel.DisplayMember = "Name"
        Me.ComboDeviceModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel2.SetFlowBreak(Me.ComboDeviceModel, True)
        Me.ComboDeviceModel.FormattingEnabled = True
        Me.ComboDeviceModel.Location = New System.Drawing.Point(214, 84)
        Me.ComboDeviceModel.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.ComboDeviceModel.Name = "ComboDeviceModel"
        Me.ComboDeviceModel.Size = New System.Drawing.Size(333, 24)
        Me.ComboDeviceModel.TabIndex = 65
        Me.ComboDeviceModel.ValueMember = "RedBr"
        '
        'lblOpenTime
        '
        Me.lblOpenTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime.AutoSize = True
        Me.lblOpenTime.Location = New System.Drawing.Point(5, 167)
        Me.lblOpenTime.Margin = New System.Windows.Forms.Padding(5, 2, 5, 2)
        Me.lblOpenTime.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblOpenTime.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblOpenTime.Name = "lblOpenTime"
        Me.lblOpenTime.Size = New System.Drawing.Size(200, 16)
        Me.lblOpenTime.TabIndex = 64
        Me.lblOpenTime.Text = "lblOpenTime"
        '
        'lblDevice
        '
        Me.lblDevice.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(5, 88)
        Me.lblDevice.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDevice.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblDevice.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(200, 16)
        Me.lblDevice.TabIndex = 60
        Me.lblDevice.Text = "lblDevice"
        '
        'lblFloor
        '
        Me.lblFloor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFloor.AutoSize = True
        Me.lblFloor.Location = New System.Drawing.Point(5, 34)
        Me.lblFloor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblFloor.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblFloor.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblFloor.Name = "lblFloor"
        Me.lblFloor.Size = New System.Drawing.Size(200, 16)
        Me.lblFloor.TabIndex = 58
        Me.lblFloor.Text = "lblFloor"
        '
        'comboFloors
        '
        Me.comboFloors.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboFloors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.comboFloors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.comboFloors.DisplayMember = "Name"
        Me.comboFloors.FormattingEnabled = True
        Me.comboFloors.Location = New System.Drawing.Point(214, 30)
        Me.comboFloors.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.comboFloors.Name = "comboFloors"
        Me.comboFloors.Size = New System.Drawing.Size(300, 24)
        Me.comboFloors.TabIndex = 59
        Me.comboFloors.ValueMember = "RedBr"
        '
        'lblBuilding
        '
        Me.lblBuilding.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBuilding.AutoSize = True
        Me.lblBuilding.Location = New System.Drawing.Point(5, 6)
        Me.lblBuilding.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblBuilding.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblBuilding.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblBuilding.Name = "lblBuilding"
        Me.lblBuilding.Size = New System.Drawing.Size(200, 16)
        Me.lblBuilding.TabIndex = 54
        Me.lblBuilding.Text = "lblBuilding"
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(5, 61)
        Me.lblName.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblName.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblName.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 16)
        Me.lblName.TabIndex = 55
        Me.lblName.Text = "lblName"
        '
        'comboBuildings
        '
        Me.comboBuildings.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.comboBuildings.DisplayMember = "Name"
        Me.comboBuildings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.comboBuildings.Enabled = False
        Me.comboBuildings.FormattingEnabled = True
        Me.comboBuildings.Location = New System.Drawing.Point(214, 2)
        Me.comboBuildings.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.comboBuildings.Name = "comboBuildings"
        Me.comboBuildings.Size = New System.Drawing.Size(300, 24)
        Me.comboBuildings.TabIndex = 56
        Me.comboBuildings.ValueMember = "RedBr"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel2.SetFlowBreak(Me.txtName, True)
        Me.txtName.Location = New System.Drawing.Point(214, 58)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(333, 22)
        Me.txtName.TabIndex = 57
        '
        'CheckBacklight
        '
        Me.CheckBacklight.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBacklight.AutoSize = True
        Me.CheckBacklight.Checked = True
        Me.CheckBacklight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckBacklight, True)
        Me.CheckBacklight.Location = New System.Drawing.Point(213, 290)
        Me.CheckBacklight.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckBacklight.Name = "CheckBacklight"
        Me.CheckBacklight.Size = New System.Drawing.Size(120, 20)
        Me.CheckBacklight.TabIndex = 66
        Me.CheckBacklight.Text = "CheckBacklight"
        Me.CheckBacklight.UseVisualStyleBackColor = True
        '
        'CheckToggle
        '
        Me.CheckToggle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckToggle.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckToggle, True)
        Me.CheckToggle.Location = New System.Drawing.Point(404, 165)
        Me.CheckToggle.Margin = New System.Windows.Forms.Padding(4, 2, 4, 2)
        Me.CheckToggle.Name = "CheckToggle"
        Me.CheckToggle.Size = New System.Drawing.Size(109, 20)
        Me.CheckToggle.TabIndex = 70
        Me.CheckToggle.Text = "CheckToggle"
        Me.CheckToggle.UseVisualStyleBackColor = True
        '
        'txtOpenTime
        '
        Me.txtOpenTime.Location = New System.Drawing.Point(213, 164)
        Me.txtOpenTime.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtOpenTime.MaxLength = 3
        Me.txtOpenTime.Name = "txtOpenTime"
        Me.txtOpenTime.Size = New System.Drawing.Size(42, 22)
        Me.txtOpenTime.TabIndex = 71
        Me.txtOpenTime.Text = "3"
        Me.txtOpenTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(261, 167)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "1 - "
        '
        'lblMaxOpenTime
        '
        Me.lblMaxOpenTime.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMaxOpenTime.AutoSize = True
        Me.lblMaxOpenTime.Location = New System.Drawing.Point(286, 167)
        Me.lblMaxOpenTime.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblMaxOpenTime.Name = "lblMaxOpenTime"
        Me.lblMaxOpenTime.Size = New System.Drawing.Size(111, 16)
        Me.lblMaxOpenTime.TabIndex = 72
        Me.lblMaxOpenTime.Text = "lblMaxOpenTime"
        '
        'CheckEnablePrivacyButton
        '
        Me.CheckEnablePrivacyButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnablePrivacyButton.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckEnablePrivacyButton, True)
        Me.CheckEnablePrivacyButton.Location = New System.Drawing.Point(213, 314)
        Me.CheckEnablePrivacyButton.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckEnablePrivacyButton.Name = "CheckEnablePrivacyButton"
        Me.CheckEnablePrivacyButton.Size = New System.Drawing.Size(190, 20)
        Me.CheckEnablePrivacyButton.TabIndex = 67
        Me.CheckEnablePrivacyButton.Text = "CheckEnablePrivacyButton"
        Me.CheckEnablePrivacyButton.UseVisualStyleBackColor = True
        '
        'PictureDevice
        '
        Me.PictureDevice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.FlowLayoutPanel2.SetFlowBreak(Me.PictureDevice, True)
        Me.PictureDevice.Location = New System.Drawing.Point(18, 434)
        Me.PictureDevice.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureDevice.Name = "PictureDevice"
        Me.PictureDevice.Size = New System.Drawing.Size(188, 110)
        Me.PictureDevice.TabIndex = 80
        Me.PictureDevice.TabStop = False
        '
        'lblReaderWeb
        '
        Me.lblReaderWeb.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblReaderWeb.AutoSize = True
        Me.lblReaderWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblReaderWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReaderWeb.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblReaderWeb.Location = New System.Drawing.Point(3, 546)
        Me.lblReaderWeb.Name = "lblReaderWeb"
        Me.lblReaderWeb.Size = New System.Drawing.Size(122, 20)
        Me.lblReaderWeb.TabIndex = 81
        Me.lblReaderWeb.Text = "lblReaderWeb"
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(7, 651)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 52
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnExit)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(453, 628)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(137, 64)
        Me.FlowLayoutPanel1.TabIndex = 53
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 58)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(77, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonHelp, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControlDoor, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(593, 695)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'TabControlDoor
        '
        Me.TabControlDoor.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TableLayoutPanel2.SetColumnSpan(Me.TabControlDoor, 2)
        Me.TabControlDoor.Controls.Add(Me.TabBasic)
        Me.TabControlDoor.Controls.Add(Me.TabAutoAction)
        Me.TabControlDoor.Controls.Add(Me.TabExitPath)
        Me.TabControlDoor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlDoor.HotTrack = True
        Me.TabControlDoor.Location = New System.Drawing.Point(3, 3)
        Me.TabControlDoor.Name = "TabControlDoor"
        Me.TabControlDoor.SelectedIndex = 0
        Me.TabControlDoor.Size = New System.Drawing.Size(587, 619)
        Me.TabControlDoor.TabIndex = 54
        '
        'TabBasic
        '
        Me.TabBasic.BackColor = System.Drawing.Color.White
        Me.TabBasic.Controls.Add(Me.FlowLayoutPanel2)
        Me.TabBasic.Location = New System.Drawing.Point(4, 28)
        Me.TabBasic.Name = "TabBasic"
        Me.TabBasic.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBasic.Size = New System.Drawing.Size(579, 587)
        Me.TabBasic.TabIndex = 0
        Me.TabBasic.Text = "TabBasic"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.lblBuilding)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboBuildings)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAddBuilding)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblFloor)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboFloors)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAddFloor)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblName)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtName)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDevice)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboDeviceModel)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDoorGroup)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboDoorGroups)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnAddAG)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckMakeDoorGroup)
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
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(573, 581)
        Me.FlowLayoutPanel2.TabIndex = 4
        '
        'btnAddBuilding
        '
        Me.btnAddBuilding.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnAddBuilding.BackgroundImage = CType(resources.GetObject("btnAddBuilding.BackgroundImage"), System.Drawing.Image)
        Me.btnAddBuilding.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddBuilding.FlatAppearance.BorderSize = 0
        Me.btnAddBuilding.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel2.SetFlowBreak(Me.btnAddBuilding, True)
        Me.btnAddBuilding.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBuilding.Location = New System.Drawing.Point(523, 2)
        Me.btnAddBuilding.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnAddBuilding.Name = "btnAddBuilding"
        Me.btnAddBuilding.Size = New System.Drawing.Size(24, 24)
        Me.btnAddBuilding.TabIndex = 97
        Me.btnAddBuilding.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddBuilding.UseVisualStyleBackColor = False
        '
        'CheckMakeDoorGroup
        '
        Me.CheckMakeDoorGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMakeDoorGroup.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckMakeDoorGroup, True)
        Me.CheckMakeDoorGroup.Location = New System.Drawing.Point(213, 140)
        Me.CheckMakeDoorGroup.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckMakeDoorGroup.Name = "CheckMakeDoorGroup"
        Me.CheckMakeDoorGroup.Size = New System.Drawing.Size(166, 20)
        Me.CheckMakeDoorGroup.TabIndex = 95
        Me.CheckMakeDoorGroup.Text = "CheckMakeDoorGroup"
        Me.CheckMakeDoorGroup.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label2, True)
        Me.Label2.Location = New System.Drawing.Point(405, 266)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 16)
        Me.Label2.TabIndex = 96
        '
        'CheckMailbox
        '
        Me.CheckMailbox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMailbox.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckMailbox, True)
        Me.CheckMailbox.Location = New System.Drawing.Point(213, 362)
        Me.CheckMailbox.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckMailbox.Name = "CheckMailbox"
        Me.CheckMailbox.Size = New System.Drawing.Size(112, 20)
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
        Me.checkFeedbackIgnore.Location = New System.Drawing.Point(213, 386)
        Me.checkFeedbackIgnore.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.checkFeedbackIgnore.Name = "checkFeedbackIgnore"
        Me.checkFeedbackIgnore.Size = New System.Drawing.Size(163, 20)
        Me.checkFeedbackIgnore.TabIndex = 94
        Me.checkFeedbackIgnore.Text = "checkFeedbackIgnore"
        Me.checkFeedbackIgnore.UseVisualStyleBackColor = True
        Me.checkFeedbackIgnore.Visible = False
        '
        'CheckSaveUserEvents
        '
        Me.CheckSaveUserEvents.AutoSize = True
        Me.CheckSaveUserEvents.Checked = True
        Me.CheckSaveUserEvents.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckSaveUserEvents, True)
        Me.CheckSaveUserEvents.Location = New System.Drawing.Point(213, 410)
        Me.CheckSaveUserEvents.Margin = New System.Windows.Forms.Padding(213, 2, 5, 2)
        Me.CheckSaveUserEvents.Name = "CheckSaveUserEvents"
        Me.CheckSaveUserEvents.Size = New System.Drawing.Size(167, 20)
        Me.CheckSaveUserEvents.TabIndex = 93
        Me.CheckSaveUserEvents.Text = "CheckSaveUserEvents"
        Me.CheckSaveUserEvents.UseVisualStyleBackColor = True
        Me.CheckSaveUserEvents.Visible = False
        '
        'TabAutoAction
        '
        Me.TabAutoAction.BackColor = System.Drawing.Color.White
        Me.TabAutoAction.Controls.Add(Me.flpAutoAction)
        Me.TabAutoAction.Location = New System.Drawing.Point(4, 28)
        Me.TabAutoAction.Name = "TabAutoAction"
        Me.TabAutoAction.Size = New System.Drawing.Size(579, 563)
        Me.TabAutoAction.TabIndex = 3
        Me.TabAutoAction.Text = "TabAutoAction"
        '
        'flpAutoAction
        '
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
        Me.flpAutoAction.Controls.Add(Me.lblTZInfo)
        Me.flpAutoAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpAutoAction.Location = New System.Drawing.Point(0, 0)
        Me.flpAutoAction.Name = "flpAutoAction"
        Me.flpAutoAction.Size = New System.Drawing.Size(579, 563)
        Me.flpAutoAction.TabIndex = 1
        '
        'lblAutoOpen1
        '
        Me.lblAutoOpen1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAutoOpen1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.lblAutoOpen1, True)
        Me.lblAutoOpen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoOpen1.Location = New System.Drawing.Point(3, 5)
        Me.lblAutoOpen1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lblAutoOpen1.Name = "lblAutoOpen1"
        Me.lblAutoOpen1.Size = New System.Drawing.Size(101, 16)
        Me.lblAutoOpen1.TabIndex = 0
        Me.lblAutoOpen1.Text = "lblAutoOpen1"
        '
        'lblOpenTime1
        '
        Me.lblOpenTime1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime1.AutoSize = True
        Me.lblOpenTime1.Location = New System.Drawing.Point(3, 28)
        Me.lblOpenTime1.Name = "lblOpenTime1"
        Me.lblOpenTime1.Size = New System.Drawing.Size(93, 16)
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
        Me.ComboStartHour1.Location = New System.Drawing.Point(102, 24)
        Me.ComboStartHour1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ComboStartHour1.Name = "ComboStartHour1"
        Me.ComboStartHour1.Size = New System.Drawing.Size(83, 24)
        Me.ComboStartHour1.TabIndex = 117
        Me.ComboStartHour1.ValueMember = "Value"
        '
        'lblCloseTime1
        '
        Me.lblCloseTime1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCloseTime1.AutoSize = True
        Me.lblCloseTime1.Location = New System.Drawing.Point(188, 28)
        Me.lblCloseTime1.Name = "lblCloseTime1"
        Me.lblCloseTime1.Size = New System.Drawing.Size(95, 16)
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
        Me.ComboEndHour1.Location = New System.Drawing.Point(289, 24)
        Me.ComboEndHour1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ComboEndHour1.Name = "ComboEndHour1"
        Me.ComboEndHour1.Size = New System.Drawing.Size(83, 24)
        Me.ComboEndHour1.TabIndex = 126
        Me.ComboEndHour1.ValueMember = "Value"
        '
        'CheckMon1
        '
        Me.CheckMon1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMon1.AutoSize = True
        Me.CheckMon1.Location = New System.Drawing.Point(3, 54)
        Me.CheckMon1.Name = "CheckMon1"
        Me.CheckMon1.Size = New System.Drawing.Size(98, 20)
        Me.CheckMon1.TabIndex = 10
        Me.CheckMon1.Text = "CheckMon1"
        Me.CheckMon1.UseVisualStyleBackColor = True
        '
        'CheckTue1
        '
        Me.CheckTue1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckTue1.AutoSize = True
        Me.CheckTue1.Location = New System.Drawing.Point(107, 54)
        Me.CheckTue1.Name = "CheckTue1"
        Me.CheckTue1.Size = New System.Drawing.Size(96, 20)
        Me.CheckTue1.TabIndex = 62
        Me.CheckTue1.Text = "CheckTue1"
        Me.CheckTue1.UseVisualStyleBackColor = True
        '
        'CheckWed1
        '
        Me.CheckWed1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckWed1.AutoSize = True
        Me.CheckWed1.Location = New System.Drawing.Point(209, 54)
        Me.CheckWed1.Name = "CheckWed1"
        Me.CheckWed1.Size = New System.Drawing.Size(101, 20)
        Me.CheckWed1.TabIndex = 63
        Me.CheckWed1.Text = "CheckWed1"
        Me.CheckWed1.UseVisualStyleBackColor = True
        '
        'CheckThu1
        '
        Me.CheckThu1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckThu1.AutoSize = True
        Me.CheckThu1.Location = New System.Drawing.Point(316, 54)
        Me.CheckThu1.Name = "CheckThu1"
        Me.CheckThu1.Size = New System.Drawing.Size(95, 20)
        Me.CheckThu1.TabIndex = 64
        Me.CheckThu1.Text = "CheckThu1"
        Me.CheckThu1.UseVisualStyleBackColor = True
        '
        'CheckFri1
        '
        Me.CheckFri1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckFri1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckFri1, True)
        Me.CheckFri1.Location = New System.Drawing.Point(417, 54)
        Me.CheckFri1.Name = "CheckFri1"
        Me.CheckFri1.Size = New System.Drawing.Size(87, 20)
        Me.CheckFri1.TabIndex = 65
        Me.CheckFri1.Text = "CheckFri1"
        Me.CheckFri1.UseVisualStyleBackColor = True
        '
        'CheckSat1
        '
        Me.CheckSat1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSat1.AutoSize = True
        Me.CheckSat1.Location = New System.Drawing.Point(3, 80)
        Me.CheckSat1.Name = "CheckSat1"
        Me.CheckSat1.Size = New System.Drawing.Size(92, 20)
        Me.CheckSat1.TabIndex = 66
        Me.CheckSat1.Text = "CheckSat1"
        Me.CheckSat1.UseVisualStyleBackColor = True
        '
        'CheckSun1
        '
        Me.CheckSun1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckSun1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckSun1, True)
        Me.CheckSun1.Location = New System.Drawing.Point(101, 80)
        Me.CheckSun1.Name = "CheckSun1"
        Me.CheckSun1.Size = New System.Drawing.Size(95, 20)
        Me.CheckSun1.TabIndex = 67
        Me.CheckSun1.Text = "CheckSun1"
        Me.CheckSun1.UseVisualStyleBackColor = True
        '
        'CheckHol1
        '
        Me.CheckHol1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckHol1.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckHol1, True)
        Me.CheckHol1.Location = New System.Drawing.Point(3, 108)
        Me.CheckHol1.Name = "CheckHol1"
        Me.CheckHol1.Size = New System.Drawing.Size(93, 20)
        Me.CheckHol1.TabIndex = 68
        Me.CheckHol1.Text = "CheckHol1"
        Me.CheckHol1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = My.Resources.imgChecked
        Me.Button3.Location = New System.Drawing.Point(3, 136)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 24)
        Me.Button3.TabIndex = 103
        Me.Button3.Tag = "0"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.flpAutoAction.SetFlowBreak(Me.Button7, True)
        Me.Button7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.imgUnchecked
        Me.Button7.Location = New System.Drawing.Point(33, 136)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 24)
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
        Me.lblAutoOpen2.Location = New System.Drawing.Point(3, 193)
        Me.lblAutoOpen2.Margin = New System.Windows.Forms.Padding(3, 30, 3, 0)
        Me.lblAutoOpen2.Name = "lblAutoOpen2"
        Me.lblAutoOpen2.Size = New System.Drawing.Size(101, 16)
        Me.lblAutoOpen2.TabIndex = 116
        Me.lblAutoOpen2.Text = "lblAutoOpen2"
        '
        'lblOpenTime2
        '
        Me.lblOpenTime2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOpenTime2.AutoSize = True
        Me.lblOpenTime2.Location = New System.Drawing.Point(3, 216)
        Me.lblOpenTime2.Name = "lblOpenTime2"
        Me.lblOpenTime2.Size = New System.Drawing.Size(93, 16)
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
        Me.ComboStartHour2.Location = New System.Drawing.Point(102, 212)
        Me.ComboStartHour2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ComboStartHour2.Name = "ComboStartHour2"
        Me.ComboStartHour2.Size = New System.Drawing.Size(83, 24)
        Me.ComboStartHour2.TabIndex = 130
        Me.ComboStartHour2.ValueMember = "Value"
        '
        'lblCloseTime2
        '
        Me.lblCloseTime2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCloseTime2.AutoSize = True
        Me.lblCloseTime2.Location = New System.Drawing.Point(188, 216)
        Me.lblCloseTime2.Name = "lblCloseTime2"
        Me.lblCloseTime2.Size = New System.Drawing.Size(95, 16)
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
        Me.ComboEndHour2.Location = New System.Drawing.Point(289, 212)
        Me.ComboEndHour2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.ComboEndHour2.Name = "ComboEndHour2"
        Me.ComboEndHour2.Size = New System.Drawing.Size(83, 24)
        Me.ComboEndHour2.TabIndex = 131
        Me.ComboEndHour2.ValueMember = "Value"
        '
        'CheckMon2
        '
        Me.CheckMon2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckMon2.AutoSize = True
        Me.CheckMon2.Location = New System.Drawing.Point(3, 242)
        Me.CheckMon2.Name = "CheckMon2"
        Me.CheckMon2.Size = New System.Drawing.Size(98, 20)
        Me.CheckMon2.TabIndex = 77
        Me.CheckMon2.Text = "CheckMon2"
        Me.CheckMon2.UseVisualStyleBackColor = True
        '
        'CheckTue2
        '
        Me.CheckTue2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckTue2.AutoSize = True
        Me.CheckTue2.Location = New System.Drawing.Point(107, 242)
        Me.CheckTue2.Name = "CheckTue2"
        Me.CheckTue2.Size = New System.Drawing.Size(96, 20)
        Me.CheckTue2.TabIndex = 73
        Me.CheckTue2.Text = "CheckTue2"
        Me.CheckTue2.UseVisualStyleBackColor = True
        '
        'CheckWed2
        '
        Me.CheckWed2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckWed2.AutoSize = True
        Me.CheckWed2.Location = New System.Drawing.Point(209, 242)
        Me.CheckWed2.Name = "CheckWed2"
        Me.CheckWed2.Size = New System.Drawing.Size(101, 20)
        Me.CheckWed2.TabIndex = 74
        Me.CheckWed2.Text = "CheckWed2"
        Me.CheckWed2.UseVisualStyleBackColor = True
        '
        'CheckThu2
        '
        Me.CheckThu2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckThu2.AutoSize = True
        Me.CheckThu2.Location = New System.Drawing.Point(316, 242)
        Me.CheckThu2.Name = "CheckThu2"
        Me.CheckThu2.Size = New System.Drawing.Size(95, 20)
        Me.CheckThu2.TabIndex = 70
        Me.CheckThu2.Text = "CheckThu2"
        Me.CheckThu2.UseVisualStyleBackColor = True
        '
        'CheckFri2
        '
        Me.CheckFri2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckFri2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckFri2, True)
        Me.CheckFri2.Location = New System.Drawing.Point(417, 242)
        Me.CheckFri2.Name = "CheckFri2"
        Me.CheckFri2.Size = New System.Drawing.Size(87, 20)
        Me.CheckFri2.TabIndex = 75
        Me.CheckFri2.Text = "CheckFri2"
        Me.CheckFri2.UseVisualStyleBackColor = True
        '
        'CheckSat2
        '
        Me.CheckSat2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckSat2.AutoSize = True
        Me.CheckSat2.Location = New System.Drawing.Point(3, 268)
        Me.CheckSat2.Name = "CheckSat2"
        Me.CheckSat2.Size = New System.Drawing.Size(92, 20)
        Me.CheckSat2.TabIndex = 78
        Me.CheckSat2.Text = "CheckSat2"
        Me.CheckSat2.UseVisualStyleBackColor = True
        '
        'CheckSun2
        '
        Me.CheckSun2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckSun2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckSun2, True)
        Me.CheckSun2.Location = New System.Drawing.Point(101, 268)
        Me.CheckSun2.Name = "CheckSun2"
        Me.CheckSun2.Size = New System.Drawing.Size(95, 20)
        Me.CheckSun2.TabIndex = 79
        Me.CheckSun2.Text = "CheckSun2"
        Me.CheckSun2.UseVisualStyleBackColor = True
        '
        'CheckHol2
        '
        Me.CheckHol2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckHol2.AutoSize = True
        Me.flpAutoAction.SetFlowBreak(Me.CheckHol2, True)
        Me.CheckHol2.Location = New System.Drawing.Point(3, 296)
        Me.CheckHol2.Name = "CheckHol2"
        Me.CheckHol2.Size = New System.Drawing.Size(93, 20)
        Me.CheckHol2.TabIndex = 76
        Me.CheckHol2.Text = "CheckHol2"
        Me.CheckHol2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Image = My.Resources.imgChecked
        Me.Button4.Location = New System.Drawing.Point(3, 324)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 24)
        Me.Button4.TabIndex = 104
        Me.Button4.Tag = "1"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Button8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.flpAutoAction.SetFlowBreak(Me.Button8, True)
        Me.Button8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Image = My.Resources.imgUnchecked
        Me.Button8.Location = New System.Drawing.Point(33, 324)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(24, 24)
        Me.Button8.TabIndex = 108
        Me.Button8.Tag = "1"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'lblTZInfo
        '
        Me.lblTZInfo.AutoSize = True
        Me.lblTZInfo.BackColor = System.Drawing.Color.Yellow
        Me.flpAutoAction.SetFlowBreak(Me.lblTZInfo, True)
        Me.lblTZInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTZInfo.Location = New System.Drawing.Point(3, 381)
        Me.lblTZInfo.Margin = New System.Windows.Forms.Padding(3, 30, 3, 0)
        Me.lblTZInfo.Name = "lblTZInfo"
        Me.lblTZInfo.Size = New System.Drawing.Size(64, 18)
        Me.lblTZInfo.TabIndex = 132
        Me.lblTZInfo.Text = "lblTZInfo"
        '
        'TabExitPath
        '
        Me.TabExitPath.BackColor = System.Drawing.Color.White
        Me.TabExitPath.Controls.Add(Me.dgvExitDoors)
        Me.TabExitPath.Location = New System.Drawing.Point(4, 28)
        Me.TabExitPath.Name = "TabExitPath"
        Me.TabExitPath.Size = New System.Drawing.Size(579, 563)
        Me.TabExitPath.TabIndex = 4
        Me.TabExitPath.Text = "TabExitPath"
        '
        'dgvExitDoors
        '
        Me.dgvExitDoors.AllowUserToAddRows = False
        Me.dgvExitDoors.AllowUserToDeleteRows = False
        Me.dgvExitDoors.AllowUserToResizeRows = False
        Me.dgvExitDoors.BackgroundColor = System.Drawing.Color.White
        Me.dgvExitDoors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvExitDoors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExitDoors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRedBr, Me.ColCheck, Me.ColName})
        Me.dgvExitDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExitDoors.Location = New System.Drawing.Point(0, 0)
        Me.dgvExitDoors.MultiSelect = False
        Me.dgvExitDoors.Name = "dgvExitDoors"
        Me.dgvExitDoors.RowHeadersVisible = False
        Me.dgvExitDoors.Size = New System.Drawing.Size(579, 563)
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
        Me.ColCheck.HeaderText = ""
        Me.ColCheck.Name = "ColCheck"
        Me.ColCheck.Width = 50
        '
        'ColName
        '
        Me.ColName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColName.DataPropertyName = "Name"
        Me.ColName.HeaderText = "ColName"
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(3, 479)
        Me.Label3.MaximumSize = New System.Drawing.Size(200, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 20)
        Me.Label3.TabIndex = 98
        '
        'frmDoor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(593, 695)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDoor"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDoor"
        CType(Me.PictureDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControlDoor.ResumeLayout(False)
        Me.TabBasic.ResumeLayout(False)
        Me.TabBasic.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.TabAutoAction.ResumeLayout(False)
        Me.flpAutoAction.ResumeLayout(False)
        Me.flpAutoAction.PerformLayout()
        Me.TabExitPath.ResumeLayout(False)
        CType(Me.dgvExitDoors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblBuilding As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents comboBuildings As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblFloor As System.Windows.Forms.Label
    Friend WithEvents comboFloors As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpenTime As System.Windows.Forms.Label
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents ComboDeviceModel As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBacklight As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEnablePrivacyButton As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSignalBadClock As System.Windows.Forms.CheckBox
    Friend WithEvents CheckToggle As System.Windows.Forms.CheckBox
    Friend WithEvents txtOpenTime As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxOpenTime As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControlDoor As System.Windows.Forms.TabControl
    Friend WithEvents TabBasic As System.Windows.Forms.TabPage
    Friend WithEvents CheckEnableCredit As System.Windows.Forms.CheckBox
    Friend WithEvents txtCreditDecrementValue As System.Windows.Forms.TextBox
    Friend WithEvents lblCreditValues As System.Windows.Forms.Label
    Friend WithEvents lblCreditDectementValue As System.Windows.Forms.Label
    Friend WithEvents TabAutoAction As System.Windows.Forms.TabPage
    Friend WithEvents CheckHol1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSun1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSat1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFri1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckThu1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckWed1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTue1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMon1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSun2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSat2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMon2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHol2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFri2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckWed2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTue2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckThu2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHolidays As System.Windows.Forms.CheckBox
    Friend WithEvents PictureDevice As System.Windows.Forms.PictureBox
    Friend WithEvents lblReaderWeb As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboDoorGroups As System.Windows.Forms.ComboBox
    Friend WithEvents lblDoorGroup As System.Windows.Forms.Label
    Friend WithEvents btnAddAG As System.Windows.Forms.Button
    Friend WithEvents btnAddFloor As System.Windows.Forms.Button
    Friend WithEvents Check3Sec As System.Windows.Forms.CheckBox
    Friend WithEvents lblHold3Sec As System.Windows.Forms.Label
    Friend WithEvents CheckIgnoreTimeRestriction As System.Windows.Forms.CheckBox
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpAutoAction As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblOpenTime1 As System.Windows.Forms.Label
    Friend WithEvents lblCloseTime1 As System.Windows.Forms.Label
    Friend WithEvents lblAutoOpen2 As System.Windows.Forms.Label
    Friend WithEvents lblOpenTime2 As System.Windows.Forms.Label
    Friend WithEvents lblCloseTime2 As System.Windows.Forms.Label
    Friend WithEvents TabExitPath As System.Windows.Forms.TabPage
    Friend WithEvents dgvExitDoors As System.Windows.Forms.DataGridView
    Friend WithEvents CheckMailbox As System.Windows.Forms.CheckBox
    Friend WithEvents checkFeedbackIgnore As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSaveUserEvents As System.Windows.Forms.CheckBox
    Friend WithEvents lblAutoOpen1 As System.Windows.Forms.Label
    Friend WithEvents ComboStartHour1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboEndHour1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboStartHour2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboEndHour2 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckMakeDoorGroup As System.Windows.Forms.CheckBox
    Friend WithEvents lblTZInfo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColRedBr As DataGridViewTextBoxColumn
    Friend WithEvents ColCheck As DataGridViewCheckBoxColumn
    Friend WithEvents ColName As DataGridViewTextBoxColumn
    Friend WithEvents btnAddBuilding As Button
    Friend WithEvents Label3 As Label
End Class
