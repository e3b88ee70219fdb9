<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCards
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnWord = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dgvUsersList = New ADGV.AdvancedDataGridView()
        Me.colUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRedBr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDetail1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValidStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValidEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvUsersList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonHelp)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPDF)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnExcel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnWord)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnPrint)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 447)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(863, 64)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(7, 19)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 56
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPDF.AutoSize = True
        Me.btnPDF.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPDF.Image = Global.Key_Manager.My.Resources.Resources.imgAdobe
        Me.btnPDF.Location = New System.Drawing.Point(82, 4)
        Me.btnPDF.Margin = New System.Windows.Forms.Padding(30, 3, 3, 3)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(53, 55)
        Me.btnPDF.TabIndex = 58
        Me.btnPDF.Text = "btnPDF"
        Me.btnPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPDF.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnExcel.AutoSize = True
        Me.btnExcel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExcel.Image = Global.Key_Manager.My.Resources.Resources.imgExcel
        Me.btnExcel.Location = New System.Drawing.Point(142, 4)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(58, 55)
        Me.btnExcel.TabIndex = 57
        Me.btnExcel.Text = "btnExcel"
        Me.btnExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'btnWord
        '
        Me.btnWord.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnWord.AutoSize = True
        Me.btnWord.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWord.Image = Global.Key_Manager.My.Resources.Resources.imgWord
        Me.btnWord.Location = New System.Drawing.Point(208, 4)
        Me.btnWord.Margin = New System.Windows.Forms.Padding(4)
        Me.btnWord.Name = "btnWord"
        Me.btnWord.Size = New System.Drawing.Size(58, 55)
        Me.btnWord.TabIndex = 60
        Me.btnWord.Text = "btnWord"
        Me.btnWord.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWord.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPrint.AutoSize = True
        Me.btnPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrint.Image = Global.Key_Manager.My.Resources.Resources.imgPrint
        Me.btnPrint.Location = New System.Drawing.Point(274, 4)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(53, 55)
        Me.btnPrint.TabIndex = 59
        Me.btnPrint.Text = "btnPrint"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvUsersList, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 514)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(876, 450)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 51
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'dgvUsersList
        '
        Me.dgvUsersList.AllowUserToAddRows = False
        Me.dgvUsersList.AllowUserToDeleteRows = False
        Me.dgvUsersList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUsersList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUserName, Me.colRedBr, Me.colDetail1, Me.colValidStart, Me.colValidEnd})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvUsersList, 2)
        Me.dgvUsersList.DefaultCellBehavior = ADGV.ADGVColumnHeaderCellBehavior.SortingFiltering
        Me.dgvUsersList.DefaultDateTimeGrouping = ADGV.ADGVFilterMenuDateTimeGrouping.Second
        Me.dgvUsersList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUsersList.Location = New System.Drawing.Point(3, 3)
        Me.dgvUsersList.Name = "dgvUsersList"
        Me.dgvUsersList.ReadOnly = True
        Me.dgvUsersList.Size = New System.Drawing.Size(934, 438)
        Me.dgvUsersList.TabIndex = 52
        '
        'colUserName
        '
        Me.colUserName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colUserName.DataPropertyName = "UserName"
        Me.colUserName.HeaderText = "colUserName"
        Me.colUserName.MinimumWidth = 22
        Me.colUserName.Name = "colUserName"
        Me.colUserName.ReadOnly = True
        Me.colUserName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colRedBr
        '
        Me.colRedBr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colRedBr.DataPropertyName = "RedBr"
        Me.colRedBr.HeaderText = "colRedBr"
        Me.colRedBr.MinimumWidth = 22
        Me.colRedBr.Name = "colRedBr"
        Me.colRedBr.ReadOnly = True
        Me.colRedBr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colRedBr.Width = 150
        '
        'colDetail1
        '
        Me.colDetail1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDetail1.DataPropertyName = "Detail1"
        Me.colDetail1.HeaderText = "colDetail1"
        Me.colDetail1.MinimumWidth = 22
        Me.colDetail1.Name = "colDetail1"
        Me.colDetail1.ReadOnly = True
        Me.colDetail1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colValidStart
        '
        Me.colValidStart.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colValidStart.DataPropertyName = "ValidStart"
        DataGridViewCellStyle3.Format = "yyyy.MM.dd HH:mm"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colValidStart.DefaultCellStyle = DataGridViewCellStyle3
        Me.colValidStart.HeaderText = "colValidStart"
        Me.colValidStart.MinimumWidth = 22
        Me.colValidStart.Name = "colValidStart"
        Me.colValidStart.ReadOnly = True
        Me.colValidStart.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colValidStart.Width = 150
        '
        'colValidEnd
        '
        Me.colValidEnd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colValidEnd.DataPropertyName = "ValidEnd"
        DataGridViewCellStyle4.Format = "yyyy.MM.dd HH:mm"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colValidEnd.DefaultCellStyle = DataGridViewCellStyle4
        Me.colValidEnd.HeaderText = "colValidEnd"
        Me.colValidEnd.MinimumWidth = 22
        Me.colValidEnd.Name = "colValidEnd"
        Me.colValidEnd.ReadOnly = True
        Me.colValidEnd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colValidEnd.Width = 150
        '
        'frmCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(940, 514)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "frmCards"
        Me.ShowIcon = False
        Me.Text = "frmCards"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvUsersList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnPDF As Button
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnExit As Button
    Friend WithEvents dgvUsersList As ADGV.AdvancedDataGridView
    Friend WithEvents btnWord As Button
    Friend WithEvents colUserName As DataGridViewTextBoxColumn
    Friend WithEvents colRedBr As DataGridViewTextBoxColumn
    Friend WithEvents colDetail1 As DataGridViewTextBoxColumn
    Friend WithEvents colValidStart As DataGridViewTextBoxColumn
    Friend WithEvents colValidEnd As DataGridViewTextBoxColumn
End Class
