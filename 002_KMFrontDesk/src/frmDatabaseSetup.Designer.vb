<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseSetup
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
        Me.LabelSelectDatabase = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.chbUserInstance = New System.Windows.Forms.CheckBox()
        Me.lblSQL_DBLocation = New System.Windows.Forms.Label()
        Me.ComboBoxDBType = New System.Windows.Forms.ComboBox()
        Me.lblSQL_IPAddress = New System.Windows.Forms.Label()
        Me.txtSQL_Password = New System.Windows.Forms.MaskedTextBox()
        Me.txtSQL_ConnectTimeout = New System.Windows.Forms.TextBox()
        Me.txtSQL_IPAddress = New System.Windows.Forms.TextBox()
        Me.lblSQL_ConnectTimeout = New System.Windows.Forms.Label()
        Me.lblSQL_Port = New System.Windows.Forms.Label()
        Me.txtSQL_Port = New System.Windows.Forms.TextBox()
        Me.lblSQL_User = New System.Windows.Forms.Label()
        Me.lblSQL_Password = New System.Windows.Forms.Label()
        Me.txtSQL_User = New System.Windows.Forms.TextBox()
        Me.lblSQL_Security = New System.Windows.Forms.Label()
        Me.ComboBoxSecurity = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSQLEngine = New System.Windows.Forms.ComboBox()
        Me.lblConnectionString = New System.Windows.Forms.Label()
        Me.lblConnectionStringInfo = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpSQL = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblMinSQL = New System.Windows.Forms.Label()
        Me.flpSQLConnectionParam = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblLocalDBInfo = New System.Windows.Forms.Label()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.flpSQL.SuspendLayout()
        Me.flpSQLConnectionParam.SuspendLayout()
        Me.tlpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelSelectDatabase
        '
        Me.LabelSelectDatabase.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelSelectDatabase.AutoSize = True
        Me.LabelSelectDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSelectDatabase.Location = New System.Drawing.Point(4, 8)
        Me.LabelSelectDatabase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSelectDatabase.MaximumSize = New System.Drawing.Size(200, 0)
        Me.LabelSelectDatabase.MinimumSize = New System.Drawing.Size(200, 0)
        Me.LabelSelectDatabase.Name = "LabelSelectDatabase"
        Me.LabelSelectDatabase.Size = New System.Drawing.Size(200, 16)
        Me.LabelSelectDatabase.TabIndex = 22
        Me.LabelSelectDatabase.Text = "LabelSelectDatabase"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.AutoSize = True
        Me.btnSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.[Flat]
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Image = My.Resources.imgOK
        Me.btnSave.Location = New System.Drawing.Point(394, 530)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 60)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "btnSave"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.[Flat]
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = My.Resources.imgExit
        Me.btnCancel.Location = New System.Drawing.Point(472, 530)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 60)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnTestConnection
        '
        Me.btnTestConnection.AutoSize = True
        Me.btnTestConnection.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnTestConnection.FlatStyle = System.Windows.Forms.FlatStyle.[Flat]
        Me.flpSQL.SetFlowBreak(Me.btnTestConnection, True)
        Me.btnTestConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestConnection.Image = My.Resources.imgDatabaseCheck
        Me.btnTestConnection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTestConnection.Location = New System.Drawing.Point(4, 336)
        Me.btnTestConnection.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(164, 40)
        Me.btnTestConnection.TabIndex = 5
        Me.btnTestConnection.Text = "btnTestConnection"
        Me.btnTestConnection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestConnection.UseVisualStyleBackColor = True
        '
        'chbUserInstance
        '
        Me.chbUserInstance.AutoSize = True
        Me.flpSQL.SetFlowBreak(Me.chbUserInstance, True)
        Me.chbUserInstance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbUserInstance.Location = New System.Drawing.Point(4, 74)
        Me.chbUserInstance.Margin = New System.Windows.Forms.Padding(4)
        Me.chbUserInstance.Name = "chbUserInstance"
        Me.chbUserInstance.Size = New System.Drawing.Size(128, 20)
        Me.chbUserInstance.TabIndex = 0
        Me.chbUserInstance.Text = "chbUserInstance"
        Me.chbUserInstance.UseVisualStyleBackColor = True
        Me.chbUserInstance.Visible = False
        '
        'lblSQL_DBLocation
        '
        Me.lblSQL_DBLocation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_DBLocation.AutoSize = True
        Me.flpSQL.SetFlowBreak(Me.lblSQL_DBLocation, True)
        Me.lblSQL_DBLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_DBLocation.Location = New System.Drawing.Point(4, 22)
        Me.lblSQL_DBLocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_DBLocation.MaximumSize = New System.Drawing.Size(530, 0)
        Me.lblSQL_DBLocation.Name = "lblSQL_DBLocation"
        Me.lblSQL_DBLocation.Size = New System.Drawing.Size(125, 16)
        Me.lblSQL_DBLocation.TabIndex = 2
        Me.lblSQL_DBLocation.Text = "lblSQL_DBLocation"
        '
        'ComboBoxDBType
        '
        Me.ComboBoxDBType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowLayoutPanel1.SetFlowBreak(Me.ComboBoxDBType, True)
        Me.ComboBoxDBType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDBType.FormattingEnabled = True
        Me.ComboBoxDBType.Items.AddRange(New Object() {"Microsoft Access", "Microsoft SQL"})
        Me.ComboBoxDBType.Location = New System.Drawing.Point(212, 4)
        Me.ComboBoxDBType.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxDBType.Name = "ComboBoxDBType"
        Me.ComboBoxDBType.Size = New System.Drawing.Size(328, 24)
        Me.ComboBoxDBType.TabIndex = 23
        '
        'lblSQL_IPAddress
        '
        Me.lblSQL_IPAddress.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_IPAddress.AutoSize = True
        Me.lblSQL_IPAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_IPAddress.Location = New System.Drawing.Point(4, 7)
        Me.lblSQL_IPAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_IPAddress.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_IPAddress.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_IPAddress.Name = "lblSQL_IPAddress"
        Me.lblSQL_IPAddress.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_IPAddress.TabIndex = 7
        Me.lblSQL_IPAddress.Text = "lblSQL_IPAddress"
        '
        'txtSQL_Password
        '
        Me.flpSQLConnectionParam.SetFlowBreak(Me.txtSQL_Password, True)
        Me.txtSQL_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL_Password.Location = New System.Drawing.Point(212, 94)
        Me.txtSQL_Password.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQL_Password.Name = "txtSQL_Password"
        Me.txtSQL_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSQL_Password.Size = New System.Drawing.Size(307, 22)
        Me.txtSQL_Password.TabIndex = 3
        '
        'txtSQL_ConnectTimeout
        '
        Me.flpSQLConnectionParam.SetFlowBreak(Me.txtSQL_ConnectTimeout, True)
        Me.txtSQL_ConnectTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL_ConnectTimeout.Location = New System.Drawing.Point(212, 124)
        Me.txtSQL_ConnectTimeout.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQL_ConnectTimeout.MaxLength = 8
        Me.txtSQL_ConnectTimeout.Name = "txtSQL_ConnectTimeout"
        Me.txtSQL_ConnectTimeout.Size = New System.Drawing.Size(66, 22)
        Me.txtSQL_ConnectTimeout.TabIndex = 6
        Me.txtSQL_ConnectTimeout.Text = "30"
        Me.txtSQL_ConnectTimeout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSQL_IPAddress
        '
        Me.flpSQLConnectionParam.SetFlowBreak(Me.txtSQL_IPAddress, True)
        Me.txtSQL_IPAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL_IPAddress.Location = New System.Drawing.Point(212, 4)
        Me.txtSQL_IPAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQL_IPAddress.Name = "txtSQL_IPAddress"
        Me.txtSQL_IPAddress.Size = New System.Drawing.Size(307, 22)
        Me.txtSQL_IPAddress.TabIndex = 0
        '
        'lblSQL_ConnectTimeout
        '
        Me.lblSQL_ConnectTimeout.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_ConnectTimeout.AutoSize = True
        Me.lblSQL_ConnectTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_ConnectTimeout.Location = New System.Drawing.Point(4, 127)
        Me.lblSQL_ConnectTimeout.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_ConnectTimeout.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_ConnectTimeout.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_ConnectTimeout.Name = "lblSQL_ConnectTimeout"
        Me.lblSQL_ConnectTimeout.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_ConnectTimeout.TabIndex = 11
        Me.lblSQL_ConnectTimeout.Text = "lblSQL_ConnectTimeout"
        '
        'lblSQL_Port
        '
        Me.lblSQL_Port.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_Port.AutoSize = True
        Me.lblSQL_Port.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_Port.Location = New System.Drawing.Point(4, 37)
        Me.lblSQL_Port.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_Port.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Port.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Port.Name = "lblSQL_Port"
        Me.lblSQL_Port.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_Port.TabIndex = 8
        Me.lblSQL_Port.Text = "lblSQL_Port"
        '
        'txtSQL_Port
        '
        Me.flpSQLConnectionParam.SetFlowBreak(Me.txtSQL_Port, True)
        Me.txtSQL_Port.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL_Port.Location = New System.Drawing.Point(212, 34)
        Me.txtSQL_Port.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQL_Port.MaxLength = 6
        Me.txtSQL_Port.Name = "txtSQL_Port"
        Me.txtSQL_Port.Size = New System.Drawing.Size(66, 22)
        Me.txtSQL_Port.TabIndex = 1
        Me.txtSQL_Port.Text = "1433"
        Me.txtSQL_Port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSQL_User
        '
        Me.lblSQL_User.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_User.AutoSize = True
        Me.lblSQL_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_User.Location = New System.Drawing.Point(4, 67)
        Me.lblSQL_User.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_User.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_User.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_User.Name = "lblSQL_User"
        Me.lblSQL_User.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_User.TabIndex = 9
        Me.lblSQL_User.Text = "lblSQL_User"
        '
        'lblSQL_Password
        '
        Me.lblSQL_Password.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_Password.AutoSize = True
        Me.lblSQL_Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_Password.Location = New System.Drawing.Point(4, 97)
        Me.lblSQL_Password.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_Password.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Password.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Password.Name = "lblSQL_Password"
        Me.lblSQL_Password.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_Password.TabIndex = 10
        Me.lblSQL_Password.Text = "lblSQL_Password"
        '
        'txtSQL_User
        '
        Me.flpSQLConnectionParam.SetFlowBreak(Me.txtSQL_User, True)
        Me.txtSQL_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL_User.Location = New System.Drawing.Point(212, 64)
        Me.txtSQL_User.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSQL_User.Name = "txtSQL_User"
        Me.txtSQL_User.Size = New System.Drawing.Size(307, 22)
        Me.txtSQL_User.TabIndex = 2
        '
        'lblSQL_Security
        '
        Me.lblSQL_Security.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSQL_Security.AutoSize = True
        Me.lblSQL_Security.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQL_Security.Location = New System.Drawing.Point(4, 158)
        Me.lblSQL_Security.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSQL_Security.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Security.MinimumSize = New System.Drawing.Size(200, 0)
        Me.lblSQL_Security.Name = "lblSQL_Security"
        Me.lblSQL_Security.Size = New System.Drawing.Size(200, 16)
        Me.lblSQL_Security.TabIndex = 12
        Me.lblSQL_Security.Text = "lblSQL_Security"
        '
        'ComboBoxSecurity
        '
        Me.ComboBoxSecurity.DisplayMember = "Key"
        Me.ComboBoxSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSecurity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSecurity.FormattingEnabled = True
        Me.ComboBoxSecurity.Location = New System.Drawing.Point(212, 154)
        Me.ComboBoxSecurity.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxSecurity.Name = "ComboBoxSecurity"
        Me.ComboBoxSecurity.Size = New System.Drawing.Size(307, 24)
        Me.ComboBoxSecurity.TabIndex = 17
        Me.ComboBoxSecurity.ValueMember = "Value"
        '
        'ComboBoxSQLEngine
        '
        Me.ComboBoxSQLEngine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSQLEngine.DropDownWidth = 700
        Me.flpSQL.SetFlowBreak(Me.ComboBoxSQLEngine, True)
        Me.ComboBoxSQLEngine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSQLEngine.FormattingEnabled = True
        Me.ComboBoxSQLEngine.Location = New System.Drawing.Point(4, 42)
        Me.ComboBoxSQLEngine.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxSQLEngine.Name = "ComboBoxSQLEngine"
        Me.ComboBoxSQLEngine.Size = New System.Drawing.Size(532, 24)
        Me.ComboBoxSQLEngine.TabIndex = 24
        '
        'lblConnectionString
        '
        Me.lblConnectionString.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblConnectionString.AutoSize = True
        Me.flpSQL.SetFlowBreak(Me.lblConnectionString, True)
        Me.lblConnectionString.Location = New System.Drawing.Point(3, 291)
        Me.lblConnectionString.Margin = New System.Windows.Forms.Padding(3)
        Me.lblConnectionString.Name = "lblConnectionString"
        Me.lblConnectionString.Size = New System.Drawing.Size(123, 16)
        Me.lblConnectionString.TabIndex = 25
        Me.lblConnectionString.Text = "lblConnectionString"
        '
        'lblConnectionStringInfo
        '
        Me.lblConnectionStringInfo.AutoSize = True
        Me.lblConnectionStringInfo.BackColor = System.Drawing.Color.Yellow
        Me.flpSQL.SetFlowBreak(Me.lblConnectionStringInfo, True)
        Me.lblConnectionStringInfo.ForeColor = System.Drawing.Color.Black
        Me.lblConnectionStringInfo.Location = New System.Drawing.Point(8, 313)
        Me.lblConnectionStringInfo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.lblConnectionStringInfo.MaximumSize = New System.Drawing.Size(530, 0)
        Me.lblConnectionStringInfo.MinimumSize = New System.Drawing.Size(530, 0)
        Me.lblConnectionStringInfo.Name = "lblConnectionStringInfo"
        Me.lblConnectionStringInfo.Size = New System.Drawing.Size(530, 16)
        Me.lblConnectionStringInfo.TabIndex = 26
        Me.lblConnectionStringInfo.Text = "lblConnectionStringInfo"
        Me.lblConnectionStringInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.tlpMain.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelSelectDatabase)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxDBType)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(550, 32)
        Me.FlowLayoutPanel1.TabIndex = 7
        '
        'flpSQL
        '
        Me.flpSQL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.flpSQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpMain.SetColumnSpan(Me.flpSQL, 2)
        Me.flpSQL.Controls.Add(Me.lblMinSQL)
        Me.flpSQL.Controls.Add(Me.lblSQL_DBLocation)
        Me.flpSQL.Controls.Add(Me.ComboBoxSQLEngine)
        Me.flpSQL.Controls.Add(Me.chbUserInstance)
        Me.flpSQL.Controls.Add(Me.flpSQLConnectionParam)
        Me.flpSQL.Controls.Add(Me.lblConnectionString)
        Me.flpSQL.Controls.Add(Me.lblConnectionStringInfo)
        Me.flpSQL.Controls.Add(Me.btnTestConnection)
        Me.flpSQL.Controls.Add(Me.lblLocalDBInfo)
        Me.flpSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpSQL.Location = New System.Drawing.Point(3, 41)
        Me.flpSQL.Name = "flpSQL"
        Me.flpSQL.Size = New System.Drawing.Size(550, 482)
        Me.flpSQL.TabIndex = 24
        '
        'lblMinSQL
        '
        Me.lblMinSQL.AutoSize = True
        Me.lblMinSQL.BackColor = System.Drawing.Color.Yellow
        Me.flpSQL.SetFlowBreak(Me.lblMinSQL, True)
        Me.lblMinSQL.ForeColor = System.Drawing.Color.Black
        Me.lblMinSQL.Location = New System.Drawing.Point(3, 3)
        Me.lblMinSQL.Margin = New System.Windows.Forms.Padding(3)
        Me.lblMinSQL.MaximumSize = New System.Drawing.Size(530, 0)
        Me.lblMinSQL.MinimumSize = New System.Drawing.Size(530, 0)
        Me.lblMinSQL.Name = "lblMinSQL"
        Me.lblMinSQL.Size = New System.Drawing.Size(530, 16)
        Me.lblMinSQL.TabIndex = 28
        Me.lblMinSQL.Text = "lblMinSQL"
        Me.lblMinSQL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'flpSQLConnectionParam
        '
        Me.flpSQLConnectionParam.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flpSQLConnectionParam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_IPAddress)
        Me.flpSQLConnectionParam.Controls.Add(Me.txtSQL_IPAddress)
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_Port)
        Me.flpSQLConnectionParam.Controls.Add(Me.txtSQL_Port)
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_User)
        Me.flpSQLConnectionParam.Controls.Add(Me.txtSQL_User)
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_Password)
        Me.flpSQLConnectionParam.Controls.Add(Me.txtSQL_Password)
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_ConnectTimeout)
        Me.flpSQLConnectionParam.Controls.Add(Me.txtSQL_ConnectTimeout)
        Me.flpSQLConnectionParam.Controls.Add(Me.lblSQL_Security)
        Me.flpSQLConnectionParam.Controls.Add(Me.ComboBoxSecurity)
        Me.flpSQL.SetFlowBreak(Me.flpSQLConnectionParam, True)
        Me.flpSQLConnectionParam.Location = New System.Drawing.Point(3, 101)
        Me.flpSQLConnectionParam.Name = "flpSQLConnectionParam"
        Me.flpSQLConnectionParam.Size = New System.Drawing.Size(534, 184)
        Me.flpSQLConnectionParam.TabIndex = 1
        '
        'lblLocalDBInfo
        '
        Me.lblLocalDBInfo.AutoSize = True
        Me.lblLocalDBInfo.BackColor = System.Drawing.Color.Yellow
        Me.flpSQL.SetFlowBreak(Me.lblLocalDBInfo, True)
        Me.lblLocalDBInfo.ForeColor = System.Drawing.Color.Black
        Me.lblLocalDBInfo.Location = New System.Drawing.Point(8, 383)
        Me.lblLocalDBInfo.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me.lblLocalDBInfo.MaximumSize = New System.Drawing.Size(530, 0)
        Me.lblLocalDBInfo.MinimumSize = New System.Drawing.Size(530, 0)
        Me.lblLocalDBInfo.Name = "lblLocalDBInfo"
        Me.lblLocalDBInfo.Size = New System.Drawing.Size(530, 16)
        Me.lblLocalDBInfo.TabIndex = 27
        Me.lblLocalDBInfo.Text = "lblLocalDBInfo"
        Me.lblLocalDBInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tlpMain
        '
        Me.tlpMain.ColumnCount = 2
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpMain.Controls.Add(Me.btnSave, 0, 2)
        Me.tlpMain.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.tlpMain.Controls.Add(Me.flpSQL, 0, 1)
        Me.tlpMain.Controls.Add(Me.btnCancel, 1, 2)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 3
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.Size = New System.Drawing.Size(556, 594)
        Me.tlpMain.TabIndex = 8
        '
        'frmDatabaseSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(556, 594)
        Me.Controls.Add(Me.tlpMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDatabaseSetup"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmDatabaseSetup"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.flpSQL.ResumeLayout(False)
        Me.flpSQL.PerformLayout()
        Me.flpSQLConnectionParam.ResumeLayout(False)
        Me.flpSQLConnectionParam.PerformLayout()
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelSelectDatabase As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents chbUserInstance As CheckBox
    Friend WithEvents lblSQL_DBLocation As Label
    Friend WithEvents lblSQL_IPAddress As Label
    Friend WithEvents txtSQL_Password As MaskedTextBox
    Friend WithEvents txtSQL_ConnectTimeout As TextBox
    Friend WithEvents txtSQL_IPAddress As TextBox
    Friend WithEvents lblSQL_ConnectTimeout As Label
    Friend WithEvents lblSQL_Port As Label
    Friend WithEvents txtSQL_Port As TextBox
    Friend WithEvents lblSQL_User As Label
    Friend WithEvents lblSQL_Password As Label
    Friend WithEvents txtSQL_User As TextBox
    Friend WithEvents lblSQL_Security As Label
    Friend WithEvents ComboBoxSecurity As ComboBox
    Friend WithEvents btnTestConnection As Button
    Friend WithEvents ComboBoxDBType As ComboBox
    Friend WithEvents ComboBoxSQLEngine As ComboBox
    Friend WithEvents lblConnectionString As Label
    Friend WithEvents lblConnectionStringInfo As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents flpSQL As FlowLayoutPanel
    Friend WithEvents flpSQLConnectionParam As FlowLayoutPanel
    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents lblLocalDBInfo As Label
    Friend WithEvents lblMinSQL As Label
End Class
