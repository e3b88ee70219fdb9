<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmUpload
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlpSites = New System.Windows.Forms.TableLayoutPanel()
        Me.dgvSites = New System.Windows.Forms.DataGridView()
        Me.colSite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUploadDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLocalDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCommit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.tlpSites.SuspendLayout()
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpSites
        '
        Me.tlpSites.ColumnCount = 2
        Me.tlpSites.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpSites.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSites.Controls.Add(Me.dgvSites, 0, 0)
        Me.tlpSites.Controls.Add(Me.btnClose, 1, 1)
        Me.tlpSites.Controls.Add(Me.picHelp, 0, 1)
        Me.tlpSites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpSites.Location = New System.Drawing.Point(0, 0)
        Me.tlpSites.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpSites.Name = "tlpSites"
        Me.tlpSites.RowCount = 2
        Me.tlpSites.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpSites.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpSites.Size = New System.Drawing.Size(637, 321)
        Me.tlpSites.TabIndex = 0
        '
        'dgvSites
        '
        Me.dgvSites.AllowUserToAddRows = False
        Me.dgvSites.AllowUserToDeleteRows = False
        Me.dgvSites.BackgroundColor = System.Drawing.Color.White
        Me.dgvSites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSite, Me.colUploadDate, Me.colLocalDate, Me.colCommit})
        Me.tlpSites.SetColumnSpan(Me.dgvSites, 2)
        Me.dgvSites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSites.Location = New System.Drawing.Point(4, 4)
        Me.dgvSites.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSites.Name = "dgvSites"
        Me.dgvSites.RowHeadersVisible = False
        Me.dgvSites.Size = New System.Drawing.Size(629, 247)
        Me.dgvSites.TabIndex = 0
        '
        'colSite
        '
        Me.colSite.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSite.HeaderText = "colSite"
        Me.colSite.Name = "colSite"
        Me.colSite.ReadOnly = True
        '
        'colUploadDate
        '
        Me.colUploadDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colUploadDate.HeaderText = "colUploadDate"
        Me.colUploadDate.Name = "colUploadDate"
        Me.colUploadDate.ReadOnly = True
        Me.colUploadDate.Width = 125
        '
        'colLocalDate
        '
        Me.colLocalDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colLocalDate.HeaderText = "colLocalDate"
        Me.colLocalDate.Name = "colLocalDate"
        Me.colLocalDate.ReadOnly = True
        Me.colLocalDate.Width = 113
        '
        'colCommit
        '
        Me.colCommit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colCommit.HeaderText = ""
        Me.colCommit.MinimumWidth = 100
        Me.colCommit.Name = "colCommit"
        Me.colCommit.ReadOnly = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.AutoSize = True
        Me.btnClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnClose.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnClose.Location = New System.Drawing.Point(562, 259)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 58)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "btnClose"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'picHelp
        '
        Me.picHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.picHelp.Location = New System.Drawing.Point(3, 286)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 170
        Me.picHelp.TabStop = False
        '
        'frmUpload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(637, 321)
        Me.Controls.Add(Me.tlpSites)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUpload"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCommit"
        Me.tlpSites.ResumeLayout(False)
        Me.tlpSites.PerformLayout()
        CType(Me.dgvSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpSites As TableLayoutPanel
    Friend WithEvents dgvSites As DataGridView
    Friend WithEvents btnClose As Button
    Friend WithEvents colSite As DataGridViewTextBoxColumn
    Friend WithEvents colUploadDate As DataGridViewTextBoxColumn
    Friend WithEvents colLocalDate As DataGridViewTextBoxColumn
    Friend WithEvents colCommit As DataGridViewButtonColumn
    Friend WithEvents picHelp As PictureBox
End Class
