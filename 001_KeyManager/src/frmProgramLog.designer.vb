<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgramLog
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.flpButtons = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnPDF = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnWord = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.flpFilter = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.dgvEvents = New ADGV.AdvancedDataGridView()
        Me.colEventTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOperatorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvennt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDetail1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCardID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flpButtons.SuspendLayout()
        Me.flpFilter.SuspendLayout()
        CType(Me.dgvEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.flpButtons, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnExit, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.flpFilter, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnReport, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvEvents, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(976, 446)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'flpButtons
        '
        Me.flpButtons.AutoSize = True
        Me.flpButtons.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpButtons.Controls.Add(Me.btnPDF)
        Me.flpButtons.Controls.Add(Me.btnExcel)
        Me.flpButtons.Controls.Add(Me.btnWord)
        Me.flpButtons.Controls.Add(Me.btnPrint)
        Me.flpButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpButtons.Enabled = False
        Me.flpButtons.Location = New System.Drawing.Point(60, 374)
        Me.flpButtons.Margin = New System.Windows.Forms.Padding(4)
        Me.flpButtons.Name = "flpButtons"
        Me.flpButtons.Size = New System.Drawing.Size(817, 68)
        Me.flpButtons.TabIndex = 54
        '
        'btnPDF
        '
        Me.btnPDF.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPDF.AutoSize = True
        Me.btnPDF.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPDF.Image = My.Resources.Resources.imgAdobe
        Me.btnPDF.Location = New System.Drawing.Point(4, 5)
        Me.btnPDF.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPDF.Name = "btnPDF"
        Me.btnPDF.Size = New System.Drawing.Size(63, 58)
        Me.btnPDF.TabIndex = 52
        Me.btnPDF.Text = "btnPDF"
        Me.btnPDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPDF.UseVisualStyleBackColor = False
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnExcel.AutoSize = True
        Me.btnExcel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExcel.Image = My.Resources.Resources.imgExcel
        Me.btnExcel.Location = New System.Drawing.Point(76, 5)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(5)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(69, 58)
        Me.btnExcel.TabIndex = 51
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
        Me.btnWord.Location = New System.Drawing.Point(155, 5)
        Me.btnWord.Margin = New System.Windows.Forms.Padding(5)
        Me.btnWord.Name = "btnWord"
        Me.btnWord.Size = New System.Drawing.Size(69, 58)
        Me.btnWord.TabIndex = 54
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
        Me.btnPrint.Location = New System.Drawing.Point(234, 5)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(62, 58)
        Me.btnPrint.TabIndex = 53
        Me.btnPrint.Text = "btnPrint"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(9, 401)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 55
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
        Me.btnExit.Location = New System.Drawing.Point(910, 379)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 50
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'flpFilter
        '
        Me.flpFilter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpFilter.AutoSize = True
        Me.flpFilter.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.flpFilter, 2)
        Me.flpFilter.Controls.Add(Me.lblDate)
        Me.flpFilter.Controls.Add(Me.dtpFrom)
        Me.flpFilter.Controls.Add(Me.Label2)
        Me.flpFilter.Controls.Add(Me.dtpTo)
        Me.flpFilter.Location = New System.Drawing.Point(5, 21)
        Me.flpFilter.Margin = New System.Windows.Forms.Padding(5)
        Me.flpFilter.Name = "flpFilter"
        Me.flpFilter.Size = New System.Drawing.Size(671, 30)
        Me.flpFilter.TabIndex = 61
        '
        'lblDate
        '
        Me.lblDate.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(4, 7)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(51, 16)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "lblDate"
        '
        'dtpFrom
        '
        Me.dtpFrom.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.dtpFrom.Location = New System.Drawing.Point(63, 4)
        Me.dtpFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(288, 22)
        Me.dtpFrom.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(359, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "-"
        '
        'dtpTo
        '
        Me.dtpTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.flpFilter.SetFlowBreak(Me.dtpTo, True)
        Me.dtpTo.Location = New System.Drawing.Point(379, 4)
        Me.dtpTo.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(288, 22)
        Me.dtpTo.TabIndex = 3
        '
        'btnReport
        '
        Me.btnReport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnReport.AutoSize = True
        Me.btnReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReport.Image = My.Resources.Resources.imgEventCollectCard
        Me.btnReport.Location = New System.Drawing.Point(890, 7)
        Me.btnReport.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(77, 58)
        Me.btnReport.TabIndex = 56
        Me.btnReport.Text = "btnReport"
        Me.btnReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReport.UseVisualStyleBackColor = False
        '
        'dgvEvents
        '
        Me.dgvEvents.AllowUserToAddRows = False
        Me.dgvEvents.AllowUserToDeleteRows = False
        Me.dgvEvents.BackgroundColor = System.Drawing.Color.White
        Me.dgvEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEventTime, Me.colOperatorName, Me.colEvennt, Me.colDetail1, Me.colCardID})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvEvents, 3)
        Me.dgvEvents.DefaultCellBehavior = CType(4, ADGV.ADGVColumnHeaderCellBehavior)
        Me.dgvEvents.DefaultDateTimeGrouping = CType(6, ADGV.ADGVFilterMenuDateTimeGrouping)
        Me.dgvEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEvents.GridColor = System.Drawing.Color.Black
        Me.dgvEvents.Location = New System.Drawing.Point(3, 75)
        Me.dgvEvents.Name = "dgvEvents"
        Me.dgvEvents.RowHeadersVisible = False
        Me.dgvEvents.Size = New System.Drawing.Size(970, 292)
        Me.dgvEvents.TabIndex = 65
        '
        'colEventTime
        '
        Me.colEventTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colEventTime.DataPropertyName = "EventTime"
        DataGridViewCellStyle1.Format = "yyyy.MM.dd HH:mm:ss"
        Me.colEventTime.DefaultCellStyle = DataGridViewCellStyle1
        Me.colEventTime.HeaderText = "colEventTime"
        Me.colEventTime.MinimumWidth = 22
        Me.colEventTime.Name = "colEventTime"
        Me.colEventTime.ReadOnly = True
        Me.colEventTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colEventTime.Width = 140
        '
        'colOperatorName
        '
        Me.colOperatorName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colOperatorName.DataPropertyName = "OperatorName"
        Me.colOperatorName.HeaderText = "colOperatorName"
        Me.colOperatorName.MinimumWidth = 22
        Me.colOperatorName.Name = "colOperatorName"
        Me.colOperatorName.ReadOnly = True
        Me.colOperatorName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colEvennt
        '
        Me.colEvennt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colEvennt.DataPropertyName = "EventDesc"
        Me.colEvennt.HeaderText = "colEvennt"
        Me.colEvennt.MinimumWidth = 22
        Me.colEvennt.Name = "colEvennt"
        Me.colEvennt.ReadOnly = True
        Me.colEvennt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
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
        'colCardID
        '
        Me.colCardID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colCardID.DataPropertyName = "CardID"
        Me.colCardID.HeaderText = "colCardID"
        Me.colCardID.MinimumWidth = 22
        Me.colCardID.Name = "colCardID"
        Me.colCardID.ReadOnly = True
        Me.colCardID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.colCardID.Width = 140
        '
        'frmProgramLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(976, 446)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmProgramLog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmProgramLog"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flpButtons.ResumeLayout(False)
        Me.flpButtons.PerformLayout()
        Me.flpFilter.ResumeLayout(False)
        Me.flpFilter.PerformLayout()
        CType(Me.dgvEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents flpButtons As FlowLayoutPanel
    Friend WithEvents btnPDF As Button
    Friend WithEvents btnExcel As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents flpFilter As FlowLayoutPanel
    Friend WithEvents lblDate As Label
    Friend WithEvents dtpFrom As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents btnReport As Button
    Friend WithEvents dgvEvents As ADGV.AdvancedDataGridView
    Friend WithEvents btnWord As Button
    Friend WithEvents colEventTime As DataGridViewTextBoxColumn
    Friend WithEvents colOperatorName As DataGridViewTextBoxColumn
    Friend WithEvents colEvennt As DataGridViewTextBoxColumn
    Friend WithEvents colDetail1 As DataGridViewTextBoxColumn
    Friend WithEvents colCardID As DataGridViewTextBoxColumn
End Class
