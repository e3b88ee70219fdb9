<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardTemplate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvGroups = New BoundDataGridView()
        Me.colNameGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGroupSelectOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRedBrGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpXPRReaders = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblXPRGroup = New System.Windows.Forms.Label()
        Me.picReader4 = New System.Windows.Forms.PictureBox()
        Me.picReader1 = New System.Windows.Forms.PictureBox()
        Me.picReader2 = New System.Windows.Forms.PictureBox()
        Me.lblValidFrom = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.CheckOverridePrivacy = New System.Windows.Forms.CheckBox()
        Me.Check3SecOpen = New System.Windows.Forms.CheckBox()
        Me.CheckPublicAccess247 = New System.Windows.Forms.CheckBox()
        Me.CheckGuestAccess247 = New System.Windows.Forms.CheckBox()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.CheckCredit = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.colRedBrFlors = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectFloor = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColFloorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvFloors = New BoundDataGridView()
        Me.colRedBrBuildings = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectBuilding = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colBuildingName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBuildings = New BoundDataGridView()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBoxSystem = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnClearFloors = New System.Windows.Forms.Button()
        Me.dgvFloorsOFF = New BoundDataGridView()
        Me.ColFloorNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectFloorOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRedBrFlorsOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpFloors = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClearBuildings = New System.Windows.Forms.Button()
        Me.dgvBuildingsOFF = New BoundDataGridView()
        Me.colBuildingNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelectBuildingOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colRedBrBuildingsOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlpBuildings = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tlpDoors = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvGroupsOFF = New BoundDataGridView()
        Me.colGroupNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGroupSelectON = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColRedBrGroupOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.ComboAccessType = New System.Windows.Forms.ComboBox()
        Me.lblAccessType = New System.Windows.Forms.Label()
        Me.lblValidTo = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lblCardColor = New System.Windows.Forms.Label()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboTimeZone = New System.Windows.Forms.ComboBox()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpXPRReaders.SuspendLayout()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgvFloors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBuildings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.PictureBoxSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFloorsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpFloors.SuspendLayout()
        CType(Me.dgvBuildingsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpBuildings.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tlpDoors.SuspendLayout()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvGroups
        '
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AllowUserToOrderColumns = True
        Me.dgvGroups.AllowUserToResizeRows = False
        Me.dgvGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroups.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGroups.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colNameGroup, Me.colGroupSelectOFF, Me.ColRedBrGroup})
        Me.dgvGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroups.Location = New System.Drawing.Point(7, 7)
        Me.dgvGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroups.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGroups.Size = New System.Drawing.Size(225, 297)
        Me.dgvGroups.TabIndex = 4
        '
        'colNameGroup
        '
        Me.colNameGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colNameGroup.DataPropertyName = "Name"
        Me.colNameGroup.HeaderText = "colGroupName"
        Me.colNameGroup.Name = "colNameGroup"
        Me.colNameGroup.ReadOnly = True
        '
        'colGroupSelectOFF
        '
        Me.colGroupSelectOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGroupSelectOFF.HeaderText = ""
        Me.colGroupSelectOFF.Image = Global.Key_Manager.My.Resources.Resources.imgChecked
        Me.colGroupSelectOFF.Name = "colGroupSelectOFF"
        Me.colGroupSelectOFF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colGroupSelectOFF.Width = 24
        '
        'ColRedBrGroup
        '
        Me.ColRedBrGroup.DataPropertyName = "RedBr"
        Me.ColRedBrGroup.HeaderText = ""
        Me.ColRedBrGroup.Name = "ColRedBrGroup"
        Me.ColRedBrGroup.ReadOnly = True
        Me.ColRedBrGroup.Visible = False
        '
        'flpXPRReaders
        '
        Me.flpXPRReaders.AutoSize = True
        Me.flpXPRReaders.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpXPRReaders.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.flpXPRReaders.Controls.Add(Me.lblXPRGroup)
        Me.flpXPRReaders.Controls.Add(Me.picReader4)
        Me.flpXPRReaders.Controls.Add(Me.picReader1)
        Me.flpXPRReaders.Controls.Add(Me.picReader2)
        Me.flpXPRReaders.Controls.Add(Me.lblValidFrom)
        Me.flpXPRReaders.Controls.Add(Me.dtpFrom)
        Me.flpXPRReaders.Controls.Add(Me.CheckOverridePrivacy)
        Me.flpXPRReaders.Controls.Add(Me.Check3SecOpen)
        Me.flpXPRReaders.Controls.Add(Me.CheckPublicAccess247)
        Me.flpXPRReaders.Controls.Add(Me.CheckGuestAccess247)
        Me.flpXPRReaders.Controls.Add(Me.lblCredit)
        Me.flpXPRReaders.Controls.Add(Me.CheckCredit)
        Me.flpXPRReaders.Dock = System.Windows.Forms.DockStyle.Top
        Me.flpXPRReaders.Location = New System.Drawing.Point(4, 198)
        Me.flpXPRReaders.Margin = New System.Windows.Forms.Padding(4, 10, 4, 4)
        Me.flpXPRReaders.Name = "flpXPRReaders"
        Me.flpXPRReaders.Size = New System.Drawing.Size(491, 196)
        Me.flpXPRReaders.TabIndex = 54
        '
        'lblXPRGroup
        '
        Me.lblXPRGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblXPRGroup.AutoSize = True
        Me.lblXPRGroup.Location = New System.Drawing.Point(4, 11)
        Me.lblXPRGroup.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblXPRGroup.Name = "lblXPRGroup"
        Me.lblXPRGroup.Size = New System.Drawing.Size(85, 16)
        Me.lblXPRGroup.TabIndex = 2
        Me.lblXPRGroup.Text = "lblXPRGroup"
        '
        'picReader4
        '
        Me.picReader4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader4.BackgroundImage = Global.Key_Manager.My.Resources.Resources.imgReader4
        Me.picReader4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader4.Location = New System.Drawing.Point(96, 3)
        Me.picReader4.Name = "picReader4"
        Me.picReader4.Size = New System.Drawing.Size(32, 32)
        Me.picReader4.TabIndex = 121
        Me.picReader4.TabStop = False
        '
        'picReader1
        '
        Me.picReader1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader1.BackgroundImage = Global.Key_Manager.My.Resources.Resources.imgReader1
        Me.picReader1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader1.Location = New System.Drawing.Point(134, 3)
        Me.picReader1.Name = "picReader1"
        Me.picReader1.Size = New System.Drawing.Size(32, 32)
        Me.picReader1.TabIndex = 119
        Me.picReader1.TabStop = False
        '
        'picReader2
        '
        Me.picReader2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader2.BackgroundImage = Global.Key_Manager.My.Resources.Resources.imgReader2
        Me.picReader2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.flpXPRReaders.SetFlowBreak(Me.picReader2, True)
        Me.picReader2.Location = New System.Drawing.Point(172, 3)
        Me.picReader2.Name = "picReader2"
        Me.picReader2.Size = New System.Drawing.Size(32, 32)
        Me.picReader2.TabIndex = 120
        Me.picReader2.TabStop = False
        '
        'lblValidFrom
        '
        Me.lblValidFrom.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblValidFrom.AutoSize = True
        Me.lblValidFrom.Location = New System.Drawing.Point(5, 45)
        Me.lblValidFrom.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblValidFrom.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblValidFrom.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblValidFrom.Name = "lblValidFrom"
        Me.lblValidFrom.Size = New System.Drawing.Size(200, 16)
        Me.lblValidFrom.TabIndex = 56
        Me.lblValidFrom.Text = "lblValidFrom"
        '
        'dtpFrom
        '
        Me.dtpFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpFrom.CustomFormat = "HH:mm dddd dd, MMM yyyy"
        Me.flpXPRReaders.SetFlowBreak(Me.dtpFrom, True)
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(214, 42)
        Me.dtpFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFrom.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(263, 22)
        Me.dtpFrom.TabIndex = 58
        Me.dtpFrom.Value = New Date(2019, 12, 31, 0, 0, 0, 0)
        '
        'CheckOverridePrivacy
        '
        Me.CheckOverridePrivacy.AutoSize = True
        Me.flpXPRReaders.SetFlowBreak(Me.CheckOverridePrivacy, True)
        Me.CheckOverridePrivacy.Location = New System.Drawing.Point(213, 70)
        Me.CheckOverridePrivacy.Margin = New System.Windows.Forms.Padding(213, 2, 4, 2)
        Me.CheckOverridePrivacy.Name = "CheckOverridePrivacy"
        Me.CheckOverridePrivacy.Size = New System.Drawing.Size(161, 20)
        Me.CheckOverridePrivacy.TabIndex = 66
        Me.CheckOverridePrivacy.Text = "CheckOverridePrivacy"
        Me.CheckOverridePrivacy.UseVisualStyleBackColor = True
        '
        'Check3SecOpen
        '
        Me.Check3SecOpen.AutoSize = True
        Me.flpXPRReaders.SetFlowBreak(Me.Check3SecOpen, True)
        Me.Check3SecOpen.Location = New System.Drawing.Point(213, 94)
        Me.Check3SecOpen.Margin = New System.Windows.Forms.Padding(213, 2, 4, 2)
        Me.Check3SecOpen.Name = "Check3SecOpen"
        Me.Check3SecOpen.Size = New System.Drawing.Size(128, 20)
        Me.Check3SecOpen.TabIndex = 67
        Me.Check3SecOpen.Text = "Check3SecOpen"
        Me.Check3SecOpen.UseVisualStyleBackColor = True
        '
        'CheckPublicAccess247
        '
        Me.CheckPublicAccess247.AutoSize = True
        Me.flpXPRReaders.SetFlowBreak(Me.CheckPublicAccess247, True)
        Me.CheckPublicAccess247.Location = New System.Drawing.Point(213, 118)
        Me.CheckPublicAccess247.Margin = New System.Windows.Forms.Padding(213, 2, 4, 2)
        Me.CheckPublicAccess247.Name = "CheckPublicAccess247"
        Me.CheckPublicAccess247.Size = New System.Drawing.Size(167, 20)
        Me.CheckPublicAccess247.TabIndex = 68
        Me.CheckPublicAccess247.Text = "CheckPublicAccess247"
        Me.CheckPublicAccess247.UseVisualStyleBackColor = True
        '
        'CheckGuestAccess247
        '
        Me.CheckGuestAccess247.AutoSize = True
        Me.flpXPRReaders.SetFlowBreak(Me.CheckGuestAccess247, True)
        Me.CheckGuestAccess247.Location = New System.Drawing.Point(213, 142)
        Me.CheckGuestAccess247.Margin = New System.Windows.Forms.Padding(213, 2, 4, 2)
        Me.CheckGuestAccess247.Name = "CheckGuestAccess247"
        Me.CheckGuestAccess247.Size = New System.Drawing.Size(165, 20)
        Me.CheckGuestAccess247.TabIndex = 69
        Me.CheckGuestAccess247.Text = "CheckGuestAccess247"
        Me.CheckGuestAccess247.UseVisualStyleBackColor = True
        '
        'lblCredit
        '
        Me.lblCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Location = New System.Drawing.Point(5, 170)
        Me.lblCredit.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblCredit.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblCredit.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(200, 16)
        Me.lblCredit.TabIndex = 115
        Me.lblCredit.Text = "lblCredit"
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckCredit
        '
        Me.CheckCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckCredit.AutoSize = True
        Me.CheckCredit.Checked = True
        Me.CheckCredit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCredit.Location = New System.Drawing.Point(213, 168)
        Me.CheckCredit.Margin = New System.Windows.Forms.Padding(3, 4, 4, 4)
        Me.CheckCredit.Name = "CheckCredit"
        Me.CheckCredit.Size = New System.Drawing.Size(99, 20)
        Me.CheckCredit.TabIndex = 68
        Me.CheckCredit.Text = "CheckCredit"
        Me.CheckCredit.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(818, 689)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(172, 70)
        Me.FlowLayoutPanel1.TabIndex = 53
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.BackColor = System.Drawing.Color.White
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = Global.Key_Manager.My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(7, 6)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 58)
        Me.btnSave.TabIndex = 51
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnCancel.Location = New System.Drawing.Point(88, 6)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(77, 58)
        Me.btnCancel.TabIndex = 52
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'colRedBrFlors
        '
        Me.colRedBrFlors.DataPropertyName = "RedBr"
        Me.colRedBrFlors.HeaderText = "colRedBrFlors"
        Me.colRedBrFlors.Name = "colRedBrFlors"
        Me.colRedBrFlors.ReadOnly = True
        Me.colRedBrFlors.Visible = False
        '
        'colSelectFloor
        '
        Me.colSelectFloor.HeaderText = ""
        Me.colSelectFloor.Image = Global.Key_Manager.My.Resources.Resources.imgChecked
        Me.colSelectFloor.Name = "colSelectFloor"
        Me.colSelectFloor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectFloor.Width = 24
        '
        'ColFloorName
        '
        Me.ColFloorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFloorName.DataPropertyName = "Name"
        Me.ColFloorName.HeaderText = "ColFloorName"
        Me.ColFloorName.Name = "ColFloorName"
        Me.ColFloorName.ReadOnly = True
        '
        'dgvFloors
        '
        Me.dgvFloors.AllowUserToAddRows = False
        Me.dgvFloors.AllowUserToDeleteRows = False
        Me.dgvFloors.AllowUserToOrderColumns = True
        Me.dgvFloors.AllowUserToResizeColumns = False
        Me.dgvFloors.AllowUserToResizeRows = False
        Me.dgvFloors.BackgroundColor = System.Drawing.Color.White
        Me.dgvFloors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFloors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvFloors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFloors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFloorName, Me.colSelectFloor, Me.colRedBrFlors})
        Me.dgvFloors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFloors.Location = New System.Drawing.Point(7, 7)
        Me.dgvFloors.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvFloors.Name = "dgvFloors"
        Me.dgvFloors.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvFloors.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFloors.Size = New System.Drawing.Size(137, 47)
        Me.dgvFloors.TabIndex = 6
        '
        'colRedBrBuildings
        '
        Me.colRedBrBuildings.DataPropertyName = "RedBr"
        Me.colRedBrBuildings.HeaderText = "colRedBrBuildings"
        Me.colRedBrBuildings.Name = "colRedBrBuildings"
        Me.colRedBrBuildings.ReadOnly = True
        Me.colRedBrBuildings.Visible = False
        '
        'colSelectBuilding
        '
        Me.colSelectBuilding.HeaderText = ""
        Me.colSelectBuilding.Image = Global.Key_Manager.My.Resources.Resources.imgChecked
        Me.colSelectBuilding.Name = "colSelectBuilding"
        Me.colSelectBuilding.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectBuilding.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectBuilding.Width = 30
        '
        'colBuildingName
        '
        Me.colBuildingName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBuildingName.DataPropertyName = "Name"
        Me.colBuildingName.HeaderText = "colBuildingName"
        Me.colBuildingName.Name = "colBuildingName"
        Me.colBuildingName.ReadOnly = True
        '
        'dgvBuildings
        '
        Me.dgvBuildings.AllowUserToAddRows = False
        Me.dgvBuildings.AllowUserToDeleteRows = False
        Me.dgvBuildings.AllowUserToOrderColumns = True
        Me.dgvBuildings.AllowUserToResizeColumns = False
        Me.dgvBuildings.AllowUserToResizeRows = False
        Me.dgvBuildings.BackgroundColor = System.Drawing.Color.White
        Me.dgvBuildings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBuildings.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvBuildings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBuildings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBuildingName, Me.colSelectBuilding, Me.colRedBrBuildings})
        Me.dgvBuildings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBuildings.Location = New System.Drawing.Point(7, 7)
        Me.dgvBuildings.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvBuildings.Name = "dgvBuildings"
        Me.dgvBuildings.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvBuildings.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvBuildings.Size = New System.Drawing.Size(139, 42)
        Me.dgvBuildings.TabIndex = 7
        '
        'btnAllGroups
        '
        Me.btnAllGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAllGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAllGroups.FlatAppearance.BorderSize = 0
        Me.btnAllGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllGroups.Image = Global.Key_Manager.My.Resources.Resources.imgChecked
        Me.btnAllGroups.Location = New System.Drawing.Point(4, 4)
        Me.btnAllGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAllGroups.Name = "btnAllGroups"
        Me.btnAllGroups.Size = New System.Drawing.Size(40, 37)
        Me.btnAllGroups.TabIndex = 0
        Me.btnAllGroups.UseVisualStyleBackColor = False
        '
        'btnClearGroups
        '
        Me.btnClearGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearGroups.FlatAppearance.BorderSize = 0
        Me.btnClearGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearGroups.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.btnClearGroups.Location = New System.Drawing.Point(52, 4)
        Me.btnClearGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearGroups.Name = "btnClearGroups"
        Me.btnClearGroups.Size = New System.Drawing.Size(40, 37)
        Me.btnClearGroups.TabIndex = 1
        Me.btnClearGroups.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FlowLayoutPanel3.AutoSize = True
        Me.FlowLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel3.Controls.Add(Me.btnAllGroups)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnClearGroups)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(71, 624)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(96, 45)
        Me.FlowLayoutPanel3.TabIndex = 12
        '
        'PictureBoxSystem
        '
        Me.PictureBoxSystem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxSystem.Location = New System.Drawing.Point(14, 418)
        Me.PictureBoxSystem.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBoxSystem.Name = "PictureBoxSystem"
        Me.PictureBoxSystem.Size = New System.Drawing.Size(75, 76)
        Me.PictureBoxSystem.TabIndex = 8
        Me.PictureBoxSystem.TabStop = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.Button1.Location = New System.Drawing.Point(12, 716)
        Me.Button1.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 38)
        Me.Button1.TabIndex = 79
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnClearFloors
        '
        Me.btnClearFloors.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClearFloors.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearFloors.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearFloors.FlatAppearance.BorderSize = 0
        Me.btnClearFloors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearFloors.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.btnClearFloors.Location = New System.Drawing.Point(55, 127)
        Me.btnClearFloors.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearFloors.Name = "btnClearFloors"
        Me.btnClearFloors.Size = New System.Drawing.Size(40, 37)
        Me.btnClearFloors.TabIndex = 1
        Me.btnClearFloors.UseVisualStyleBackColor = False
        '
        'dgvFloorsOFF
        '
        Me.dgvFloorsOFF.AllowUserToAddRows = False
        Me.dgvFloorsOFF.AllowUserToDeleteRows = False
        Me.dgvFloorsOFF.AllowUserToOrderColumns = True
        Me.dgvFloorsOFF.AllowUserToResizeColumns = False
        Me.dgvFloorsOFF.AllowUserToResizeRows = False
        Me.dgvFloorsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvFloorsOFF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFloorsOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvFloorsOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFloorsOFF.ColumnHeadersVisible = False
        Me.dgvFloorsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFloorNameOFF, Me.colSelectFloorOFF, Me.colRedBrFlorsOFF})
        Me.dgvFloorsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFloorsOFF.Location = New System.Drawing.Point(7, 65)
        Me.dgvFloorsOFF.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvFloorsOFF.Name = "dgvFloorsOFF"
        Me.dgvFloorsOFF.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvFloorsOFF.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFloorsOFF.Size = New System.Drawing.Size(137, 47)
        Me.dgvFloorsOFF.TabIndex = 14
        '
        'ColFloorNameOFF
        '
        Me.ColFloorNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColFloorNameOFF.DataPropertyName = "Name"
        Me.ColFloorNameOFF.HeaderText = "ColFloorName"
        Me.ColFloorNameOFF.Name = "ColFloorNameOFF"
        Me.ColFloorNameOFF.ReadOnly = True
        '
        'colSelectFloorOFF
        '
        Me.colSelectFloorOFF.HeaderText = ""
        Me.colSelectFloorOFF.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.colSelectFloorOFF.Name = "colSelectFloorOFF"
        Me.colSelectFloorOFF.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colSelectFloorOFF.Width = 24
        '
        'colRedBrFlorsOFF
        '
        Me.colRedBrFlorsOFF.DataPropertyName = "RedBr"
        Me.colRedBrFlorsOFF.HeaderText = "colRedBrFlors"
        Me.colRedBrFlorsOFF.Name = "colRedBrFlorsOFF"
        Me.colRedBrFlorsOFF.ReadOnly = True
        Me.colRedBrFlorsOFF.Visible = False
        '
        'tlpFloors
        '
        Me.tlpFloors.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpFloors.ColumnCount = 1
        Me.tlpFloors.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpFloors.Controls.Add(Me.btnClearFloors, 0, 2)
        Me.tlpFloors.Controls.Add(Me.dgvFloorsOFF, 0, 1)
        Me.tlpFloors.Controls.Add(Me.dgvFloors, 0, 0)
        Me.tlpFloors.Location = New System.Drawing.Point(28, 31)
        Me.tlpFloors.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpFloors.Name = "tlpFloors"
        Me.tlpFloors.RowCount = 3
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpFloors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.tlpFloors.Size = New System.Drawing.Size(151, 176)
        Me.tlpFloors.TabIndex = 9
        '
        'btnClearBuildings
        '
        Me.btnClearBuildings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnClearBuildings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearBuildings.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearBuildings.FlatAppearance.BorderSize = 0
        Me.btnClearBuildings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearBuildings.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.btnClearBuildings.Location = New System.Drawing.Point(56, 117)
        Me.btnClearBuildings.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClearBuildings.Name = "btnClearBuildings"
        Me.btnClearBuildings.Size = New System.Drawing.Size(40, 37)
        Me.btnClearBuildings.TabIndex = 1
        Me.btnClearBuildings.UseVisualStyleBackColor = False
        '
        'dgvBuildingsOFF
        '
        Me.dgvBuildingsOFF.AllowUserToAddRows = False
        Me.dgvBuildingsOFF.AllowUserToDeleteRows = False
        Me.dgvBuildingsOFF.AllowUserToOrderColumns = True
        Me.dgvBuildingsOFF.AllowUserToResizeColumns = False
        Me.dgvBuildingsOFF.AllowUserToResizeRows = False
        Me.dgvBuildingsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvBuildingsOFF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBuildingsOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvBuildingsOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBuildingsOFF.ColumnHeadersVisible = False
        Me.dgvBuildingsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBuildingNameOFF, Me.colSelectBuildingOFF, Me.colRedBrBuildingsOFF})
        Me.dgvBuildingsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBuildingsOFF.Location = New System.Drawing.Point(7, 60)
        Me.dgvBuildingsOFF.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvBuildingsOFF.Name = "dgvBuildingsOFF"
        Me.dgvBuildingsOFF.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvBuildingsOFF.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvBuildingsOFF.Size = New System.Drawing.Size(139, 42)
        Me.dgvBuildingsOFF.TabIndex = 15
        '
        'colBuildingNameOFF
        '
        Me.colBuildingNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBuildingNameOFF.DataPropertyName = "Name"
        Me.colBuildingNameOFF.HeaderText = "colBuildingName"
        Me.colBuildingNameOFF.Name = "colBuildingNameOFF"
        Me.colBuildingNameOFF.ReadOnly = True
        '
        'colSelectBuildingOFF
        '
        Me.colSelectBuildingOFF.HeaderText = ""
        Me.colSelectBuildingOFF.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.colSelectBuildingOFF.Name = "colSelectBuildingOFF"
        Me.colSelectBuildingOFF.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectBuildingOFF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectBuildingOFF.Width = 30
        '
        'colRedBrBuildingsOFF
        '
        Me.colRedBrBuildingsOFF.DataPropertyName = "RedBr"
        Me.colRedBrBuildingsOFF.HeaderText = "colRedBrBuildings"
        Me.colRedBrBuildingsOFF.Name = "colRedBrBuildingsOFF"
        Me.colRedBrBuildingsOFF.ReadOnly = True
        Me.colRedBrBuildingsOFF.Visible = False
        '
        'tlpBuildings
        '
        Me.tlpBuildings.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpBuildings.ColumnCount = 1
        Me.tlpBuildings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBuildings.Controls.Add(Me.btnClearBuildings, 0, 2)
        Me.tlpBuildings.Controls.Add(Me.dgvBuildingsOFF, 0, 1)
        Me.tlpBuildings.Controls.Add(Me.dgvBuildings, 0, 0)
        Me.tlpBuildings.Location = New System.Drawing.Point(7, 238)
        Me.tlpBuildings.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpBuildings.Name = "tlpBuildings"
        Me.tlpBuildings.RowCount = 3
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBuildings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.tlpBuildings.Size = New System.Drawing.Size(153, 165)
        Me.tlpBuildings.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tlpBuildings)
        Me.Panel1.Controls.Add(Me.tlpFloors)
        Me.Panel1.Controls.Add(Me.PictureBoxSystem)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(750, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.tlpMain.SetRowSpan(Me.Panel1, 2)
        Me.Panel1.Size = New System.Drawing.Size(240, 677)
        Me.Panel1.TabIndex = 56
        '
        'tlpDoors
        '
        Me.tlpDoors.BackColor = System.Drawing.Color.White
        Me.tlpDoors.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpDoors.ColumnCount = 1
        Me.tlpDoors.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.tlpDoors.Controls.Add(Me.dgvGroupsOFF, 0, 1)
        Me.tlpDoors.Controls.Add(Me.dgvGroups, 0, 0)
        Me.tlpDoors.Controls.Add(Me.FlowLayoutPanel3, 0, 2)
        Me.tlpDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpDoors.Location = New System.Drawing.Point(503, 4)
        Me.tlpDoors.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpDoors.Name = "tlpDoors"
        Me.tlpDoors.RowCount = 3
        Me.tlpMain.SetRowSpan(Me.tlpDoors, 2)
        Me.tlpDoors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDoors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpDoors.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tlpDoors.Size = New System.Drawing.Size(239, 677)
        Me.tlpDoors.TabIndex = 0
        '
        'dgvGroupsOFF
        '
        Me.dgvGroupsOFF.AllowUserToAddRows = False
        Me.dgvGroupsOFF.AllowUserToDeleteRows = False
        Me.dgvGroupsOFF.AllowUserToOrderColumns = True
        Me.dgvGroupsOFF.AllowUserToResizeRows = False
        Me.dgvGroupsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroupsOFF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGroupsOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroupsOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupsOFF.ColumnHeadersVisible = False
        Me.dgvGroupsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupNameOFF, Me.colGroupSelectON, Me.ColRedBrGroupOFF})
        Me.dgvGroupsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroupsOFF.Location = New System.Drawing.Point(7, 315)
        Me.dgvGroupsOFF.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGroupsOFF.Name = "dgvGroupsOFF"
        Me.dgvGroupsOFF.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroupsOFF.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvGroupsOFF.Size = New System.Drawing.Size(225, 297)
        Me.dgvGroupsOFF.TabIndex = 10
        '
        'colGroupNameOFF
        '
        Me.colGroupNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGroupNameOFF.DataPropertyName = "Name"
        Me.colGroupNameOFF.HeaderText = "colGroupNameOFF"
        Me.colGroupNameOFF.Name = "colGroupNameOFF"
        Me.colGroupNameOFF.ReadOnly = True
        '
        'colGroupSelectON
        '
        Me.colGroupSelectON.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGroupSelectON.HeaderText = ""
        Me.colGroupSelectON.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
        Me.colGroupSelectON.Name = "colGroupSelectON"
        Me.colGroupSelectON.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colGroupSelectON.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colGroupSelectON.Width = 24
        '
        'ColRedBrGroupOFF
        '
        Me.ColRedBrGroupOFF.DataPropertyName = "RedBr"
        Me.ColRedBrGroupOFF.HeaderText = ""
        Me.ColRedBrGroupOFF.Name = "ColRedBrGroupOFF"
        Me.ColRedBrGroupOFF.ReadOnly = True
        Me.ColRedBrGroupOFF.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(5, 31)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDescription.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblDescription.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(200, 16)
        Me.lblDescription.TabIndex = 114
        Me.lblDescription.Text = "lblDescription"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel2.SetFlowBreak(Me.txtDescription, True)
        Me.txtDescription.Location = New System.Drawing.Point(213, 28)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDescription.MaxLength = 80
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(264, 22)
        Me.txtDescription.TabIndex = 113
        '
        'ComboAccessType
        '
        Me.ComboAccessType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboAccessType.DisplayMember = "AccessType"
        Me.ComboAccessType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel2.SetFlowBreak(Me.ComboAccessType, True)
        Me.ComboAccessType.FormattingEnabled = True
        Me.ComboAccessType.Location = New System.Drawing.Point(213, 54)
        Me.ComboAccessType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboAccessType.Name = "ComboAccessType"
        Me.ComboAccessType.Size = New System.Drawing.Size(264, 24)
        Me.ComboAccessType.TabIndex = 105
        Me.ComboAccessType.ValueMember = "RedBr"
        '
        'lblAccessType
        '
        Me.lblAccessType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAccessType.AutoSize = True
        Me.lblAccessType.Location = New System.Drawing.Point(5, 58)
        Me.lblAccessType.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblAccessType.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblAccessType.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblAccessType.Name = "lblAccessType"
        Me.lblAccessType.Size = New System.Drawing.Size(200, 16)
        Me.lblAccessType.TabIndex = 63
        Me.lblAccessType.Text = "lblAccessType"
        '
        'lblValidTo
        '
        Me.lblValidTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblValidTo.AutoSize = True
        Me.lblValidTo.Location = New System.Drawing.Point(5, 85)
        Me.lblValidTo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblValidTo.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblValidTo.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblValidTo.Name = "lblValidTo"
        Me.lblValidTo.Size = New System.Drawing.Size(200, 16)
        Me.lblValidTo.TabIndex = 57
        Me.lblValidTo.Text = "lblValidTo"
        '
        'dtpTo
        '
        Me.dtpTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTo.CustomFormat = "HH:mm dddd dd, MMM yyyy"
        Me.FlowLayoutPanel2.SetFlowBreak(Me.dtpTo, True)
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(213, 82)
        Me.dtpTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpTo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(264, 22)
        Me.dtpTo.TabIndex = 59
        '
        'lblTimeZone
        '
        Me.lblTimeZone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTimeZone.AutoSize = True
        Me.lblTimeZone.Location = New System.Drawing.Point(5, 128)
        Me.lblTimeZone.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblTimeZone.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblTimeZone.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblTimeZone.Name = "lblTimeZone"
        Me.lblTimeZone.Size = New System.Drawing.Size(200, 16)
        Me.lblTimeZone.TabIndex = 103
        Me.lblTimeZone.Text = "lblTimeZone"
        '
        'lblColor
        '
        Me.lblColor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblColor.AutoSize = True
        Me.lblColor.Location = New System.Drawing.Point(5, 157)
        Me.lblColor.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblColor.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblColor.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(200, 16)
        Me.lblColor.TabIndex = 104
        Me.lblColor.Text = "lblColor"
        '
        'lblCardColor
        '
        Me.lblCardColor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCardColor.AutoSize = True
        Me.lblCardColor.BackColor = System.Drawing.Color.White
        Me.lblCardColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCardColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblCardColor.Location = New System.Drawing.Point(213, 156)
        Me.lblCardColor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCardColor.MinimumSize = New System.Drawing.Size(133, 0)
        Me.lblCardColor.Name = "lblCardColor"
        Me.lblCardColor.Size = New System.Drawing.Size(133, 18)
        Me.lblCardColor.TabIndex = 108
        '
        'btnColor
        '
        Me.btnColor.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnColor.AutoSize = True
        Me.btnColor.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnColor.BackColor = System.Drawing.Color.White
        Me.btnColor.Location = New System.Drawing.Point(352, 152)
        Me.btnColor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(67, 26)
        Me.btnColor.TabIndex = 109
        Me.btnColor.Text = "btnColor"
        Me.btnColor.UseVisualStyleBackColor = False
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 499.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Controls.Add(Me.Button1, 0, 2)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.tlpMain.Controls.Add(Me.tlpDoors, 1, 0)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel1, 2, 2)
        Me.tlpMain.Controls.Add(Me.flpXPRReaders, 0, 1)
        Me.tlpMain.Controls.Add(Me.Panel1, 2, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.Size = New System.Drawing.Size(994, 763)
        Me.tlpMain.TabIndex = 55
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.lblName)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtName)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDescription)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtDescription)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblAccessType)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboAccessType)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblValidTo)
        Me.FlowLayoutPanel2.Controls.Add(Me.dtpTo)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblTimeZone)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboTimeZone)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblColor)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblCardColor)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnColor)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(491, 180)
        Me.FlowLayoutPanel2.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(5, 5)
        Me.lblName.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblName.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblName.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 16)
        Me.lblName.TabIndex = 132
        Me.lblName.Text = "lblName"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel2.SetFlowBreak(Me.txtName, True)
        Me.txtName.Location = New System.Drawing.Point(213, 2)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtName.MaxLength = 80
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(264, 22)
        Me.txtName.TabIndex = 131
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label1, True)
        Me.Label1.Location = New System.Drawing.Point(4, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 130
        '
        'comboTimeZone
        '
        Me.comboTimeZone.BackColor = System.Drawing.Color.White
        Me.comboTimeZone.DisplayMember = "Name"
        Me.comboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel2.SetFlowBreak(Me.comboTimeZone, True)
        Me.comboTimeZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTimeZone.ForeColor = System.Drawing.Color.Black
        Me.comboTimeZone.FormattingEnabled = True
        Me.comboTimeZone.Location = New System.Drawing.Point(213, 124)
        Me.comboTimeZone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.comboTimeZone.Name = "comboTimeZone"
        Me.comboTimeZone.Size = New System.Drawing.Size(264, 24)
        Me.comboTimeZone.TabIndex = 116
        Me.comboTimeZone.ValueMember = "RedBr"
        '
        'frmCardTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(994, 763)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCardTemplate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCardTemplate"
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpXPRReaders.ResumeLayout(False)
        Me.flpXPRReaders.PerformLayout()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.dgvFloors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBuildings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        CType(Me.PictureBoxSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFloorsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpFloors.ResumeLayout(False)
        CType(Me.dgvBuildingsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpBuildings.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tlpDoors.ResumeLayout(False)
        Me.tlpDoors.PerformLayout()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvGroups As System.Windows.Forms.DataGridView
    Friend WithEvents colNameGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGroupSelectOFF As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRedBrGroup As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents colRedBrFlors As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelectFloor As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColFloorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvFloors As System.Windows.Forms.DataGridView
    Friend WithEvents colRedBrBuildings As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelectBuilding As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colBuildingName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvBuildings As System.Windows.Forms.DataGridView
    Friend WithEvents btnAllGroups As System.Windows.Forms.Button
    Friend WithEvents btnClearGroups As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBoxSystem As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnClearFloors As System.Windows.Forms.Button
    Friend WithEvents dgvFloorsOFF As System.Windows.Forms.DataGridView
    Friend WithEvents tlpFloors As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClearBuildings As System.Windows.Forms.Button
    Friend WithEvents dgvBuildingsOFF As System.Windows.Forms.DataGridView
    Friend WithEvents tlpBuildings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tlpDoors As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvGroupsOFF As System.Windows.Forms.DataGridView
    Friend WithEvents colGroupNameOFF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGroupSelectON As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ColRedBrGroupOFF As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblAccessType As System.Windows.Forms.Label
    Friend WithEvents ComboAccessType As System.Windows.Forms.ComboBox
    Friend WithEvents lblValidTo As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTimeZone As System.Windows.Forms.Label
    Friend WithEvents comboTimeZone As System.Windows.Forms.ComboBox
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lblCardColor As System.Windows.Forms.Label
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents picReader4 As PictureBox
    Friend WithEvents picReader1 As PictureBox
    Friend WithEvents picReader2 As PictureBox
    Friend WithEvents ColFloorNameOFF As DataGridViewTextBoxColumn
    Friend WithEvents colSelectFloorOFF As DataGridViewImageColumn
    Friend WithEvents colRedBrFlorsOFF As DataGridViewTextBoxColumn
    Friend WithEvents colBuildingNameOFF As DataGridViewTextBoxColumn
    Friend WithEvents colSelectBuildingOFF As DataGridViewImageColumn
    Friend WithEvents colRedBrBuildingsOFF As DataGridViewTextBoxColumn
End Class
