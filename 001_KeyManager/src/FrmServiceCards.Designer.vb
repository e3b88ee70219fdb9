<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmServiceCards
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
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmServiceCards))
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblApartmentUZ = New System.Windows.Forms.Label()
        Me.PictureBoxSystem = New System.Windows.Forms.PictureBox()
        Me.btnReplaceCard = New System.Windows.Forms.Button()
        Me.btnWriteCard = New System.Windows.Forms.Button()
        Me.btnAddCard = New System.Windows.Forms.Button()
        Me.btnDeleteCard = New System.Windows.Forms.Button()
        Me.dgvCards = New BoundDataGridView()
        Me.dgvGuestDoorsUZOFF = New BoundDataGridView()
        Me.ColSelectDoorUZOff = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ColDoorNameUZOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsUZOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClearDoorsUZ = New System.Windows.Forms.Button()
        Me.btnRestoreDoorsUZ = New System.Windows.Forms.Button()
        Me.colGroupSelectON = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colGroupNameOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroupOFF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDoorNameUZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBrGuestsUZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGroupSelectOFF = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colNameGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRedBrGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSelectDoorUZ = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnFindCards = New System.Windows.Forms.Button()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBlasklisted = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblIDHex = New System.Windows.Forms.Label()
        Me.lblCardIDHex = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblUZCardType = New System.Windows.Forms.Label()
        Me.ComboUZCardType = New System.Windows.Forms.ComboBox()
        Me.lblAccessType = New System.Windows.Forms.Label()
        Me.ComboAccessType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTimeZone = New System.Windows.Forms.Label()
        Me.comboTimeZone = New System.Windows.Forms.ComboBox()
        Me.btnTZInfo = New System.Windows.Forms.Button()
        Me.lblValidTo = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tlpRooms = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvGuestDoorsUZ = New BoundDataGridView()
        Me.flpDoorGroups = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnAllGroups = New System.Windows.Forms.Button()
        Me.btnClearGroups = New System.Windows.Forms.Button()
        Me.btnRestoreGroups = New System.Windows.Forms.Button()
        Me.dgvGroupsOFF = New BoundDataGridView()
        Me.dgvGroups = New BoundDataGridView()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.colRedBrCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUZFunction = New LookupComboBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccessType = New LookupComboBoxColumn()
        Me.ColBlacklisted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colReplacedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReplacing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBoxSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGuestDoorsUZOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tlpRooms.SuspendLayout()
        CType(Me.dgvGuestDoorsUZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpDoorGroups.SuspendLayout()
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpMain.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblApartmentUZ
        '
        Me.lblApartmentUZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblApartmentUZ.AutoSize = True
        Me.lblApartmentUZ.Location = New System.Drawing.Point(57, 3)
        Me.lblApartmentUZ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApartmentUZ.Name = "lblApartmentUZ"
        Me.lblApartmentUZ.Size = New System.Drawing.Size(101, 16)
        Me.lblApartmentUZ.TabIndex = 18
        Me.lblApartmentUZ.Text = "lblApartmentUZ"
        Me.lblApartmentUZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBoxSystem
        '
        Me.PictureBoxSystem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBoxSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBoxSystem.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxSystem.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBoxSystem.Name = "PictureBoxSystem"
        Me.PictureBoxSystem.Size = New System.Drawing.Size(216, 513)
        Me.PictureBoxSystem.TabIndex = 8
        Me.PictureBoxSystem.TabStop = False
        '
        'btnReplaceCard
        '
        Me.btnReplaceCard.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnReplaceCard.AutoSize = True
        Me.btnReplaceCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReplaceCard.BackColor = System.Drawing.Color.White
        Me.btnReplaceCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReplaceCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReplaceCard.Image = My.Resources.Resources.imgReplaceCard
        Me.btnReplaceCard.Location = New System.Drawing.Point(307, 4)
        Me.btnReplaceCard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnReplaceCard.Name = "btnReplaceCard"
        Me.btnReplaceCard.Size = New System.Drawing.Size(117, 58)
        Me.btnReplaceCard.TabIndex = 58
        Me.btnReplaceCard.Text = "btnReplaceCard"
        Me.btnReplaceCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReplaceCard.UseVisualStyleBackColor = False
        Me.btnReplaceCard.Visible = False
        '
        'btnWriteCard
        '
        Me.btnWriteCard.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnWriteCard.AutoSize = True
        Me.btnWriteCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWriteCard.BackColor = System.Drawing.Color.White
        Me.btnWriteCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWriteCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteCard.Image = My.Resources.Resources.imgReadCardData
        Me.btnWriteCard.Location = New System.Drawing.Point(205, 4)
        Me.btnWriteCard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnWriteCard.Name = "btnWriteCard"
        Me.btnWriteCard.Size = New System.Drawing.Size(96, 58)
        Me.btnWriteCard.TabIndex = 53
        Me.btnWriteCard.Text = "btnWriteCard"
        Me.btnWriteCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWriteCard.UseVisualStyleBackColor = False
        '
        'btnAddCard
        '
        Me.btnAddCard.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAddCard.AutoSize = True
        Me.btnAddCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAddCard.BackColor = System.Drawing.Color.White
        Me.btnAddCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAddCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddCard.Image = My.Resources.Resources.imgAdd
        Me.btnAddCard.Location = New System.Drawing.Point(109, 4)
        Me.btnAddCard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnAddCard.Name = "btnAddCard"
        Me.btnAddCard.Size = New System.Drawing.Size(90, 58)
        Me.btnAddCard.TabIndex = 57
        Me.btnAddCard.Text = "btnAddCard"
        Me.btnAddCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddCard.UseVisualStyleBackColor = False
        '
        'btnDeleteCard
        '
        Me.btnDeleteCard.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDeleteCard.AutoSize = True
        Me.btnDeleteCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDeleteCard.BackColor = System.Drawing.Color.White
        Me.btnDeleteCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteCard.Image = My.Resources.Resources.imgBin
        Me.btnDeleteCard.Location = New System.Drawing.Point(430, 4)
        Me.btnDeleteCard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnDeleteCard.Name = "btnDeleteCard"
        Me.btnDeleteCard.Size = New System.Drawing.Size(105, 58)
        Me.btnDeleteCard.TabIndex = 59
        Me.btnDeleteCard.Text = "btnDeleteCard"
        Me.btnDeleteCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDeleteCard.UseVisualStyleBackColor = False
        '
        'dgvCards
        '
        Me.dgvCards.AllowUserToAddRows = False
        Me.dgvCards.AllowUserToDeleteRows = False
        Me.dgvCards.AllowUserToResizeRows = False
        Me.dgvCards.BackgroundColor = System.Drawing.Color.White
        Me.dgvCards.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvCards.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCards.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRedBrCard, Me.colUZFunction, Me.colDescription, Me.ColEnd, Me.ColAccessType, Me.ColBlacklisted, Me.colReplacedBy, Me.colReplacing})
        Me.tlpMain.SetColumnSpan(Me.dgvCards, 3)
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCards.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgvCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCards.Location = New System.Drawing.Point(4, 4)
        Me.dgvCards.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCards.MultiSelect = False
        Me.dgvCards.Name = "dgvCards"
        Me.dgvCards.ReadOnly = True
        Me.dgvCards.RowHeadersVisible = False
        Me.dgvCards.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCards.Size = New System.Drawing.Size(935, 192)
        Me.dgvCards.TabIndex = 56
        '
        'dgvGuestDoorsUZOFF
        '
        Me.dgvGuestDoorsUZOFF.AllowUserToAddRows = False
        Me.dgvGuestDoorsUZOFF.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsUZOFF.AllowUserToResizeColumns = False
        Me.dgvGuestDoorsUZOFF.AllowUserToResizeRows = False
        Me.dgvGuestDoorsUZOFF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGuestDoorsUZOFF.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsUZOFF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGuestDoorsUZOFF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGuestDoorsUZOFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGuestDoorsUZOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorUZOff, Me.ColDoorNameUZOFF, Me.colRedBrGuestsUZOFF})
        Me.dgvGuestDoorsUZOFF.Location = New System.Drawing.Point(7, 250)
        Me.dgvGuestDoorsUZOFF.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGuestDoorsUZOFF.Name = "dgvGuestDoorsUZOFF"
        Me.dgvGuestDoorsUZOFF.RowHeadersVisible = False
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGuestDoorsUZOFF.RowsDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvGuestDoorsUZOFF.Size = New System.Drawing.Size(202, 213)
        Me.dgvGuestDoorsUZOFF.TabIndex = 13
        '
        'ColSelectDoorUZOff
        '
        Me.ColSelectDoorUZOff.HeaderText = ""
        Me.ColSelectDoorUZOff.Image = My.Resources.Resources.imgUnchecked
        Me.ColSelectDoorUZOff.Name = "ColSelectDoorUZOff"
        Me.ColSelectDoorUZOff.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSelectDoorUZOff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSelectDoorUZOff.Width = 24
        '
        'ColDoorNameUZOFF
        '
        Me.ColDoorNameUZOFF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDoorNameUZOFF.DataPropertyName = "Name"
        Me.ColDoorNameUZOFF.HeaderText = "ColDoorNameUZOFF"
        Me.ColDoorNameUZOFF.Name = "ColDoorNameUZOFF"
        Me.ColDoorNameUZOFF.ReadOnly = True
        '
        'colRedBrGuestsUZOFF
        '
        Me.colRedBrGuestsUZOFF.DataPropertyName = "RedBr"
        Me.colRedBrGuestsUZOFF.HeaderText = "colRedBrGuestsUZOFF"
        Me.colRedBrGuestsUZOFF.Name = "colRedBrGuestsUZOFF"
        Me.colRedBrGuestsUZOFF.ReadOnly = True
        Me.colRedBrGuestsUZOFF.Visible = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FlowLayoutPanel4.AutoSize = True
        Me.FlowLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel4.Controls.Add(Me.btnClearDoorsUZ)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnRestoreDoorsUZ)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(60, 470)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(96, 39)
        Me.FlowLayoutPanel4.TabIndex = 14
        '
        'btnClearDoorsUZ
        '
        Me.btnClearDoorsUZ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearDoorsUZ.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnClearDoorsUZ.FlatAppearance.BorderSize = 0
        Me.btnClearDoorsUZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClearDoorsUZ.Image = My.Resources.Resources.imgUnchecked
        Me.btnClearDoorsUZ.Location = New System.Drawing.Point(4, 1)
        Me.btnClearDoorsUZ.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.btnClearDoorsUZ.Name = "btnClearDoorsUZ"
        Me.btnClearDoorsUZ.Size = New System.Drawing.Size(40, 37)
        Me.btnClearDoorsUZ.TabIndex = 1
        Me.btnClearDoorsUZ.UseVisualStyleBackColor = False
        '
        'btnRestoreDoorsUZ
        '
        Me.btnRestoreDoorsUZ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRestoreDoorsUZ.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRestoreDoorsUZ.FlatAppearance.BorderSize = 0
        Me.btnRestoreDoorsUZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestoreDoorsUZ.Image = My.Resources.Resources.imgRestore24x24
        Me.btnRestoreDoorsUZ.Location = New System.Drawing.Point(52, 1)
        Me.btnRestoreDoorsUZ.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.btnRestoreDoorsUZ.Name = "btnRestoreDoorsUZ"
        Me.btnRestoreDoorsUZ.Size = New System.Drawing.Size(40, 37)
        Me.btnRestoreDoorsUZ.TabIndex = 2
        Me.btnRestoreDoorsUZ.UseVisualStyleBackColor = False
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
        'ColDoorNameUZ
        '
        Me.ColDoorNameUZ.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDoorNameUZ.DataPropertyName = "Name"
        Me.ColDoorNameUZ.HeaderText = "ColDoorNameUZ"
        Me.ColDoorNameUZ.Name = "ColDoorNameUZ"
        Me.ColDoorNameUZ.ReadOnly = True
        '
        'colRedBrGuestsUZ
        '
        Me.colRedBrGuestsUZ.DataPropertyName = "RedBr"
        Me.colRedBrGuestsUZ.HeaderText = "colRedBrGuestsUZ"
        Me.colRedBrGuestsUZ.Name = "colRedBrGuestsUZ"
        Me.colRedBrGuestsUZ.ReadOnly = True
        Me.colRedBrGuestsUZ.Visible = False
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
        'ColSelectDoorUZ
        '
        Me.ColSelectDoorUZ.HeaderText = ""
        Me.ColSelectDoorUZ.Image = My.Resources.Resources.imgChecked
        Me.ColSelectDoorUZ.Name = "ColSelectDoorUZ"
        Me.ColSelectDoorUZ.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSelectDoorUZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSelectDoorUZ.Width = 24
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(4, 745)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 52
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(542, 4)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnFindCards
        '
        Me.btnFindCards.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindCards.AutoSize = True
        Me.btnFindCards.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFindCards.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFindCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindCards.Image = My.Resources.Resources.imgFindCard
        Me.btnFindCards.Location = New System.Drawing.Point(4, 4)
        Me.btnFindCards.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFindCards.Name = "btnFindCards"
        Me.btnFindCards.Size = New System.Drawing.Size(98, 58)
        Me.btnFindCards.TabIndex = 52
        Me.btnFindCards.Text = "btnFindCards"
        Me.btnFindCards.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFindCards.UseVisualStyleBackColor = False
        '
        'flpButtons
        '
        Me.flpButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.flpButtons.AutoSize = True
        Me.flpButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.SetColumnSpan(Me.flpButtons, 2)
        Me.flpButtons.Controls.Add(Me.btnExit)
        Me.flpButtons.Controls.Add(Me.btnDeleteCard)
        Me.flpButtons.Controls.Add(Me.btnReplaceCard)
        Me.flpButtons.Controls.Add(Me.btnWriteCard)
        Me.flpButtons.Controls.Add(Me.btnAddCard)
        Me.flpButtons.Controls.Add(Me.btnFindCards)
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(336, 717)
        Me.flpButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(603, 66)
        Me.flpButtons.TabIndex = 53
        '
        'CheckBlasklisted
        '
        Me.CheckBlasklisted.AutoSize = True
        Me.CheckBlasklisted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FlowLayoutPanel2.SetFlowBreak(Me.CheckBlasklisted, True)
        Me.CheckBlasklisted.Location = New System.Drawing.Point(1, 179)
        Me.CheckBlasklisted.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBlasklisted.Name = "CheckBlasklisted"
        Me.CheckBlasklisted.Size = New System.Drawing.Size(131, 20)
        Me.CheckBlasklisted.TabIndex = 131
        Me.CheckBlasklisted.Text = "CheckBlasklisted"
        Me.CheckBlasklisted.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoScroll = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblIDHex)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblCardIDHex)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblDescription)
        Me.FlowLayoutPanel2.Controls.Add(Me.txtDescription)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblUZCardType)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboUZCardType)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblAccessType)
        Me.FlowLayoutPanel2.Controls.Add(Me.ComboAccessType)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblTimeZone)
        Me.FlowLayoutPanel2.Controls.Add(Me.comboTimeZone)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnTZInfo)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblValidTo)
        Me.FlowLayoutPanel2.Controls.Add(Me.dtpTo)
        Me.FlowLayoutPanel2.Controls.Add(Me.CheckBlasklisted)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 200)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(503, 513)
        Me.FlowLayoutPanel2.TabIndex = 57
        '
        'lblIDHex
        '
        Me.lblIDHex.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblIDHex.AutoSize = True
        Me.lblIDHex.Location = New System.Drawing.Point(1, 4)
        Me.lblIDHex.Margin = New System.Windows.Forms.Padding(1)
        Me.lblIDHex.MaximumSize = New System.Drawing.Size(267, 0)
        Me.lblIDHex.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblIDHex.Name = "lblIDHex"
        Me.lblIDHex.Size = New System.Drawing.Size(200, 16)
        Me.lblIDHex.TabIndex = 53
        Me.lblIDHex.Text = "lblID"
        '
        'lblCardIDHex
        '
        Me.lblCardIDHex.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCardIDHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel2.SetFlowBreak(Me.lblCardIDHex, True)
        Me.lblCardIDHex.Location = New System.Drawing.Point(203, 1)
        Me.lblCardIDHex.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCardIDHex.MinimumSize = New System.Drawing.Size(2, 2)
        Me.lblCardIDHex.Name = "lblCardIDHex"
        Me.lblCardIDHex.Size = New System.Drawing.Size(267, 22)
        Me.lblCardIDHex.TabIndex = 54
        Me.lblCardIDHex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(1, 30)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDescription.MaximumSize = New System.Drawing.Size(267, 0)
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
        Me.txtDescription.Location = New System.Drawing.Point(203, 25)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDescription.MaxLength = 80
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(267, 26)
        Me.txtDescription.TabIndex = 113
        '
        'lblUZCardType
        '
        Me.lblUZCardType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUZCardType.AutoSize = True
        Me.lblUZCardType.Location = New System.Drawing.Point(1, 57)
        Me.lblUZCardType.Margin = New System.Windows.Forms.Padding(1)
        Me.lblUZCardType.MaximumSize = New System.Drawing.Size(267, 0)
        Me.lblUZCardType.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblUZCardType.Name = "lblUZCardType"
        Me.lblUZCardType.Size = New System.Drawing.Size(200, 16)
        Me.lblUZCardType.TabIndex = 134
        Me.lblUZCardType.Text = "lblUZCardType"
        '
        'ComboUZCardType
        '
        Me.ComboUZCardType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboUZCardType.DisplayMember = "UZCardFunction"
        Me.ComboUZCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUZCardType.DropDownWidth = 400
        Me.FlowLayoutPanel2.SetFlowBreak(Me.ComboUZCardType, True)
        Me.ComboUZCardType.FormattingEnabled = True
        Me.ComboUZCardType.Location = New System.Drawing.Point(203, 53)
        Me.ComboUZCardType.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboUZCardType.Name = "ComboUZCardType"
        Me.ComboUZCardType.Size = New System.Drawing.Size(267, 24)
        Me.ComboUZCardType.TabIndex = 135
        Me.ComboUZCardType.ValueMember = "RedBr"
        '
        'lblAccessType
        '
        Me.lblAccessType.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblAccessType.AutoSize = True
        Me.lblAccessType.Location = New System.Drawing.Point(1, 83)
        Me.lblAccessType.Margin = New System.Windows.Forms.Padding(1)
        Me.lblAccessType.MaximumSize = New System.Drawing.Size(267, 0)
        Me.lblAccessType.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblAccessType.Name = "lblAccessType"
        Me.lblAccessType.Size = New System.Drawing.Size(200, 16)
        Me.lblAccessType.TabIndex = 63
        Me.lblAccessType.Text = "lblAccessType"
        '
        'ComboAccessType
        '
        Me.ComboAccessType.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboAccessType.DisplayMember = "AccessType"
        Me.ComboAccessType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAccessType.DropDownWidth = 300
        Me.FlowLayoutPanel2.SetFlowBreak(Me.ComboAccessType, True)
        Me.ComboAccessType.FormattingEnabled = True
        Me.ComboAccessType.Location = New System.Drawing.Point(203, 79)
        Me.ComboAccessType.Margin = New System.Windows.Forms.Padding(1)
        Me.ComboAccessType.Name = "ComboAccessType"
        Me.ComboAccessType.Size = New System.Drawing.Size(267, 24)
        Me.ComboAccessType.TabIndex = 105
        Me.ComboAccessType.ValueMember = "RedBr"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.FlowLayoutPanel2.SetFlowBreak(Me.Label1, True)
        Me.Label1.Location = New System.Drawing.Point(4, 104)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 16)
        Me.Label1.TabIndex = 130
        '
        'lblTimeZone
        '
        Me.lblTimeZone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTimeZone.AutoSize = True
        Me.lblTimeZone.Location = New System.Drawing.Point(1, 129)
        Me.lblTimeZone.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.lblTimeZone.MaximumSize = New System.Drawing.Size(267, 0)
        Me.lblTimeZone.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblTimeZone.Name = "lblTimeZone"
        Me.lblTimeZone.Size = New System.Drawing.Size(200, 16)
        Me.lblTimeZone.TabIndex = 103
        Me.lblTimeZone.Text = "lblTimeZone"
        '
        'comboTimeZone
        '
        Me.comboTimeZone.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.comboTimeZone.BackColor = System.Drawing.Color.White
        Me.comboTimeZone.DisplayMember = "Name"
        Me.comboTimeZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboTimeZone.DropDownWidth = 300
        Me.comboTimeZone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboTimeZone.ForeColor = System.Drawing.Color.Black
        Me.comboTimeZone.FormattingEnabled = True
        Me.comboTimeZone.Location = New System.Drawing.Point(203, 125)
        Me.comboTimeZone.Margin = New System.Windows.Forms.Padding(1)
        Me.comboTimeZone.Name = "comboTimeZone"
        Me.comboTimeZone.Size = New System.Drawing.Size(231, 24)
        Me.comboTimeZone.TabIndex = 116
        Me.comboTimeZone.ValueMember = "RedBr"
        '
        'btnTZInfo
        '
        Me.btnTZInfo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnTZInfo.BackColor = System.Drawing.Color.Transparent
        Me.btnTZInfo.FlatAppearance.BorderSize = 0
        Me.btnTZInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlowLayoutPanel2.SetFlowBreak(Me.btnTZInfo, True)
        Me.btnTZInfo.Image = CType(resources.GetObject("btnTZInfo.Image"), System.Drawing.Image)
        Me.btnTZInfo.Location = New System.Drawing.Point(439, 122)
        Me.btnTZInfo.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.btnTZInfo.Name = "btnTZInfo"
        Me.btnTZInfo.Size = New System.Drawing.Size(33, 31)
        Me.btnTZInfo.TabIndex = 132
        Me.btnTZInfo.UseVisualStyleBackColor = False
        '
        'lblValidTo
        '
        Me.lblValidTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblValidTo.AutoSize = True
        Me.lblValidTo.Location = New System.Drawing.Point(1, 158)
        Me.lblValidTo.Margin = New System.Windows.Forms.Padding(1)
        Me.lblValidTo.MaximumSize = New System.Drawing.Size(267, 0)
        Me.lblValidTo.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblValidTo.Name = "lblValidTo"
        Me.lblValidTo.Size = New System.Drawing.Size(200, 16)
        Me.lblValidTo.TabIndex = 57
        Me.lblValidTo.Text = "lblValidTo"
        '
        'dtpTo
        '
        Me.dtpTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpTo.CustomFormat = "HH:mm dddd dd, MMM yyyy"
        Me.FlowLayoutPanel2.SetFlowBreak(Me.dtpTo, True)
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(203, 155)
        Me.dtpTo.Margin = New System.Windows.Forms.Padding(1)
        Me.dtpTo.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(267, 22)
        Me.dtpTo.TabIndex = 59
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.tlpRooms)
        Me.Panel1.Controls.Add(Me.PictureBoxSystem)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(216, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 513)
        Me.Panel1.TabIndex = 60
        '
        'tlpRooms
        '
        Me.tlpRooms.BackColor = System.Drawing.Color.White
        Me.tlpRooms.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.InsetDouble
        Me.tlpRooms.ColumnCount = 1
        Me.tlpRooms.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tlpRooms.Controls.Add(Me.lblApartmentUZ, 0, 0)
        Me.tlpRooms.Controls.Add(Me.FlowLayoutPanel4, 0, 3)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsUZOFF, 0, 2)
        Me.tlpRooms.Controls.Add(Me.dgvGuestDoorsUZ, 0, 1)
        Me.tlpRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpRooms.Location = New System.Drawing.Point(0, 0)
        Me.tlpRooms.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpRooms.Name = "tlpRooms"
        Me.tlpRooms.RowCount = 4
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpRooms.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpRooms.Size = New System.Drawing.Size(216, 513)
        Me.tlpRooms.TabIndex = 0
        '
        'dgvGuestDoorsUZ
        '
        Me.dgvGuestDoorsUZ.AllowUserToAddRows = False
        Me.dgvGuestDoorsUZ.AllowUserToDeleteRows = False
        Me.dgvGuestDoorsUZ.AllowUserToResizeColumns = False
        Me.dgvGuestDoorsUZ.AllowUserToResizeRows = False
        Me.dgvGuestDoorsUZ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGuestDoorsUZ.BackgroundColor = System.Drawing.Color.White
        Me.dgvGuestDoorsUZ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvGuestDoorsUZ.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvGuestDoorsUZ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGuestDoorsUZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelectDoorUZ, Me.ColDoorNameUZ, Me.colRedBrGuestsUZ})
        Me.dgvGuestDoorsUZ.Location = New System.Drawing.Point(7, 26)
        Me.dgvGuestDoorsUZ.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGuestDoorsUZ.Name = "dgvGuestDoorsUZ"
        Me.dgvGuestDoorsUZ.RowHeadersVisible = False
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGuestDoorsUZ.RowsDefaultCellStyle = DataGridViewCellStyle30
        Me.dgvGuestDoorsUZ.Size = New System.Drawing.Size(202, 213)
        Me.dgvGuestDoorsUZ.TabIndex = 9
        '
        'flpDoorGroups
        '
        Me.flpDoorGroups.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.flpDoorGroups.AutoSize = True
        Me.flpDoorGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpDoorGroups.Controls.Add(Me.btnAllGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnClearGroups)
        Me.flpDoorGroups.Controls.Add(Me.btnRestoreGroups)
        Me.flpDoorGroups.Location = New System.Drawing.Point(33, 466)
        Me.flpDoorGroups.Margin = New System.Windows.Forms.Padding(0)
        Me.flpDoorGroups.Name = "flpDoorGroups"
        Me.flpDoorGroups.Size = New System.Drawing.Size(144, 39)
        Me.flpDoorGroups.TabIndex = 19
        '
        'btnAllGroups
        '
        Me.btnAllGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAllGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAllGroups.FlatAppearance.BorderSize = 0
        Me.btnAllGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAllGroups.Image = My.Resources.Resources.imgChecked
        Me.btnAllGroups.Location = New System.Drawing.Point(4, 1)
        Me.btnAllGroups.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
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
        Me.btnClearGroups.Image = My.Resources.Resources.imgUnchecked
        Me.btnClearGroups.Location = New System.Drawing.Point(52, 1)
        Me.btnClearGroups.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.btnClearGroups.Name = "btnClearGroups"
        Me.btnClearGroups.Size = New System.Drawing.Size(40, 37)
        Me.btnClearGroups.TabIndex = 1
        Me.btnClearGroups.UseVisualStyleBackColor = False
        '
        'btnRestoreGroups
        '
        Me.btnRestoreGroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnRestoreGroups.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRestoreGroups.FlatAppearance.BorderSize = 0
        Me.btnRestoreGroups.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestoreGroups.Image = My.Resources.Resources.imgRestore24x24
        Me.btnRestoreGroups.Location = New System.Drawing.Point(100, 1)
        Me.btnRestoreGroups.Margin = New System.Windows.Forms.Padding(4, 1, 4, 1)
        Me.btnRestoreGroups.Name = "btnRestoreGroups"
        Me.btnRestoreGroups.Size = New System.Drawing.Size(40, 37)
        Me.btnRestoreGroups.TabIndex = 2
        Me.btnRestoreGroups.UseVisualStyleBackColor = False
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
        Me.dgvGroupsOFF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectON, Me.colGroupNameOFF, Me.ColRedBrGroupOFF})
        Me.dgvGroupsOFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroupsOFF.Location = New System.Drawing.Point(5, 246)
        Me.dgvGroupsOFF.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGroupsOFF.Name = "dgvGroupsOFF"
        Me.dgvGroupsOFF.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroupsOFF.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGroupsOFF.Size = New System.Drawing.Size(200, 215)
        Me.dgvGroupsOFF.TabIndex = 10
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
        Me.dgvGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGroupSelectOFF, Me.colNameGroup, Me.ColRedBrGroup})
        Me.dgvGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvGroups.Location = New System.Drawing.Point(5, 22)
        Me.dgvGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGroups.Name = "dgvGroups"
        Me.dgvGroups.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvGroups.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvGroups.Size = New System.Drawing.Size(200, 215)
        Me.dgvGroups.TabIndex = 4
        '
        'lblGroup
        '
        Me.lblGroup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGroup.AutoSize = True
        Me.lblGroup.Location = New System.Drawing.Point(75, 1)
        Me.lblGroup.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(59, 16)
        Me.lblGroup.TabIndex = 16
        Me.lblGroup.Text = "lblGroup"
        Me.lblGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpMain
        '
        Me.tlpMain.BackColor = System.Drawing.Color.White
        Me.tlpMain.ColumnCount = 3
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.flpButtons, 1, 2)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel2, 0, 1)
        Me.tlpMain.Controls.Add(Me.dgvCards, 0, 0)
        Me.tlpMain.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.tlpMain.Controls.Add(Me.TableLayoutPanel1, 2, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.ForeColor = System.Drawing.Color.Black
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(5)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.Size = New System.Drawing.Size(943, 787)
        Me.tlpMain.TabIndex = 2
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(511, 200)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(432, 513)
        Me.TableLayoutPanel1.TabIndex = 61
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.flpDoorGroups, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblGroup, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvGroups, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.dgvGroupsOFF, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(210, 507)
        Me.TableLayoutPanel2.TabIndex = 61
        '
        'colRedBrCard
        '
        Me.colRedBrCard.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colRedBrCard.DataPropertyName = "RedBr"
        Me.colRedBrCard.HeaderText = "colRedBrCard"
        Me.colRedBrCard.MinimumWidth = 50
        Me.colRedBrCard.Name = "colRedBrCard"
        Me.colRedBrCard.ReadOnly = True
        Me.colRedBrCard.Width = 120
        '
        'colUZFunction
        '
        Me.colUZFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.colUZFunction.DataPropertyName = "UZCardFunction"
        Me.colUZFunction.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colUZFunction.HeaderText = "colUZFunction"
        Me.colUZFunction.Name = "colUZFunction"
        Me.colUZFunction.ReadOnly = True
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.DataPropertyName = "Detail1"
        Me.colDescription.HeaderText = "colDescription"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        '
        'ColEnd
        '
        Me.ColEnd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ColEnd.DataPropertyName = "ValidEnd"
        DataGridViewCellStyle3.Format = "HH:mm dd.MM.yyyy"
        Me.ColEnd.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColEnd.HeaderText = "ColEnd"
        Me.ColEnd.Name = "ColEnd"
        Me.ColEnd.ReadOnly = True
        Me.ColEnd.Width = 77
        '
        'ColAccessType
        '
        Me.ColAccessType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColAccessType.DataPropertyName = "AccessType"
        Me.ColAccessType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.ColAccessType.HeaderText = "ColAccessType"
        Me.ColAccessType.Name = "ColAccessType"
        Me.ColAccessType.ReadOnly = True
        Me.ColAccessType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColAccessType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ColBlacklisted
        '
        Me.ColBlacklisted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColBlacklisted.DataPropertyName = "Blacklisted"
        Me.ColBlacklisted.HeaderText = "ColBlacklisted"
        Me.ColBlacklisted.Name = "ColBlacklisted"
        Me.ColBlacklisted.ReadOnly = True
        '
        'colReplacedBy
        '
        Me.colReplacedBy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colReplacedBy.DataPropertyName = "ReplacedBy"
        Me.colReplacedBy.HeaderText = "colReplacedBy"
        Me.colReplacedBy.Name = "colReplacedBy"
        Me.colReplacedBy.ReadOnly = True
        Me.colReplacedBy.Width = 120
        '
        'colReplacing
        '
        Me.colReplacing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colReplacing.DataPropertyName = "Replacing"
        Me.colReplacing.HeaderText = "colReplacing"
        Me.colReplacing.Name = "colReplacing"
        Me.colReplacing.ReadOnly = True
        Me.colReplacing.Width = 120
        '
        'frmServiceCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 787)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmServiceCards"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmServiceCards"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBoxSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGuestDoorsUZOFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tlpRooms.ResumeLayout(False)
        Me.tlpRooms.PerformLayout()
        CType(Me.dgvGuestDoorsUZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpDoorGroups.ResumeLayout(False)
        CType(Me.dgvGroupsOFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblApartmentUZ As Label
    Friend WithEvents PictureBoxSystem As PictureBox
    Friend WithEvents lblUZCardType As Label
    Friend WithEvents ComboUZCardType As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents tlpRooms As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As FlowLayoutPanel
    Friend WithEvents btnClearDoorsUZ As Button
    Friend WithEvents btnRestoreDoorsUZ As Button
    Friend WithEvents dgvGuestDoorsUZOFF As DataGridView
    Friend WithEvents ColSelectDoorUZOff As DataGridViewImageColumn
    Friend WithEvents ColDoorNameUZOFF As DataGridViewTextBoxColumn
    Friend WithEvents colRedBrGuestsUZOFF As DataGridViewTextBoxColumn
    Friend WithEvents dgvGroupsOFF As DataGridView
    Friend WithEvents colGroupSelectON As DataGridViewImageColumn
    Friend WithEvents colGroupNameOFF As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroupOFF As DataGridViewTextBoxColumn
    Friend WithEvents dgvGuestDoorsUZ As DataGridView
    Friend WithEvents ColSelectDoorUZ As DataGridViewImageColumn
    Friend WithEvents ColDoorNameUZ As DataGridViewTextBoxColumn
    Friend WithEvents colRedBrGuestsUZ As DataGridViewTextBoxColumn
    Friend WithEvents dgvGroups As DataGridView
    Friend WithEvents colGroupSelectOFF As DataGridViewImageColumn
    Friend WithEvents colNameGroup As DataGridViewTextBoxColumn
    Friend WithEvents ColRedBrGroup As DataGridViewTextBoxColumn
    Friend WithEvents lblGroup As Label
    Friend WithEvents dgvCards As DataGridView
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents lblIDHex As Label
    Friend WithEvents lblCardIDHex As Label
    Friend WithEvents lblDescription As Label
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents ComboAccessType As ComboBox
    Friend WithEvents lblValidTo As Label
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents lblTimeZone As Label
    Friend WithEvents comboTimeZone As ComboBox
    Friend WithEvents btnTZInfo As Button
    Friend WithEvents CheckBlasklisted As CheckBox
    Friend WithEvents btnReplaceCard As Button
    Friend WithEvents btnWriteCard As Button
    Friend WithEvents btnAddCard As Button
    Friend WithEvents btnDeleteCard As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents btnFindCards As Button
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents flpDoorGroups As FlowLayoutPanel
    Friend WithEvents btnAllGroups As Button
    Friend WithEvents btnClearGroups As Button
    Friend WithEvents btnRestoreGroups As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents lblAccessType As Label
    Friend WithEvents colRedBrCard As DataGridViewTextBoxColumn
    Friend WithEvents colUZFunction As DataGridViewComboBoxColumn
    Friend WithEvents colDescription As DataGridViewTextBoxColumn
    Friend WithEvents ColEnd As DataGridViewTextBoxColumn
    Friend WithEvents ColAccessType As DataGridViewComboBoxColumn
    Friend WithEvents ColBlacklisted As DataGridViewCheckBoxColumn
    Friend WithEvents colReplacedBy As DataGridViewTextBoxColumn
    Friend WithEvents colReplacing As DataGridViewTextBoxColumn
End Class
