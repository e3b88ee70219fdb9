<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCamera
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCamera))
        Me.buttonSnapshotOutputFrame = New System.Windows.Forms.Button()
        Me.buttonUnZoom = New System.Windows.Forms.Button()
        Me.pictureBoxScreenshot = New System.Windows.Forms.PictureBox()
        Me.labelCameraTitle = New System.Windows.Forms.Label()
        Me.tableLayoutPanelForm = New System.Windows.Forms.TableLayoutPanel()
        Me.cameraControl = New Camera_NET.CameraControl()
        Me.comboBoxResolutionList = New System.Windows.Forms.ComboBox()
        Me.comboBoxCameraList = New System.Windows.Forms.ComboBox()
        Me.labelResolutionTitle = New System.Windows.Forms.Label()
        Me.buttonCameraSettings = New System.Windows.Forms.Button()
        Me.buttonClearSnapshotFrame = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        CType(Me.pictureBoxScreenshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tableLayoutPanelForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'buttonSnapshotOutputFrame
        '
        Me.buttonSnapshotOutputFrame.AutoSize = True
        Me.buttonSnapshotOutputFrame.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.buttonSnapshotOutputFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonSnapshotOutputFrame.Location = New System.Drawing.Point(15, 438)
        Me.buttonSnapshotOutputFrame.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonSnapshotOutputFrame.Name = "buttonSnapshotOutputFrame"
        Me.buttonSnapshotOutputFrame.Size = New System.Drawing.Size(141, 26)
        Me.buttonSnapshotOutputFrame.TabIndex = 1
        Me.buttonSnapshotOutputFrame.Text = "Take snapshot"
        Me.buttonSnapshotOutputFrame.UseVisualStyleBackColor = True
        '
        'buttonUnZoom
        '
        Me.buttonUnZoom.AutoSize = True
        Me.buttonUnZoom.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.buttonUnZoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonUnZoom.Image = CType(resources.GetObject("buttonUnZoom.Image"), System.Drawing.Image)
        Me.buttonUnZoom.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.buttonUnZoom.Location = New System.Drawing.Point(15, 164)
        Me.buttonUnZoom.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonUnZoom.Name = "buttonUnZoom"
        Me.buttonUnZoom.Size = New System.Drawing.Size(141, 26)
        Me.buttonUnZoom.TabIndex = 1
        Me.buttonUnZoom.Text = "Reset zoom"
        Me.buttonUnZoom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.buttonUnZoom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.buttonUnZoom.UseVisualStyleBackColor = True
        Me.buttonUnZoom.Visible = False
        '
        'pictureBoxScreenshot
        '
        Me.pictureBoxScreenshot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pictureBoxScreenshot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxScreenshot.Location = New System.Drawing.Point(23, 240)
        Me.pictureBoxScreenshot.Margin = New System.Windows.Forms.Padding(4)
        Me.pictureBoxScreenshot.Name = "pictureBoxScreenshot"
        Me.pictureBoxScreenshot.Size = New System.Drawing.Size(124, 148)
        Me.pictureBoxScreenshot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pictureBoxScreenshot.TabIndex = 2
        Me.pictureBoxScreenshot.TabStop = False
        '
        'labelCameraTitle
        '
        Me.labelCameraTitle.AutoSize = True
        Me.labelCameraTitle.Location = New System.Drawing.Point(15, 20)
        Me.labelCameraTitle.Margin = New System.Windows.Forms.Padding(4, 10, 4, 0)
        Me.labelCameraTitle.Name = "labelCameraTitle"
        Me.labelCameraTitle.Size = New System.Drawing.Size(116, 16)
        Me.labelCameraTitle.TabIndex = 4
        Me.labelCameraTitle.Text = "Camera selection:"
        '
        'tableLayoutPanelForm
        '
        Me.tableLayoutPanelForm.ColumnCount = 2
        Me.tableLayoutPanelForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableLayoutPanelForm.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanelForm.Controls.Add(Me.ButtonHelp, 0, 9)
        Me.tableLayoutPanelForm.Controls.Add(Me.cameraControl, 1, 0)
        Me.tableLayoutPanelForm.Controls.Add(Me.comboBoxResolutionList, 0, 3)
        Me.tableLayoutPanelForm.Controls.Add(Me.comboBoxCameraList, 0, 1)
        Me.tableLayoutPanelForm.Controls.Add(Me.labelCameraTitle, 0, 0)
        Me.tableLayoutPanelForm.Controls.Add(Me.labelResolutionTitle, 0, 2)
        Me.tableLayoutPanelForm.Controls.Add(Me.buttonCameraSettings, 0, 4)
        Me.tableLayoutPanelForm.Controls.Add(Me.buttonUnZoom, 0, 5)
        Me.tableLayoutPanelForm.Controls.Add(Me.pictureBoxScreenshot, 0, 6)
        Me.tableLayoutPanelForm.Controls.Add(Me.buttonSnapshotOutputFrame, 0, 7)
        Me.tableLayoutPanelForm.Controls.Add(Me.buttonClearSnapshotFrame, 0, 8)
        Me.tableLayoutPanelForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableLayoutPanelForm.Location = New System.Drawing.Point(0, 0)
        Me.tableLayoutPanelForm.Margin = New System.Windows.Forms.Padding(4)
        Me.tableLayoutPanelForm.Name = "tableLayoutPanelForm"
        Me.tableLayoutPanelForm.Padding = New System.Windows.Forms.Padding(11, 10, 11, 10)
        Me.tableLayoutPanelForm.RowCount = 10
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableLayoutPanelForm.Size = New System.Drawing.Size(779, 556)
        Me.tableLayoutPanelForm.TabIndex = 0
        '
        'cameraControl
        '
        Me.cameraControl.DirectShowLogFilepath = ""
        Me.cameraControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cameraControl.Location = New System.Drawing.Point(164, 14)
        Me.cameraControl.Margin = New System.Windows.Forms.Padding(4)
        Me.cameraControl.Name = "cameraControl"
        Me.tableLayoutPanelForm.SetRowSpan(Me.cameraControl, 10)
        Me.cameraControl.Size = New System.Drawing.Size(600, 528)
        Me.cameraControl.TabIndex = 2
        '
        'comboBoxResolutionList
        '
        Me.comboBoxResolutionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxResolutionList.FormattingEnabled = True
        Me.comboBoxResolutionList.Location = New System.Drawing.Point(15, 98)
        Me.comboBoxResolutionList.Margin = New System.Windows.Forms.Padding(4)
        Me.comboBoxResolutionList.Name = "comboBoxResolutionList"
        Me.comboBoxResolutionList.Size = New System.Drawing.Size(141, 24)
        Me.comboBoxResolutionList.TabIndex = 6
        '
        'comboBoxCameraList
        '
        Me.comboBoxCameraList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBoxCameraList.DropDownWidth = 300
        Me.comboBoxCameraList.FormattingEnabled = True
        Me.comboBoxCameraList.Location = New System.Drawing.Point(15, 40)
        Me.comboBoxCameraList.Margin = New System.Windows.Forms.Padding(4)
        Me.comboBoxCameraList.Name = "comboBoxCameraList"
        Me.comboBoxCameraList.Size = New System.Drawing.Size(141, 24)
        Me.comboBoxCameraList.TabIndex = 3
        '
        'labelResolutionTitle
        '
        Me.labelResolutionTitle.AutoSize = True
        Me.labelResolutionTitle.Location = New System.Drawing.Point(15, 78)
        Me.labelResolutionTitle.Margin = New System.Windows.Forms.Padding(4, 10, 4, 0)
        Me.labelResolutionTitle.Name = "labelResolutionTitle"
        Me.labelResolutionTitle.Size = New System.Drawing.Size(132, 16)
        Me.labelResolutionTitle.TabIndex = 7
        Me.labelResolutionTitle.Text = "Resolution selection:"
        '
        'buttonCameraSettings
        '
        Me.buttonCameraSettings.AutoSize = True
        Me.buttonCameraSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.buttonCameraSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonCameraSettings.Location = New System.Drawing.Point(15, 130)
        Me.buttonCameraSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonCameraSettings.Name = "buttonCameraSettings"
        Me.buttonCameraSettings.Size = New System.Drawing.Size(141, 26)
        Me.buttonCameraSettings.TabIndex = 1
        Me.buttonCameraSettings.Text = "Camera settings"
        Me.buttonCameraSettings.UseVisualStyleBackColor = True
        '
        'buttonClearSnapshotFrame
        '
        Me.buttonClearSnapshotFrame.AutoSize = True
        Me.buttonClearSnapshotFrame.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.buttonClearSnapshotFrame.Dock = System.Windows.Forms.DockStyle.Fill
        Me.buttonClearSnapshotFrame.Location = New System.Drawing.Point(15, 472)
        Me.buttonClearSnapshotFrame.Margin = New System.Windows.Forms.Padding(4)
        Me.buttonClearSnapshotFrame.Name = "buttonClearSnapshotFrame"
        Me.buttonClearSnapshotFrame.Size = New System.Drawing.Size(141, 26)
        Me.buttonClearSnapshotFrame.TabIndex = 1
        Me.buttonClearSnapshotFrame.Text = "Use image"
        Me.buttonClearSnapshotFrame.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(14, 505)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 54
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'frmCamera
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 556)
        Me.Controls.Add(Me.tableLayoutPanelForm)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(795, 595)
        Me.Name = "frmCamera"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Capture user image"
        CType(Me.pictureBoxScreenshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tableLayoutPanelForm.ResumeLayout(False)
        Me.tableLayoutPanelForm.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents buttonSnapshotOutputFrame As System.Windows.Forms.Button
    Private pictureBoxScreenshot As System.Windows.Forms.PictureBox
    Private WithEvents buttonUnZoom As System.Windows.Forms.Button
    Private labelCameraTitle As System.Windows.Forms.Label
    Private tableLayoutPanelForm As System.Windows.Forms.TableLayoutPanel
    Private WithEvents comboBoxCameraList As System.Windows.Forms.ComboBox
    Private WithEvents comboBoxResolutionList As System.Windows.Forms.ComboBox
    Private labelResolutionTitle As System.Windows.Forms.Label
    Private WithEvents buttonClearSnapshotFrame As System.Windows.Forms.Button
    Private WithEvents buttonCameraSettings As System.Windows.Forms.Button
    Private WithEvents cameraControl As Camera_NET.CameraControl
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button

End Class
