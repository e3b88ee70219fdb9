<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoorGroups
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnAddAllDoorgroups = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.dgvDoorGroups = New BoundDataGridView()
        Me.ColRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDoors = New System.Windows.Forms.DataGridView()
        Me.colDoorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        CType(Me.dgvDoorGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDoors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.flpButtons, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDoorGroups, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvDoors, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(791, 687)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'flpButtons
        '
        Me.flpButtons.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.flpButtons.AutoSize = True
        Me.flpButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpButtons.Controls.Add(Me.btnDelete)
        Me.flpButtons.Controls.Add(Me.btnEdit)
        Me.flpButtons.Controls.Add(Me.btnAdd)
        Me.flpButtons.Controls.Add(Me.btnAddAllDoorgroups)
        Me.flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.flpButtons.Location = New System.Drawing.Point(61, 620)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(353, 64)
        Me.flpButtons.TabIndex = 80
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnDelete.AutoSize = True
        Me.btnDelete.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = Global.Key_Manager.My.Resources.Resources.imgBin
        Me.btnDelete.Location = New System.Drawing.Point(274, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(76, 58)
        Me.btnDelete.TabIndex = 64
        Me.btnDelete.Text = "btnDelete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.AutoSize = True
        Me.btnEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnEdit.BackColor = System.Drawing.Color.White
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Image = Global.Key_Manager.My.Resources.Resources.imgEdit
        Me.btnEdit.Location = New System.Drawing.Point(209, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(59, 58)
        Me.btnEdit.TabIndex = 63
        Me.btnEdit.Text = "btnEdit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEdit.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.AutoSize = True
        Me.btnAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = Global.Key_Manager.My.Resources.Resources.imgAdd
        Me.btnAdd.Location = New System.Drawing.Point(142, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(61, 58)
        Me.btnAdd.TabIndex = 51
        Me.btnAdd.Text = "btnAdd"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnAddAllDoorgroups
        '
        Me.btnAddAllDoorgroups.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAllDoorgroups.AutoSize = True
        Me.btnAddAllDoorgroups.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAddAllDoorgroups.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddAllDoorgroups.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAllDoorgroups.Image = Global.Key_Manager.My.Resources.Resources.imgAdd
        Me.btnAddAllDoorgroups.Location = New System.Drawing.Point(3, 3)
        Me.btnAddAllDoorgroups.Name = "btnAddAllDoorgroups"
        Me.btnAddAllDoorgroups.Size = New System.Drawing.Size(133, 58)
        Me.btnAddAllDoorgroups.TabIndex = 65
        Me.btnAddAllDoorgroups.Text = "Add all doorgroups"
        Me.btnAddAllDoorgroups.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddAllDoorgroups.UseVisualStyleBackColor = False
        Me.btnAddAllDoorgroups.Visible = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(3, 646)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 52
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'dgvDoorGroups
        '
        Me.dgvDoorGroups.AllowUserToAddRows = False
        Me.dgvDoorGroups.AllowUserToDeleteRows = False
        Me.dgvDoorGroups.AllowUserToOrderColumns = True
        Me.dgvDoorGroups.BackgroundColor = System.Drawing.Color.White
        Me.dgvDoorGroups.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvDoorGroups.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDoorGroups.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColRedBr, Me.colName})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvDoorGroups, 2)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDoorGroups.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDoorGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDoorGroups.Location = New System.Drawing.Point(4, 4)
        Me.dgvDoorGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDoorGroups.MultiSelect = False
        Me.dgvDoorGroups.Name = "dgvDoorGroups"
        Me.dgvDoorGroups.ReadOnly = True
        Me.dgvDoorGroups.RowHeadersVisible = False
        Me.dgvDoorGroups.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDoorGroups.Size = New System.Drawing.Size(409, 609)
        Me.dgvDoorGroups.TabIndex = 51
        '
        'ColRedBr
        '
        Me.ColRedBr.DataPropertyName = "RedBr"
        Me.ColRedBr.HeaderText = "#"
        Me.ColRedBr.MaxInputLength = 3
        Me.ColRedBr.Name = "ColRedBr"
        Me.ColRedBr.ReadOnly = True
        Me.ColRedBr.Width = 60
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.DataPropertyName = "Name"
        Me.colName.HeaderText = "colName"
        Me.colName.MaxInputLength = 50
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'dgvDoors
        '
        Me.dgvDoors.AllowUserToAddRows = False
        Me.dgvDoors.AllowUserToDeleteRows = False
        Me.dgvDoors.AllowUserToOrderColumns = True
        Me.dgvDoors.AllowUserToResizeRows = False
        Me.dgvDoors.BackgroundColor = System.Drawing.Color.White
        Me.dgvDoors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvDoors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDoors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDoorName})
        Me.dgvDoors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDoors.Location = New System.Drawing.Point(420, 3)
        Me.dgvDoors.MultiSelect = False
        Me.dgvDoors.Name = "dgvDoors"
        Me.dgvDoors.ReadOnly = True
        Me.dgvDoors.RowHeadersVisible = False
        Me.dgvDoors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvDoors.Size = New System.Drawing.Size(368, 611)
        Me.dgvDoors.TabIndex = 53
        '
        'colDoorName
        '
        Me.colDoorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDoorName.DataPropertyName = "Name"
        Me.colDoorName.HeaderText = "colDoorName"
        Me.colDoorName.Name = "colDoorName"
        Me.colDoorName.ReadOnly = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(730, 623)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'frmDoorGroups
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(791, 687)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "frmDoorGroups"
        Me.ShowIcon = False
        Me.Text = "frmALs"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        CType(Me.dgvDoorGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDoors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents dgvDoorGroups As DataGridView
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents dgvDoors As DataGridView
    Friend WithEvents colDoorName As DataGridViewTextBoxColumn
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnEdit As Button
    Friend WithEvents ColRedBr As DataGridViewTextBoxColumn
    Friend WithEvents colName As DataGridViewTextBoxColumn
    Friend WithEvents btnAddAllDoorgroups As Button
End Class
