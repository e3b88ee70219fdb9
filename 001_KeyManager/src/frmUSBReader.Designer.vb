<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUSBReader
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.flpUlock = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnFirmwareUpgradeUlock = New System.Windows.Forms.Button()
        Me.lblFWVerULock = New System.Windows.Forms.Label()
        Me.ComboModelsULock = New System.Windows.Forms.ComboBox()
        Me.Reader10 = New System.Windows.Forms.Label()
        Me.lblUlockCom = New System.Windows.Forms.Label()
        Me.lblFWProgress = New System.Windows.Forms.Label()
        Me.pbUlock = New System.Windows.Forms.ProgressBar()
        Me.btnFactoryDefault = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.flpFirmwareUpgrade = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnFirmwareUpgrade = New System.Windows.Forms.Button()
        Me.lblFWVer = New System.Windows.Forms.Label()
        Me.ComboModels = New System.Windows.Forms.ComboBox()
        Me.lblFirmwareWarning = New System.Windows.Forms.Label()
        Me.Reader1 = New System.Windows.Forms.Label()
        Me.Reader2 = New System.Windows.Forms.Label()
        Me.Reader4 = New System.Windows.Forms.Label()
        Me.Reader9 = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.comPort = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrFirmwareUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flpUlock.SuspendLayout()
        Me.flpFirmwareUpgrade.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblWarning, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.flpUlock, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.flpFirmwareUpgrade, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(848, 461)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.BackColor = System.Drawing.SystemColors.Info
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblWarning, 2)
        Me.lblWarning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(4, 343)
        Me.lblWarning.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(840, 50)
        Me.lblWarning.TabIndex = 57
        Me.lblWarning.Text = "lblWarning"
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flpUlock
        '
        Me.flpUlock.AutoSize = True
        Me.flpUlock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpUlock, 2)
        Me.flpUlock.Controls.Add(Me.btnFirmwareUpgradeUlock)
        Me.flpUlock.Controls.Add(Me.lblFWVerULock)
        Me.flpUlock.Controls.Add(Me.ComboModelsULock)
        Me.flpUlock.Controls.Add(Me.Reader10)
        Me.flpUlock.Controls.Add(Me.lblUlockCom)
        Me.flpUlock.Controls.Add(Me.lblFWProgress)
        Me.flpUlock.Controls.Add(Me.pbUlock)
        Me.flpUlock.Controls.Add(Me.btnFactoryDefault)
        Me.flpUlock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpUlock.Location = New System.Drawing.Point(4, 182)
        Me.flpUlock.Margin = New System.Windows.Forms.Padding(4)
        Me.flpUlock.Name = "flpUlock"
        Me.flpUlock.Size = New System.Drawing.Size(840, 157)
        Me.flpUlock.TabIndex = 55
        '
        'btnFirmwareUpgradeUlock
        '
        Me.btnFirmwareUpgradeUlock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFirmwareUpgradeUlock.AutoSize = True
        Me.btnFirmwareUpgradeUlock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFirmwareUpgradeUlock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFirmwareUpgradeUlock.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFirmwareUpgradeUlock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirmwareUpgradeUlock.Image = My.Resources.imgFirmwareUpgrade
        Me.btnFirmwareUpgradeUlock.Location = New System.Drawing.Point(5, 5)
        Me.btnFirmwareUpgradeUlock.Margin = New System.Windows.Forms.Padding(5)
        Me.btnFirmwareUpgradeUlock.Name = "btnFirmwareUpgradeUlock"
        Me.btnFirmwareUpgradeUlock.Size = New System.Drawing.Size(179, 58)
        Me.btnFirmwareUpgradeUlock.TabIndex = 49
        Me.btnFirmwareUpgradeUlock.Text = "btnFirmwareUpgradeUlock"
        Me.btnFirmwareUpgradeUlock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFirmwareUpgradeUlock.UseVisualStyleBackColor = False
        '
        'lblFWVerULock
        '
        Me.lblFWVerULock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFWVerULock.AutoSize = True
        Me.lblFWVerULock.Location = New System.Drawing.Point(193, 26)
        Me.lblFWVerULock.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFWVerULock.Name = "lblFWVerULock"
        Me.lblFWVerULock.Size = New System.Drawing.Size(102, 16)
        Me.lblFWVerULock.TabIndex = 51
        Me.lblFWVerULock.Text = "lblFWVerULock"
        '
        'ComboModelsULock
        '
        Me.ComboModelsULock.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboModelsULock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboModelsULock.DropDownWidth = 400
        Me.ComboModelsULock.FormattingEnabled = True
        Me.ComboModelsULock.Location = New System.Drawing.Point(302, 22)
        Me.ComboModelsULock.Name = "ComboModelsULock"
        Me.ComboModelsULock.Size = New System.Drawing.Size(246, 24)
        Me.ComboModelsULock.TabIndex = 57
        Me.ComboModelsULock.Visible = False
        '
        'Reader10
        '
        Me.Reader10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Reader10.Image = My.Resources.imgReader10
        Me.Reader10.Location = New System.Drawing.Point(555, 2)
        Me.Reader10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Reader10.Name = "Reader10"
        Me.Reader10.Size = New System.Drawing.Size(60, 63)
        Me.Reader10.TabIndex = 52
        Me.Reader10.Tag = "105"
        Me.Reader10.Visible = False
        '
        'lblUlockCom
        '
        Me.lblUlockCom.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUlockCom.AutoSize = True
        Me.flpUlock.SetFlowBreak(Me.lblUlockCom, True)
        Me.lblUlockCom.Location = New System.Drawing.Point(623, 26)
        Me.lblUlockCom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUlockCom.Name = "lblUlockCom"
        Me.lblUlockCom.Size = New System.Drawing.Size(84, 16)
        Me.lblUlockCom.TabIndex = 59
        Me.lblUlockCom.Text = "lblUlockCom"
        '
        'lblFWProgress
        '
        Me.lblFWProgress.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFWProgress.Location = New System.Drawing.Point(3, 73)
        Me.lblFWProgress.Name = "lblFWProgress"
        Me.lblFWProgress.Size = New System.Drawing.Size(78, 18)
        Me.lblFWProgress.TabIndex = 61
        Me.lblFWProgress.Text = "0"
        Me.lblFWProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbUlock
        '
        Me.flpUlock.SetFlowBreak(Me.pbUlock, True)
        Me.pbUlock.Location = New System.Drawing.Point(87, 71)
        Me.pbUlock.Name = "pbUlock"
        Me.pbUlock.Size = New System.Drawing.Size(704, 23)
        Me.pbUlock.TabIndex = 60
        '
        'btnFactoryDefault
        '
        Me.btnFactoryDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFactoryDefault.AutoSize = True
        Me.btnFactoryDefault.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFactoryDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFactoryDefault.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFactoryDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFactoryDefault.Image = My.Resources.imgRestore24x24
        Me.btnFactoryDefault.Location = New System.Drawing.Point(5, 102)
        Me.btnFactoryDefault.Margin = New System.Windows.Forms.Padding(5)
        Me.btnFactoryDefault.Name = "btnFactoryDefault"
        Me.btnFactoryDefault.Size = New System.Drawing.Size(122, 50)
        Me.btnFactoryDefault.TabIndex = 62
        Me.btnFactoryDefault.Text = "btnFactoryDefault"
        Me.btnFactoryDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFactoryDefault.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(4, 419)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 53
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'flpFirmwareUpgrade
        '
        Me.flpFirmwareUpgrade.AutoSize = True
        Me.flpFirmwareUpgrade.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpFirmwareUpgrade, 2)
        Me.flpFirmwareUpgrade.Controls.Add(Me.btnFirmwareUpgrade)
        Me.flpFirmwareUpgrade.Controls.Add(Me.lblFWVer)
        Me.flpFirmwareUpgrade.Controls.Add(Me.ComboModels)
        Me.flpFirmwareUpgrade.Controls.Add(Me.lblFirmwareWarning)
        Me.flpFirmwareUpgrade.Controls.Add(Me.Reader1)
        Me.flpFirmwareUpgrade.Controls.Add(Me.Reader2)
        Me.flpFirmwareUpgrade.Controls.Add(Me.Reader4)
        Me.flpFirmwareUpgrade.Controls.Add(Me.Reader9)
        Me.flpFirmwareUpgrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpFirmwareUpgrade.Location = New System.Drawing.Point(4, 43)
        Me.flpFirmwareUpgrade.Margin = New System.Windows.Forms.Padding(4)
        Me.flpFirmwareUpgrade.Name = "flpFirmwareUpgrade"
        Me.flpFirmwareUpgrade.Size = New System.Drawing.Size(840, 131)
        Me.flpFirmwareUpgrade.TabIndex = 54
        '
        'btnFirmwareUpgrade
        '
        Me.btnFirmwareUpgrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFirmwareUpgrade.AutoSize = True
        Me.btnFirmwareUpgrade.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFirmwareUpgrade.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFirmwareUpgrade.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFirmwareUpgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirmwareUpgrade.Image = My.Resources.imgFirmwareUpgrade
        Me.btnFirmwareUpgrade.Location = New System.Drawing.Point(5, 5)
        Me.btnFirmwareUpgrade.Margin = New System.Windows.Forms.Padding(5)
        Me.btnFirmwareUpgrade.Name = "btnFirmwareUpgrade"
        Me.btnFirmwareUpgrade.Size = New System.Drawing.Size(144, 58)
        Me.btnFirmwareUpgrade.TabIndex = 49
        Me.btnFirmwareUpgrade.Text = "btnFirmwareUpgrade"
        Me.btnFirmwareUpgrade.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFirmwareUpgrade.UseVisualStyleBackColor = False
        '
        'lblFWVer
        '
        Me.lblFWVer.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFWVer.AutoSize = True
        Me.lblFWVer.Location = New System.Drawing.Point(158, 26)
        Me.lblFWVer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFWVer.Name = "lblFWVer"
        Me.lblFWVer.Size = New System.Drawing.Size(63, 16)
        Me.lblFWVer.TabIndex = 51
        Me.lblFWVer.Text = "lblFWVer"
        '
        'ComboModels
        '
        Me.ComboModels.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboModels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboModels.DropDownWidth = 400
        Me.ComboModels.FormattingEnabled = True
        Me.ComboModels.Location = New System.Drawing.Point(228, 23)
        Me.ComboModels.Name = "ComboModels"
        Me.ComboModels.Size = New System.Drawing.Size(246, 24)
        Me.ComboModels.TabIndex = 57
        '
        'lblFirmwareWarning
        '
        Me.lblFirmwareWarning.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFirmwareWarning.AutoSize = True
        Me.lblFirmwareWarning.ForeColor = System.Drawing.Color.Red
        Me.lblFirmwareWarning.Location = New System.Drawing.Point(481, 26)
        Me.lblFirmwareWarning.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFirmwareWarning.MaximumSize = New System.Drawing.Size(400, 0)
        Me.lblFirmwareWarning.Name = "lblFirmwareWarning"
        Me.lblFirmwareWarning.Size = New System.Drawing.Size(126, 16)
        Me.lblFirmwareWarning.TabIndex = 56
        Me.lblFirmwareWarning.Text = "lblFirmwareWarning"
        '
        'Reader1
        '
        Me.Reader1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Reader1.Image = My.Resources.imgReader1
        Me.Reader1.Location = New System.Drawing.Point(615, 2)
        Me.Reader1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Reader1.Name = "Reader1"
        Me.Reader1.Size = New System.Drawing.Size(44, 63)
        Me.Reader1.TabIndex = 52
        Me.Reader1.Tag = "100"
        Me.Reader1.Visible = False
        '
        'Reader2
        '
        Me.Reader2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Reader2.Image = My.Resources.imgReader2
        Me.Reader2.Location = New System.Drawing.Point(667, 2)
        Me.Reader2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Reader2.Name = "Reader2"
        Me.Reader2.Size = New System.Drawing.Size(77, 63)
        Me.Reader2.TabIndex = 53
        Me.Reader2.Tag = "100"
        Me.Reader2.Visible = False
        '
        'Reader4
        '
        Me.Reader4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Reader4.Image = My.Resources.imgReader4
        Me.Reader4.Location = New System.Drawing.Point(752, 2)
        Me.Reader4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Reader4.Name = "Reader4"
        Me.Reader4.Size = New System.Drawing.Size(53, 63)
        Me.Reader4.TabIndex = 54
        Me.Reader4.Tag = "102"
        Me.Reader4.Visible = False
        '
        'Reader9
        '
        Me.Reader9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Reader9.Image = My.Resources.imgReader9
        Me.Reader9.Location = New System.Drawing.Point(4, 68)
        Me.Reader9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Reader9.Name = "Reader9"
        Me.Reader9.Size = New System.Drawing.Size(53, 63)
        Me.Reader9.TabIndex = 58
        Me.Reader9.Tag = "102"
        Me.Reader9.Visible = False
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
        Me.btnExit.Location = New System.Drawing.Point(787, 398)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 58)
        Me.btnExit.TabIndex = 48
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'comPort
        '
        Me.comPort.BaudRate = 115200
        Me.comPort.DtrEnable = True
        Me.comPort.ReadTimeout = 200
        Me.comPort.RtsEnable = True
        Me.comPort.WriteTimeout = 200
        '
        'tmrFirmwareUpdate
        '
        Me.tmrFirmwareUpdate.Interval = 2000
        '
        'frmUSBReader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(848, 461)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUSBReader"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUSBReader"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flpUlock.ResumeLayout(False)
        Me.flpUlock.PerformLayout()
        Me.flpFirmwareUpgrade.ResumeLayout(False)
        Me.flpFirmwareUpgrade.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents flpFirmwareUpgrade As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnFirmwareUpgrade As System.Windows.Forms.Button
    Friend WithEvents lblFWVer As System.Windows.Forms.Label
    Friend WithEvents Reader1 As System.Windows.Forms.Label
    Friend WithEvents Reader2 As System.Windows.Forms.Label
    Friend WithEvents Reader4 As System.Windows.Forms.Label
    Friend WithEvents lblFirmwareWarning As System.Windows.Forms.Label
    Friend WithEvents ComboModels As System.Windows.Forms.ComboBox
    Friend WithEvents Reader9 As System.Windows.Forms.Label
    Friend WithEvents flpUlock As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnFirmwareUpgradeUlock As System.Windows.Forms.Button
    Friend WithEvents lblFWVerULock As System.Windows.Forms.Label
    Friend WithEvents ComboModelsULock As System.Windows.Forms.ComboBox
    Friend WithEvents Reader10 As System.Windows.Forms.Label
    Friend WithEvents comPort As System.IO.Ports.SerialPort
    Friend WithEvents lblUlockCom As System.Windows.Forms.Label
    Friend WithEvents tmrFirmwareUpdate As System.Windows.Forms.Timer
    Friend WithEvents pbUlock As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFWProgress As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents btnFactoryDefault As System.Windows.Forms.Button
End Class
