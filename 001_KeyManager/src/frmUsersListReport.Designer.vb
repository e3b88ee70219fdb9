<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsersListReport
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
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBoxEmployeeId = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDepartmentName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxFoto = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEmails = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPhones = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail1 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail2 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail3 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail4 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail5 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDetail6 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPdf = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnWord = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.dgvUsersList = New ADGV.AdvancedDataGridView()
        Me.dgvcName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcEmployeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDepartmentName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcFoto = New System.Windows.Forms.DataGridViewImageColumn()
        Me.dgvcEmails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcPhones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDetail6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.dgvUsersList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.875!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvUsersList, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(874, 608)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(9, 563)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 57
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(808, 541)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 52
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxEmployeeId)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDepartmentName)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxFoto)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxEmails)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxPhones)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail1)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail2)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail3)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail4)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail5)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBoxDetail6)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(828, 56)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'CheckBoxEmployeeId
        '
        Me.CheckBoxEmployeeId.AutoSize = True
        Me.CheckBoxEmployeeId.Checked = True
        Me.CheckBoxEmployeeId.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEmployeeId.Location = New System.Drawing.Point(4, 4)
        Me.CheckBoxEmployeeId.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxEmployeeId.Name = "CheckBoxEmployeeId"
        Me.CheckBoxEmployeeId.Size = New System.Drawing.Size(161, 20)
        Me.CheckBoxEmployeeId.TabIndex = 0
        Me.CheckBoxEmployeeId.Text = "CheckBoxEmployeeId"
        Me.CheckBoxEmployeeId.UseVisualStyleBackColor = True
        '
        'CheckBoxDepartmentName
        '
        Me.CheckBoxDepartmentName.AutoSize = True
        Me.CheckBoxDepartmentName.Checked = True
        Me.CheckBoxDepartmentName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDepartmentName.Location = New System.Drawing.Point(173, 4)
        Me.CheckBoxDepartmentName.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDepartmentName.Name = "CheckBoxDepartmentName"
        Me.CheckBoxDepartmentName.Size = New System.Drawing.Size(195, 20)
        Me.CheckBoxDepartmentName.TabIndex = 1
        Me.CheckBoxDepartmentName.Text = "CheckBoxDepartmentName"
        Me.CheckBoxDepartmentName.UseVisualStyleBackColor = True
        '
        'CheckBoxFoto
        '
        Me.CheckBoxFoto.AutoSize = True
        Me.CheckBoxFoto.Checked = True
        Me.CheckBoxFoto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxFoto.Location = New System.Drawing.Point(376, 4)
        Me.CheckBoxFoto.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxFoto.Name = "CheckBoxFoto"
        Me.CheckBoxFoto.Size = New System.Drawing.Size(115, 20)
        Me.CheckBoxFoto.TabIndex = 2
        Me.CheckBoxFoto.Text = "CheckBoxFoto"
        Me.CheckBoxFoto.UseVisualStyleBackColor = True
        '
        'CheckBoxEmails
        '
        Me.CheckBoxEmails.AutoSize = True
        Me.CheckBoxEmails.Checked = True
        Me.CheckBoxEmails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEmails.Location = New System.Drawing.Point(499, 4)
        Me.CheckBoxEmails.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxEmails.Name = "CheckBoxEmails"
        Me.CheckBoxEmails.Size = New System.Drawing.Size(129, 20)
        Me.CheckBoxEmails.TabIndex = 3
        Me.CheckBoxEmails.Text = "CheckBoxEmails"
        Me.CheckBoxEmails.UseVisualStyleBackColor = True
        '
        'CheckBoxPhones
        '
        Me.CheckBoxPhones.AutoSize = True
        Me.CheckBoxPhones.Checked = True
        Me.CheckBoxPhones.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPhones.Location = New System.Drawing.Point(636, 4)
        Me.CheckBoxPhones.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxPhones.Name = "CheckBoxPhones"
        Me.CheckBoxPhones.Size = New System.Drawing.Size(134, 20)
        Me.CheckBoxPhones.TabIndex = 4
        Me.CheckBoxPhones.Text = "CheckBoxPhones"
        Me.CheckBoxPhones.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail1
        '
        Me.CheckBoxDetail1.AutoSize = True
        Me.CheckBoxDetail1.Checked = True
        Me.CheckBoxDetail1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDetail1.Location = New System.Drawing.Point(4, 32)
        Me.CheckBoxDetail1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail1.Name = "CheckBoxDetail1"
        Me.CheckBoxDetail1.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail1.TabIndex = 5
        Me.CheckBoxDetail1.Text = "CheckBoxDetail1"
        Me.CheckBoxDetail1.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail2
        '
        Me.CheckBoxDetail2.AutoSize = True
        Me.CheckBoxDetail2.Location = New System.Drawing.Point(142, 32)
        Me.CheckBoxDetail2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail2.Name = "CheckBoxDetail2"
        Me.CheckBoxDetail2.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail2.TabIndex = 7
        Me.CheckBoxDetail2.Text = "CheckBoxDetail2"
        Me.CheckBoxDetail2.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail3
        '
        Me.CheckBoxDetail3.AutoSize = True
        Me.CheckBoxDetail3.Location = New System.Drawing.Point(280, 32)
        Me.CheckBoxDetail3.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail3.Name = "CheckBoxDetail3"
        Me.CheckBoxDetail3.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail3.TabIndex = 8
        Me.CheckBoxDetail3.Text = "CheckBoxDetail3"
        Me.CheckBoxDetail3.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail4
        '
        Me.CheckBoxDetail4.AutoSize = True
        Me.CheckBoxDetail4.Location = New System.Drawing.Point(418, 32)
        Me.CheckBoxDetail4.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail4.Name = "CheckBoxDetail4"
        Me.CheckBoxDetail4.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail4.TabIndex = 9
        Me.CheckBoxDetail4.Text = "CheckBoxDetail4"
        Me.CheckBoxDetail4.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail5
        '
        Me.CheckBoxDetail5.AutoSize = True
        Me.CheckBoxDetail5.Location = New System.Drawing.Point(556, 32)
        Me.CheckBoxDetail5.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail5.Name = "CheckBoxDetail5"
        Me.CheckBoxDetail5.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail5.TabIndex = 10
        Me.CheckBoxDetail5.Text = "CheckBoxDetail5"
        Me.CheckBoxDetail5.UseVisualStyleBackColor = True
        '
        'CheckBoxDetail6
        '
        Me.CheckBoxDetail6.AutoSize = True
        Me.CheckBoxDetail6.Location = New System.Drawing.Point(694, 32)
        Me.CheckBoxDetail6.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxDetail6.Name = "CheckBoxDetail6"
        Me.CheckBoxDetail6.Size = New System.Drawing.Size(130, 20)
        Me.CheckBoxDetail6.TabIndex = 11
        Me.CheckBoxDetail6.Text = "CheckBoxDetail2"
        Me.CheckBoxDetail6.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.Controls.Add(Me.btnPdf)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnExcel)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnWord)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(60, 536)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(330, 68)
        Me.FlowLayoutPanel2.TabIndex = 4
        '
        'btnPdf
        '
        Me.btnPdf.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPdf.AutoSize = True
        Me.btnPdf.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPdf.Image = My.Resources.Resources.imgAdobe
        Me.btnPdf.Location = New System.Drawing.Point(40, 5)
        Me.btnPdf.Margin = New System.Windows.Forms.Padding(40, 4, 4, 4)
        Me.btnPdf.Name = "btnPdf"
        Me.btnPdf.Size = New System.Drawing.Size(56, 58)
        Me.btnPdf.TabIndex = 61
        Me.btnPdf.Text = "btnPdf"
        Me.btnPdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPdf.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnExcel.AutoSize = True
        Me.btnExcel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExcel.Image = My.Resources.Resources.imgExcel
        Me.btnExcel.Location = New System.Drawing.Point(105, 5)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(69, 58)
        Me.btnExcel.TabIndex = 60
        Me.btnExcel.Text = "btnExcel"
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'btnWord
        '
        Me.btnWord.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnWord.AutoSize = True
        Me.btnWord.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWord.Image = My.Resources.Resources.imgWord
        Me.btnWord.Location = New System.Drawing.Point(184, 5)
        Me.btnWord.Margin = New System.Windows.Forms.Padding(5)
        Me.btnWord.Name = "btnWord"
        Me.btnWord.Size = New System.Drawing.Size(69, 58)
        Me.btnWord.TabIndex = 63
        Me.btnWord.Text = "btnWord"
        Me.btnWord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWord.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPrint.AutoSize = True
        Me.btnPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrint.Image = My.Resources.Resources.imgPrint
        Me.btnPrint.Location = New System.Drawing.Point(263, 5)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(62, 58)
        Me.btnPrint.TabIndex = 62
        Me.btnPrint.Text = "btnPrint"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'dgvUsersList
        '
        Me.dgvUsersList.AllowUserToAddRows = False
        Me.dgvUsersList.AllowUserToDeleteRows = False
        Me.dgvUsersList.AllowUserToOrderColumns = True
        Me.dgvUsersList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgvUsersList.BackgroundColor = System.Drawing.Color.White
        Me.dgvUsersList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUsersList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgvcName, Me.dgvcEmployeeID, Me.dgvcDepartmentName, Me.dgvcFoto, Me.dgvcEmails, Me.dgvcPhones, Me.dgvcDetail1, Me.dgvcDetail2, Me.dgvcDetail3, Me.dgvcDetail4, Me.dgvcDetail5, Me.dgvcDetail6})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvUsersList, 3)
        Me.dgvUsersList.DefaultCellBehavior = ADGV.ADGVColumnHeaderCellBehavior.SortingFiltering
        Me.dgvUsersList.DefaultDateTimeGrouping = CType(6, ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgvUsersList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUsersList.Location = New System.Drawing.Point(4, 68)
        Me.dgvUsersList.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvUsersList.MultiSelect = False
        Me.dgvUsersList.Name = "dgvUsersList"
        Me.dgvUsersList.ReadOnly = True
        Me.dgvUsersList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.dgvUsersList.RowHeadersVisible = False
        Me.dgvUsersList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvUsersList.Size = New System.Drawing.Size(866, 460)
        Me.dgvUsersList.TabIndex = 12
        '
        'dgvcName
        '
        Me.dgvcName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcName.DataPropertyName = "Name"
        Me.dgvcName.HeaderText = "dgvcName"
        Me.dgvcName.MinimumWidth = 22
        Me.dgvcName.Name = "dgvcName"
        Me.dgvcName.ReadOnly = True
        Me.dgvcName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcName.Width = 250
        '
        'dgvcEmployeeID
        '
        Me.dgvcEmployeeID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcEmployeeID.DataPropertyName = "EmployeeID"
        Me.dgvcEmployeeID.HeaderText = "dgvcEmployeeID"
        Me.dgvcEmployeeID.MinimumWidth = 22
        Me.dgvcEmployeeID.Name = "dgvcEmployeeID"
        Me.dgvcEmployeeID.ReadOnly = True
        Me.dgvcEmployeeID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcEmployeeID.Width = 150
        '
        'dgvcDepartmentName
        '
        Me.dgvcDepartmentName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcDepartmentName.DataPropertyName = "DepartmentName"
        Me.dgvcDepartmentName.HeaderText = "dgvcDepartmentName"
        Me.dgvcDepartmentName.MinimumWidth = 22
        Me.dgvcDepartmentName.Name = "dgvcDepartmentName"
        Me.dgvcDepartmentName.ReadOnly = True
        Me.dgvcDepartmentName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDepartmentName.Width = 150
        '
        'dgvcFoto
        '
        Me.dgvcFoto.DataPropertyName = "Foto"
        Me.dgvcFoto.HeaderText = "dgvcFoto"
        Me.dgvcFoto.MinimumWidth = 22
        Me.dgvcFoto.Name = "dgvcFoto"
        Me.dgvcFoto.ReadOnly = True
        Me.dgvcFoto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'dgvcEmails
        '
        Me.dgvcEmails.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcEmails.DataPropertyName = "Emails"
        Me.dgvcEmails.HeaderText = "dgvcEmails"
        Me.dgvcEmails.MinimumWidth = 22
        Me.dgvcEmails.Name = "dgvcEmails"
        Me.dgvcEmails.ReadOnly = True
        Me.dgvcEmails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcEmails.Width = 150
        '
        'dgvcPhones
        '
        Me.dgvcPhones.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.dgvcPhones.DataPropertyName = "Phones"
        Me.dgvcPhones.HeaderText = "dgvcPhones"
        Me.dgvcPhones.MinimumWidth = 22
        Me.dgvcPhones.Name = "dgvcPhones"
        Me.dgvcPhones.ReadOnly = True
        Me.dgvcPhones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcPhones.Width = 150
        '
        'dgvcDetail1
        '
        Me.dgvcDetail1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail1.DataPropertyName = "Detail1"
        Me.dgvcDetail1.HeaderText = "dgvcDetail1"
        Me.dgvcDetail1.MinimumWidth = 22
        Me.dgvcDetail1.Name = "dgvcDetail1"
        Me.dgvcDetail1.ReadOnly = True
        Me.dgvcDetail1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'dgvcDetail2
        '
        Me.dgvcDetail2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail2.DataPropertyName = "Detail2"
        Me.dgvcDetail2.HeaderText = "dgvcDetail2"
        Me.dgvcDetail2.MinimumWidth = 22
        Me.dgvcDetail2.Name = "dgvcDetail2"
        Me.dgvcDetail2.ReadOnly = True
        Me.dgvcDetail2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDetail2.Visible = False
        '
        'dgvcDetail3
        '
        Me.dgvcDetail3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail3.DataPropertyName = "Detail3"
        Me.dgvcDetail3.HeaderText = "dgvcDetail3"
        Me.dgvcDetail3.MinimumWidth = 22
        Me.dgvcDetail3.Name = "dgvcDetail3"
        Me.dgvcDetail3.ReadOnly = True
        Me.dgvcDetail3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDetail3.Visible = False
        '
        'dgvcDetail4
        '
        Me.dgvcDetail4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail4.DataPropertyName = "Detail4"
        Me.dgvcDetail4.HeaderText = "dgvcDetail4"
        Me.dgvcDetail4.MinimumWidth = 22
        Me.dgvcDetail4.Name = "dgvcDetail4"
        Me.dgvcDetail4.ReadOnly = True
        Me.dgvcDetail4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDetail4.Visible = False
        '
        'dgvcDetail5
        '
        Me.dgvcDetail5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail5.DataPropertyName = "Detail5"
        Me.dgvcDetail5.HeaderText = "dgvcDetail5"
        Me.dgvcDetail5.MinimumWidth = 22
        Me.dgvcDetail5.Name = "dgvcDetail5"
        Me.dgvcDetail5.ReadOnly = True
        Me.dgvcDetail5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDetail5.Visible = False
        '
        'dgvcDetail6
        '
        Me.dgvcDetail6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvcDetail6.DataPropertyName = "Detail6"
        Me.dgvcDetail6.HeaderText = "dgvcDetail6"
        Me.dgvcDetail6.MinimumWidth = 22
        Me.dgvcDetail6.Name = "dgvcDetail6"
        Me.dgvcDetail6.ReadOnly = True
        Me.dgvcDetail6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.dgvcDetail6.Visible = False
        '
        'frmUsersListReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(874, 608)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUsersListReport"
        Me.Text = "frmUsersListReport"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.dgvUsersList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents dgvUsersList As ADGV.AdvancedDataGridView
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents CheckBoxEmployeeId As CheckBox
    Friend WithEvents CheckBoxDepartmentName As CheckBox
    Friend WithEvents CheckBoxFoto As CheckBox
    Friend WithEvents CheckBoxEmails As CheckBox
    Friend WithEvents CheckBoxPhones As CheckBox
    Friend WithEvents CheckBoxDetail1 As CheckBox
    Friend WithEvents CheckBoxDetail2 As CheckBox
    Friend WithEvents CheckBoxDetail3 As CheckBox
    Friend WithEvents CheckBoxDetail4 As CheckBox
    Friend WithEvents CheckBoxDetail5 As CheckBox
    Friend WithEvents CheckBoxDetail6 As CheckBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents btnPdf As Button
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents dgvcName As DataGridViewTextBoxColumn
    Friend WithEvents dgvcEmployeeID As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDepartmentName As DataGridViewTextBoxColumn
    Friend WithEvents dgvcFoto As DataGridViewImageColumn
    Friend WithEvents dgvcEmails As DataGridViewTextBoxColumn
    Friend WithEvents dgvcPhones As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail1 As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail2 As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail3 As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail4 As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail5 As DataGridViewTextBoxColumn
    Friend WithEvents dgvcDetail6 As DataGridViewTextBoxColumn
    Friend WithEvents btnWord As Button
End Class
