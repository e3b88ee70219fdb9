<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUser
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
        Me.tableBasic = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPhones = New System.Windows.Forms.TextBox()
        Me.txtEmails = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnAddDepartment = New System.Windows.Forms.Button()
        Me.ComboDepartment = New System.Windows.Forms.ComboBox()
        Me.txtDetail6 = New System.Windows.Forms.TextBox()
        Me.txtDetail5 = New System.Windows.Forms.TextBox()
        Me.txtDetail4 = New System.Windows.Forms.TextBox()
        Me.txtDetail3 = New System.Windows.Forms.TextBox()
        Me.txtDetail2 = New System.Windows.Forms.TextBox()
        Me.txtDetail1 = New System.Windows.Forms.TextBox()
        Me.txtEmplID = New System.Windows.Forms.TextBox()
        Me.lblPhoto = New System.Windows.Forms.Label()
        Me.lblDepartment = New System.Windows.Forms.Label()
        Me.lblEmployeeID = New System.Windows.Forms.Label()
        Me.lblDetail1 = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDetail2 = New System.Windows.Forms.Label()
        Me.lblDetail3 = New System.Windows.Forms.Label()
        Me.lblDetail4 = New System.Windows.Forms.Label()
        Me.lblDetail5 = New System.Windows.Forms.Label()
        Me.lblDetail6 = New System.Windows.Forms.Label()
        Me.lblEmails = New System.Windows.Forms.Label()
        Me.lblPhones = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.picFoto = New System.Windows.Forms.PictureBox()
        Me.btnSetFoto = New System.Windows.Forms.Button()
        Me.btnWebcam = New System.Windows.Forms.Button()
        Me.btnUnsetFoto = New System.Windows.Forms.Button()
        Me.tableBasic.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tableBasic
        '
        Me.tableBasic.BackColor = System.Drawing.Color.White
        Me.tableBasic.ColumnCount = 3
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableBasic.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableBasic.Controls.Add(Me.txtPhones, 1, 5)
        Me.tableBasic.Controls.Add(Me.txtEmails, 1, 4)
        Me.tableBasic.Controls.Add(Me.Button1, 0, 12)
        Me.tableBasic.Controls.Add(Me.btnAddDepartment, 2, 2)
        Me.tableBasic.Controls.Add(Me.ComboDepartment, 1, 2)
        Me.tableBasic.Controls.Add(Me.txtDetail6, 1, 11)
        Me.tableBasic.Controls.Add(Me.txtDetail5, 1, 10)
        Me.tableBasic.Controls.Add(Me.txtDetail4, 1, 9)
        Me.tableBasic.Controls.Add(Me.txtDetail3, 1, 8)
        Me.tableBasic.Controls.Add(Me.txtDetail2, 1, 7)
        Me.tableBasic.Controls.Add(Me.txtDetail1, 1, 6)
        Me.tableBasic.Controls.Add(Me.txtEmplID, 1, 1)
        Me.tableBasic.Controls.Add(Me.lblPhoto, 0, 3)
        Me.tableBasic.Controls.Add(Me.lblDepartment, 0, 2)
        Me.tableBasic.Controls.Add(Me.lblEmployeeID, 0, 1)
        Me.tableBasic.Controls.Add(Me.lblDetail1, 0, 6)
        Me.tableBasic.Controls.Add(Me.lblName, 0, 0)
        Me.tableBasic.Controls.Add(Me.txtName, 1, 0)
        Me.tableBasic.Controls.Add(Me.lblDetail2, 0, 7)
        Me.tableBasic.Controls.Add(Me.lblDetail3, 0, 8)
        Me.tableBasic.Controls.Add(Me.lblDetail4, 0, 9)
        Me.tableBasic.Controls.Add(Me.lblDetail5, 0, 10)
        Me.tableBasic.Controls.Add(Me.lblDetail6, 0, 11)
        Me.tableBasic.Controls.Add(Me.lblEmails, 0, 4)
        Me.tableBasic.Controls.Add(Me.lblPhones, 0, 5)
        Me.tableBasic.Controls.Add(Me.FlowLayoutPanel1, 1, 12)
        Me.tableBasic.Controls.Add(Me.FlowLayoutPanel2, 1, 3)
        Me.tableBasic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tableBasic.ForeColor = System.Drawing.Color.Black
        Me.tableBasic.Location = New System.Drawing.Point(0, 0)
        Me.tableBasic.Margin = New System.Windows.Forms.Padding(0)
        Me.tableBasic.Name = "tableBasic"
        Me.tableBasic.RowCount = 13
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tableBasic.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tableBasic.Size = New System.Drawing.Size(685, 630)
        Me.tableBasic.TabIndex = 5
        '
        'txtPhones
        '
        Me.tableBasic.SetColumnSpan(Me.txtPhones, 2)
        Me.txtPhones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhones.Location = New System.Drawing.Point(114, 286)
        Me.txtPhones.MaxLength = 50
        Me.txtPhones.Multiline = True
        Me.txtPhones.Name = "txtPhones"
        Me.txtPhones.Size = New System.Drawing.Size(568, 33)
        Me.txtPhones.TabIndex = 82
        '
        'txtEmails
        '
        Me.tableBasic.SetColumnSpan(Me.txtEmails, 2)
        Me.txtEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmails.Location = New System.Drawing.Point(114, 247)
        Me.txtEmails.MaxLength = 50
        Me.txtEmails.Multiline = True
        Me.txtEmails.Name = "txtEmails"
        Me.txtEmails.Size = New System.Drawing.Size(568, 33)
        Me.txtEmails.TabIndex = 81
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.AutoSize = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Image = My.Resources.imgHelp
        Me.Button1.Location = New System.Drawing.Point(9, 585)
        Me.Button1.Margin = New System.Windows.Forms.Padding(9, 7, 9, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 38)
        Me.Button1.TabIndex = 77
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnAddDepartment
        '
        Me.btnAddDepartment.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnAddDepartment.BackgroundImage = My.Resources.imgAdd
        Me.btnAddDepartment.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnAddDepartment.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAddDepartment.FlatAppearance.BorderSize = 0
        Me.btnAddDepartment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDepartment.Location = New System.Drawing.Point(656, 58)
        Me.btnAddDepartment.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnAddDepartment.Name = "btnAddDepartment"
        Me.btnAddDepartment.Size = New System.Drawing.Size(24, 24)
        Me.btnAddDepartment.TabIndex = 76
        Me.btnAddDepartment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddDepartment.UseVisualStyleBackColor = False
        '
        'ComboDepartment
        '
        Me.ComboDepartment.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboDepartment.DisplayMember = "Name"
        Me.ComboDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDepartment.DropDownWidth = 250
        Me.ComboDepartment.FormattingEnabled = True
        Me.ComboDepartment.Location = New System.Drawing.Point(114, 59)
        Me.ComboDepartment.Name = "ComboDepartment"
        Me.ComboDepartment.Size = New System.Drawing.Size(534, 24)
        Me.ComboDepartment.TabIndex = 67
        Me.ComboDepartment.ValueMember = "RedBr"
        '
        'txtDetail6
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail6, 2)
        Me.txtDetail6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail6.Location = New System.Drawing.Point(114, 520)
        Me.txtDetail6.MaxLength = 50
        Me.txtDetail6.Multiline = True
        Me.txtDetail6.Name = "txtDetail6"
        Me.txtDetail6.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail6.TabIndex = 74
        '
        'txtDetail5
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail5, 2)
        Me.txtDetail5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail5.Location = New System.Drawing.Point(114, 481)
        Me.txtDetail5.MaxLength = 50
        Me.txtDetail5.Multiline = True
        Me.txtDetail5.Name = "txtDetail5"
        Me.txtDetail5.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail5.TabIndex = 73
        '
        'txtDetail4
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail4, 2)
        Me.txtDetail4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail4.Location = New System.Drawing.Point(114, 442)
        Me.txtDetail4.MaxLength = 50
        Me.txtDetail4.Multiline = True
        Me.txtDetail4.Name = "txtDetail4"
        Me.txtDetail4.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail4.TabIndex = 72
        '
        'txtDetail3
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail3, 2)
        Me.txtDetail3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail3.Location = New System.Drawing.Point(114, 403)
        Me.txtDetail3.MaxLength = 50
        Me.txtDetail3.Multiline = True
        Me.txtDetail3.Name = "txtDetail3"
        Me.txtDetail3.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail3.TabIndex = 71
        '
        'txtDetail2
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail2, 2)
        Me.txtDetail2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail2.Location = New System.Drawing.Point(114, 364)
        Me.txtDetail2.MaxLength = 50
        Me.txtDetail2.Multiline = True
        Me.txtDetail2.Name = "txtDetail2"
        Me.txtDetail2.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail2.TabIndex = 70
        '
        'txtDetail1
        '
        Me.tableBasic.SetColumnSpan(Me.txtDetail1, 2)
        Me.txtDetail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail1.Location = New System.Drawing.Point(114, 325)
        Me.txtDetail1.MaxLength = 50
        Me.txtDetail1.Multiline = True
        Me.txtDetail1.Name = "txtDetail1"
        Me.txtDetail1.Size = New System.Drawing.Size(568, 33)
        Me.txtDetail1.TabIndex = 69
        '
        'txtEmplID
        '
        Me.tableBasic.SetColumnSpan(Me.txtEmplID, 2)
        Me.txtEmplID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmplID.Location = New System.Drawing.Point(114, 31)
        Me.txtEmplID.MaxLength = 50
        Me.txtEmplID.Name = "txtEmplID"
        Me.txtEmplID.Size = New System.Drawing.Size(568, 22)
        Me.txtEmplID.TabIndex = 66
        '
        'lblPhoto
        '
        Me.lblPhoto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPhoto.AutoSize = True
        Me.lblPhoto.Location = New System.Drawing.Point(7, 156)
        Me.lblPhoto.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblPhoto.Name = "lblPhoto"
        Me.lblPhoto.Size = New System.Drawing.Size(57, 16)
        Me.lblPhoto.TabIndex = 61
        Me.lblPhoto.Text = "lblPhoto"
        Me.lblPhoto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepartment
        '
        Me.lblDepartment.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.Location = New System.Drawing.Point(7, 62)
        Me.lblDepartment.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(92, 16)
        Me.lblDepartment.TabIndex = 58
        Me.lblDepartment.Text = "lblDepartment"
        '
        'lblEmployeeID
        '
        Me.lblEmployeeID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmployeeID.AutoSize = True
        Me.lblEmployeeID.Location = New System.Drawing.Point(7, 34)
        Me.lblEmployeeID.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblEmployeeID.Name = "lblEmployeeID"
        Me.lblEmployeeID.Size = New System.Drawing.Size(97, 16)
        Me.lblEmployeeID.TabIndex = 57
        Me.lblEmployeeID.Text = "lblEmployeeID"
        '
        'lblDetail1
        '
        Me.lblDetail1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail1.AutoSize = True
        Me.lblDetail1.Location = New System.Drawing.Point(7, 333)
        Me.lblDetail1.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail1.Name = "lblDetail1"
        Me.lblDetail1.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail1.TabIndex = 56
        Me.lblDetail1.Text = "lblDetail1"
        '
        'lblName
        '
        Me.lblName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(7, 6)
        Me.lblName.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(59, 16)
        Me.lblName.TabIndex = 55
        Me.lblName.Text = "lblName"
        '
        'txtName
        '
        Me.tableBasic.SetColumnSpan(Me.txtName, 2)
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(114, 3)
        Me.txtName.MaxLength = 80
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(568, 22)
        Me.txtName.TabIndex = 65
        '
        'lblDetail2
        '
        Me.lblDetail2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail2.AutoSize = True
        Me.lblDetail2.Location = New System.Drawing.Point(7, 372)
        Me.lblDetail2.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail2.Name = "lblDetail2"
        Me.lblDetail2.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail2.TabIndex = 59
        Me.lblDetail2.Text = "lblDetail2"
        '
        'lblDetail3
        '
        Me.lblDetail3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail3.AutoSize = True
        Me.lblDetail3.Location = New System.Drawing.Point(7, 411)
        Me.lblDetail3.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail3.Name = "lblDetail3"
        Me.lblDetail3.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail3.TabIndex = 60
        Me.lblDetail3.Text = "lblDetail3"
        '
        'lblDetail4
        '
        Me.lblDetail4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail4.AutoSize = True
        Me.lblDetail4.Location = New System.Drawing.Point(7, 450)
        Me.lblDetail4.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail4.Name = "lblDetail4"
        Me.lblDetail4.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail4.TabIndex = 63
        Me.lblDetail4.Text = "lblDetail4"
        '
        'lblDetail5
        '
        Me.lblDetail5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail5.AutoSize = True
        Me.lblDetail5.Location = New System.Drawing.Point(7, 489)
        Me.lblDetail5.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail5.Name = "lblDetail5"
        Me.lblDetail5.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail5.TabIndex = 64
        Me.lblDetail5.Text = "lblDetail5"
        '
        'lblDetail6
        '
        Me.lblDetail6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDetail6.AutoSize = True
        Me.lblDetail6.Location = New System.Drawing.Point(7, 528)
        Me.lblDetail6.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblDetail6.Name = "lblDetail6"
        Me.lblDetail6.Size = New System.Drawing.Size(64, 16)
        Me.lblDetail6.TabIndex = 62
        Me.lblDetail6.Text = "lblDetail6"
        '
        'lblEmails
        '
        Me.lblEmails.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEmails.AutoSize = True
        Me.lblEmails.Location = New System.Drawing.Point(7, 255)
        Me.lblEmails.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblEmails.Name = "lblEmails"
        Me.lblEmails.Size = New System.Drawing.Size(63, 16)
        Me.lblEmails.TabIndex = 79
        Me.lblEmails.Text = "lblEmails"
        '
        'lblPhones
        '
        Me.lblPhones.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPhones.AutoSize = True
        Me.lblPhones.Location = New System.Drawing.Point(7, 294)
        Me.lblPhones.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblPhones.Name = "lblPhones"
        Me.lblPhones.Size = New System.Drawing.Size(68, 16)
        Me.lblPhones.TabIndex = 80
        Me.lblPhones.Text = "lblPhones"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tableBasic.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnExit)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(541, 559)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(141, 68)
        Me.FlowLayoutPanel1.TabIndex = 83
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(4, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(68, 58)
        Me.btnSave.TabIndex = 50
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.AutoSize = True
        Me.btnExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnExit.BackColor = System.Drawing.Color.White
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Image = My.Resources.imgExit
        Me.btnExit.Location = New System.Drawing.Point(80, 4)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(57, 58)
        Me.btnExit.TabIndex = 47
        Me.btnExit.Text = "btnExit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.AutoSize = True
        Me.FlowLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tableBasic.SetColumnSpan(Me.FlowLayoutPanel2, 2)
        Me.FlowLayoutPanel2.Controls.Add(Me.picFoto)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnSetFoto)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnWebcam)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnUnsetFoto)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(114, 87)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(419, 154)
        Me.FlowLayoutPanel2.TabIndex = 84
        '
        'picFoto
        '
        Me.picFoto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picFoto.BackColor = System.Drawing.Color.White
        Me.picFoto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.picFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picFoto.Location = New System.Drawing.Point(3, 3)
        Me.picFoto.Name = "picFoto"
        Me.picFoto.Size = New System.Drawing.Size(123, 148)
        Me.picFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picFoto.TabIndex = 49
        Me.picFoto.TabStop = False
        '
        'btnSetFoto
        '
        Me.btnSetFoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSetFoto.AutoSize = True
        Me.btnSetFoto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSetFoto.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetFoto.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSetFoto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnSetFoto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnSetFoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetFoto.Image = My.Resources.imgSetFoto
        Me.btnSetFoto.Location = New System.Drawing.Point(132, 109)
        Me.btnSetFoto.Name = "btnSetFoto"
        Me.btnSetFoto.Size = New System.Drawing.Size(83, 42)
        Me.btnSetFoto.TabIndex = 47
        Me.btnSetFoto.Text = "btnSetFoto"
        Me.btnSetFoto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSetFoto.UseVisualStyleBackColor = True
        '
        'btnWebcam
        '
        Me.btnWebcam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWebcam.AutoSize = True
        Me.btnWebcam.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnWebcam.BackColor = System.Drawing.SystemColors.Control
        Me.btnWebcam.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnWebcam.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnWebcam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnWebcam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWebcam.Image = My.Resources.imgWebcam
        Me.btnWebcam.Location = New System.Drawing.Point(221, 109)
        Me.btnWebcam.Name = "btnWebcam"
        Me.btnWebcam.Size = New System.Drawing.Size(91, 42)
        Me.btnWebcam.TabIndex = 50
        Me.btnWebcam.Text = "btnWebcam"
        Me.btnWebcam.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnWebcam.UseVisualStyleBackColor = True
        '
        'btnUnsetFoto
        '
        Me.btnUnsetFoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUnsetFoto.AutoSize = True
        Me.btnUnsetFoto.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnUnsetFoto.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnsetFoto.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnUnsetFoto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnUnsetFoto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Black
        Me.btnUnsetFoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUnsetFoto.Image = My.Resources.imgBinSmall
        Me.btnUnsetFoto.Location = New System.Drawing.Point(318, 109)
        Me.btnUnsetFoto.Name = "btnUnsetFoto"
        Me.btnUnsetFoto.Size = New System.Drawing.Size(98, 42)
        Me.btnUnsetFoto.TabIndex = 48
        Me.btnUnsetFoto.Text = "btnUnsetFoto"
        Me.btnUnsetFoto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnUnsetFoto.UseVisualStyleBackColor = True
        '
        'frmUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(685, 630)
        Me.Controls.Add(Me.tableBasic)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmUser"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUser"
        Me.tableBasic.ResumeLayout(False)
        Me.tableBasic.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.picFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tableBasic As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblDetail5 As System.Windows.Forms.Label
    Friend WithEvents lblDetail4 As System.Windows.Forms.Label
    Friend WithEvents lblDetail6 As System.Windows.Forms.Label
    Friend WithEvents lblPhoto As System.Windows.Forms.Label
    Friend WithEvents lblDetail3 As System.Windows.Forms.Label
    Friend WithEvents lblDetail2 As System.Windows.Forms.Label
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeID As System.Windows.Forms.Label
    Friend WithEvents lblDetail1 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtEmplID As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail4 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDetail1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents picFoto As System.Windows.Forms.PictureBox
    Friend WithEvents btnSetFoto As System.Windows.Forms.Button
    Friend WithEvents btnWebcam As System.Windows.Forms.Button
    Friend WithEvents btnUnsetFoto As System.Windows.Forms.Button
    Friend WithEvents btnAddDepartment As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtPhones As System.Windows.Forms.TextBox
    Friend WithEvents txtEmails As System.Windows.Forms.TextBox
    Friend WithEvents lblPhones As System.Windows.Forms.Label
    Friend WithEvents lblEmails As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
End Class
