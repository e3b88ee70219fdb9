<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSiteOptions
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.flpGuestOptions = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblGuestOptions = New System.Windows.Forms.Label()
        Me.lblGuestEndHour = New System.Windows.Forms.Label()
        Me.dtpGuestEndHour = New System.Windows.Forms.DateTimePicker()
        Me.CheckEnableEndHourChange = New System.Windows.Forms.CheckBox()
        Me.lblGuestDefaultDays = New System.Windows.Forms.Label()
        Me.txtGuestDefaultDays = New System.Windows.Forms.TextBox()
        Me.lblGuestMaxDays = New System.Windows.Forms.Label()
        Me.txtGuestMaxDays = New System.Windows.Forms.TextBox()
        Me.CheckMandatoryGuestDescription = New System.Windows.Forms.CheckBox()
        Me.lblGuestStartHour = New System.Windows.Forms.Label()
        Me.dtpGuestStartHour = New System.Windows.Forms.DateTimePicker()
        Me.CheckEnableStartHourChange = New System.Windows.Forms.CheckBox()
        Me.checkEnableFromDate = New System.Windows.Forms.CheckBox()
        Me.CheckEnableGuestTimezoneForDoors = New System.Windows.Forms.CheckBox()
        Me.lblGuestDefaultTimeZone = New System.Windows.Forms.Label()
        Me.flpMode = New System.Windows.Forms.FlowLayoutPanel()
        Me.rbHotelMode = New System.Windows.Forms.RadioButton()
        Me.rbAccessMode = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHotelMode = New System.Windows.Forms.Label()
        Me.lblHotelModeHelp = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.txtSiteName = New System.Windows.Forms.TextBox()
        Me.lblSector = New System.Windows.Forms.Label()
        Me.ComboSectors = New System.Windows.Forms.ComboBox()
        Me.lblSectorChangeWarning = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvGroupsOFF = New BoundDataGridView()
        Me.colGroupSelectON = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colGroupNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroupOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvGroups = New BoundDataGridView()
        Me.colGroupSelectOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colNameGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpDoorGroups = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.btnRestoreGroups = New System.Windows.Forms.Button()
        Me.lblGuestsOptionalDoorGroups = New System.Windows.Forms.Label()
        Me.comboTimeZone = New System.Windows.Forms.ComboBox()
        Me.flpGuestOptions.SuspendLayout()
        Me.flpMode.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpDoorGroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'flpGuestOptions
        '
        Me.flpGuestOptions.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpGuestOptions, 3)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestOptions)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestEndHour)
        Me.flpGuestOptions.Controls.Add(Me.dtpGuestEndHour)
        Me.flpGuestOptions.Controls.Add(Me.CheckEnableEndHourChange)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestDefaultDays)
        Me.flpGuestOptions.Controls.Add(Me.txtGuestDefaultDays)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestMaxDays)
        Me.flpGuestOptions.Controls.Add(Me.txtGuestMaxDays)
        Me.flpGuestOptions.Controls.Add(Me.CheckMandatoryGuestDescription)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestStartHour)
        Me.flpGuestOptions.Controls.Add(Me.dtpGuestStartHour)
        Me.flpGuestOptions.Controls.Add(Me.CheckEnableStartHourChange)
        Me.flpGuestOptions.Controls.Add(Me.checkEnableFromDate)
        Me.flpGuestOptions.Controls.Add(Me.CheckEnableGuestTimezoneForDoors)
        Me.flpGuestOptions.Controls.Add(Me.lblGuestDefaultTimeZone)
        Me.flpGuestOptions.Controls.Add(Me.comboTimeZone)
        Me.flpGuestOptions.Location = New System.Drawing.Point(3, 134)
        Me.flpGuestOptions.Name = "flpGuestOptions"
        Me.flpGuestOptions.Size = New System.Drawing.Size(581, 185)
        Me.flpGuestOptions.TabIndex = 71
        '
        'lblGuestOptions
        '
        Me.lblGuestOptions.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestOptions.AutoSize = True
        Me.flpGuestOptions.SetFlowBreak(Me.lblGuestOptions, True)
        Me.lblGuestOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestOptions.Location = New System.Drawing.Point(3, 3)
        Me.lblGuestOptions.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestOptions.Name = "lblGuestOptions"
        Me.lblGuestOptions.Size = New System.Drawing.Size(117, 16)
        Me.lblGuestOptions.TabIndex = 72
        Me.lblGuestOptions.Text = "lblGuestOptions"
        '
        'lblGuestEndHour
        '
        Me.lblGuestEndHour.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestEndHour.AutoSize = True
        Me.lblGuestEndHour.Location = New System.Drawing.Point(3, 28)
        Me.lblGuestEndHour.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestEndHour.Name = "lblGuestEndHour"
        Me.lblGuestEndHour.Size = New System.Drawing.Size(109, 16)
        Me.lblGuestEndHour.TabIndex = 57
        Me.lblGuestEndHour.Text = "lblGuestEndHour"
        '
        'dtpGuestEndHour
        '
        Me.dtpGuestEndHour.CustomFormat = "HH:mm"
        Me.dtpGuestEndHour.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGuestEndHour.Location = New System.Drawing.Point(118, 25)
        Me.dtpGuestEndHour.Name = "dtpGuestEndHour"
        Me.dtpGuestEndHour.ShowUpDown = True
        Me.dtpGuestEndHour.Size = New System.Drawing.Size(70, 22)
        Me.dtpGuestEndHour.TabIndex = 64
        Me.dtpGuestEndHour.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'CheckEnableEndHourChange
        '
        Me.CheckEnableEndHourChange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnableEndHourChange.AutoSize = True
        Me.CheckEnableEndHourChange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckEnableEndHourChange.Checked = True
        Me.CheckEnableEndHourChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.flpGuestOptions.SetFlowBreak(Me.CheckEnableEndHourChange, True)
        Me.CheckEnableEndHourChange.Location = New System.Drawing.Point(194, 26)
        Me.CheckEnableEndHourChange.Name = "CheckEnableEndHourChange"
        Me.CheckEnableEndHourChange.Size = New System.Drawing.Size(207, 20)
        Me.CheckEnableEndHourChange.TabIndex = 75
        Me.CheckEnableEndHourChange.Text = "CheckEnableEndHourChange"
        Me.CheckEnableEndHourChange.UseVisualStyleBackColor = True
        '
        'lblGuestDefaultDays
        '
        Me.lblGuestDefaultDays.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestDefaultDays.AutoSize = True
        Me.lblGuestDefaultDays.Location = New System.Drawing.Point(3, 56)
        Me.lblGuestDefaultDays.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestDefaultDays.Name = "lblGuestDefaultDays"
        Me.lblGuestDefaultDays.Size = New System.Drawing.Size(130, 16)
        Me.lblGuestDefaultDays.TabIndex = 62
        Me.lblGuestDefaultDays.Text = "lblGuestDefaultDays"
        '
        'txtGuestDefaultDays
        '
        Me.txtGuestDefaultDays.Location = New System.Drawing.Point(139, 53)
        Me.txtGuestDefaultDays.Name = "txtGuestDefaultDays"
        Me.txtGuestDefaultDays.Size = New System.Drawing.Size(59, 22)
        Me.txtGuestDefaultDays.TabIndex = 65
        Me.txtGuestDefaultDays.Text = "7"
        '
        'lblGuestMaxDays
        '
        Me.lblGuestMaxDays.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestMaxDays.AutoSize = True
        Me.lblGuestMaxDays.Location = New System.Drawing.Point(204, 56)
        Me.lblGuestMaxDays.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestMaxDays.Name = "lblGuestMaxDays"
        Me.lblGuestMaxDays.Size = New System.Drawing.Size(113, 16)
        Me.lblGuestMaxDays.TabIndex = 63
        Me.lblGuestMaxDays.Text = "lblGuestMaxDays"
        '
        'txtGuestMaxDays
        '
        Me.flpGuestOptions.SetFlowBreak(Me.txtGuestMaxDays, True)
        Me.txtGuestMaxDays.Location = New System.Drawing.Point(323, 53)
        Me.txtGuestMaxDays.Name = "txtGuestMaxDays"
        Me.txtGuestMaxDays.Size = New System.Drawing.Size(61, 22)
        Me.txtGuestMaxDays.TabIndex = 66
        Me.txtGuestMaxDays.Text = "30"
        '
        'CheckMandatoryGuestDescription
        '
        Me.CheckMandatoryGuestDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckMandatoryGuestDescription.AutoSize = True
        Me.CheckMandatoryGuestDescription.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckMandatoryGuestDescription.Checked = True
        Me.CheckMandatoryGuestDescription.CheckState = System.Windows.Forms.CheckState.Checked
        Me.flpGuestOptions.SetFlowBreak(Me.CheckMandatoryGuestDescription, True)
        Me.CheckMandatoryGuestDescription.Location = New System.Drawing.Point(3, 81)
        Me.CheckMandatoryGuestDescription.Name = "CheckMandatoryGuestDescription"
        Me.CheckMandatoryGuestDescription.Size = New System.Drawing.Size(231, 20)
        Me.CheckMandatoryGuestDescription.TabIndex = 68
        Me.CheckMandatoryGuestDescription.Text = "CheckMandatoryGuestDescription"
        Me.CheckMandatoryGuestDescription.UseVisualStyleBackColor = True
        '
        'lblGuestStartHour
        '
        Me.lblGuestStartHour.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestStartHour.AutoSize = True
        Me.lblGuestStartHour.Location = New System.Drawing.Point(3, 110)
        Me.lblGuestStartHour.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestStartHour.Name = "lblGuestStartHour"
        Me.lblGuestStartHour.Size = New System.Drawing.Size(112, 16)
        Me.lblGuestStartHour.TabIndex = 70
        Me.lblGuestStartHour.Text = "lblGuestStartHour"
        '
        'dtpGuestStartHour
        '
        Me.dtpGuestStartHour.CustomFormat = "HH:mm"
        Me.dtpGuestStartHour.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpGuestStartHour.Location = New System.Drawing.Point(121, 107)
        Me.dtpGuestStartHour.Name = "dtpGuestStartHour"
        Me.dtpGuestStartHour.ShowUpDown = True
        Me.dtpGuestStartHour.Size = New System.Drawing.Size(70, 22)
        Me.dtpGuestStartHour.TabIndex = 71
        Me.dtpGuestStartHour.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'CheckEnableStartHourChange
        '
        Me.CheckEnableStartHourChange.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnableStartHourChange.AutoSize = True
        Me.CheckEnableStartHourChange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckEnableStartHourChange.Checked = True
        Me.CheckEnableStartHourChange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckEnableStartHourChange.Location = New System.Drawing.Point(197, 108)
        Me.CheckEnableStartHourChange.Name = "CheckEnableStartHourChange"
        Me.CheckEnableStartHourChange.Size = New System.Drawing.Size(210, 20)
        Me.CheckEnableStartHourChange.TabIndex = 74
        Me.CheckEnableStartHourChange.Text = "CheckEnableStartHourChange"
        Me.CheckEnableStartHourChange.UseVisualStyleBackColor = True
        '
        'checkEnableFromDate
        '
        Me.checkEnableFromDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.checkEnableFromDate.AutoSize = True
        Me.checkEnableFromDate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkEnableFromDate.Checked = True
        Me.checkEnableFromDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.flpGuestOptions.SetFlowBreak(Me.checkEnableFromDate, True)
        Me.checkEnableFromDate.Location = New System.Drawing.Point(413, 108)
        Me.checkEnableFromDate.Name = "checkEnableFromDate"
        Me.checkEnableFromDate.Size = New System.Drawing.Size(165, 20)
        Me.checkEnableFromDate.TabIndex = 73
        Me.checkEnableFromDate.Text = "checkEnableFromDate"
        Me.checkEnableFromDate.UseVisualStyleBackColor = True
        '
        'CheckEnableGuestTimezoneForDoors
        '
        Me.CheckEnableGuestTimezoneForDoors.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CheckEnableGuestTimezoneForDoors.AutoSize = True
        Me.CheckEnableGuestTimezoneForDoors.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.flpGuestOptions.SetFlowBreak(Me.CheckEnableGuestTimezoneForDoors, True)
        Me.CheckEnableGuestTimezoneForDoors.Location = New System.Drawing.Point(3, 135)
        Me.CheckEnableGuestTimezoneForDoors.Name = "CheckEnableGuestTimezoneForDoors"
        Me.CheckEnableGuestTimezoneForDoors.Size = New System.Drawing.Size(259, 20)
        Me.CheckEnableGuestTimezoneForDoors.TabIndex = 76
        Me.CheckEnableGuestTimezoneForDoors.Text = "CheckEnableGuestTimezoneForDoors"
        Me.CheckEnableGuestTimezoneForDoors.UseVisualStyleBackColor = True
        '
        'lblGuestDefaultTimeZone
        '
        Me.lblGuestDefaultTimeZone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestDefaultTimeZone.AutoSize = True
        Me.lblGuestDefaultTimeZone.Location = New System.Drawing.Point(3, 163)
        Me.lblGuestDefaultTimeZone.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestDefaultTimeZone.Name = "lblGuestDefaultTimeZone"
        Me.lblGuestDefaultTimeZone.Size = New System.Drawing.Size(160, 16)
        Me.lblGuestDefaultTimeZone.TabIndex = 77
        Me.lblGuestDefaultTimeZone.Text = "lblGuestDefaultTimeZone"
        '
        'flpMode
        '
        Me.flpMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpMode.AutoSize = True
        Me.flpMode.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpMode.Controls.Add(Me.rbHotelMode)
        Me.flpMode.Controls.Add(Me.rbAccessMode)
        Me.flpMode.Location = New System.Drawing.Point(97, 71)
        Me.flpMode.Name = "flpMode"
        Me.flpMode.Size = New System.Drawing.Size(123, 52)
        Me.flpMode.TabIndex = 69
        '
        'rbHotelMode
        '
        Me.rbHotelMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbHotelMode.AutoSize = True
        Me.flpMode.SetFlowBreak(Me.rbHotelMode, True)
        Me.rbHotelMode.Location = New System.Drawing.Point(3, 3)
        Me.rbHotelMode.Name = "rbHotelMode"
        Me.rbHotelMode.Size = New System.Drawing.Size(104, 20)
        Me.rbHotelMode.TabIndex = 0
        Me.rbHotelMode.Text = "rbHotelMode"
        Me.rbHotelMode.UseVisualStyleBackColor = True
        '
        'rbAccessMode
        '
        Me.rbAccessMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.rbAccessMode.AutoSize = True
        Me.rbAccessMode.Checked = True
        Me.rbAccessMode.Location = New System.Drawing.Point(3, 29)
        Me.rbAccessMode.Name = "rbAccessMode"
        Me.rbAccessMode.Size = New System.Drawing.Size(117, 20)
        Me.rbAccessMode.TabIndex = 1
        Me.rbAccessMode.TabStop = True
        Me.rbAccessMode.Text = "rbAccessMode"
        Me.rbAccessMode.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Tomato
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label2, 3)
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(0, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(697, 5)
        Me.Label2.TabIndex = 58
        '
        'lblHotelMode
        '
        Me.lblHotelMode.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHotelMode.AutoSize = True
        Me.lblHotelMode.Location = New System.Drawing.Point(3, 89)
        Me.lblHotelMode.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHotelMode.Name = "lblHotelMode"
        Me.lblHotelMode.Size = New System.Drawing.Size(88, 16)
        Me.lblHotelMode.TabIndex = 56
        Me.lblHotelMode.Text = "lblHotelMode"
        '
        'lblHotelModeHelp
        '
        Me.lblHotelModeHelp.AutoSize = True
        Me.lblHotelModeHelp.BackColor = System.Drawing.Color.Cornsilk
        Me.lblHotelModeHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHotelModeHelp.Location = New System.Drawing.Point(258, 68)
        Me.lblHotelModeHelp.Name = "lblHotelModeHelp"
        Me.lblHotelModeHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.lblHotelModeHelp.Size = New System.Drawing.Size(436, 58)
        Me.lblHotelModeHelp.TabIndex = 24
        Me.lblHotelModeHelp.Text = "lblHotelModeHelp"
        Me.lblHotelModeHelp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = Global.Key_Manager.My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(181, 663)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 58)
        Me.btnSave.TabIndex = 54
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(634, 663)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 58)
        Me.btnExit.TabIndex = 53
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(5, 684)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(5)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 55
        Me.ButtonHelp.UseVisualStyleBackColor = True
        '
        'lblSite
        '
        Me.lblSite.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSite.AutoSize = True
        Me.lblSite.Location = New System.Drawing.Point(3, 6)
        Me.lblSite.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(44, 16)
        Me.lblSite.TabIndex = 8
        Me.lblSite.Text = "lblSite"
        '
        'txtSiteName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtSiteName, 2)
        Me.txtSiteName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSiteName.Location = New System.Drawing.Point(97, 3)
        Me.txtSiteName.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.txtSiteName.MaxLength = 20
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(590, 22)
        Me.txtSiteName.TabIndex = 9
        '
        'lblSector
        '
        Me.lblSector.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSector.AutoSize = True
        Me.lblSector.Location = New System.Drawing.Point(3, 40)
        Me.lblSector.Margin = New System.Windows.Forms.Padding(3)
        Me.lblSector.Name = "lblSector"
        Me.lblSector.Size = New System.Drawing.Size(60, 16)
        Me.lblSector.TabIndex = 0
        Me.lblSector.Text = "lblSector"
        '
        'ComboSectors
        '
        Me.ComboSectors.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboSectors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSectors.DropDownWidth = 200
        Me.ComboSectors.FormattingEnabled = True
        Me.ComboSectors.Items.AddRange(New Object() {"01 - 06", "02 - 07", "03 - 08", "04 - 09", "05 - 10", "06 - 11", "07 - 12"})
        Me.ComboSectors.Location = New System.Drawing.Point(97, 36)
        Me.ComboSectors.Name = "ComboSectors"
        Me.ComboSectors.Size = New System.Drawing.Size(155, 24)
        Me.ComboSectors.TabIndex = 1
        '
        'lblSectorChangeWarning
        '
        Me.lblSectorChangeWarning.AutoSize = True
        Me.lblSectorChangeWarning.BackColor = System.Drawing.Color.Cornsilk
        Me.lblSectorChangeWarning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSectorChangeWarning.Location = New System.Drawing.Point(258, 33)
        Me.lblSectorChangeWarning.Name = "lblSectorChangeWarning"
        Me.lblSectorChangeWarning.Padding = New System.Windows.Forms.Padding(3)
        Me.lblSectorChangeWarning.Size = New System.Drawing.Size(436, 30)
        Me.lblSectorChangeWarning.TabIndex = 25
        Me.lblSectorChangeWarning.Text = "lblSectorChangeWarning"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Tomato
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label4, 3)
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(0, 652)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(697, 5)
        Me.Label4.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Tomato
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label5, 3)
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(0, 63)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(697, 5)
        Me.Label5.TabIndex = 61
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Tomato
        Me.TableLayoutPanel1.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 126)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(697, 5)
        Me.Label1.TabIndex = 72
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dgvGroupsOFF, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvGroups, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.flpDoorGroups, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGuestsOptionalDoorGroups, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSectorChangeWarning, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboSectors, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSector, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtSiteName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSite, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHotelModeHelp, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHotelMode, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.flpMode, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.flpGuestOptions, 0, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(697, 727)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'dgvGroupsOFF
        '
        Me.dgvGroupsOFF.AllowUserToAddRows = False
        Me.dgvGroupsOFF.AllowUserToDeleteRows = False
        Me.dgvGroupsOFF.AllowUserToOrderColumns = True
        Me.dgvGroupsOFF.AllowUserToResizeRows = False
        Me.dgvGroupsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroupsOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroupsOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectON, Me.colGroupNameOFF, Me.ColRedBrGroupOFF})
        Me.dgvGroupsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroupsOFF.Location = New System.Drawing.Point(255, 342)
        Me.dgvGroupsOFF.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvGroupsOFF.Name = "dgvGroupsOFF"
        Me.dgvGroupsOFF.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroupsOFF.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGroupsOFF.Size = New System.Drawing.Size(442, 274)
        Me.dgvGroupsOFF.TabIndex = 76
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
        'colGroupNameOFF
        '
        Me.colGroupNameOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGroupNameOFF.DataPropertyName = "Name"
        Me.colGroupNameOFF.HeaderText = "colGroupNameOFF"
        Me.colGroupNameOFF.Name = "colGroupNameOFF"
        Me.colGroupNameOFF.ReadOnly = True
        '
        'ColRedBrGroupOFF
        '
        Me.ColRedBrGroupOFF.DataPropertyName = "RedBr"
        Me.ColRedBrGroupOFF.HeaderText = ""
        Me.ColRedBrGroupOFF.Name = "ColRedBrGroupOFF"
        Me.ColRedBrGroupOFF.ReadOnly = True
        Me.ColRedBrGroupOFF.Visible = False
        '
        'dgvGroups
        '
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AllowUserToOrderColumns = True
        Me.dgvGroups.AllowUserToResizeRows = False
        Me.dgvGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroups.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectOFF, Me.colNameGroup, Me.ColRedBrGroup})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvGroups, 2)
        Me.dgvGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroups.Location = New System.Drawing.Point(0, 342)
        Me.dgvGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroups.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGroups.Size = New System.Drawing.Size(255, 274)
        Me.dgvGroups.TabIndex = 75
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
        'colNameGroup
        '
        Me.colNameGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colNameGroup.DataPropertyName = "Name"
        Me.colNameGroup.HeaderText = "colNameGroup"
        Me.colNameGroup.Name = "colNameGroup"
        Me.colNameGroup.ReadOnly = True
        '
        'ColRedBrGroup
        '
        Me.ColRedBrGroup.DataPropertyName = "RedBr"
        Me.ColRedBrGroup.HeaderText = ""
        Me.ColRedBrGroup.Name = "ColRedBrGroup"
        Me.ColRedBrGroup.ReadOnly = True
        Me.ColRedBrGroup.Visible = False
        '
        'flpDoorGroups
        '
        Me.flpDoorGroups.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpDoorGroups.AutoSize = True
        Me.flpDoorGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpDoorGroups, 3)
        Me.flpDoorGroups.Controls.Add(Me.btnAllGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnClearGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnRestoreGroups)
        Me.flpDoorGroups.Location = New System.Drawing.Point(3, 619)
        Me.flpDoorGroups.Name = "flpDoorGroups"
        Me.flpDoorGroups.Size = New System.Drawing.Size(150, 30)
        Me.flpDoorGroups.TabIndex = 74
        '
        'btnAllGroups
        '
        Me.btnAllGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAllGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAllGroups.FlatAppearance.BorderSize = 0
        Me.btnAllGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllGroups.Image = Global.Key_Manager.My.Resources.Resources.imgChecked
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
        Me.btnClearGroups.Image = Global.Key_Manager.My.Resources.Resources.imgUnchecked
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
        Me.btnRestoreGroups.Image = Global.Key_Manager.My.Resources.Resources.imgRestore24x24
        Me.btnRestoreGroups.Location = New System.Drawing.Point(110, 0)
        Me.btnRestoreGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnRestoreGroups.Name = "btnRestoreGroups"
        Me.btnRestoreGroups.Size = New System.Drawing.Size(30, 30)
        Me.btnRestoreGroups.TabIndex = 2
        Me.btnRestoreGroups.UseVisualStyleBackColor = False
        '
        'lblGuestsOptionalDoorGroups
        '
        Me.lblGuestsOptionalDoorGroups.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblGuestsOptionalDoorGroups.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblGuestsOptionalDoorGroups, 3)
        Me.lblGuestsOptionalDoorGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestsOptionalDoorGroups.Location = New System.Drawing.Point(3, 325)
        Me.lblGuestsOptionalDoorGroups.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestsOptionalDoorGroups.Name = "lblGuestsOptionalDoorGroups"
        Me.lblGuestsOptionalDoorGroups.Size = New System.Drawing.Size(214, 14)
        Me.lblGuestsOptionalDoorGroups.TabIndex = 73
        Me.lblGuestsOptionalDoorGroups.Text = "lblGuestsOptionalDoorGroups"
        '
        'comboTimeZone
        '
        Me.comboTimeZone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.comboTimeZone.DisplayMember = "Name"
        Me.comboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTimeZone.FormattingEnabled = True
        Me.comboTimeZone.Location = New System.Drawing.Point(169, 161)
        Me.comboTimeZone.Name = "comboTimeZone"
        Me.comboTimeZone.Size = New System.Drawing.Size(381, 24)
        Me.comboTimeZone.TabIndex = 78
        Me.comboTimeZone.ValueMember = "RedBr"
        '
        'frmSiteOptions
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(697, 727)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSiteOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSiteOptions"
        Me.TopMost = True
        Me.flpGuestOptions.ResumeLayout(False)
        Me.flpGuestOptions.PerformLayout()
        Me.flpMode.ResumeLayout(False)
        Me.flpMode.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpDoorGroups.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents flpGuestOptions As FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblSectorChangeWarning As Label
    Friend WithEvents ComboSectors As ComboBox
    Friend WithEvents lblSector As Label
    Friend WithEvents txtSiteName As TextBox
    Friend WithEvents lblSite As Label
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents lblHotelModeHelp As Label
    Friend WithEvents lblHotelMode As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents flpMode As FlowLayoutPanel
    Friend WithEvents rbHotelMode As RadioButton
    Friend WithEvents rbAccessMode As RadioButton
    Friend WithEvents lblGuestOptions As Label
    Friend WithEvents lblGuestEndHour As Label
    Friend WithEvents dtpGuestEndHour As DateTimePicker
    Friend WithEvents CheckEnableEndHourChange As CheckBox
    Friend WithEvents lblGuestDefaultDays As Label
    Friend WithEvents txtGuestDefaultDays As TextBox
    Friend WithEvents lblGuestMaxDays As Label
    Friend WithEvents txtGuestMaxDays As TextBox
    Friend WithEvents CheckMandatoryGuestDescription As CheckBox
    Friend WithEvents CheckEnableGuestTimezoneForDoors As CheckBox
    Friend WithEvents lblGuestStartHour As Label
    Friend WithEvents dtpGuestStartHour As DateTimePicker
    Friend WithEvents CheckEnableStartHourChange As CheckBox
    Friend WithEvents checkEnableFromDate As CheckBox
    Friend WithEvents lblGuestsOptionalDoorGroups As Label
    Friend WithEvents flpDoorGroups As FlowLayoutPanel
    Friend WithEvents btnAllGroups As Button
    Friend WithEvents btnClearGroups As Button
    Friend WithEvents btnRestoreGroups As Button
    Friend WithEvents dgvGroups As DataGridView
    Friend WithEvents colGroupSelectOFF As DataGridViewImageColumn
    Friend WithEvents colNameGroup As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroup As DataGridViewTextBoxColumn
    Friend WithEvents dgvGroupsOFF As DataGridView
    Friend WithEvents colGroupSelectON As DataGridViewImageColumn
    Friend WithEvents colGroupNameOFF As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroupOFF As DataGridViewTextBoxColumn
    Friend WithEvents lblGuestDefaultTimeZone As Label
    Friend WithEvents comboTimeZone As ComboBox
End Class
