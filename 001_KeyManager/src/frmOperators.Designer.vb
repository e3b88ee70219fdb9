<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperators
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
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.flpOperatorButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnChangePassword = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.flpDetails = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckFull = New System.Windows.Forms.CheckBox()
        Me.CheckHardwareSettings = New System.Windows.Forms.CheckBox()
        Me.CheckSiteOptions = New System.Windows.Forms.CheckBox()
        Me.CheckOperators = New System.Windows.Forms.CheckBox()
        Me.CheckReports = New System.Windows.Forms.CheckBox()
        Me.CheckRepository = New System.Windows.Forms.CheckBox()
        Me.CheckAccessControl = New System.Windows.Forms.CheckBox()
        Me.flpCards = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckUserCards = New System.Windows.Forms.CheckBox()
        Me.CheckFloorCards = New System.Windows.Forms.CheckBox()
        Me.CheckBuildingsCards = New System.Windows.Forms.CheckBox()
        Me.CheckSiteCards = New System.Windows.Forms.CheckBox()
        Me.CheckCreateGuestCards = New System.Windows.Forms.CheckBox()
        Me.CheckIssueGuestCard = New System.Windows.Forms.CheckBox()
        Me.dgvOperators = New BoundDataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpOperatorsButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDeleteOperator = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flpOperatorButtons.SuspendLayout()
        Me.flpDetails.SuspendLayout()
        Me.flpCards.SuspendLayout()
        CType(Me.dgvOperators, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpOperatorsButtons.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btnExit.Location = New System.Drawing.Point(775, 621)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.AutoSize = True
        Me.btnAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = My.Resources.Resources.imgAdd
        Me.btnAdd.Location = New System.Drawing.Point(3, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(61, 58)
        Me.btnAdd.TabIndex = 51
        Me.btnAdd.Text = "btnAdd"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(3, 641)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 46
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.flpOperatorButtons, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.flpDetails, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvOperators, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.flpOperatorsButtons, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(835, 682)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'flpOperatorButtons
        '
        Me.flpOperatorButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.flpOperatorButtons.AutoSize = True
        Me.flpOperatorButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpOperatorButtons.Controls.Add(Me.btnChangePassword)
        Me.flpOperatorButtons.Controls.Add(Me.btnSave)
        Me.flpOperatorButtons.Location = New System.Drawing.Point(593, 546)
        Me.flpOperatorButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.flpOperatorButtons.Name = "flpOperatorButtons"
        Me.flpOperatorButtons.Size = New System.Drawing.Size(238, 68)
        Me.flpOperatorButtons.TabIndex = 88
        '
        'btnChangePassword
        '
        Me.btnChangePassword.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnChangePassword.AutoSize = True
        Me.btnChangePassword.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnChangePassword.BackColor = System.Drawing.Color.White
        Me.btnChangePassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnChangePassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChangePassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangePassword.Image = My.Resources.Resources.imgLoginToSite
        Me.btnChangePassword.Location = New System.Drawing.Point(5, 5)
        Me.btnChangePassword.Margin = New System.Windows.Forms.Padding(5)
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.Size = New System.Drawing.Size(150, 58)
        Me.btnChangePassword.TabIndex = 54
        Me.btnChangePassword.Text = "btnChhangePassword"
        Me.btnChangePassword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnChangePassword.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(165, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 58)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'flpDetails
        '
        Me.flpDetails.AutoScroll = True
        Me.flpDetails.Controls.Add(Me.lblName)
        Me.flpDetails.Controls.Add(Me.txtName)
        Me.flpDetails.Controls.Add(Me.lblLogin)
        Me.flpDetails.Controls.Add(Me.txtLogin)
        Me.flpDetails.Controls.Add(Me.lblPassword)
        Me.flpDetails.Controls.Add(Me.Label1)
        Me.flpDetails.Controls.Add(Me.CheckFull)
        Me.flpDetails.Controls.Add(Me.CheckHardwareSettings)
        Me.flpDetails.Controls.Add(Me.CheckSiteOptions)
        Me.flpDetails.Controls.Add(Me.CheckOperators)
        Me.flpDetails.Controls.Add(Me.CheckReports)
        Me.flpDetails.Controls.Add(Me.CheckRepository)
        Me.flpDetails.Controls.Add(Me.CheckAccessControl)
        Me.flpDetails.Controls.Add(Me.flpCards)
        Me.flpDetails.Controls.Add(Me.CheckCreateGuestCards)
        Me.flpDetails.Controls.Add(Me.CheckIssueGuestCard)
        Me.flpDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpDetails.Location = New System.Drawing.Point(238, 10)
        Me.flpDetails.Margin = New System.Windows.Forms.Padding(4, 10, 4, 4)
        Me.flpDetails.Name = "flpDetails"
        Me.flpDetails.Size = New System.Drawing.Size(593, 528)
        Me.flpDetails.TabIndex = 87
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(4, 6)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblName.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(200, 16)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "lblName"
        '
        'txtName
        '
        Me.txtName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpDetails.SetFlowBreak(Me.txtName, True)
        Me.txtName.Location = New System.Drawing.Point(211, 3)
        Me.txtName.MaxLength = 40
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(297, 22)
        Me.txtName.TabIndex = 1
        '
        'lblLogin
        '
        Me.lblLogin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Location = New System.Drawing.Point(4, 34)
        Me.lblLogin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLogin.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblLogin.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(200, 16)
        Me.lblLogin.TabIndex = 10
        Me.lblLogin.Text = "lblLogin"
        '
        'txtLogin
        '
        Me.txtLogin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpDetails.SetFlowBreak(Me.txtLogin, True)
        Me.txtLogin.Location = New System.Drawing.Point(211, 31)
        Me.txtLogin.MaxLength = 20
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(168, 22)
        Me.txtLogin.TabIndex = 11
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(4, 56)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassword.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblPassword.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(200, 16)
        Me.lblPassword.TabIndex = 14
        Me.lblPassword.Text = "lblPassword"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.Label1, True)
        Me.Label1.Location = New System.Drawing.Point(211, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "********"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CheckFull
        '
        Me.CheckFull.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckFull, True)
        Me.CheckFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFull.Location = New System.Drawing.Point(3, 82)
        Me.CheckFull.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.CheckFull.Name = "CheckFull"
        Me.CheckFull.Size = New System.Drawing.Size(95, 20)
        Me.CheckFull.TabIndex = 9
        Me.CheckFull.Text = "CheckFull"
        Me.CheckFull.UseVisualStyleBackColor = True
        '
        'CheckHardwareSettings
        '
        Me.CheckHardwareSettings.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckHardwareSettings, True)
        Me.CheckHardwareSettings.Location = New System.Drawing.Point(3, 115)
        Me.CheckHardwareSettings.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.CheckHardwareSettings.Name = "CheckHardwareSettings"
        Me.CheckHardwareSettings.Size = New System.Drawing.Size(172, 20)
        Me.CheckHardwareSettings.TabIndex = 2
        Me.CheckHardwareSettings.Text = "CheckHardwareSettings"
        Me.CheckHardwareSettings.UseVisualStyleBackColor = True
        '
        'CheckSiteOptions
        '
        Me.CheckSiteOptions.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckSiteOptions, True)
        Me.CheckSiteOptions.Location = New System.Drawing.Point(3, 141)
        Me.CheckSiteOptions.Name = "CheckSiteOptions"
        Me.CheckSiteOptions.Size = New System.Drawing.Size(134, 20)
        Me.CheckSiteOptions.TabIndex = 5
        Me.CheckSiteOptions.Text = "CheckSiteOptions"
        Me.CheckSiteOptions.UseVisualStyleBackColor = True
        '
        'CheckOperators
        '
        Me.CheckOperators.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckOperators, True)
        Me.CheckOperators.Location = New System.Drawing.Point(3, 167)
        Me.CheckOperators.Name = "CheckOperators"
        Me.CheckOperators.Size = New System.Drawing.Size(125, 20)
        Me.CheckOperators.TabIndex = 16
        Me.CheckOperators.Text = "CheckOperators"
        Me.CheckOperators.UseVisualStyleBackColor = True
        '
        'CheckReports
        '
        Me.CheckReports.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckReports, True)
        Me.CheckReports.Location = New System.Drawing.Point(3, 193)
        Me.CheckReports.Name = "CheckReports"
        Me.CheckReports.Size = New System.Drawing.Size(113, 20)
        Me.CheckReports.TabIndex = 12
        Me.CheckReports.Text = "CheckReports"
        Me.CheckReports.UseVisualStyleBackColor = True
        '
        'CheckRepository
        '
        Me.CheckRepository.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckRepository, True)
        Me.CheckRepository.Location = New System.Drawing.Point(3, 219)
        Me.CheckRepository.Name = "CheckRepository"
        Me.CheckRepository.Size = New System.Drawing.Size(131, 20)
        Me.CheckRepository.TabIndex = 4
        Me.CheckRepository.Text = "CheckRepository"
        Me.CheckRepository.UseVisualStyleBackColor = True
        '
        'CheckAccessControl
        '
        Me.CheckAccessControl.AutoSize = True
        Me.CheckAccessControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckAccessControl.Location = New System.Drawing.Point(3, 245)
        Me.CheckAccessControl.Name = "CheckAccessControl"
        Me.CheckAccessControl.Size = New System.Drawing.Size(170, 20)
        Me.CheckAccessControl.TabIndex = 3
        Me.CheckAccessControl.Text = "CheckAccessControl"
        Me.CheckAccessControl.UseVisualStyleBackColor = True
        '
        'flpCards
        '
        Me.flpCards.AutoSize = True
        Me.flpCards.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpCards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpCards.Controls.Add(Me.CheckUserCards)
        Me.flpCards.Controls.Add(Me.CheckFloorCards)
        Me.flpCards.Controls.Add(Me.CheckBuildingsCards)
        Me.flpCards.Controls.Add(Me.CheckSiteCards)
        Me.flpDetails.SetFlowBreak(Me.flpCards, True)
        Me.flpCards.Location = New System.Drawing.Point(179, 245)
        Me.flpCards.Name = "flpCards"
        Me.flpCards.Size = New System.Drawing.Size(302, 106)
        Me.flpCards.TabIndex = 4
        '
        'CheckUserCards
        '
        Me.CheckUserCards.AutoSize = True
        Me.flpCards.SetFlowBreak(Me.CheckUserCards, True)
        Me.CheckUserCards.Location = New System.Drawing.Point(3, 3)
        Me.CheckUserCards.Name = "CheckUserCards"
        Me.CheckUserCards.Size = New System.Drawing.Size(130, 20)
        Me.CheckUserCards.TabIndex = 4
        Me.CheckUserCards.Text = "CheckUserCards"
        Me.CheckUserCards.UseVisualStyleBackColor = True
        '
        'CheckFloorCards
        '
        Me.CheckFloorCards.AutoSize = True
        Me.flpCards.SetFlowBreak(Me.CheckFloorCards, True)
        Me.CheckFloorCards.Location = New System.Drawing.Point(3, 29)
        Me.CheckFloorCards.Name = "CheckFloorCards"
        Me.CheckFloorCards.Size = New System.Drawing.Size(132, 20)
        Me.CheckFloorCards.TabIndex = 5
        Me.CheckFloorCards.Text = "CheckFloorCards"
        Me.CheckFloorCards.UseVisualStyleBackColor = True
        '
        'CheckBuildingsCards
        '
        Me.CheckBuildingsCards.AutoSize = True
        Me.flpCards.SetFlowBreak(Me.CheckBuildingsCards, True)
        Me.CheckBuildingsCards.Location = New System.Drawing.Point(3, 55)
        Me.CheckBuildingsCards.Name = "CheckBuildingsCards"
        Me.CheckBuildingsCards.Size = New System.Drawing.Size(156, 20)
        Me.CheckBuildingsCards.TabIndex = 6
        Me.CheckBuildingsCards.Text = "CheckBuildingsCards"
        Me.CheckBuildingsCards.UseVisualStyleBackColor = True
        '
        'CheckSiteCards
        '
        Me.CheckSiteCards.AutoSize = True
        Me.flpCards.SetFlowBreak(Me.CheckSiteCards, True)
        Me.CheckSiteCards.Location = New System.Drawing.Point(3, 81)
        Me.CheckSiteCards.Name = "CheckSiteCards"
        Me.CheckSiteCards.Size = New System.Drawing.Size(124, 20)
        Me.CheckSiteCards.TabIndex = 7
        Me.CheckSiteCards.Text = "CheckSiteCards"
        Me.CheckSiteCards.UseVisualStyleBackColor = True
        '
        'CheckCreateGuestCards
        '
        Me.CheckCreateGuestCards.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckCreateGuestCards, True)
        Me.CheckCreateGuestCards.Location = New System.Drawing.Point(3, 357)
        Me.CheckCreateGuestCards.Name = "CheckCreateGuestCards"
        Me.CheckCreateGuestCards.Size = New System.Drawing.Size(176, 20)
        Me.CheckCreateGuestCards.TabIndex = 18
        Me.CheckCreateGuestCards.Text = "CheckCreateGuestCards"
        Me.CheckCreateGuestCards.UseVisualStyleBackColor = True
        '
        'CheckIssueGuestCard
        '
        Me.CheckIssueGuestCard.AutoSize = True
        Me.flpDetails.SetFlowBreak(Me.CheckIssueGuestCard, True)
        Me.CheckIssueGuestCard.Location = New System.Drawing.Point(3, 383)
        Me.CheckIssueGuestCard.Name = "CheckIssueGuestCard"
        Me.CheckIssueGuestCard.Size = New System.Drawing.Size(161, 20)
        Me.CheckIssueGuestCard.TabIndex = 17
        Me.CheckIssueGuestCard.Text = "CheckIssueGuestCard"
        Me.CheckIssueGuestCard.UseVisualStyleBackColor = True
        '
        'dgvOperators
        '
        Me.dgvOperators.AllowUserToAddRows = False
        Me.dgvOperators.AllowUserToDeleteRows = False
        Me.dgvOperators.AllowUserToOrderColumns = True
        Me.dgvOperators.AllowUserToResizeRows = False
        Me.dgvOperators.BackgroundColor = System.Drawing.Color.White
        Me.dgvOperators.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOperators.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName})
        Me.dgvOperators.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOperators.Location = New System.Drawing.Point(3, 3)
        Me.dgvOperators.Name = "dgvOperators"
        Me.dgvOperators.RowHeadersVisible = False
        Me.dgvOperators.Size = New System.Drawing.Size(228, 536)
        Me.dgvOperators.TabIndex = 50
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "colName"
        Me.colName.MaxInputLength = 40
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'flpOperatorsButtons
        '
        Me.flpOperatorsButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.flpOperatorsButtons.AutoSize = True
        Me.flpOperatorsButtons.Controls.Add(Me.btnAdd)
        Me.flpOperatorsButtons.Controls.Add(Me.btnDeleteOperator)
        Me.flpOperatorsButtons.Location = New System.Drawing.Point(29, 548)
        Me.flpOperatorsButtons.Name = "flpOperatorsButtons"
        Me.flpOperatorsButtons.Size = New System.Drawing.Size(202, 64)
        Me.flpOperatorsButtons.TabIndex = 89
        '
        'btnDeleteOperator
        '
        Me.btnDeleteOperator.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDeleteOperator.AutoSize = True
        Me.btnDeleteOperator.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDeleteOperator.BackColor = System.Drawing.Color.White
        Me.btnDeleteOperator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteOperator.Image = My.Resources.Resources.imgBin
        Me.btnDeleteOperator.Location = New System.Drawing.Point(70, 3)
        Me.btnDeleteOperator.Name = "btnDeleteOperator"
        Me.btnDeleteOperator.Size = New System.Drawing.Size(129, 58)
        Me.btnDeleteOperator.TabIndex = 61
        Me.btnDeleteOperator.Text = "btnDeleteOperator"
        Me.btnDeleteOperator.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDeleteOperator.UseVisualStyleBackColor = False
        '
        'frmOperators
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(835, 682)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmOperators"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmOperators"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flpOperatorButtons.ResumeLayout(False)
        Me.flpOperatorButtons.PerformLayout()
        Me.flpDetails.ResumeLayout(False)
        Me.flpDetails.PerformLayout()
        Me.flpCards.ResumeLayout(False)
        Me.flpCards.PerformLayout()
        CType(Me.dgvOperators, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpOperatorsButtons.ResumeLayout(False)
        Me.flpOperatorsButtons.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents dgvOperators As DataGridView
    Friend WithEvents flpDetails As FlowLayoutPanel
    Friend WithEvents lblName As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents lblLogin As Label
    Friend WithEvents txtLogin As TextBox
    Friend WithEvents CheckFull As CheckBox
    Friend WithEvents CheckHardwareSettings As CheckBox
    Friend WithEvents CheckSiteOptions As CheckBox
    Friend WithEvents CheckOperators As CheckBox
    Friend WithEvents CheckReports As CheckBox
    Friend WithEvents CheckRepository As CheckBox
    Friend WithEvents CheckAccessControl As CheckBox
    Friend WithEvents flpCards As FlowLayoutPanel
    Friend WithEvents CheckUserCards As CheckBox
    Friend WithEvents CheckFloorCards As CheckBox
    Friend WithEvents CheckBuildingsCards As CheckBox
    Friend WithEvents CheckSiteCards As CheckBox
    Friend WithEvents CheckCreateGuestCards As CheckBox
    Friend WithEvents CheckIssueGuestCard As CheckBox
    Friend WithEvents flpOperatorButtons As FlowLayoutPanel
    Friend WithEvents btnChangePassword As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents flpOperatorsButtons As FlowLayoutPanel
    Friend WithEvents btnDeleteOperator As Button
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents lblPassword As Label
    Friend WithEvents Label1 As Label
End Class
