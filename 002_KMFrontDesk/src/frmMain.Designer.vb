<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnIssueCard = New System.Windows.Forms.Button()
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.ComboDoors = New System.Windows.Forms.ComboBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblValidityEnd = New System.Windows.Forms.Label()
        Me.dtpTimeTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateTo = New System.Windows.Forms.DateTimePicker()
        Me.lblDaysFromNow = New System.Windows.Forms.Label()
        Me.Button0 = New System.Windows.Forms.Button()
        Me.flpValues = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.lblValidityStart = New System.Windows.Forms.Label()
        Me.dtpTimeFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtpDateFrom = New System.Windows.Forms.DateTimePicker()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.TimerColck = New System.Windows.Forms.Timer(Me.components)
        Me.btnAboutDesktopReader = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUSBReader = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.btnReadCard = New System.Windows.Forms.ToolStripButton()
        Me.BtnReplaceGuestCard = New System.Windows.Forms.ToolStripButton()
        Me.BtnDatabaseSetup = New System.Windows.Forms.ToolStripButton()
        Me.lblTopLogo = New System.Windows.Forms.ToolStripLabel()
        Me.btnLanguage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BtnAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.labelClock = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSiteOpened = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblGuestsOptionalDoorGroups = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvGroups = New BoundDataGridView()
        Me.colGroupSelectOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colNameGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.dgvGroupsOFF = New BoundDataGridView()
        Me.colGroupSelectON = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colGroupNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroupOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.comboTimeZone = New System.Windows.Forms.ComboBox()
        Me.flpValues.SuspendLayout()
        Me.ToolStripMain.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIssueCard
        '
        Me.btnIssueCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIssueCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnIssueCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIssueCard.Enabled = False
        Me.btnIssueCard.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnIssueCard.FlatAppearance.BorderSize = 3
        Me.btnIssueCard.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnIssueCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIssueCard.ForeColor = System.Drawing.Color.Blue
        Me.btnIssueCard.Image = CType(resources.GetObject("btnIssueCard.Image"), System.Drawing.Image)
        Me.btnIssueCard.Location = New System.Drawing.Point(66, 651)
        Me.btnIssueCard.Margin = New System.Windows.Forms.Padding(5)
        Me.btnIssueCard.Name = "btnIssueCard"
        Me.btnIssueCard.Size = New System.Drawing.Size(397, 58)
        Me.btnIssueCard.TabIndex = 49
        Me.btnIssueCard.Text = "btnIssueCard"
        Me.btnIssueCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIssueCard.UseVisualStyleBackColor = True
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.Location = New System.Drawing.Point(14, 89)
        Me.lblRoom.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblRoom.Name = "lblRoom"
        Me.lblRoom.Size = New System.Drawing.Size(58, 16)
        Me.lblRoom.TabIndex = 0
        Me.lblRoom.Text = "lblRoom"
        '
        'ComboDoors
        '
        Me.ComboDoors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDoors.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboDoors.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboDoors.DisplayMember = "Name"
        Me.ComboDoors.FormattingEnabled = True
        Me.ComboDoors.Location = New System.Drawing.Point(220, 86)
        Me.ComboDoors.Margin = New System.Windows.Forms.Padding(5)
        Me.ComboDoors.Name = "ComboDoors"
        Me.ComboDoors.Size = New System.Drawing.Size(298, 24)
        Me.ComboDoors.TabIndex = 1
        Me.ComboDoors.ValueMember = "RedBr"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(14, 121)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(89, 16)
        Me.lblDescription.TabIndex = 115
        Me.lblDescription.Text = "lblDescription"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescription.Location = New System.Drawing.Point(219, 118)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescription.MaxLength = 80
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(299, 22)
        Me.txtDescription.TabIndex = 114
        '
        'lblValidityEnd
        '
        Me.lblValidityEnd.AutoSize = True
        Me.lblValidityEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidityEnd.Location = New System.Drawing.Point(14, 218)
        Me.lblValidityEnd.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblValidityEnd.Name = "lblValidityEnd"
        Me.lblValidityEnd.Size = New System.Drawing.Size(103, 16)
        Me.lblValidityEnd.TabIndex = 2
        Me.lblValidityEnd.Text = "lblValidityEnd"
        '
        'dtpTimeTo
        '
        Me.dtpTimeTo.CustomFormat = "HH:mm"
        Me.dtpTimeTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTimeTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTimeTo.Location = New System.Drawing.Point(17, 243)
        Me.dtpTimeTo.Margin = New System.Windows.Forms.Padding(5)
        Me.dtpTimeTo.Name = "dtpTimeTo"
        Me.dtpTimeTo.ShowUpDown = True
        Me.dtpTimeTo.Size = New System.Drawing.Size(82, 26)
        Me.dtpTimeTo.TabIndex = 3
        Me.dtpTimeTo.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'dtpDateTo
        '
        Me.dtpDateTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateTo.Location = New System.Drawing.Point(120, 243)
        Me.dtpDateTo.Margin = New System.Windows.Forms.Padding(5)
        Me.dtpDateTo.Name = "dtpDateTo"
        Me.dtpDateTo.Size = New System.Drawing.Size(397, 26)
        Me.dtpDateTo.TabIndex = 4
        Me.dtpDateTo.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'lblDaysFromNow
        '
        Me.lblDaysFromNow.AutoSize = True
        Me.lblDaysFromNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysFromNow.Location = New System.Drawing.Point(14, 283)
        Me.lblDaysFromNow.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDaysFromNow.Name = "lblDaysFromNow"
        Me.lblDaysFromNow.Size = New System.Drawing.Size(125, 16)
        Me.lblDaysFromNow.TabIndex = 5
        Me.lblDaysFromNow.Tag = "  "
        Me.lblDaysFromNow.Text = "lblDaysFromNow"
        '
        'Button0
        '
        Me.Button0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button0.Location = New System.Drawing.Point(4, 4)
        Me.Button0.Margin = New System.Windows.Forms.Padding(4)
        Me.Button0.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button0.Name = "Button0"
        Me.Button0.Size = New System.Drawing.Size(37, 30)
        Me.Button0.TabIndex = 36
        Me.Button0.Text = "0"
        Me.Button0.UseVisualStyleBackColor = False
        '
        'flpValues
        '
        Me.flpValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpValues.Controls.Add(Me.Button0)
        Me.flpValues.Controls.Add(Me.Button1)
        Me.flpValues.Controls.Add(Me.Button2)
        Me.flpValues.Controls.Add(Me.Button3)
        Me.flpValues.Controls.Add(Me.Button4)
        Me.flpValues.Controls.Add(Me.Button5)
        Me.flpValues.Controls.Add(Me.Button6)
        Me.flpValues.Controls.Add(Me.Button7)
        Me.flpValues.Controls.Add(Me.Button8)
        Me.flpValues.Controls.Add(Me.Button9)
        Me.flpValues.Controls.Add(Me.Button10)
        Me.flpValues.Controls.Add(Me.Button11)
        Me.flpValues.Controls.Add(Me.Button12)
        Me.flpValues.Controls.Add(Me.Button13)
        Me.flpValues.Controls.Add(Me.Button14)
        Me.flpValues.Controls.Add(Me.Button15)
        Me.flpValues.Controls.Add(Me.Button16)
        Me.flpValues.Controls.Add(Me.Button17)
        Me.flpValues.Controls.Add(Me.Button18)
        Me.flpValues.Controls.Add(Me.Button19)
        Me.flpValues.Controls.Add(Me.Button20)
        Me.flpValues.Controls.Add(Me.Button21)
        Me.flpValues.Controls.Add(Me.Button22)
        Me.flpValues.Controls.Add(Me.Button23)
        Me.flpValues.Controls.Add(Me.Button24)
        Me.flpValues.Controls.Add(Me.Button25)
        Me.flpValues.Controls.Add(Me.Button26)
        Me.flpValues.Controls.Add(Me.Button27)
        Me.flpValues.Controls.Add(Me.Button28)
        Me.flpValues.Controls.Add(Me.Button29)
        Me.flpValues.Controls.Add(Me.Button30)
        Me.flpValues.Location = New System.Drawing.Point(17, 310)
        Me.flpValues.Margin = New System.Windows.Forms.Padding(4, 10, 4, 4)
        Me.flpValues.Name = "flpValues"
        Me.flpValues.Size = New System.Drawing.Size(501, 120)
        Me.flpValues.TabIndex = 6
        '
        'Button1
        '
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(49, 4)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 30)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(94, 4)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(37, 30)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(139, 4)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(37, 30)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(184, 4)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(37, 30)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(229, 4)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(37, 30)
        Me.Button5.TabIndex = 10
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(274, 4)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(37, 30)
        Me.Button6.TabIndex = 11
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(319, 4)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(37, 30)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(364, 4)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(37, 30)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(409, 4)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(37, 30)
        Me.Button9.TabIndex = 14
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(454, 4)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(37, 30)
        Me.Button10.TabIndex = 15
        Me.Button10.Text = "10"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(4, 42)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(37, 30)
        Me.Button11.TabIndex = 16
        Me.Button11.Text = "11"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(49, 42)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(37, 30)
        Me.Button12.TabIndex = 17
        Me.Button12.Text = "12"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(94, 42)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(37, 30)
        Me.Button13.TabIndex = 18
        Me.Button13.Text = "13"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(139, 42)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(37, 30)
        Me.Button14.TabIndex = 19
        Me.Button14.Text = "14"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(184, 42)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(37, 30)
        Me.Button15.TabIndex = 20
        Me.Button15.Text = "15"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(229, 42)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(37, 30)
        Me.Button16.TabIndex = 21
        Me.Button16.Text = "16"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(274, 42)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(37, 30)
        Me.Button17.TabIndex = 22
        Me.Button17.Text = "17"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(319, 42)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(37, 30)
        Me.Button18.TabIndex = 23
        Me.Button18.Text = "18"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(364, 42)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(37, 30)
        Me.Button19.TabIndex = 24
        Me.Button19.Text = "19"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(409, 42)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(37, 30)
        Me.Button20.TabIndex = 25
        Me.Button20.Text = "20"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(454, 42)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(37, 30)
        Me.Button21.TabIndex = 26
        Me.Button21.Text = "21"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(4, 80)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(37, 30)
        Me.Button22.TabIndex = 27
        Me.Button22.Text = "22"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(49, 80)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(37, 30)
        Me.Button23.TabIndex = 28
        Me.Button23.Text = "23"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button24
        '
        Me.Button24.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(94, 80)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4)
        Me.Button24.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(37, 30)
        Me.Button24.TabIndex = 29
        Me.Button24.Text = "24"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button25
        '
        Me.Button25.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(139, 80)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(37, 30)
        Me.Button25.TabIndex = 30
        Me.Button25.Text = "25"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(184, 80)
        Me.Button26.Margin = New System.Windows.Forms.Padding(4)
        Me.Button26.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(37, 30)
        Me.Button26.TabIndex = 31
        Me.Button26.Text = "26"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'Button27
        '
        Me.Button27.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(229, 80)
        Me.Button27.Margin = New System.Windows.Forms.Padding(4)
        Me.Button27.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(37, 30)
        Me.Button27.TabIndex = 32
        Me.Button27.Text = "27"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(274, 80)
        Me.Button28.Margin = New System.Windows.Forms.Padding(4)
        Me.Button28.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(37, 30)
        Me.Button28.TabIndex = 33
        Me.Button28.Text = "28"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'Button29
        '
        Me.Button29.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(319, 80)
        Me.Button29.Margin = New System.Windows.Forms.Padding(4)
        Me.Button29.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(37, 30)
        Me.Button29.TabIndex = 34
        Me.Button29.Text = "29"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(364, 80)
        Me.Button30.Margin = New System.Windows.Forms.Padding(4)
        Me.Button30.MinimumSize = New System.Drawing.Size(37, 30)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(37, 30)
        Me.Button30.TabIndex = 35
        Me.Button30.Text = "30"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'lblValidityStart
        '
        Me.lblValidityStart.AutoSize = True
        Me.lblValidityStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidityStart.Location = New System.Drawing.Point(14, 156)
        Me.lblValidityStart.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblValidityStart.Name = "lblValidityStart"
        Me.lblValidityStart.Size = New System.Drawing.Size(108, 16)
        Me.lblValidityStart.TabIndex = 3
        Me.lblValidityStart.Text = "lblValidityStart"
        '
        'dtpTimeFrom
        '
        Me.dtpTimeFrom.CustomFormat = "HH:mm"
        Me.dtpTimeFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTimeFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTimeFrom.Location = New System.Drawing.Point(17, 180)
        Me.dtpTimeFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTimeFrom.Name = "dtpTimeFrom"
        Me.dtpTimeFrom.ShowUpDown = True
        Me.dtpTimeFrom.Size = New System.Drawing.Size(83, 26)
        Me.dtpTimeFrom.TabIndex = 5
        Me.dtpTimeFrom.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'dtpDateFrom
        '
        Me.dtpDateFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDateFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateFrom.Location = New System.Drawing.Point(120, 180)
        Me.dtpDateFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpDateFrom.Name = "dtpDateFrom"
        Me.dtpDateFrom.Size = New System.Drawing.Size(399, 26)
        Me.dtpDateFrom.TabIndex = 6
        Me.dtpDateFrom.Value = New Date(2020, 7, 30, 12, 0, 0, 0)
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.ForeColor = System.Drawing.Color.Red
        Me.lblDays.Location = New System.Drawing.Point(182, 280)
        Me.lblDays.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(19, 20)
        Me.lblDays.TabIndex = 118
        Me.lblDays.Tag = "  "
        Me.lblDays.Text = "0"
        '
        'TimerColck
        '
        Me.TimerColck.Enabled = True
        Me.TimerColck.Interval = 1000
        '
        'btnAboutDesktopReader
        '
        Me.btnAboutDesktopReader.Image = My.Resources.Resources.imgAbout
        Me.btnAboutDesktopReader.Name = "btnAboutDesktopReader"
        Me.btnAboutDesktopReader.Size = New System.Drawing.Size(220, 22)
        Me.btnAboutDesktopReader.Text = "btnAboutDesktopReader"
        '
        'btnUSBReader
        '
        Me.btnUSBReader.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAboutDesktopReader})
        Me.btnUSBReader.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUSBReader.ForeColor = System.Drawing.Color.Black
        Me.btnUSBReader.Margin = New System.Windows.Forms.Padding(11, 3, 0, 2)
        Me.btnUSBReader.Name = "btnUSBReader"
        Me.btnUSBReader.Size = New System.Drawing.Size(105, 22)
        Me.btnUSBReader.Text = "btnUSBReader"
        '
        'ToolStripMain
        '
        Me.ToolStripMain.AutoSize = False
        Me.ToolStripMain.BackColor = System.Drawing.Color.White
        Me.ToolStripMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnReadCard, Me.BtnReplaceGuestCard, Me.BtnDatabaseSetup, Me.lblTopLogo, Me.btnLanguage, Me.btnHelp})
        Me.ToolStripMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.ShowItemToolTips = False
        Me.ToolStripMain.Size = New System.Drawing.Size(531, 68)
        Me.ToolStripMain.TabIndex = 9
        Me.ToolStripMain.Text = "ToolStrip"
        '
        'btnReadCard
        '
        Me.btnReadCard.Enabled = False
        Me.btnReadCard.Image = My.Resources.Resources.imgReadCardData
        Me.btnReadCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReadCard.Name = "btnReadCard"
        Me.btnReadCard.Size = New System.Drawing.Size(80, 65)
        Me.btnReadCard.Text = "btnReadCard"
        Me.btnReadCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnReplaceGuestCard
        '
        Me.BtnReplaceGuestCard.Enabled = False
        Me.BtnReplaceGuestCard.Image = My.Resources.Resources.imgReplaceCard
        Me.BtnReplaceGuestCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnReplaceGuestCard.Name = "BtnReplaceGuestCard"
        Me.BtnReplaceGuestCard.Size = New System.Drawing.Size(125, 65)
        Me.BtnReplaceGuestCard.Text = "BtnReplaceGuestCard"
        Me.BtnReplaceGuestCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnDatabaseSetup
        '
        Me.BtnDatabaseSetup.Image = My.Resources.Resources.imgDatabaseSetup
        Me.BtnDatabaseSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnDatabaseSetup.Name = "BtnDatabaseSetup"
        Me.BtnDatabaseSetup.Size = New System.Drawing.Size(107, 65)
        Me.BtnDatabaseSetup.Text = "BtnDatabaseSetup"
        Me.BtnDatabaseSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblTopLogo
        '
        Me.lblTopLogo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblTopLogo.AutoSize = False
        Me.lblTopLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.lblTopLogo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lblTopLogo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTopLogo.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.lblTopLogo.Name = "lblTopLogo"
        Me.lblTopLogo.Size = New System.Drawing.Size(100, 52)
        '
        'btnLanguage
        '
        Me.btnLanguage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLanguage.Name = "btnLanguage"
        Me.btnLanguage.Size = New System.Drawing.Size(90, 19)
        Me.btnLanguage.Text = "btnLanguage"
        Me.btnLanguage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnAbout, Me.BtnManual})
        Me.btnHelp.Image = My.Resources.Resources.imgHelp
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(63, 51)
        Me.btnHelp.Text = "btnHelp"
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnAbout
        '
        Me.BtnAbout.Image = My.Resources.Resources.imgAbout
        Me.BtnAbout.Name = "BtnAbout"
        Me.BtnAbout.Size = New System.Drawing.Size(132, 22)
        Me.BtnAbout.Text = "btnAbout"
        '
        'BtnManual
        '
        Me.BtnManual.Image = My.Resources.Resources.imgHelp
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(132, 22)
        Me.BtnManual.Text = "btnManual"
        '
        'labelClock
        '
        Me.labelClock.BackColor = System.Drawing.Color.White
        Me.labelClock.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.labelClock.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelClock.ForeColor = System.Drawing.Color.Black
        Me.labelClock.Margin = New System.Windows.Forms.Padding(5, 3, 5, 2)
        Me.labelClock.Name = "labelClock"
        Me.labelClock.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.labelClock.Size = New System.Drawing.Size(229, 22)
        Me.labelClock.Spring = True
        Me.labelClock.Text = "labelClock"
        '
        'lblSiteOpened
        '
        Me.lblSiteOpened.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSiteOpened.ForeColor = System.Drawing.Color.Black
        Me.lblSiteOpened.Name = "lblSiteOpened"
        Me.lblSiteOpened.Size = New System.Drawing.Size(119, 22)
        Me.lblSiteOpened.Text = "lblSiteOpened"
        Me.lblSiteOpened.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.White
        Me.StatusStrip.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSiteOpened, Me.labelClock, Me.btnUSBReader})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 715)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 25, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(531, 27)
        Me.StatusStrip.TabIndex = 10
        Me.StatusStrip.Text = "StatusStrip"
        '
        'lblGuestsOptionalDoorGroups
        '
        Me.lblGuestsOptionalDoorGroups.AutoSize = True
        Me.lblGuestsOptionalDoorGroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestsOptionalDoorGroups.Location = New System.Drawing.Point(14, 441)
        Me.lblGuestsOptionalDoorGroups.Margin = New System.Windows.Forms.Padding(3)
        Me.lblGuestsOptionalDoorGroups.Name = "lblGuestsOptionalDoorGroups"
        Me.lblGuestsOptionalDoorGroups.Size = New System.Drawing.Size(214, 16)
        Me.lblGuestsOptionalDoorGroups.TabIndex = 119
        Me.lblGuestsOptionalDoorGroups.Text = "lblGuestsOptionalDoorGroups"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(17, 463)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvGroups)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnClearGroups)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnAllGroups)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvGroupsOFF)
        Me.SplitContainer1.Size = New System.Drawing.Size(500, 146)
        Me.SplitContainer1.SplitterDistance = 248
        Me.SplitContainer1.TabIndex = 122
        '
        'dgvGroups
        '
        Me.dgvGroups.AllowUserToAddRows = False
        Me.dgvGroups.AllowUserToDeleteRows = False
        Me.dgvGroups.AllowUserToOrderColumns = True
        Me.dgvGroups.AllowUserToResizeRows = False
        Me.dgvGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroups.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectOFF, Me.colNameGroup, Me.ColRedBrGroup})
        Me.dgvGroups.Location = New System.Drawing.Point(0, 0)
        Me.dgvGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroups.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvGroups.Size = New System.Drawing.Size(243, 114)
        Me.dgvGroups.TabIndex = 119
        '
        'colGroupSelectOFF
        '
        Me.colGroupSelectOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGroupSelectOFF.HeaderText = ""
        Me.colGroupSelectOFF.Image = My.Resources.Resources.imgChecked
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
        'btnClearGroups
        '
        Me.btnClearGroups.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClearGroups.AutoSize = True
        Me.btnClearGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearGroups.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btnClearGroups.FlatAppearance.BorderSize = 0
        Me.btnClearGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearGroups.Image = CType(resources.GetObject("btnClearGroups.Image"), System.Drawing.Image)
        Me.btnClearGroups.Location = New System.Drawing.Point(104, 114)
        Me.btnClearGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnClearGroups.Name = "btnClearGroups"
        Me.btnClearGroups.Size = New System.Drawing.Size(34, 30)
        Me.btnClearGroups.TabIndex = 123
        Me.btnClearGroups.Text = " >>"
        Me.btnClearGroups.UseVisualStyleBackColor = False
        '
        'btnAllGroups
        '
        Me.btnAllGroups.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAllGroups.AutoSize = True
        Me.btnAllGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAllGroups.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btnAllGroups.FlatAppearance.BorderSize = 0
        Me.btnAllGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllGroups.Image = CType(resources.GetObject("btnAllGroups.Image"), System.Drawing.Image)
        Me.btnAllGroups.Location = New System.Drawing.Point(109, 114)
        Me.btnAllGroups.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.btnAllGroups.Name = "btnAllGroups"
        Me.btnAllGroups.Size = New System.Drawing.Size(31, 30)
        Me.btnAllGroups.TabIndex = 122
        Me.btnAllGroups.Text = "<<"
        Me.btnAllGroups.UseVisualStyleBackColor = False
        '
        'dgvGroupsOFF
        '
        Me.dgvGroupsOFF.AllowUserToAddRows = False
        Me.dgvGroupsOFF.AllowUserToDeleteRows = False
        Me.dgvGroupsOFF.AllowUserToOrderColumns = True
        Me.dgvGroupsOFF.AllowUserToResizeRows = False
        Me.dgvGroupsOFF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGroupsOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGroupsOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGroupsOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectON, Me.colGroupNameOFF, Me.ColRedBrGroupOFF})
        Me.dgvGroupsOFF.Location = New System.Drawing.Point(0, 0)
        Me.dgvGroupsOFF.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvGroupsOFF.Name = "dgvGroupsOFF"
        Me.dgvGroupsOFF.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroupsOFF.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGroupsOFF.Size = New System.Drawing.Size(245, 114)
        Me.dgvGroupsOFF.TabIndex = 120
        '
        'colGroupSelectON
        '
        Me.colGroupSelectON.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colGroupSelectON.HeaderText = ""
        Me.colGroupSelectON.Image = My.Resources.Resources.imgUnchecked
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
        'lblTimeZone
        '
        Me.lblTimeZone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeZone.AutoSize = True
        Me.lblTimeZone.Location = New System.Drawing.Point(14, 618)
        Me.lblTimeZone.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTimeZone.Name = "lblTimeZone"
        Me.lblTimeZone.Size = New System.Drawing.Size(83, 16)
        Me.lblTimeZone.TabIndex = 123
        Me.lblTimeZone.Text = "lblTimeZone"
        '
        'comboTimeZone
        '
        Me.comboTimeZone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comboTimeZone.DisplayMember = "Name"
        Me.comboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTimeZone.FormattingEnabled = True
        Me.comboTimeZone.Location = New System.Drawing.Point(104, 615)
        Me.comboTimeZone.Name = "comboTimeZone"
        Me.comboTimeZone.Size = New System.Drawing.Size(413, 24)
        Me.comboTimeZone.TabIndex = 124
        Me.comboTimeZone.ValueMember = "RedBr"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(531, 742)
        Me.Controls.Add(Me.comboTimeZone)
        Me.Controls.Add(Me.lblTimeZone)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.lblGuestsOptionalDoorGroups)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.lblDaysFromNow)
        Me.Controls.Add(Me.dtpDateTo)
        Me.Controls.Add(Me.dtpTimeTo)
        Me.Controls.Add(Me.lblValidityEnd)
        Me.Controls.Add(Me.dtpDateFrom)
        Me.Controls.Add(Me.dtpTimeFrom)
        Me.Controls.Add(Me.lblValidityStart)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.ComboDoors)
        Me.Controls.Add(Me.lblRoom)
        Me.Controls.Add(Me.flpValues)
        Me.Controls.Add(Me.btnIssueCard)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Controls.Add(Me.StatusStrip)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.flpValues.ResumeLayout(False)
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnIssueCard As Button
    Friend WithEvents lblRoom As Label
    Friend WithEvents flpValues As FlowLayoutPanel
    Friend WithEvents ComboDoors As ComboBox
    Friend WithEvents lblDescription As Label
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents lblValidityEnd As Label
    Friend WithEvents dtpTimeTo As DateTimePicker
    Friend WithEvents dtpDateTo As DateTimePicker
    Friend WithEvents lblDaysFromNow As Label
    Friend WithEvents Button0 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button24 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents TimerColck As Timer
    Friend WithEvents btnAboutDesktopReader As ToolStripMenuItem
    Friend WithEvents btnUSBReader As ToolStripDropDownButton
    Friend WithEvents ToolStripMain As ToolStrip
    Private WithEvents btnLanguage As ToolStripDropDownButton
    Friend WithEvents btnHelp As ToolStripDropDownButton
    Friend WithEvents BtnAbout As ToolStripMenuItem
    Friend WithEvents BtnManual As ToolStripMenuItem
    Friend WithEvents lblTopLogo As ToolStripLabel
    Friend WithEvents labelClock As ToolStripStatusLabel
    Friend WithEvents lblSiteOpened As ToolStripStatusLabel
    Friend WithEvents StatusStrip As StatusStrip
    Friend WithEvents btnReadCard As ToolStripButton
    Friend WithEvents BtnDatabaseSetup As ToolStripButton
    Friend WithEvents BtnReplaceGuestCard As ToolStripButton
    Friend WithEvents lblValidityStart As Label
    Friend WithEvents dtpTimeFrom As DateTimePicker
    Friend WithEvents dtpDateFrom As DateTimePicker
    Friend WithEvents lblDays As Label
    Friend WithEvents lblGuestsOptionalDoorGroups As Label
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents dgvGroups As DataGridView
    Friend WithEvents btnClearGroups As Button
    Friend WithEvents btnAllGroups As Button
    Friend WithEvents dgvGroupsOFF As DataGridView
    Friend WithEvents lblTimeZone As Label
    Friend WithEvents comboTimeZone As ComboBox
    Friend WithEvents colGroupSelectOFF As DataGridViewImageColumn
    Friend WithEvents colNameGroup As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroup As DataGridViewTextBoxColumn
    Friend WithEvents colGroupSelectON As DataGridViewImageColumn
    Friend WithEvents colGroupNameOFF As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroupOFF As DataGridViewTextBoxColumn
End Class
