<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRepositoryOptions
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
        Me.lblRepositoryFolder = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.lblFolder = New System.Windows.Forms.Label()
        Me.btnFolder = New System.Windows.Forms.Button()
        Me.lblZIPPassword = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtZIPPassword = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRepositoryFolder
        '
        Me.lblRepositoryFolder.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRepositoryFolder.AutoSize = True
        Me.lblRepositoryFolder.Location = New System.Drawing.Point(4, 8)
        Me.lblRepositoryFolder.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRepositoryFolder.Name = "lblRepositoryFolder"
        Me.lblRepositoryFolder.Size = New System.Drawing.Size(127, 16)
        Me.lblRepositoryFolder.TabIndex = 0
        Me.lblRepositoryFolder.Text = "lblRepositoryFolder"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.picHelp, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFolder, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRepositoryFolder, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnFolder, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblZIPPassword, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSave, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtZIPPassword, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(511, 150)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'picHelp
        '
        Me.picHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picHelp.Image = Global.Key_Manager.My.Resources.Resources.imgHelp
        Me.picHelp.Location = New System.Drawing.Point(3, 115)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(32, 32)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 170
        Me.picHelp.TabStop = False
        '
        'lblFolder
        '
        Me.lblFolder.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFolder.AutoSize = True
        Me.lblFolder.BackColor = System.Drawing.Color.White
        Me.lblFolder.Location = New System.Drawing.Point(139, 8)
        Me.lblFolder.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(61, 16)
        Me.lblFolder.TabIndex = 17
        Me.lblFolder.Text = "lblFolder"
        '
        'btnFolder
        '
        Me.btnFolder.AutoSize = True
        Me.btnFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolder.Location = New System.Drawing.Point(478, 3)
        Me.btnFolder.Name = "btnFolder"
        Me.btnFolder.Size = New System.Drawing.Size(30, 26)
        Me.btnFolder.TabIndex = 2
        Me.btnFolder.Text = "..."
        Me.btnFolder.UseVisualStyleBackColor = False
        '
        'lblZIPPassword
        '
        Me.lblZIPPassword.AutoSize = True
        Me.lblZIPPassword.Location = New System.Drawing.Point(4, 36)
        Me.lblZIPPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.lblZIPPassword.Name = "lblZIPPassword"
        Me.lblZIPPassword.Size = New System.Drawing.Size(102, 16)
        Me.lblZIPPassword.TabIndex = 10
        Me.lblZIPPassword.Text = "lblZIPPassword"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnSave, 2)
        Me.btnSave.Image = Global.Key_Manager.My.Resources.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(440, 89)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 58)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'txtZIPPassword
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtZIPPassword, 2)
        Me.txtZIPPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZIPPassword.Location = New System.Drawing.Point(138, 35)
        Me.txtZIPPassword.MaxLength = 30
        Me.txtZIPPassword.Name = "txtZIPPassword"
        Me.txtZIPPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtZIPPassword.Size = New System.Drawing.Size(370, 22)
        Me.txtZIPPassword.TabIndex = 19
        '
        'frmRepositoryOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(511, 150)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmRepositoryOptions"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSyncOptions"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblRepositoryFolder As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnFolder As Button
    Friend WithEvents lblZIPPassword As Label
    Friend WithEvents lblFolder As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents txtZIPPassword As TextBox
    Friend WithEvents picHelp As PictureBox
End Class
