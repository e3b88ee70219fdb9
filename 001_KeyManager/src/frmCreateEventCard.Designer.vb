<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCreateEventCard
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
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.flpXPRTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblXPRGroup = New System.Windows.Forms.Label()
        Me.flpUZTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblUZGroup = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButtonHelp = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnEventCollectCardUZ = New System.Windows.Forms.Button()
        Me.btnEventCollectCardXPR = New System.Windows.Forms.Button()
        Me.picReader1 = New System.Windows.Forms.PictureBox()
        Me.picReader4 = New System.Windows.Forms.PictureBox()
        Me.picReader2 = New System.Windows.Forms.PictureBox()
        Me.tlpMain.SuspendLayout()
        Me.flpXPRTitle.SuspendLayout()
        Me.flpUZTitle.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.ColumnCount = 4
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.Controls.Add(Me.flpXPRTitle, 2, 0)
        Me.tlpMain.Controls.Add(Me.flpUZTitle, 1, 0)
        Me.tlpMain.Controls.Add(Me.ButtonHelp, 0, 1)
        Me.tlpMain.Controls.Add(Me.btnExit, 3, 1)
        Me.tlpMain.Controls.Add(Me.btnEventCollectCardUZ, 1, 1)
        Me.tlpMain.Controls.Add(Me.btnEventCollectCardXPR, 2, 1)
        Me.tlpMain.Location = New System.Drawing.Point(10, 10)
        Me.tlpMain.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(536, 110)
        Me.tlpMain.TabIndex = 0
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
        Me.flpXPRTitle.Location = New System.Drawing.Point(258, 3)
        Me.flpXPRTitle.Name = "flpXPRTitle"
        Me.flpXPRTitle.Size = New System.Drawing.Size(210, 38)
        Me.flpXPRTitle.TabIndex = 64
        '
        'lblXPRGroup
        '
        Me.lblXPRGroup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblXPRGroup.AutoSize = True
        Me.lblXPRGroup.BackColor = System.Drawing.Color.Beige
        Me.lblXPRGroup.Location = New System.Drawing.Point(5, 9)
        Me.lblXPRGroup.Margin = New System.Windows.Forms.Padding(5, 3, 5, 0)
        Me.lblXPRGroup.Name = "lblXPRGroup"
        Me.lblXPRGroup.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lblXPRGroup.Size = New System.Drawing.Size(86, 22)
        Me.lblXPRGroup.TabIndex = 59
        Me.lblXPRGroup.Text = "lblXPRGroup"
        Me.lblXPRGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flpUZTitle
        '
        Me.flpUZTitle.AutoSize = True
        Me.flpUZTitle.BackColor = System.Drawing.SystemColors.Info
        Me.flpUZTitle.Controls.Add(Me.lblUZGroup)
        Me.flpUZTitle.Controls.Add(Me.PictureBox1)
        Me.flpUZTitle.Controls.Add(Me.PictureBox3)
        Me.flpUZTitle.Controls.Add(Me.PictureBox2)
        Me.flpUZTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpUZTitle.Location = New System.Drawing.Point(51, 3)
        Me.flpUZTitle.Name = "flpUZTitle"
        Me.flpUZTitle.Size = New System.Drawing.Size(201, 38)
        Me.flpUZTitle.TabIndex = 63
        '
        'lblUZGroup
        '
        Me.lblUZGroup.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUZGroup.AutoSize = True
        Me.lblUZGroup.BackColor = System.Drawing.Color.Beige
        Me.lblUZGroup.Location = New System.Drawing.Point(5, 9)
        Me.lblUZGroup.Margin = New System.Windows.Forms.Padding(5, 3, 5, 0)
        Me.lblUZGroup.Name = "lblUZGroup"
        Me.lblUZGroup.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.lblUZGroup.Size = New System.Drawing.Size(77, 22)
        Me.lblUZGroup.TabIndex = 59
        Me.lblUZGroup.Text = "lblUZGroup"
        Me.lblUZGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.imgReader6
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(90, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 64
        Me.PictureBox1.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.imgReader8
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(128, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.TabIndex = 66
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.imgReader7
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(166, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 65
        Me.PictureBox2.TabStop = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHelp.AutoSize = True
        Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonHelp.Image = My.Resources.Resources.imgHelp
        Me.ButtonHelp.Location = New System.Drawing.Point(5, 67)
        Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(5)
        Me.ButtonHelp.Name = "ButtonHelp"
        Me.ButtonHelp.Size = New System.Drawing.Size(38, 38)
        Me.ButtonHelp.TabIndex = 54
        Me.ButtonHelp.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(475, 48)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 49
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'btnEventCollectCardUZ
        '
        Me.btnEventCollectCardUZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEventCollectCardUZ.AutoSize = True
        Me.btnEventCollectCardUZ.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnEventCollectCardUZ.Image = My.Resources.Resources.imgCreateGuestCards
        Me.btnEventCollectCardUZ.Location = New System.Drawing.Point(52, 48)
        Me.btnEventCollectCardUZ.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEventCollectCardUZ.Name = "btnEventCollectCardUZ"
        Me.btnEventCollectCardUZ.Size = New System.Drawing.Size(158, 58)
        Me.btnEventCollectCardUZ.TabIndex = 7
        Me.btnEventCollectCardUZ.Text = "btnEventCollectCardUZ"
        Me.btnEventCollectCardUZ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEventCollectCardUZ.UseVisualStyleBackColor = False
        '
        'btnEventCollectCardXPR
        '
        Me.btnEventCollectCardXPR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEventCollectCardXPR.AutoSize = True
        Me.btnEventCollectCardXPR.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnEventCollectCardXPR.Image = My.Resources.Resources.imgCreateGuestCards
        Me.btnEventCollectCardXPR.Location = New System.Drawing.Point(259, 48)
        Me.btnEventCollectCardXPR.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEventCollectCardXPR.Name = "btnEventCollectCardXPR"
        Me.btnEventCollectCardXPR.Size = New System.Drawing.Size(167, 58)
        Me.btnEventCollectCardXPR.TabIndex = 55
        Me.btnEventCollectCardXPR.Text = "btnEventCollectCardXPR"
        Me.btnEventCollectCardXPR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEventCollectCardXPR.UseVisualStyleBackColor = False
        '
        'picReader1
        '
        Me.picReader1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader1.BackgroundImage = My.Resources.Resources.imgReader1
        Me.picReader1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader1.Location = New System.Drawing.Point(99, 3)
        Me.picReader1.Name = "picReader1"
        Me.picReader1.Size = New System.Drawing.Size(32, 32)
        Me.picReader1.TabIndex = 68
        Me.picReader1.TabStop = False
        '
        'picReader4
        '
        Me.picReader4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader4.BackgroundImage = My.Resources.Resources.imgReader4
        Me.picReader4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader4.Location = New System.Drawing.Point(137, 3)
        Me.picReader4.Name = "picReader4"
        Me.picReader4.Size = New System.Drawing.Size(32, 32)
        Me.picReader4.TabIndex = 70
        Me.picReader4.TabStop = False
        '
        'picReader2
        '
        Me.picReader2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picReader2.BackgroundImage = My.Resources.Resources.imgReader2
        Me.picReader2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picReader2.Location = New System.Drawing.Point(175, 3)
        Me.picReader2.Name = "picReader2"
        Me.picReader2.Size = New System.Drawing.Size(32, 32)
        Me.picReader2.TabIndex = 69
        Me.picReader2.TabStop = False
        '
        'frmCreateEventCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(633, 206)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCreateEventCard"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCreateEventCard"
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.flpXPRTitle.ResumeLayout(False)
        Me.flpXPRTitle.PerformLayout()
        Me.flpUZTitle.ResumeLayout(False)
        Me.flpUZTitle.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReader2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents btnEventCollectCardUZ As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents ButtonHelp As Button
    Friend WithEvents btnEventCollectCardXPR As Button
    Friend WithEvents flpUZTitle As FlowLayoutPanel
    Friend WithEvents lblUZGroup As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents flpXPRTitle As FlowLayoutPanel
    Friend WithEvents lblXPRGroup As Label
    Friend WithEvents picReader1 As PictureBox
    Friend WithEvents picReader4 As PictureBox
    Friend WithEvents picReader2 As PictureBox
End Class
