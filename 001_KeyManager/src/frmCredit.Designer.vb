<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCredit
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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblCardNumber = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.lblOwner = New System.Windows.Forms.Label()
        Me.lblOwnerName = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblCardDescription = New System.Windows.Forms.Label()
        Me.lblCreditOnCard = New System.Windows.Forms.Label()
        Me.lblCardCredit = New System.Windows.Forms.Label()
        Me.btnChangeCredit = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnReadCard = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.lblCardNumber)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblID)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblOwner)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblOwnerName)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblDescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblCardDescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblCreditOnCard)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblCardCredit)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(349, 167)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'lblCardNumber
        '
        Me.lblCardNumber.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCardNumber.AutoSize = True
        Me.lblCardNumber.Location = New System.Drawing.Point(4, 20)
        Me.lblCardNumber.Margin = New System.Windows.Forms.Padding(4, 20, 4, 0)
        Me.lblCardNumber.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblCardNumber.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblCardNumber.Name = "lblCardNumber"
        Me.lblCardNumber.Size = New System.Drawing.Size(200, 16)
        Me.lblCardNumber.TabIndex = 6
        Me.lblCardNumber.Text = "lblCardNumber"
        '
        'lblID
        '
        Me.lblID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblID.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.lblID, True)
        Me.lblID.Location = New System.Drawing.Point(211, 20)
        Me.lblID.Margin = New System.Windows.Forms.Padding(3, 20, 3, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(15, 16)
        Me.lblID.TabIndex = 7
        Me.lblID.Text = "0"
        '
        'lblOwner
        '
        Me.lblOwner.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOwner.AutoSize = True
        Me.lblOwner.Location = New System.Drawing.Point(3, 39)
        Me.lblOwner.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblOwner.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblOwner.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblOwner.Name = "lblOwner"
        Me.lblOwner.Size = New System.Drawing.Size(200, 16)
        Me.lblOwner.TabIndex = 3
        Me.lblOwner.Text = "lblOwner"
        '
        'lblOwnerName
        '
        Me.lblOwnerName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblOwnerName.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.lblOwnerName, True)
        Me.lblOwnerName.Location = New System.Drawing.Point(209, 39)
        Me.lblOwnerName.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblOwnerName.Name = "lblOwnerName"
        Me.lblOwnerName.Size = New System.Drawing.Size(12, 16)
        Me.lblOwnerName.TabIndex = 2
        Me.lblOwnerName.Text = "-"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(4, 58)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4, 3, 4, 0)
        Me.lblDescription.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblDescription.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(200, 16)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "lblDescription"
        '
        'lblCardDescription
        '
        Me.lblCardDescription.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCardDescription.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.lblCardDescription, True)
        Me.lblCardDescription.Location = New System.Drawing.Point(211, 58)
        Me.lblCardDescription.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblCardDescription.Name = "lblCardDescription"
        Me.lblCardDescription.Size = New System.Drawing.Size(12, 16)
        Me.lblCardDescription.TabIndex = 5
        Me.lblCardDescription.Text = "-"
        '
        'lblCreditOnCard
        '
        Me.lblCreditOnCard.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCreditOnCard.AutoSize = True
        Me.lblCreditOnCard.Location = New System.Drawing.Point(4, 99)
        Me.lblCreditOnCard.Margin = New System.Windows.Forms.Padding(4, 25, 4, 0)
        Me.lblCreditOnCard.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblCreditOnCard.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblCreditOnCard.Name = "lblCreditOnCard"
        Me.lblCreditOnCard.Size = New System.Drawing.Size(200, 16)
        Me.lblCreditOnCard.TabIndex = 0
        Me.lblCreditOnCard.Text = "lblCreditOnCard"
        '
        'lblCardCredit
        '
        Me.lblCardCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCardCredit.AutoSize = True
        Me.FlowLayoutPanel1.SetFlowBreak(Me.lblCardCredit, True)
        Me.lblCardCredit.Location = New System.Drawing.Point(211, 99)
        Me.lblCardCredit.Margin = New System.Windows.Forms.Padding(3, 25, 3, 0)
        Me.lblCardCredit.Name = "lblCardCredit"
        Me.lblCardCredit.Size = New System.Drawing.Size(15, 16)
        Me.lblCardCredit.TabIndex = 1
        Me.lblCardCredit.Text = "0"
        '
        'btnChangeCredit
        '
        Me.btnChangeCredit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnChangeCredit.AutoSize = True
        Me.btnChangeCredit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnChangeCredit.BackColor = System.Drawing.Color.White
        Me.btnChangeCredit.ForeColor = System.Drawing.Color.Black
        Me.btnChangeCredit.Image = Global.Key_Manager.My.Resources.Resources.imgCredit
        Me.btnChangeCredit.Location = New System.Drawing.Point(108, 5)
        Me.btnChangeCredit.Name = "btnChangeCredit"
        Me.btnChangeCredit.Size = New System.Drawing.Size(118, 58)
        Me.btnChangeCredit.TabIndex = 4
        Me.btnChangeCredit.Text = "btnChangeCredit"
        Me.btnChangeCredit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnChangeCredit.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(357, 249)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel2.Controls.Add(Me.btnReadCard)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnChangeCredit)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(37, 178)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(317, 68)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'btnReadCard
        '
        Me.btnReadCard.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnReadCard.AutoSize = True
        Me.btnReadCard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnReadCard.BackColor = System.Drawing.Color.White
        Me.btnReadCard.ForeColor = System.Drawing.Color.Black
        Me.btnReadCard.Image = Global.Key_Manager.My.Resources.Resources.imgCredit
        Me.btnReadCard.Location = New System.Drawing.Point(3, 5)
        Me.btnReadCard.Name = "btnReadCard"
        Me.btnReadCard.Size = New System.Drawing.Size(99, 58)
        Me.btnReadCard.TabIndex = 54
        Me.btnReadCard.Text = "btnReadCard"
        Me.btnReadCard.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReadCard.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.Key_Manager.My.Resources.Resources.imgExit
        Me.btnCancel.Location = New System.Drawing.Point(234, 5)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 58)
        Me.btnCancel.TabIndex = 53
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmCredit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(357, 249)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCredit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCredit"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents lblCreditOnCard As Label
    Friend WithEvents lblCardCredit As Label
    Friend WithEvents lblOwner As Label
    Friend WithEvents lblOwnerName As Label
    Friend WithEvents btnChangeCredit As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents lblDescription As Label
    Friend WithEvents lblCardDescription As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents lblCardNumber As Label
    Friend WithEvents lblID As Label
    Friend WithEvents btnReadCard As Button
End Class
