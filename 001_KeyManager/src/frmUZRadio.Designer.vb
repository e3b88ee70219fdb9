<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUZRadio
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
        Me.cboComPorts = New System.Windows.Forms.ComboBox()
        Me.btnReadEvents = New System.Windows.Forms.Button()
        Me.lstEvents = New System.Windows.Forms.ListBox()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.pbW_Update = New System.Windows.Forms.ProgressBar()
        Me.lblFirmwareUpdate = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPing = New System.Windows.Forms.Button()
        Me.btnSetClock = New System.Windows.Forms.Button()
        Me.btnFirmwareUpdate = New System.Windows.Forms.Button()
        Me.btnClearLock = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.chkConnection = New System.Windows.Forms.CheckBox()
        Me.btnExitServiceMode = New System.Windows.Forms.Button()
        Me.diaOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.tlpMain.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboComPorts
        '
        Me.cboComPorts.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cboComPorts.FormattingEnabled = True
        Me.cboComPorts.Location = New System.Drawing.Point(83, 5)
        Me.cboComPorts.Margin = New System.Windows.Forms.Padding(4)
        Me.cboComPorts.Name = "cboComPorts"
        Me.cboComPorts.Size = New System.Drawing.Size(106, 24)
        Me.cboComPorts.TabIndex = 0
        '
        'btnReadEvents
        '
        Me.btnReadEvents.AutoSize = True
        Me.btnReadEvents.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReadEvents.Location = New System.Drawing.Point(166, 3)
        Me.btnReadEvents.Name = "btnReadEvents"
        Me.btnReadEvents.Size = New System.Drawing.Size(110, 26)
        Me.btnReadEvents.TabIndex = 14
        Me.btnReadEvents.Text = "btnReadEvents"
        Me.btnReadEvents.UseVisualStyleBackColor = False
        '
        'lstEvents
        '
        Me.lstEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstEvents.FormattingEnabled = True
        Me.lstEvents.ItemHeight = 16
        Me.lstEvents.Location = New System.Drawing.Point(291, 79)
        Me.lstEvents.Name = "lstEvents"
        Me.lstEvents.ScrollAlwaysVisible = True
        Me.lstEvents.Size = New System.Drawing.Size(283, 335)
        Me.lstEvents.TabIndex = 15
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.Controls.Add(Me.pbW_Update, 1, 3)
        Me.tlpMain.Controls.Add(Me.lblFirmwareUpdate, 0, 3)
        Me.tlpMain.Controls.Add(Me.ButtonHelp, 0, 4)
        Me.tlpMain.Controls.Add(Me.lstEvents, 1, 2)
        Me.tlpMain.Controls.Add(Me.btnExit, 1, 4)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.tlpMain.Controls.Add(Me.txtInfo, 0, 2)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 5
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(577, 519)
        Me.tlpMain.TabIndex = 17
        '
        'pbW_Update
        '
        Me.pbW_Update.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbW_Update.Location = New System.Drawing.Point(288, 420)
        Me.pbW_Update.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.pbW_Update.Name = "pbW_Update"
        Me.pbW_Update.Size = New System.Drawing.Size(286, 28)
        Me.pbW_Update.TabIndex = 60
        Me.pbW_Update.Visible = False
        '
        'lblFirmwareUpdate
        '
        Me.lblFirmwareUpdate.AutoSize = True
        Me.lblFirmwareUpdate.BackColor = System.Drawing.Color.Navy
        Me.lblFirmwareUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFirmwareUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmwareUpdate.ForeColor = System.Drawing.Color.White
        Me.lblFirmwareUpdate.Location = New System.Drawing.Point(3, 420)
        Me.lblFirmwareUpdate.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.lblFirmwareUpdate.Name = "lblFirmwareUpdate"
        Me.lblFirmwareUpdate.Size = New System.Drawing.Size(285, 28)
        Me.lblFirmwareUpdate.TabIndex = 59
        Me.lblFirmwareUpdate.Text = "lblFirmwareUpdate"
        Me.lblFirmwareUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFirmwareUpdate.Visible = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(4, 477)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 53
        Me.ButtonHelp.UseVisualStyleBackColor = False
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
        Me.btnExit.Location = New System.Drawing.Point(516, 456)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 58)
        Me.btnExit.TabIndex = 48
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPing)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSetClock)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnReadEvents)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnFirmwareUpdate)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClearLock)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 41)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(571, 32)
        Me.FlowLayoutPanel1.TabIndex = 56
        '
        'btnPing
        '
        Me.btnPing.AutoSize = True
        Me.btnPing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPing.Location = New System.Drawing.Point(3, 3)
        Me.btnPing.Name = "btnPing"
        Me.btnPing.Size = New System.Drawing.Size(62, 26)
        Me.btnPing.TabIndex = 55
        Me.btnPing.Text = "btnPing"
        Me.btnPing.UseVisualStyleBackColor = False
        '
        'btnSetClock
        '
        Me.btnSetClock.AutoSize = True
        Me.btnSetClock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSetClock.Location = New System.Drawing.Point(71, 3)
        Me.btnSetClock.Name = "btnSetClock"
        Me.btnSetClock.Size = New System.Drawing.Size(89, 26)
        Me.btnSetClock.TabIndex = 15
        Me.btnSetClock.Text = "btnSetClock"
        Me.btnSetClock.UseVisualStyleBackColor = False
        '
        'btnFirmwareUpdate
        '
        Me.btnFirmwareUpdate.AutoSize = True
        Me.btnFirmwareUpdate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFirmwareUpdate.Location = New System.Drawing.Point(282, 3)
        Me.btnFirmwareUpdate.Name = "btnFirmwareUpdate"
        Me.btnFirmwareUpdate.Size = New System.Drawing.Size(135, 26)
        Me.btnFirmwareUpdate.TabIndex = 16
        Me.btnFirmwareUpdate.Text = "btnFirmwareUpdate"
        Me.btnFirmwareUpdate.UseVisualStyleBackColor = False
        '
        'btnClearLock
        '
        Me.btnClearLock.AutoSize = True
        Me.btnClearLock.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearLock.Location = New System.Drawing.Point(423, 3)
        Me.btnClearLock.Name = "btnClearLock"
        Me.btnClearLock.Size = New System.Drawing.Size(96, 26)
        Me.btnClearLock.TabIndex = 56
        Me.btnClearLock.Text = "btnClearLock"
        Me.btnClearLock.UseVisualStyleBackColor = False
        '
        'txtInfo
        '
        Me.txtInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtInfo.Location = New System.Drawing.Point(3, 79)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(282, 335)
        Me.txtInfo.TabIndex = 57
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblComPort)
        Me.FlowLayoutPanel2.Controls.Add(Me.cboComPorts)
        Me.FlowLayoutPanel2.Controls.Add(Me.chkConnection)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnExitServiceMode)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(571, 32)
        Me.FlowLayoutPanel2.TabIndex = 58
        '
        'lblComPort
        '
        Me.lblComPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(3, 8)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(73, 16)
        Me.lblComPort.TabIndex = 54
        Me.lblComPort.Text = "lblComPort"
        '
        'chkConnection
        '
        Me.chkConnection.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkConnection.AutoSize = True
        Me.chkConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkConnection.Location = New System.Drawing.Point(196, 3)
        Me.chkConnection.Name = "chkConnection"
        Me.chkConnection.Size = New System.Drawing.Size(84, 26)
        Me.chkConnection.TabIndex = 57
        Me.chkConnection.Text = "Connection"
        Me.chkConnection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkConnection.UseVisualStyleBackColor = True
        '
        'btnExitServiceMode
        '
        Me.btnExitServiceMode.AutoSize = True
        Me.btnExitServiceMode.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExitServiceMode.Location = New System.Drawing.Point(286, 3)
        Me.btnExitServiceMode.Name = "btnExitServiceMode"
        Me.btnExitServiceMode.Size = New System.Drawing.Size(137, 26)
        Me.btnExitServiceMode.TabIndex = 56
        Me.btnExitServiceMode.Text = "btnExitServiceMode"
        Me.btnExitServiceMode.UseVisualStyleBackColor = False
        '
        'diaOpenFile
        '
        Me.diaOpenFile.Filter = "Firmware File|*.z00"
        Me.diaOpenFile.RestoreDirectory = True
        '
        'frmUZRadio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(577, 519)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUZRadio"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUZRadio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboComPorts As System.Windows.Forms.ComboBox
    Private WithEvents btnReadEvents As Button
    Private WithEvents lstEvents As System.Windows.Forms.ListBox
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents lblComPort As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents txtInfo As TextBox
    Private WithEvents btnSetClock As Button
    Private WithEvents btnFirmwareUpdate As Button
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Private WithEvents btnPing As Button
    Private WithEvents btnExitServiceMode As Button
    Private WithEvents chkConnection As CheckBox
    Private WithEvents diaOpenFile As OpenFileDialog
    Private WithEvents pbW_Update As ProgressBar
    Friend WithEvents lblFirmwareUpdate As Label
    Private WithEvents btnClearLock As Button
End Class
