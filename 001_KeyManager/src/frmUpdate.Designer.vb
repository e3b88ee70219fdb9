<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBoxAutoCheck = New System.Windows.Forms.CheckBox()
        Me.ComboBoxCheckPeriod = New System.Windows.Forms.ComboBox()
        Me.LabelDays = New System.Windows.Forms.Label()
        Me.LabelLastUpdate = New System.Windows.Forms.Label()
        Me.dtpUpdateDate = New System.Windows.Forms.DateTimePicker()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonOpenDownloadFolder = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.TextBoxUpdteDetails = New System.Windows.Forms.TextBox()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxUpdteDetails, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(524, 490)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxAutoCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxCheckPeriod)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelDays)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelLastUpdate)
        Me.FlowLayoutPanel1.Controls.Add(Me.dtpUpdateDate)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 6)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(516, 62)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'CheckBoxAutoCheck
        '
        Me.CheckBoxAutoCheck.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckBoxAutoCheck.AutoSize = True
        Me.CheckBoxAutoCheck.Checked = True
        Me.CheckBoxAutoCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoCheck.Location = New System.Drawing.Point(4, 6)
        Me.CheckBoxAutoCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxAutoCheck.Name = "CheckBoxAutoCheck"
        Me.CheckBoxAutoCheck.Size = New System.Drawing.Size(153, 20)
        Me.CheckBoxAutoCheck.TabIndex = 1
        Me.CheckBoxAutoCheck.Text = "CheckBoxAutoCheck"
        Me.CheckBoxAutoCheck.UseVisualStyleBackColor = True
        '
        'ComboBoxCheckPeriod
        '
        Me.ComboBoxCheckPeriod.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxCheckPeriod.FormattingEnabled = True
        Me.ComboBoxCheckPeriod.Items.AddRange(New Object() {"1", "7", "15", "30", "60"})
        Me.ComboBoxCheckPeriod.Location = New System.Drawing.Point(165, 4)
        Me.ComboBoxCheckPeriod.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxCheckPeriod.Name = "ComboBoxCheckPeriod"
        Me.ComboBoxCheckPeriod.Size = New System.Drawing.Size(52, 24)
        Me.ComboBoxCheckPeriod.TabIndex = 2
        '
        'LabelDays
        '
        Me.LabelDays.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelDays.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.LabelDays, True)
        Me.LabelDays.Location = New System.Drawing.Point(225, 8)
        Me.LabelDays.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDays.Name = "LabelDays"
        Me.LabelDays.Size = New System.Drawing.Size(74, 16)
        Me.LabelDays.TabIndex = 3
        Me.LabelDays.Text = "LabelDays"
        '
        'LabelLastUpdate
        '
        Me.LabelLastUpdate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelLastUpdate.AutoSize = True
        Me.LabelLastUpdate.Location = New System.Drawing.Point(4, 39)
        Me.LabelLastUpdate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLastUpdate.Name = "LabelLastUpdate"
        Me.LabelLastUpdate.Size = New System.Drawing.Size(112, 16)
        Me.LabelLastUpdate.TabIndex = 4
        Me.LabelLastUpdate.Text = "LabelLastUpdate"
        '
        'dtpUpdateDate
        '
        Me.dtpUpdateDate.Enabled = False
        Me.dtpUpdateDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpUpdateDate.Location = New System.Drawing.Point(124, 36)
        Me.dtpUpdateDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpUpdateDate.Name = "dtpUpdateDate"
        Me.dtpUpdateDate.Size = New System.Drawing.Size(133, 22)
        Me.dtpUpdateDate.TabIndex = 6
        Me.dtpUpdateDate.TabStop = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.ButtonOpenDownloadFolder)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnCheck)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(158, 419)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(363, 68)
        Me.FlowLayoutPanel2.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources.imgExit
        Me.btnClose.Location = New System.Drawing.Point(286, 4)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(73, 60)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "btnClose"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonOpenDownloadFolder
        '
        Me.ButtonOpenDownloadFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpenDownloadFolder.AutoSize = True
        Me.ButtonOpenDownloadFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonOpenDownloadFolder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpenDownloadFolder.Image = My.Resources.Resources.imgDownloadCloud
        Me.ButtonOpenDownloadFolder.Location = New System.Drawing.Point(88, 4)
        Me.ButtonOpenDownloadFolder.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonOpenDownloadFolder.Name = "ButtonOpenDownloadFolder"
        Me.ButtonOpenDownloadFolder.Size = New System.Drawing.Size(190, 60)
        Me.ButtonOpenDownloadFolder.TabIndex = 6
        Me.ButtonOpenDownloadFolder.Text = "ButtonOpenDownloadFolder"
        Me.ButtonOpenDownloadFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonOpenDownloadFolder.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCheck.AutoSize = True
        Me.btnCheck.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheck.Image = My.Resources.Resources.imgUpdateSoftware
        Me.btnCheck.Location = New System.Drawing.Point(4, 4)
        Me.btnCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(76, 60)
        Me.btnCheck.TabIndex = 0
        Me.btnCheck.Text = "btnCheck"
        Me.btnCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'TextBoxUpdteDetails
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBoxUpdteDetails, 2)
        Me.TextBoxUpdteDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxUpdteDetails.Location = New System.Drawing.Point(3, 75)
        Me.TextBoxUpdteDetails.Multiline = True
        Me.TextBoxUpdteDetails.Name = "TextBoxUpdteDetails"
        Me.TextBoxUpdteDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxUpdteDetails.Size = New System.Drawing.Size(518, 338)
        Me.TextBoxUpdteDetails.TabIndex = 4
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(4, 448)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 57
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'frmUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(524, 490)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUpdate"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUpdate"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAutoCheck As CheckBox
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents ComboBoxCheckPeriod As ComboBox
    Friend WithEvents LabelDays As Label
    Friend WithEvents LabelLastUpdate As Label
    Friend WithEvents dtpUpdateDate As DateTimePicker
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents btnClose As Button
    Friend WithEvents TextBoxUpdteDetails As TextBox
    Friend WithEvents ButtonOpenDownloadFolder As Button
    Friend WithEvents ButtonHelp As Button
End Class
