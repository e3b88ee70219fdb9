<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBlacklist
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpBlacklist = New System.Windows.Forms.TableLayoutPanel()
        Me.flpXPRButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnWriteCard = New System.Windows.Forms.Button()
        Me.btnClearBlacklist = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.dgvCards = New System.Windows.Forms.DataGridView()
        Me.colOwner = New LookupComboBoxColumn()
        Me.colRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUZID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBlacklisted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colValidTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAccessType = New LookupComboBoxColumn()
        Me.colReplacedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReplacing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flpUZButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnWriteCardUZ = New System.Windows.Forms.Button()
        Me.btnClearBlacklistUZ = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.flpUZTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblUZGroup = New System.Windows.Forms.Label()
        Me.picReader6 = New System.Windows.Forms.PictureBox()
        Me.picReader8 = New System.Windows.Forms.PictureBox()
        Me.picReader7 = New System.Windows.Forms.PictureBox()
        Me.flpXPRTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblXPRGroup = New System.Windows.Forms.Label()
        Me.picReader1 = New System.Windows.Forms.PictureBox()
        Me.picReader4 = New System.Windows.Forms.PictureBox()
        Me.picReader2 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.tlpBlacklist.SuspendLayout()
        Me.flpXPRButtons.SuspendLayout()
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpUZButtons.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.flpUZTitle.SuspendLayout()
        CType(Me.picReader6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.flpXPRTitle.SuspendLayout()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpBlacklist
        '
        Me.tlpBlacklist.ColumnCount = 4
        Me.tlpBlacklist.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpBlacklist.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBlacklist.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpBlacklist.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpBlacklist.Controls.Add(Me.flpXPRButtons, 2, 2)
        Me.tlpBlacklist.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.tlpBlacklist.Controls.Add(Me.dgvCards, 0, 0)
        Me.tlpBlacklist.Controls.Add(Me.flpUZButtons, 1, 2)
        Me.tlpBlacklist.Controls.Add(Me.FlowLayoutPanel1, 3, 2)
        Me.tlpBlacklist.Controls.Add(Me.flpUZTitle, 1, 1)
        Me.tlpBlacklist.Controls.Add(Me.flpXPRTitle, 2, 1)
        Me.tlpBlacklist.Controls.Add(Me.FlowLayoutPanel4, 3, 1)
        Me.tlpBlacklist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBlacklist.Location = New System.Drawing.Point(0, 0)
        Me.tlpBlacklist.Name = "tlpBlacklist"
        Me.tlpBlacklist.RowCount = 3
        Me.tlpBlacklist.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBlacklist.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBlacklist.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpBlacklist.Size = New System.Drawing.Size(874, 352)
        Me.tlpBlacklist.TabIndex = 0
        '
        'flpXPRButtons
        '
        Me.flpXPRButtons.AutoSize = True
        Me.flpXPRButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpXPRButtons.Controls.Add(Me.btnWriteCard)
        Me.flpXPRButtons.Controls.Add(Me.btnClearBlacklist)
        Me.flpXPRButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpXPRButtons.Location = New System.Drawing.Point(388, 278)
        Me.flpXPRButtons.Margin = New System.Windows.Forms.Padding(5, 0, 5, 3)
        Me.flpXPRButtons.MaximumSize = New System.Drawing.Size(0, 130)
        Me.flpXPRButtons.MinimumSize = New System.Drawing.Size(236, 2)
        Me.flpXPRButtons.Name = "flpXPRButtons"
        Me.flpXPRButtons.Size = New System.Drawing.Size(329, 71)
        Me.flpXPRButtons.TabIndex = 59
        '
        'btnWriteCard
        '
        Me.btnWriteCard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteCard.AutoSize = True
        Me.btnWriteCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWriteCard.BackColor = System.Drawing.Color.White
        Me.btnWriteCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWriteCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteCard.Image = My.Resources.Resources.imgReadCardData
        Me.btnWriteCard.Location = New System.Drawing.Point(5, 5)
        Me.btnWriteCard.Margin = New System.Windows.Forms.Padding(5)
        Me.btnWriteCard.Name = "btnWriteCard"
        Me.btnWriteCard.Size = New System.Drawing.Size(95, 58)
        Me.btnWriteCard.TabIndex = 57
        Me.btnWriteCard.Text = "btnWriteCard"
        Me.btnWriteCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWriteCard.UseVisualStyleBackColor = False
        '
        'btnClearBlacklist
        '
        Me.btnClearBlacklist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearBlacklist.AutoSize = True
        Me.btnClearBlacklist.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearBlacklist.BackColor = System.Drawing.Color.White
        Me.btnClearBlacklist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearBlacklist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearBlacklist.Image = My.Resources.Resources.imgReadCardData
        Me.btnClearBlacklist.Location = New System.Drawing.Point(110, 5)
        Me.btnClearBlacklist.Margin = New System.Windows.Forms.Padding(5)
        Me.btnClearBlacklist.Name = "btnClearBlacklist"
        Me.btnClearBlacklist.Size = New System.Drawing.Size(117, 58)
        Me.btnClearBlacklist.TabIndex = 58
        Me.btnClearBlacklist.Text = "btnClearBlacklist"
        Me.btnClearBlacklist.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClearBlacklist.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(3, 311)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 53
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'dgvCards
        '
        Me.dgvCards.AllowUserToAddRows = False
        Me.dgvCards.AllowUserToDeleteRows = False
        Me.dgvCards.BackgroundColor = System.Drawing.Color.White
        Me.dgvCards.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCards.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOwner, Me.colRedBr, Me.colUZID, Me.ColBlacklisted, Me.colValidTo, Me.ColDetail, Me.ColAccessType, Me.colReplacedBy, Me.colReplacing})
        Me.tlpBlacklist.SetColumnSpan(Me.dgvCards, 4)
        Me.dgvCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCards.Location = New System.Drawing.Point(3, 3)
        Me.dgvCards.Name = "dgvCards"
        Me.dgvCards.RowHeadersVisible = False
        Me.dgvCards.Size = New System.Drawing.Size(868, 228)
        Me.dgvCards.TabIndex = 55
        '
        'colOwner
        '
        Me.colOwner.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colOwner.DataPropertyName = "Owner"
        Me.colOwner.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colOwner.HeaderText = "colOwner"
        Me.colOwner.Name = "colOwner"
        Me.colOwner.ReadOnly = True
        Me.colOwner.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colRedBr
        '
        Me.colRedBr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colRedBr.DataPropertyName = "RedBr"
        Me.colRedBr.HeaderText = "colRedBr"
        Me.colRedBr.MaxInputLength = 14
        Me.colRedBr.Name = "colRedBr"
        Me.colRedBr.ReadOnly = True
        Me.colRedBr.Width = 120
        '
        'colUZID
        '
        Me.colUZID.DataPropertyName = "UZID"
        Me.colUZID.HeaderText = "PXP ID"
        Me.colUZID.Name = "colUZID"
        Me.colUZID.ReadOnly = True
        Me.colUZID.Visible = False
        '
        'ColBlacklisted
        '
        Me.ColBlacklisted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColBlacklisted.DataPropertyName = "Blacklisted"
        Me.ColBlacklisted.HeaderText = "ColBlacklisted"
        Me.ColBlacklisted.Name = "ColBlacklisted"
        Me.ColBlacklisted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColBlacklisted.Width = 98
        '
        'colValidTo
        '
        Me.colValidTo.DataPropertyName = "ValidEnd"
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = "1/1/2000"
        Me.colValidTo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colValidTo.HeaderText = "colValidTo"
        Me.colValidTo.Name = "colValidTo"
        Me.colValidTo.ReadOnly = True
        Me.colValidTo.Width = 80
        '
        'ColDetail
        '
        Me.ColDetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ColDetail.DataPropertyName = "Detail1"
        Me.ColDetail.HeaderText = "ColDetail"
        Me.ColDetail.MaxInputLength = 100
        Me.ColDetail.Name = "ColDetail"
        Me.ColDetail.ReadOnly = True
        '
        'ColAccessType
        '
        Me.ColAccessType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColAccessType.DataPropertyName = "AccessType"
        Me.ColAccessType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.ColAccessType.HeaderText = "ColAccessType"
        Me.ColAccessType.Name = "ColAccessType"
        Me.ColAccessType.ReadOnly = True
        Me.ColAccessType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColAccessType.Width = 106
        '
        'colReplacedBy
        '
        Me.colReplacedBy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colReplacedBy.DataPropertyName = "ReplacedBy"
        Me.colReplacedBy.HeaderText = "ReplacedBy"
        Me.colReplacedBy.Name = "colReplacedBy"
        Me.colReplacedBy.ReadOnly = True
        Me.colReplacedBy.Width = 130
        '
        'colReplacing
        '
        Me.colReplacing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colReplacing.DataPropertyName = "Replacing"
        Me.colReplacing.HeaderText = "colReplacing"
        Me.colReplacing.Name = "colReplacing"
        Me.colReplacing.ReadOnly = True
        Me.colReplacing.Width = 130
        '
        'flpUZButtons
        '
        Me.flpUZButtons.AutoSize = True
        Me.flpUZButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpUZButtons.Controls.Add(Me.btnWriteCardUZ)
        Me.flpUZButtons.Controls.Add(Me.btnClearBlacklistUZ)
        Me.flpUZButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpUZButtons.Location = New System.Drawing.Point(49, 278)
        Me.flpUZButtons.Margin = New System.Windows.Forms.Padding(5, 0, 5, 3)
        Me.flpUZButtons.MaximumSize = New System.Drawing.Size(0, 130)
        Me.flpUZButtons.MinimumSize = New System.Drawing.Size(272, 2)
        Me.flpUZButtons.Name = "flpUZButtons"
        Me.flpUZButtons.Size = New System.Drawing.Size(329, 71)
        Me.flpUZButtons.TabIndex = 60
        '
        'btnWriteCardUZ
        '
        Me.btnWriteCardUZ.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnWriteCardUZ.AutoSize = True
        Me.btnWriteCardUZ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWriteCardUZ.BackColor = System.Drawing.Color.White
        Me.btnWriteCardUZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWriteCardUZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteCardUZ.Image = My.Resources.Resources.imgReadCardData
        Me.btnWriteCardUZ.Location = New System.Drawing.Point(5, 5)
        Me.btnWriteCardUZ.Margin = New System.Windows.Forms.Padding(5)
        Me.btnWriteCardUZ.Name = "btnWriteCardUZ"
        Me.btnWriteCardUZ.Size = New System.Drawing.Size(113, 58)
        Me.btnWriteCardUZ.TabIndex = 58
        Me.btnWriteCardUZ.Text = "btnWriteCardUZ"
        Me.btnWriteCardUZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWriteCardUZ.UseVisualStyleBackColor = False
        '
        'btnClearBlacklistUZ
        '
        Me.btnClearBlacklistUZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearBlacklistUZ.AutoSize = True
        Me.btnClearBlacklistUZ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClearBlacklistUZ.BackColor = System.Drawing.Color.White
        Me.btnClearBlacklistUZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearBlacklistUZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearBlacklistUZ.Image = My.Resources.Resources.imgReadCardData
        Me.btnClearBlacklistUZ.Location = New System.Drawing.Point(128, 5)
        Me.btnClearBlacklistUZ.Margin = New System.Windows.Forms.Padding(5)
        Me.btnClearBlacklistUZ.Name = "btnClearBlacklistUZ"
        Me.btnClearBlacklistUZ.Size = New System.Drawing.Size(135, 58)
        Me.btnClearBlacklistUZ.TabIndex = 63
        Me.btnClearBlacklistUZ.Text = "btnClearBlacklistUZ"
        Me.btnClearBlacklistUZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClearBlacklistUZ.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnExit)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(730, 281)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(141, 68)
        Me.FlowLayoutPanel1.TabIndex = 61
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.BackColor = System.Drawing.Color.White
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(5, 5)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(67, 58)
        Me.btnSave.TabIndex = 56
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        Me.btnSave.Visible = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(81, 5)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 58)
        Me.btnExit.TabIndex = 54
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'flpUZTitle
        '
        Me.flpUZTitle.AutoSize = True
        Me.flpUZTitle.BackColor = System.Drawing.SystemColors.Info
        Me.flpUZTitle.Controls.Add(Me.lblUZGroup)
        Me.flpUZTitle.Controls.Add(Me.picReader6)
        Me.flpUZTitle.Controls.Add(Me.picReader8)
        Me.flpUZTitle.Controls.Add(Me.picReader7)
        Me.flpUZTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpUZTitle.Location = New System.Drawing.Point(47, 237)
        Me.flpUZTitle.Name = "flpUZTitle"
        Me.flpUZTitle.Size = New System.Drawing.Size(333, 38)
        Me.flpUZTitle.TabIndex = 62
        '
        'lblUZGroup
        '
        Me.lblUZGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUZGroup.AutoSize = True
        Me.lblUZGroup.BackColor = System.Drawing.Color.Beige
        Me.lblUZGroup.Location = New System.Drawing.Point(5, 11)
        Me.lblUZGroup.Margin = New System.Windows.Forms.Padding(5, 3, 5, 0)
        Me.lblUZGroup.Name = "lblUZGroup"
        Me.lblUZGroup.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lblUZGroup.Size = New System.Drawing.Size(61, 19)
        Me.lblUZGroup.TabIndex = 59
        Me.lblUZGroup.Text = "lblUZGroup"
        Me.lblUZGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picReader6
        '
        Me.picReader6.BackgroundImage = My.Resources.Resources.imgReader6
        Me.picReader6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader6.Location = New System.Drawing.Point(74, 3)
        Me.picReader6.Name = "picReader6"
        Me.picReader6.Size = New System.Drawing.Size(32, 32)
        Me.picReader6.TabIndex = 64
        Me.picReader6.TabStop = False
        '
        'picReader8
        '
        Me.picReader8.BackgroundImage = My.Resources.Resources.imgReader8
        Me.picReader8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader8.Location = New System.Drawing.Point(112, 3)
        Me.picReader8.Name = "picReader8"
        Me.picReader8.Size = New System.Drawing.Size(32, 32)
        Me.picReader8.TabIndex = 66
        Me.picReader8.TabStop = False
        '
        'picReader7
        '
        Me.picReader7.BackgroundImage = My.Resources.Resources.imgReader7
        Me.picReader7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader7.Location = New System.Drawing.Point(150, 3)
        Me.picReader7.Name = "picReader7"
        Me.picReader7.Size = New System.Drawing.Size(32, 32)
        Me.picReader7.TabIndex = 65
        Me.picReader7.TabStop = False
        '
        'flpXPRTitle
        '
        Me.flpXPRTitle.AutoSize = True
        Me.flpXPRTitle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpXPRTitle.BackColor = System.Drawing.SystemColors.Info
        Me.flpXPRTitle.Controls.Add(Me.lblXPRGroup)
        Me.flpXPRTitle.Controls.Add(Me.picReader1)
        Me.flpXPRTitle.Controls.Add(Me.picReader4)
        Me.flpXPRTitle.Controls.Add(Me.picReader2)
        Me.flpXPRTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpXPRTitle.Location = New System.Drawing.Point(386, 237)
        Me.flpXPRTitle.Name = "flpXPRTitle"
        Me.flpXPRTitle.Size = New System.Drawing.Size(333, 38)
        Me.flpXPRTitle.TabIndex = 63
        '
        'lblXPRGroup
        '
        Me.lblXPRGroup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblXPRGroup.AutoSize = True
        Me.lblXPRGroup.BackColor = System.Drawing.Color.Beige
        Me.lblXPRGroup.Location = New System.Drawing.Point(5, 11)
        Me.lblXPRGroup.Margin = New System.Windows.Forms.Padding(5, 3, 5, 0)
        Me.lblXPRGroup.Name = "lblXPRGroup"
        Me.lblXPRGroup.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lblXPRGroup.Size = New System.Drawing.Size(68, 19)
        Me.lblXPRGroup.TabIndex = 59
        Me.lblXPRGroup.Text = "lblXPRGroup"
        Me.lblXPRGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picReader1
        '
        Me.picReader1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader1.BackgroundImage = My.Resources.Resources.imgReader1
        Me.picReader1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader1.Location = New System.Drawing.Point(81, 3)
        Me.picReader1.Name = "picReader1"
        Me.picReader1.Size = New System.Drawing.Size(32, 32)
        Me.picReader1.TabIndex = 65
        Me.picReader1.TabStop = False
        '
        'picReader4
        '
        Me.picReader4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader4.BackgroundImage = My.Resources.Resources.imgReader4
        Me.picReader4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader4.Location = New System.Drawing.Point(119, 3)
        Me.picReader4.Name = "picReader4"
        Me.picReader4.Size = New System.Drawing.Size(32, 32)
        Me.picReader4.TabIndex = 67
        Me.picReader4.TabStop = False
        '
        'picReader2
        '
        Me.picReader2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader2.BackgroundImage = My.Resources.Resources.imgReader2
        Me.picReader2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader2.Location = New System.Drawing.Point(157, 3)
        Me.picReader2.Name = "picReader2"
        Me.picReader2.Size = New System.Drawing.Size(32, 32)
        Me.picReader2.TabIndex = 66
        Me.picReader2.TabStop = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.FlowLayoutPanel4.Controls.Add(Me.lblSelected)
        Me.FlowLayoutPanel4.Controls.Add(Me.lblCount)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(725, 243)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(146, 26)
        Me.FlowLayoutPanel4.TabIndex = 64
        '
        'lblSelected
        '
        Me.lblSelected.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSelected.AutoSize = True
        Me.lblSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.Location = New System.Drawing.Point(3, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(87, 20)
        Me.lblSelected.TabIndex = 70
        Me.lblSelected.Text = "lblSelected"
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount
        '
        Me.lblCount.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblCount.AutoSize = True
        Me.FlowLayoutPanel4.SetFlowBreak(Me.lblCount, True)
        Me.lblCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(96, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(19, 20)
        Me.lblCount.TabIndex = 69
        Me.lblCount.Text = "0"
        '
        'frmBlacklist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(874, 352)
        Me.Controls.Add(Me.tlpBlacklist)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "frmBlacklist"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmBlacklist"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tlpBlacklist.ResumeLayout(False)
        Me.tlpBlacklist.PerformLayout()
        Me.flpXPRButtons.ResumeLayout(False)
        Me.flpXPRButtons.PerformLayout()
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpUZButtons.ResumeLayout(False)
        Me.flpUZButtons.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.flpUZTitle.ResumeLayout(False)
        Me.flpUZTitle.PerformLayout()
        CType(Me.picReader6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.flpXPRTitle.ResumeLayout(False)
        Me.flpXPRTitle.PerformLayout()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpBlacklist As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dgvCards As DataGridView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnWriteCard As System.Windows.Forms.Button
    Friend WithEvents btnClearBlacklist As System.Windows.Forms.Button
    Friend WithEvents flpXPRButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpUZButtons As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnWriteCardUZ As System.Windows.Forms.Button
    Friend WithEvents lblXPRGroup As System.Windows.Forms.Label
    Friend WithEvents lblUZGroup As System.Windows.Forms.Label
    Friend WithEvents btnClearBlacklistUZ As System.Windows.Forms.Button
    Friend WithEvents picReader1 As System.Windows.Forms.PictureBox
    Friend WithEvents picReader2 As System.Windows.Forms.PictureBox
    Friend WithEvents picReader4 As System.Windows.Forms.PictureBox
    Friend WithEvents picReader6 As System.Windows.Forms.PictureBox
    Friend WithEvents picReader7 As System.Windows.Forms.PictureBox
    Friend WithEvents picReader8 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents flpUZTitle As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpXPRTitle As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents colOwner As DataGridViewComboBoxColumn
    Friend WithEvents colRedBr As DataGridViewTextBoxColumn
    Friend WithEvents colUZID As DataGridViewTextBoxColumn
    Friend WithEvents ColBlacklisted As DataGridViewCheckBoxColumn
    Friend WithEvents colValidTo As DataGridViewTextBoxColumn
    Friend WithEvents ColDetail As DataGridViewTextBoxColumn
    Friend WithEvents ColAccessType As DataGridViewComboBoxColumn
    Friend WithEvents colReplacedBy As DataGridViewTextBoxColumn
    Friend WithEvents colReplacing As DataGridViewTextBoxColumn
End Class
