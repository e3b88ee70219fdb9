<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestore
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
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.comboSites = New System.Windows.Forms.ComboBox()
        Me.dgvCopies = New System.Windows.Forms.DataGridView()
        Me.colBackupDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRestore = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOpenBackupFolder = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.picHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSite, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.comboSites, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvCopies, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnClose, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOpenBackupFolder, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(464, 324)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'picHelp
        '
        Me.picHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picHelp.Image = My.Resources.Resources.imgHelp
        Me.picHelp.Location = New System.Drawing.Point(3, 289)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 170
        Me.picHelp.TabStop = False
        '
        'lblSite
        '
        Me.lblSite.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSite.AutoSize = True
        Me.lblSite.Location = New System.Drawing.Point(4, 8)
        Me.lblSite.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(45, 16)
        Me.lblSite.TabIndex = 0
        Me.lblSite.Text = "lblSite"
        '
        'comboSites
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.comboSites, 2)
        Me.comboSites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.comboSites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSites.FormattingEnabled = True
        Me.comboSites.Location = New System.Drawing.Point(57, 4)
        Me.comboSites.Margin = New System.Windows.Forms.Padding(4)
        Me.comboSites.Name = "comboSites"
        Me.comboSites.Size = New System.Drawing.Size(403, 24)
        Me.comboSites.TabIndex = 1
        '
        'dgvCopies
        '
        Me.dgvCopies.AllowUserToAddRows = False
        Me.dgvCopies.AllowUserToDeleteRows = False
        Me.dgvCopies.BackgroundColor = System.Drawing.Color.White
        Me.dgvCopies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCopies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBackupDate, Me.colRestore})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvCopies, 3)
        Me.dgvCopies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCopies.Location = New System.Drawing.Point(3, 35)
        Me.dgvCopies.Name = "dgvCopies"
        Me.dgvCopies.RowHeadersVisible = False
        Me.dgvCopies.Size = New System.Drawing.Size(458, 222)
        Me.dgvCopies.TabIndex = 2
        '
        'colBackupDate
        '
        Me.colBackupDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBackupDate.HeaderText = "colBackupDate"
        Me.colBackupDate.Name = "colBackupDate"
        Me.colBackupDate.ReadOnly = True
        '
        'colRestore
        '
        Me.colRestore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colRestore.HeaderText = ""
        Me.colRestore.Name = "colRestore"
        Me.colRestore.Width = 5
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.Image = My.Resources.Resources.imgExit
        Me.btnClose.Location = New System.Drawing.Point(390, 263)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 58)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "btnClose"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOpenBackupFolder
        '
        Me.btnOpenBackupFolder.AutoSize = True
        Me.btnOpenBackupFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOpenBackupFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOpenBackupFolder.Location = New System.Drawing.Point(56, 263)
        Me.btnOpenBackupFolder.Name = "btnOpenBackupFolder"
        Me.btnOpenBackupFolder.Size = New System.Drawing.Size(154, 58)
        Me.btnOpenBackupFolder.TabIndex = 4
        Me.btnOpenBackupFolder.Text = "btnOpenBackupFolder"
        Me.btnOpenBackupFolder.UseVisualStyleBackColor = False
        '
        'frmRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(464, 324)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmRestore"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmRestore"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCopies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblSite As Label
    Friend WithEvents comboSites As ComboBox
    Friend WithEvents dgvCopies As DataGridView
    Friend WithEvents btnClose As Button
    Friend WithEvents btnOpenBackupFolder As Button
    Friend WithEvents colBackupDate As DataGridViewTextBoxColumn
    Friend WithEvents colRestore As DataGridViewButtonColumn
    Friend WithEvents picHelp As PictureBox
End Class
