<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperator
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.flpDetails = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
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
        Me.TableLayoutPanel1.SuspendLayout
        Me.FlowLayoutPanel1.SuspendLayout
        Me.flpDetails.SuspendLayout
        Me.flpCards.SuspendLayout
        Me.SuspendLayout
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.flpDetails, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(526, 516)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = true
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Image = My.Resources.Resources.imgHelp
        Me.Button1.Location = New System.Drawing.Point(12, 469)
        Me.Button1.Margin = New System.Windows.Forms.Padding(12, 9, 12, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 38)
        Me.Button1.TabIndex = 85
        Me.Button1.UseVisualStyleBackColor = false
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel1.AutoSize = true
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnExit)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(377, 444)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(145, 68)
        Me.FlowLayoutPanel1.TabIndex = 84
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = true
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnSave.Image = My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(5, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 58)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = false
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = true
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.BackColor = System.Drawing.Color.White
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(83, 5)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = false
        '
        'flpDetails
        '
        Me.flpDetails.AutoScroll = true
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpDetails, 2)
        Me.flpDetails.Controls.Add(Me.lblName)
        Me.flpDetails.Controls.Add(Me.txtName)
        Me.flpDetails.Controls.Add(Me.lblLogin)
        Me.flpDetails.Controls.Add(Me.txtLogin)
        Me.flpDetails.Controls.Add(Me.lblPassword)
        Me.flpDetails.Controls.Add(Me.txtPassword)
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
        Me.flpDetails.Location = New System.Drawing.Point(4, 10)
        Me.flpDetails.Margin = New System.Windows.Forms.Padding(4, 10, 4, 4)
        Me.flpDetails.Name = "flpDetails"
        Me.flpDetails.Size = New System.Drawing.Size(518, 426)
        Me.flpDetails.TabIndex = 86
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = true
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
        Me.flpDetails.SetFlowBreak(Me.txtName, true)
        Me.txtName.Location = New System.Drawing.Point(211, 3)
        Me.txtName.MaxLength = 40
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(297, 22)
        Me.txtName.TabIndex = 1
        '
        'lblLogin
        '
        Me.lblLogin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblLogin.AutoSize = true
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
        Me.flpDetails.SetFlowBreak(Me.txtLogin, true)
        Me.txtLogin.Location = New System.Drawing.Point(211, 31)
        Me.txtLogin.MaxLength = 20
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(168, 22)
        Me.txtLogin.TabIndex = 11
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPassword.AutoSize = true
        Me.lblPassword.Location = New System.Drawing.Point(4, 62)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPassword.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblPassword.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(200, 16)
        Me.lblPassword.TabIndex = 14
        Me.lblPassword.Text = "lblPassword"
        '
        'txtPassword
        '
        Me.txtPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpDetails.SetFlowBreak(Me.txtPassword, true)
        Me.txtPassword.Location = New System.Drawing.Point(211, 59)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(168, 22)
        Me.txtPassword.TabIndex = 15
        '
        'CheckFull
        '
        Me.CheckFull.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckFull, true)
        Me.CheckFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckFull.Location = New System.Drawing.Point(3, 94)
        Me.CheckFull.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.CheckFull.Name = "CheckFull"
        Me.CheckFull.Size = New System.Drawing.Size(95, 20)
        Me.CheckFull.TabIndex = 9
        Me.CheckFull.Text = "CheckFull"
        Me.CheckFull.UseVisualStyleBackColor = true
        '
        'CheckHardwareSettings
        '
        Me.CheckHardwareSettings.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckHardwareSettings, true)
        Me.CheckHardwareSettings.Location = New System.Drawing.Point(3, 127)
        Me.CheckHardwareSettings.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.CheckHardwareSettings.Name = "CheckHardwareSettings"
        Me.CheckHardwareSettings.Size = New System.Drawing.Size(172, 20)
        Me.CheckHardwareSettings.TabIndex = 2
        Me.CheckHardwareSettings.Text = "CheckHardwareSettings"
        Me.CheckHardwareSettings.UseVisualStyleBackColor = true
        '
        'CheckSiteOptions
        '
        Me.CheckSiteOptions.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckSiteOptions, true)
        Me.CheckSiteOptions.Location = New System.Drawing.Point(3, 153)
        Me.CheckSiteOptions.Name = "CheckSiteOptions"
        Me.CheckSiteOptions.Size = New System.Drawing.Size(134, 20)
        Me.CheckSiteOptions.TabIndex = 5
        Me.CheckSiteOptions.Text = "CheckSiteOptions"
        Me.CheckSiteOptions.UseVisualStyleBackColor = true
        '
        'CheckOperators
        '
        Me.CheckOperators.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckOperators, true)
        Me.CheckOperators.Location = New System.Drawing.Point(3, 179)
        Me.CheckOperators.Name = "CheckOperators"
        Me.CheckOperators.Size = New System.Drawing.Size(125, 20)
        Me.CheckOperators.TabIndex = 16
        Me.CheckOperators.Text = "CheckOperators"
        Me.CheckOperators.UseVisualStyleBackColor = true
        '
        'CheckReports
        '
        Me.CheckReports.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckReports, true)
        Me.CheckReports.Location = New System.Drawing.Point(3, 205)
        Me.CheckReports.Name = "CheckReports"
        Me.CheckReports.Size = New System.Drawing.Size(113, 20)
        Me.CheckReports.TabIndex = 12
        Me.CheckReports.Text = "CheckReports"
        Me.CheckReports.UseVisualStyleBackColor = true
        '
        'CheckRepository
        '
        Me.CheckRepository.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckRepository, true)
        Me.CheckRepository.Location = New System.Drawing.Point(3, 231)
        Me.CheckRepository.Name = "CheckRepository"
        Me.CheckRepository.Size = New System.Drawing.Size(131, 20)
        Me.CheckRepository.TabIndex = 4
        Me.CheckRepository.Text = "CheckRepository"
        Me.CheckRepository.UseVisualStyleBackColor = true
        '
        'CheckAccessControl
        '
        Me.CheckAccessControl.AutoSize = true
        Me.CheckAccessControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckAccessControl.Location = New System.Drawing.Point(3, 257)
        Me.CheckAccessControl.Name = "CheckAccessControl"
        Me.CheckAccessControl.Size = New System.Drawing.Size(170, 20)
        Me.CheckAccessControl.TabIndex = 3
        Me.CheckAccessControl.Text = "CheckAccessControl"
        Me.CheckAccessControl.UseVisualStyleBackColor = true
        '
        'flpCards
        '
        Me.flpCards.AutoSize = true
        Me.flpCards.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpCards.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpCards.Controls.Add(Me.CheckUserCards)
        Me.flpCards.Controls.Add(Me.CheckFloorCards)
        Me.flpCards.Controls.Add(Me.CheckBuildingsCards)
        Me.flpCards.Controls.Add(Me.CheckSiteCards)
        Me.flpDetails.SetFlowBreak(Me.flpCards, true)
        Me.flpCards.Location = New System.Drawing.Point(179, 257)
        Me.flpCards.Name = "flpCards"
        Me.flpCards.Size = New System.Drawing.Size(302, 106)
        Me.flpCards.TabIndex = 4
        '
        'CheckUserCards
        '
        Me.CheckUserCards.AutoSize = true
        Me.flpCards.SetFlowBreak(Me.CheckUserCards, true)
        Me.CheckUserCards.Location = New System.Drawing.Point(3, 3)
        Me.CheckUserCards.Name = "CheckUserCards"
        Me.CheckUserCards.Size = New System.Drawing.Size(130, 20)
        Me.CheckUserCards.TabIndex = 4
        Me.CheckUserCards.Text = "CheckUserCards"
        Me.CheckUserCards.UseVisualStyleBackColor = true
        '
        'CheckFloorCards
        '
        Me.CheckFloorCards.AutoSize = true
        Me.flpCards.SetFlowBreak(Me.CheckFloorCards, true)
        Me.CheckFloorCards.Location = New System.Drawing.Point(3, 29)
        Me.CheckFloorCards.Name = "CheckFloorCards"
        Me.CheckFloorCards.Size = New System.Drawing.Size(132, 20)
        Me.CheckFloorCards.TabIndex = 5
        Me.CheckFloorCards.Text = "CheckFloorCards"
        Me.CheckFloorCards.UseVisualStyleBackColor = true
        '
        'CheckBuildingsCards
        '
        Me.CheckBuildingsCards.AutoSize = true
        Me.flpCards.SetFlowBreak(Me.CheckBuildingsCards, true)
        Me.CheckBuildingsCards.Location = New System.Drawing.Point(3, 55)
        Me.CheckBuildingsCards.Name = "CheckBuildingsCards"
        Me.CheckBuildingsCards.Size = New System.Drawing.Size(156, 20)
        Me.CheckBuildingsCards.TabIndex = 6
        Me.CheckBuildingsCards.Text = "CheckBuildingsCards"
        Me.CheckBuildingsCards.UseVisualStyleBackColor = true
        '
        'CheckSiteCards
        '
        Me.CheckSiteCards.AutoSize = true
        Me.flpCards.SetFlowBreak(Me.CheckSiteCards, true)
        Me.CheckSiteCards.Location = New System.Drawing.Point(3, 81)
        Me.CheckSiteCards.Name = "CheckSiteCards"
        Me.CheckSiteCards.Size = New System.Drawing.Size(124, 20)
        Me.CheckSiteCards.TabIndex = 7
        Me.CheckSiteCards.Text = "CheckSiteCards"
        Me.CheckSiteCards.UseVisualStyleBackColor = true
        '
        'CheckCreateGuestCards
        '
        Me.CheckCreateGuestCards.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckCreateGuestCards, true)
        Me.CheckCreateGuestCards.Location = New System.Drawing.Point(3, 369)
        Me.CheckCreateGuestCards.Name = "CheckCreateGuestCards"
        Me.CheckCreateGuestCards.Size = New System.Drawing.Size(176, 20)
        Me.CheckCreateGuestCards.TabIndex = 18
        Me.CheckCreateGuestCards.Text = "CheckCreateGuestCards"
        Me.CheckCreateGuestCards.UseVisualStyleBackColor = true
        '
        'CheckIssueGuestCard
        '
        Me.CheckIssueGuestCard.AutoSize = true
        Me.flpDetails.SetFlowBreak(Me.CheckIssueGuestCard, true)
        Me.CheckIssueGuestCard.Location = New System.Drawing.Point(3, 395)
        Me.CheckIssueGuestCard.Name = "CheckIssueGuestCard"
        Me.CheckIssueGuestCard.Size = New System.Drawing.Size(161, 20)
        Me.CheckIssueGuestCard.TabIndex = 17
        Me.CheckIssueGuestCard.Text = "CheckIssueGuestCard"
        Me.CheckIssueGuestCard.UseVisualStyleBackColor = true
        '
        'frmOperator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(526, 516)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmOperator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmOperator"
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.FlowLayoutPanel1.ResumeLayout(false)
        Me.FlowLayoutPanel1.PerformLayout
        Me.flpDetails.ResumeLayout(false)
        Me.flpDetails.PerformLayout
        Me.flpCards.ResumeLayout(false)
        Me.flpCards.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents flpDetails As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents CheckHardwareSettings As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAccessControl As System.Windows.Forms.CheckBox
    Friend WithEvents flpCards As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CheckUserCards As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFloorCards As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBuildingsCards As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSiteCards As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSiteOptions As System.Windows.Forms.CheckBox
    Friend WithEvents CheckRepository As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFull As System.Windows.Forms.CheckBox
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents CheckReports As System.Windows.Forms.CheckBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents CheckOperators As System.Windows.Forms.CheckBox
    Friend WithEvents CheckIssueGuestCard As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCreateGuestCards As System.Windows.Forms.CheckBox
End Class
