<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportUsers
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
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblSheet = New System.Windows.Forms.Label()
        Me.txtExcelSeet = New System.Windows.Forms.TextBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnCheckData = New System.Windows.Forms.Button()
        Me.btnOpenExcel = New System.Windows.Forms.Button()
        Me.dgvExcel = New System.Windows.Forms.DataGridView()
        Me.dgvColumns = New System.Windows.Forms.DataGridView()
        Me.colUserField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExcelCol = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.txtExcelFile = New System.Windows.Forms.TextBox()
        Me.lblDefaultDepartment = New System.Windows.Forms.Label()
        Me.ComboDepartment = New System.Windows.Forms.ComboBox()
        Me.pbProgress = New System.Windows.Forms.ProgressBar()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtStatus, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblProgress, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSheet, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExcelSeet, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnImport, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCheckData, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOpenExcel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvExcel, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvColumns, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExcelFile, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDefaultDepartment, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboDepartment, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pbProgress, 3, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1008, 761)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txtStatus
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtStatus, 2)
        Me.txtStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStatus.Location = New System.Drawing.Point(534, 78)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(471, 263)
        Me.txtStatus.TabIndex = 18
        '
        'lblProgress
        '
        Me.lblProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblProgress.Location = New System.Drawing.Point(534, 39)
        Me.lblProgress.Margin = New System.Windows.Forms.Padding(3)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(80, 28)
        Me.lblProgress.TabIndex = 17
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSheet
        '
        Me.lblSheet.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSheet.AutoSize = True
        Me.lblSheet.Location = New System.Drawing.Point(534, 10)
        Me.lblSheet.Name = "lblSheet"
        Me.lblSheet.Size = New System.Drawing.Size(57, 16)
        Me.lblSheet.TabIndex = 12
        Me.lblSheet.Text = "lblSheet"
        '
        'txtExcelSeet
        '
        Me.txtExcelSeet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExcelSeet.Location = New System.Drawing.Point(620, 8)
        Me.txtExcelSeet.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.txtExcelSeet.Name = "txtExcelSeet"
        Me.txtExcelSeet.Size = New System.Drawing.Size(385, 22)
        Me.txtExcelSeet.TabIndex = 7
        '
        'btnImport
        '
        Me.btnImport.AutoSize = True
        Me.btnImport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnImport.Enabled = False
        Me.btnImport.Location = New System.Drawing.Point(4, 74)
        Me.btnImport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(132, 266)
        Me.btnImport.TabIndex = 5
        Me.btnImport.Text = "btnImport"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnCheckData
        '
        Me.btnCheckData.AutoSize = True
        Me.btnCheckData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCheckData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCheckData.Enabled = False
        Me.btnCheckData.Location = New System.Drawing.Point(4, 40)
        Me.btnCheckData.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCheckData.Name = "btnCheckData"
        Me.btnCheckData.Size = New System.Drawing.Size(132, 26)
        Me.btnCheckData.TabIndex = 4
        Me.btnCheckData.Text = "btnCheckData"
        Me.btnCheckData.UseVisualStyleBackColor = True
        '
        'btnOpenExcel
        '
        Me.btnOpenExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOpenExcel.Location = New System.Drawing.Point(4, 4)
        Me.btnOpenExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnOpenExcel.Name = "btnOpenExcel"
        Me.btnOpenExcel.Size = New System.Drawing.Size(132, 28)
        Me.btnOpenExcel.TabIndex = 0
        Me.btnOpenExcel.Text = "btnOpenExcel"
        Me.btnOpenExcel.UseVisualStyleBackColor = True
        '
        'dgvExcel
        '
        Me.dgvExcel.AllowUserToAddRows = False
        Me.dgvExcel.AllowUserToDeleteRows = False
        Me.dgvExcel.AllowUserToResizeRows = False
        Me.dgvExcel.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvExcel.BackgroundColor = System.Drawing.Color.White
        Me.dgvExcel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvExcel, 4)
        Me.dgvExcel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExcel.Enabled = False
        Me.dgvExcel.Location = New System.Drawing.Point(4, 378)
        Me.dgvExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvExcel.Name = "dgvExcel"
        Me.dgvExcel.RowHeadersVisible = False
        Me.dgvExcel.Size = New System.Drawing.Size(1000, 379)
        Me.dgvExcel.TabIndex = 1
        '
        'dgvColumns
        '
        Me.dgvColumns.AllowUserToAddRows = False
        Me.dgvColumns.AllowUserToDeleteRows = False
        Me.dgvColumns.AllowUserToResizeColumns = False
        Me.dgvColumns.AllowUserToResizeRows = False
        Me.dgvColumns.BackgroundColor = System.Drawing.Color.White
        Me.dgvColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUserField, Me.colExcelCol})
        Me.dgvColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvColumns.Enabled = False
        Me.dgvColumns.Location = New System.Drawing.Point(144, 40)
        Me.dgvColumns.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvColumns.MaximumSize = New System.Drawing.Size(0, 300)
        Me.dgvColumns.Name = "dgvColumns"
        Me.dgvColumns.RowHeadersVisible = False
        Me.TableLayoutPanel1.SetRowSpan(Me.dgvColumns, 2)
        Me.dgvColumns.Size = New System.Drawing.Size(383, 300)
        Me.dgvColumns.TabIndex = 2
        '
        'colUserField
        '
        Me.colUserField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colUserField.HeaderText = "colUserField"
        Me.colUserField.Name = "colUserField"
        Me.colUserField.ReadOnly = True
        Me.colUserField.Width = 110
        '
        'colExcelCol
        '
        Me.colExcelCol.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colExcelCol.HeaderText = "colExcelCol"
        Me.colExcelCol.Name = "colExcelCol"
        '
        'txtExcelFile
        '
        Me.txtExcelFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExcelFile.Location = New System.Drawing.Point(143, 8)
        Me.txtExcelFile.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.txtExcelFile.Name = "txtExcelFile"
        Me.txtExcelFile.Size = New System.Drawing.Size(385, 22)
        Me.txtExcelFile.TabIndex = 6
        '
        'lblDefaultDepartment
        '
        Me.lblDefaultDepartment.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDefaultDepartment.AutoSize = True
        Me.lblDefaultDepartment.Location = New System.Drawing.Point(3, 351)
        Me.lblDefaultDepartment.Name = "lblDefaultDepartment"
        Me.lblDefaultDepartment.Size = New System.Drawing.Size(134, 16)
        Me.lblDefaultDepartment.TabIndex = 8
        Me.lblDefaultDepartment.Text = "lblDefaultDepartment"
        '
        'ComboDepartment
        '
        Me.ComboDepartment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboDepartment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboDepartment.FormattingEnabled = True
        Me.ComboDepartment.Location = New System.Drawing.Point(143, 347)
        Me.ComboDepartment.MaxLength = 255
        Me.ComboDepartment.Name = "ComboDepartment"
        Me.ComboDepartment.Size = New System.Drawing.Size(385, 24)
        Me.ComboDepartment.TabIndex = 9
        '
        'pbProgress
        '
        Me.pbProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbProgress.Location = New System.Drawing.Point(620, 39)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(385, 28)
        Me.pbProgress.TabIndex = 19
        '
        'frmImportUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 761)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmImportUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmImportUsers"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnOpenExcel As Button
    Friend WithEvents dgvExcel As DataGridView
    Friend WithEvents btnImport As Button
    Friend WithEvents btnCheckData As Button
    Friend WithEvents txtExcelSeet As TextBox
    Friend WithEvents txtExcelFile As TextBox
    Friend WithEvents lblDefaultDepartment As Label
    Friend WithEvents ComboDepartment As ComboBox
    Friend WithEvents lblSheet As Label
    Friend WithEvents dgvColumns As DataGridView
    Friend WithEvents colUserField As DataGridViewTextBoxColumn
    Friend WithEvents colExcelCol As DataGridViewComboBoxColumn
    Friend WithEvents lblProgress As Label
    Friend WithEvents txtStatus As TextBox
    Friend WithEvents pbProgress As ProgressBar
End Class
