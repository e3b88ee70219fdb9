<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplaceGuestCard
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
        Dim dgvCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnReplaceCard = New System.Windows.Forms.Button()
        Me.dgvCards = New System.Windows.Forms.DataGridView()
        Me.colRoom = New LookupComboBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBlacklisted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colRedBrCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReplacedBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReplacing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOfflineOnly = New System.Windows.Forms.Label()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.lblHelp = New System.Windows.Forms.Label()
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(919, 476)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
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
        Me.btnReplaceCard.Location = New System.Drawing.Point(795, 476)
        Me.btnReplaceCard.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.btnReplaceCard.Name = "btnReplaceCard"
        Me.btnReplaceCard.Size = New System.Drawing.Size(117, 58)
        Me.btnReplaceCard.TabIndex = 58
        Me.btnReplaceCard.Text = "btnReplaceCard"
        Me.btnReplaceCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReplaceCard.UseVisualStyleBackColor = False
        '
        'dgvCards
        '
        Me.dgvCards.AllowUserToAddRows = False
        Me.dgvCards.AllowUserToDeleteRows = False
        Me.dgvCards.AllowUserToResizeRows = False
        Me.dgvCards.BackgroundColor = System.Drawing.Color.White
        Me.dgvCards.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvCards.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgvCards.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCards.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRoom, Me.colDescription, Me.ColEnd, Me.ColBlacklisted, Me.colRedBrCard, Me.colReplacedBy, Me.colReplacing})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvCards, 5)
        dgvCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dgvCellStyle4.BackColor = System.Drawing.SystemColors.Window
        dgvCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dgvCellStyle4.ForeColor = System.Drawing.Color.Black
        dgvCellStyle4.SelectionBackColor = System.Drawing.Color.Yellow
        dgvCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        dgvCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCards.DefaultCellStyle = dgvCellStyle4
        Me.dgvCards.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCards.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCards.Location = New System.Drawing.Point(4, 4)
        Me.dgvCards.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCards.MultiSelect = False
        Me.dgvCards.Name = "dgvCards"
        Me.dgvCards.ReadOnly = True
        Me.dgvCards.RowHeadersVisible = False
        Me.dgvCards.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCards.ShowCellErrors = False
        Me.dgvCards.ShowRowErrors = False
        Me.dgvCards.Size = New System.Drawing.Size(972, 468)
        Me.dgvCards.TabIndex = 56
        '
        'colRoom
        '
        Me.colRoom.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRoom.DataPropertyName = "GuestRooms"
        Me.colRoom.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.colRoom.HeaderText = "colRoom"
        Me.colRoom.Name = "colRoom"
        Me.colRoom.ReadOnly = True
        Me.colRoom.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colRoom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colRoom.Width = 88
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
        DataGridViewCellStyle1.Format = "HH:mm dd.MM.yyyy"
        Me.ColEnd.DefaultCellStyle = DataGridViewCellStyle1
        Me.ColEnd.HeaderText = "ColEnd"
        Me.ColEnd.Name = "ColEnd"
        Me.ColEnd.ReadOnly = True
        Me.ColEnd.Width = 77
        '
        'ColBlacklisted
        '
        Me.ColBlacklisted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.ColBlacklisted.DataPropertyName = "Blacklisted"
        Me.ColBlacklisted.HeaderText = "ColBlacklisted"
        Me.ColBlacklisted.Name = "ColBlacklisted"
        Me.ColBlacklisted.ReadOnly = True
        Me.ColBlacklisted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColBlacklisted.Width = 119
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblOfflineOnly, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnReplaceCard, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvCards, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHelp, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(980, 534)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'lblOfflineOnly
        '
        Me.lblOfflineOnly.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblOfflineOnly.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOfflineOnly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOfflineOnly.Location = New System.Drawing.Point(108, 479)
        Me.lblOfflineOnly.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOfflineOnly.Name = "lblOfflineOnly"
        Me.lblOfflineOnly.Size = New System.Drawing.Size(681, 52)
        Me.lblOfflineOnly.TabIndex = 60
        Me.lblOfflineOnly.Text = "lblOfflineOnly"
        Me.lblOfflineOnly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(4, 492)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 52
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblHelp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHelp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHelp.Location = New System.Drawing.Point(49, 479)
        Me.lblHelp.Margin = New System.Windows.Forms.Padding(3)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(53, 52)
        Me.lblHelp.TabIndex = 59
        Me.lblHelp.Text = "lblHelp"
        Me.lblHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmReplaceGuestCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 534)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReplaceGuestCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmReplaceGuestCard"
        CType(Me.dgvCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonHelp As System.Windows.Forms.Button
    Friend WithEvents btnReplaceCard As System.Windows.Forms.Button
    Friend WithEvents dgvCards As System.Windows.Forms.DataGridView
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents lblOfflineOnly As System.Windows.Forms.Label

    Friend WithEvents colRoom As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBlacklisted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colRedBrCard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReplacedBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReplacing As DataGridViewTextBoxColumn
End Class
