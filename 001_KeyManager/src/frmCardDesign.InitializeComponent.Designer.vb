Partial Class frmCardDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCardDesign))
        Me.menuMain = New System.Windows.Forms.MenuStrip()
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiPrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControlCard = New System.Windows.Forms.TabControl()
        Me.tabFront = New System.Windows.Forms.TabPage()
        Me.spanelFront = New ShapedPanel()
        Me.tabBack = New System.Windows.Forms.TabPage()
        Me.spanelBack = New ShapedPanel()
        Me.dialogSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dialogOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.toolstripControl = New System.Windows.Forms.ToolStrip()
        Me.lblSelectedItem = New System.Windows.Forms.ToolStripLabel()
        Me.tsLabelControlName = New System.Windows.Forms.ToolStripLabel()
        Me.toolstripAddItems = New System.Windows.Forms.ToolStrip()
        Me.lblAdd = New System.Windows.Forms.ToolStripLabel()
        Me.btnAddDatabaseItem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmiUserName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCardID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCardDetail = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDepartment = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEmployeeID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDetail6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUserImage = New System.Windows.Forms.ToolStripButton()
        Me.btnTextField = New System.Windows.Forms.ToolStripButton()
        Me.btnImage = New System.Windows.Forms.ToolStripButton()
        Me.toolstripImage = New System.Windows.Forms.ToolStrip()
        Me.lblImage = New System.Windows.Forms.ToolStripLabel()
        Me.btnLoadPic = New System.Windows.Forms.ToolStripButton()
        Me.btnRemoveImage = New System.Windows.Forms.ToolStripButton()
        Me.lblFillColor = New System.Windows.Forms.ToolStripLabel()
        Me.btnBackgroundColor = New System.Windows.Forms.ToolStripButton()
        Me.btnRemoveBackgroundColor = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBasic = New System.Windows.Forms.ToolStrip()
        Me.lblItem = New System.Windows.Forms.ToolStripLabel()
        Me.btnDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.btnBringToFront = New System.Windows.Forms.ToolStripButton()
        Me.btnSendToBack = New System.Windows.Forms.ToolStripButton()
        Me.toolstripDateFormat = New System.Windows.Forms.ToolStrip()
        Me.lblDateFormat = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboDateTimeFormat = New System.Windows.Forms.ToolStripComboBox()
        Me.tscomboDate1 = New System.Windows.Forms.ToolStripComboBox()
        Me.tstextDateSeparator = New System.Windows.Forms.ToolStripTextBox()
        Me.tscomboDate2 = New System.Windows.Forms.ToolStripComboBox()
        Me.tslabeltDateSeparator = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboDate3 = New System.Windows.Forms.ToolStripComboBox()
        Me.toolstripPrinter = New System.Windows.Forms.ToolStrip()
        Me.lblPrinting = New System.Windows.Forms.ToolStripLabel()
        Me.lblPrinter = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboPrinters = New System.Windows.Forms.ToolStripComboBox()
        Me.btnPageOrientation = New System.Windows.Forms.ToolStripButton()
        Me.tscomboSides = New System.Windows.Forms.ToolStripComboBox()
        Me.btnPageSetup = New System.Windows.Forms.ToolStripButton()
        Me.btnPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.toolstripFont = New System.Windows.Forms.ToolStrip()
        Me.lblTextProperties = New System.Windows.Forms.ToolStripLabel()
        Me.tscomboboxFontName = New System.Windows.Forms.ToolStripComboBox()
        Me.tscomboboxFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.tsButtonBold = New System.Windows.Forms.ToolStripButton()
        Me.tsbuttonItalic = New System.Windows.Forms.ToolStripButton()
        Me.tsButtonUnderline = New System.Windows.Forms.ToolStripButton()
        Me.tsButtonAlignLeft = New System.Windows.Forms.ToolStripButton()
        Me.tsbuttonAlignCenter = New System.Windows.Forms.ToolStripButton()
        Me.tsbuttonAlignRight = New System.Windows.Forms.ToolStripButton()
        Me.btnFontColor = New System.Windows.Forms.ToolStripButton()
        Me.tstextLabelText = New System.Windows.Forms.ToolStripTextBox()
        Me.dialogFontColor = New System.Windows.Forms.ColorDialog()
        Me.dialogOpenPicture = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.menuMain.SuspendLayout()
        Me.tabControlCard.SuspendLayout()
        Me.tabFront.SuspendLayout()
        Me.tabBack.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.toolstripControl.SuspendLayout()
        Me.toolstripAddItems.SuspendLayout()
        Me.toolstripImage.SuspendLayout()
        Me.ToolStripBasic.SuspendLayout()
        Me.toolstripDateFormat.SuspendLayout()
        Me.toolstripPrinter.SuspendLayout()
        Me.toolstripFont.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuMain
        '
        Me.menuMain.BackColor = System.Drawing.Color.White
        Me.menuMain.Dock = System.Windows.Forms.DockStyle.None
        Me.menuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiExit, Me.TsmiHelpToolStripMenuItem})
        Me.menuMain.Location = New System.Drawing.Point(0, 0)
        Me.menuMain.Name = "menuMain"
        Me.menuMain.Padding = New System.Windows.Forms.Padding(8, 2, 0, 0)
        Me.menuMain.Size = New System.Drawing.Size(843, 24)
        Me.menuMain.TabIndex = 0
        Me.menuMain.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNew, Me.tsmiOpen, Me.toolStripSeparator, Me.tsmiSave, Me.tsmiSaveAs, Me.toolStripSeparator1, Me.tsmiPrintPreview, Me.toolStripSeparator2})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(60, 22)
        Me.tsmiFile.Text = "tsmiFile"
        '
        'tsmiNew
        '
        Me.tsmiNew.Image = CType(resources.GetObject("tsmiNew.Image"), System.Drawing.Image)
        Me.tsmiNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiNew.Name = "tsmiNew"
        Me.tsmiNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.tsmiNew.Size = New System.Drawing.Size(169, 22)
        Me.tsmiNew.Text = "tsmiNew"
        '
        'tsmiOpen
        '
        Me.tsmiOpen.Image = CType(resources.GetObject("tsmiOpen.Image"), System.Drawing.Image)
        Me.tsmiOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiOpen.Name = "tsmiOpen"
        Me.tsmiOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmiOpen.Size = New System.Drawing.Size(169, 22)
        Me.tsmiOpen.Text = "tsmiOpen"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(166, 6)
        '
        'tsmiSave
        '
        Me.tsmiSave.Image = CType(resources.GetObject("tsmiSave.Image"), System.Drawing.Image)
        Me.tsmiSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiSave.Name = "tsmiSave"
        Me.tsmiSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tsmiSave.Size = New System.Drawing.Size(169, 22)
        Me.tsmiSave.Text = "tsmiSave"
        '
        'tsmiSaveAs
        '
        Me.tsmiSaveAs.Name = "tsmiSaveAs"
        Me.tsmiSaveAs.Size = New System.Drawing.Size(169, 22)
        Me.tsmiSaveAs.Text = "tsmiSaveAs"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'tsmiPrintPreview
        '
        Me.tsmiPrintPreview.Image = CType(resources.GetObject("tsmiPrintPreview.Image"), System.Drawing.Image)
        Me.tsmiPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmiPrintPreview.Name = "tsmiPrintPreview"
        Me.tsmiPrintPreview.Size = New System.Drawing.Size(169, 22)
        Me.tsmiPrintPreview.Text = "tsmiPrintPreview"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'tsmiExit
        '
        Me.tsmiExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsmiExit.Image = My.Resources.Resources.imgExit
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(28, 22)
        '
        'TsmiHelpToolStripMenuItem
        '
        Me.TsmiHelpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsmiHelpToolStripMenuItem.Image = My.Resources.Resources.imgHelp
        Me.TsmiHelpToolStripMenuItem.Name = "TsmiHelpToolStripMenuItem"
        Me.TsmiHelpToolStripMenuItem.Size = New System.Drawing.Size(28, 22)
        '
        'tabControlCard
        '
        Me.tabControlCard.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabControlCard.Controls.Add(Me.tabFront)
        Me.tabControlCard.Controls.Add(Me.tabBack)
        Me.tabControlCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControlCard.Location = New System.Drawing.Point(0, 10)
        Me.tabControlCard.Margin = New System.Windows.Forms.Padding(0)
        Me.tabControlCard.Name = "tabControlCard"
        Me.tabControlCard.SelectedIndex = 0
        Me.tabControlCard.Size = New System.Drawing.Size(843, 469)
        Me.tabControlCard.TabIndex = 1
        '
        'tabFront
        '
        Me.tabFront.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tabFront.Controls.Add(Me.spanelFront)
        Me.tabFront.Location = New System.Drawing.Point(4, 28)
        Me.tabFront.Margin = New System.Windows.Forms.Padding(4)
        Me.tabFront.Name = "tabFront"
        Me.tabFront.Padding = New System.Windows.Forms.Padding(4)
        Me.tabFront.Size = New System.Drawing.Size(835, 437)
        Me.tabFront.TabIndex = 0
        Me.tabFront.Text = "tabFront"
        '
        'spanelFront
        '
        Me.spanelFront.BackColor = System.Drawing.Color.White
        Me.spanelFront.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spanelFront.BorderColor = System.Drawing.Color.White
        Me.spanelFront.Edge = 26
        Me.spanelFront.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spanelFront.Location = New System.Drawing.Point(10, 10)
        Me.spanelFront.Name = "spanelFront"
        Me.spanelFront.Size = New System.Drawing.Size(496, 302)
        Me.spanelFront.TabIndex = 0
        Me.spanelFront.Tag = "Front side"
        '
        'tabBack
        '
        Me.tabBack.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.tabBack.Controls.Add(Me.spanelBack)
        Me.tabBack.Location = New System.Drawing.Point(4, 25)
        Me.tabBack.Margin = New System.Windows.Forms.Padding(4)
        Me.tabBack.Name = "tabBack"
        Me.tabBack.Padding = New System.Windows.Forms.Padding(4)
        Me.tabBack.Size = New System.Drawing.Size(835, 440)
        Me.tabBack.TabIndex = 1
        Me.tabBack.Text = "tabBack"
        Me.tabBack.UseVisualStyleBackColor = True
        '
        'spanelBack
        '
        Me.spanelBack.BackColor = System.Drawing.Color.White
        Me.spanelBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spanelBack.BorderColor = System.Drawing.Color.White
        Me.spanelBack.Edge = 26
        Me.spanelBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spanelBack.Location = New System.Drawing.Point(10, 10)
        Me.spanelBack.Name = "spanelBack"
        Me.spanelBack.Size = New System.Drawing.Size(470, 275)
        Me.spanelBack.TabIndex = 1
        Me.spanelBack.Tag = "Back side"
        '
        'dialogSaveFile
        '
        Me.dialogSaveFile.DefaultExt = "idcard"
        Me.dialogSaveFile.Filter = "Card design|*.idcard"
        '
        'dialogOpenFile
        '
        Me.dialogOpenFile.FileName = "OpenFileDialog1"
        Me.dialogOpenFile.Filter = "Card design|*.idcard"
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.BackColor = System.Drawing.Color.White
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.tabControlCard)
        Me.ToolStripContainer1.ContentPanel.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(843, 479)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(843, 681)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.menuMain)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripControl)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripAddItems)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripImage)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.ToolStripBasic)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripDateFormat)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripFont)
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolstripPrinter)
        '
        'toolstripControl
        '
        Me.toolstripControl.BackColor = System.Drawing.Color.White
        Me.toolstripControl.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSelectedItem, Me.tsLabelControlName})
        Me.toolstripControl.Location = New System.Drawing.Point(0, 24)
        Me.toolstripControl.Name = "toolstripControl"
        Me.toolstripControl.Size = New System.Drawing.Size(843, 25)
        Me.toolstripControl.Stretch = True
        Me.toolstripControl.TabIndex = 2
        '
        'lblSelectedItem
        '
        Me.lblSelectedItem.AutoSize = False
        Me.lblSelectedItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblSelectedItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectedItem.Name = "lblSelectedItem"
        Me.lblSelectedItem.Size = New System.Drawing.Size(120, 22)
        Me.lblSelectedItem.Text = "lblSelectedItem"
        Me.lblSelectedItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsLabelControlName
        '
        Me.tsLabelControlName.BackColor = System.Drawing.Color.White
        Me.tsLabelControlName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsLabelControlName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsLabelControlName.ForeColor = System.Drawing.Color.Red
        Me.tsLabelControlName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsLabelControlName.Name = "tsLabelControlName"
        Me.tsLabelControlName.Size = New System.Drawing.Size(0, 22)
        '
        'toolstripAddItems
        '
        Me.toolstripAddItems.BackColor = System.Drawing.Color.White
        Me.toolstripAddItems.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripAddItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblAdd, Me.btnAddDatabaseItem, Me.btnUserImage, Me.btnTextField, Me.btnImage})
        Me.toolstripAddItems.Location = New System.Drawing.Point(0, 49)
        Me.toolstripAddItems.Name = "toolstripAddItems"
        Me.toolstripAddItems.Size = New System.Drawing.Size(843, 25)
        Me.toolstripAddItems.Stretch = True
        Me.toolstripAddItems.TabIndex = 6
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = False
        Me.lblAdd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(120, 22)
        Me.lblAdd.Text = "lblAdd"
        Me.lblAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAddDatabaseItem
        '
        Me.btnAddDatabaseItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAddDatabaseItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUserName, Me.tsmiCardID, Me.tsmiCardDetail, Me.tsmiDepartment, Me.tsmiStart, Me.tsmiEnd, Me.tsmiEmployeeID, Me.tsmiDetail1, Me.tsmiDetail2, Me.tsmiDetail3, Me.tsmiDetail4, Me.tsmiDetail5, Me.tsmiDetail6})
        Me.btnAddDatabaseItem.Image = CType(resources.GetObject("btnAddDatabaseItem.Image"), System.Drawing.Image)
        Me.btnAddDatabaseItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddDatabaseItem.Name = "btnAddDatabaseItem"
        Me.btnAddDatabaseItem.Size = New System.Drawing.Size(107, 22)
        Me.btnAddDatabaseItem.Text = "btnAddUserItem"
        '
        'tsmiUserName
        '
        Me.tsmiUserName.Name = "tsmiUserName"
        Me.tsmiUserName.Size = New System.Drawing.Size(160, 22)
        Me.tsmiUserName.Tag = "Name"
        Me.tsmiUserName.Text = "tsmiUserName"
        '
        'tsmiCardID
        '
        Me.tsmiCardID.Name = "tsmiCardID"
        Me.tsmiCardID.Size = New System.Drawing.Size(160, 22)
        Me.tsmiCardID.Tag = "RedBr"
        Me.tsmiCardID.Text = "tsmiCardID"
        '
        'tsmiCardDetail
        '
        Me.tsmiCardDetail.Name = "tsmiCardDetail"
        Me.tsmiCardDetail.Size = New System.Drawing.Size(160, 22)
        Me.tsmiCardDetail.Tag = "CardDetail"
        Me.tsmiCardDetail.Text = "tsmiCardDetail"
        '
        'tsmiDepartment
        '
        Me.tsmiDepartment.Name = "tsmiDepartment"
        Me.tsmiDepartment.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDepartment.Tag = "Department"
        Me.tsmiDepartment.Text = "tsmiDepartment"
        '
        'tsmiStart
        '
        Me.tsmiStart.Name = "tsmiStart"
        Me.tsmiStart.Size = New System.Drawing.Size(160, 22)
        Me.tsmiStart.Tag = "ValidStart"
        Me.tsmiStart.Text = "tsmiStart"
        '
        'tsmiEnd
        '
        Me.tsmiEnd.Name = "tsmiEnd"
        Me.tsmiEnd.Size = New System.Drawing.Size(160, 22)
        Me.tsmiEnd.Tag = "ValidEnd"
        Me.tsmiEnd.Text = "tsmiEnd"
        '
        'tsmiEmployeeID
        '
        Me.tsmiEmployeeID.Name = "tsmiEmployeeID"
        Me.tsmiEmployeeID.Size = New System.Drawing.Size(160, 22)
        Me.tsmiEmployeeID.Tag = "EmployeeID"
        Me.tsmiEmployeeID.Text = "Employee ID"
        '
        'tsmiDetail1
        '
        Me.tsmiDetail1.Name = "tsmiDetail1"
        Me.tsmiDetail1.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail1.Tag = "Detail1"
        Me.tsmiDetail1.Text = "tsmiDetail1"
        '
        'tsmiDetail2
        '
        Me.tsmiDetail2.Name = "tsmiDetail2"
        Me.tsmiDetail2.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail2.Tag = "Detail2"
        Me.tsmiDetail2.Text = "tsmiDetail2"
        '
        'tsmiDetail3
        '
        Me.tsmiDetail3.Name = "tsmiDetail3"
        Me.tsmiDetail3.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail3.Tag = "Detail3"
        Me.tsmiDetail3.Text = "tsmiDetail3"
        '
        'tsmiDetail4
        '
        Me.tsmiDetail4.Name = "tsmiDetail4"
        Me.tsmiDetail4.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail4.Tag = "Detail4"
        Me.tsmiDetail4.Text = "tsmiDetail4"
        '
        'tsmiDetail5
        '
        Me.tsmiDetail5.Name = "tsmiDetail5"
        Me.tsmiDetail5.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail5.Tag = "Detail5"
        Me.tsmiDetail5.Text = "tsmiDetail5"
        '
        'tsmiDetail6
        '
        Me.tsmiDetail6.Name = "tsmiDetail6"
        Me.tsmiDetail6.Size = New System.Drawing.Size(160, 22)
        Me.tsmiDetail6.Tag = "Detail6"
        Me.tsmiDetail6.Text = "tsmiDetail6"
        '
        'btnUserImage
        '
        Me.btnUserImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnUserImage.Image = CType(resources.GetObject("btnUserImage.Image"), System.Drawing.Image)
        Me.btnUserImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUserImage.Name = "btnUserImage"
        Me.btnUserImage.Size = New System.Drawing.Size(85, 22)
        Me.btnUserImage.Tag = "Foto"
        Me.btnUserImage.Text = "btnUserImage"
        '
        'btnTextField
        '
        Me.btnTextField.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnTextField.Image = CType(resources.GetObject("btnTextField.Image"), System.Drawing.Image)
        Me.btnTextField.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextField.Name = "btnTextField"
        Me.btnTextField.Size = New System.Drawing.Size(75, 22)
        Me.btnTextField.Tag = "FreeText"
        Me.btnTextField.Text = "btnTextField"
        '
        'btnImage
        '
        Me.btnImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnImage.Image = CType(resources.GetObject("btnImage.Image"), System.Drawing.Image)
        Me.btnImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnImage.Name = "btnImage"
        Me.btnImage.Size = New System.Drawing.Size(62, 22)
        Me.btnImage.Tag = "FreeImage"
        Me.btnImage.Text = "btnImage"
        '
        'toolstripImage
        '
        Me.toolstripImage.BackColor = System.Drawing.Color.White
        Me.toolstripImage.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblImage, Me.btnLoadPic, Me.btnRemoveImage, Me.lblFillColor, Me.btnBackgroundColor, Me.btnRemoveBackgroundColor})
        Me.toolstripImage.Location = New System.Drawing.Point(0, 74)
        Me.toolstripImage.Name = "toolstripImage"
        Me.toolstripImage.Size = New System.Drawing.Size(843, 25)
        Me.toolstripImage.Stretch = True
        Me.toolstripImage.TabIndex = 3
        '
        'lblImage
        '
        Me.lblImage.AutoSize = False
        Me.lblImage.BackColor = System.Drawing.Color.White
        Me.lblImage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(120, 22)
        Me.lblImage.Text = "lblImage"
        Me.lblImage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLoadPic
        '
        Me.btnLoadPic.BackColor = System.Drawing.Color.White
        Me.btnLoadPic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLoadPic.Name = "btnLoadPic"
        Me.btnLoadPic.Size = New System.Drawing.Size(71, 22)
        Me.btnLoadPic.Text = "btnLoadPic"
        '
        'btnRemoveImage
        '
        Me.btnRemoveImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRemoveImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveImage.Name = "btnRemoveImage"
        Me.btnRemoveImage.Size = New System.Drawing.Size(105, 22)
        Me.btnRemoveImage.Text = "btnRemoveImage"
        '
        'lblFillColor
        '
        Me.lblFillColor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblFillColor.Name = "lblFillColor"
        Me.lblFillColor.Size = New System.Drawing.Size(64, 22)
        Me.lblFillColor.Text = "lblFillColor"
        '
        'btnBackgroundColor
        '
        Me.btnBackgroundColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBackgroundColor.Image = CType(resources.GetObject("btnBackgroundColor.Image"), System.Drawing.Image)
        Me.btnBackgroundColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBackgroundColor.Name = "btnBackgroundColor"
        Me.btnBackgroundColor.Size = New System.Drawing.Size(122, 22)
        Me.btnBackgroundColor.Text = "btnBackgroundColor"
        '
        'btnRemoveBackgroundColor
        '
        Me.btnRemoveBackgroundColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRemoveBackgroundColor.Image = CType(resources.GetObject("btnRemoveBackgroundColor.Image"), System.Drawing.Image)
        Me.btnRemoveBackgroundColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRemoveBackgroundColor.Name = "btnRemoveBackgroundColor"
        Me.btnRemoveBackgroundColor.Size = New System.Drawing.Size(165, 22)
        Me.btnRemoveBackgroundColor.Text = "btnRemoveBackgroundColor"
        '
        'ToolStripBasic
        '
        Me.ToolStripBasic.BackColor = System.Drawing.Color.White
        Me.ToolStripBasic.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripBasic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblItem, Me.btnDeleteItem, Me.btnBringToFront, Me.btnSendToBack})
        Me.ToolStripBasic.Location = New System.Drawing.Point(0, 99)
        Me.ToolStripBasic.Name = "ToolStripBasic"
        Me.ToolStripBasic.Size = New System.Drawing.Size(843, 25)
        Me.ToolStripBasic.Stretch = True
        Me.ToolStripBasic.TabIndex = 4
        '
        'lblItem
        '
        Me.lblItem.AutoSize = False
        Me.lblItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(120, 22)
        Me.lblItem.Text = "lblItem"
        Me.lblItem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDeleteItem
        '
        Me.btnDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDeleteItem.Image = CType(resources.GetObject("btnDeleteItem.Image"), System.Drawing.Image)
        Me.btnDeleteItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteItem.Name = "btnDeleteItem"
        Me.btnDeleteItem.Size = New System.Drawing.Size(86, 22)
        Me.btnDeleteItem.Text = "btnDeleteItem"
        '
        'btnBringToFront
        '
        Me.btnBringToFront.BackColor = System.Drawing.Color.White
        Me.btnBringToFront.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnBringToFront.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBringToFront.Name = "btnBringToFront"
        Me.btnBringToFront.Size = New System.Drawing.Size(97, 22)
        Me.btnBringToFront.Text = "btnBringToFront"
        '
        'btnSendToBack
        '
        Me.btnSendToBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSendToBack.Name = "btnSendToBack"
        Me.btnSendToBack.Size = New System.Drawing.Size(92, 22)
        Me.btnSendToBack.Text = "btnSendToBack"
        '
        'toolstripDateFormat
        '
        Me.toolstripDateFormat.BackColor = System.Drawing.Color.White
        Me.toolstripDateFormat.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripDateFormat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblDateFormat, Me.tscomboDateTimeFormat, Me.tscomboDate1, Me.tstextDateSeparator, Me.tscomboDate2, Me.tslabeltDateSeparator, Me.tscomboDate3})
        Me.toolstripDateFormat.Location = New System.Drawing.Point(0, 124)
        Me.toolstripDateFormat.Name = "toolstripDateFormat"
        Me.toolstripDateFormat.Size = New System.Drawing.Size(843, 28)
        Me.toolstripDateFormat.Stretch = True
        Me.toolstripDateFormat.TabIndex = 7
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = False
        Me.lblDateFormat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.Size = New System.Drawing.Size(120, 22)
        Me.lblDateFormat.Text = "lblDateFormat"
        Me.lblDateFormat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tscomboDateTimeFormat
        '
        Me.tscomboDateTimeFormat.Items.AddRange(New Object() {"Date", "Date Time", "Time Date"})
        Me.tscomboDateTimeFormat.Name = "tscomboDateTimeFormat"
        Me.tscomboDateTimeFormat.Size = New System.Drawing.Size(80, 28)
        '
        'tscomboDate1
        '
        Me.tscomboDate1.Items.AddRange(New Object() {"dd", "MM", "MMM", "MMMM", "yy", "yyyy"})
        Me.tscomboDate1.Name = "tscomboDate1"
        Me.tscomboDate1.Size = New System.Drawing.Size(75, 28)
        '
        'tstextDateSeparator
        '
        Me.tstextDateSeparator.AutoSize = False
        Me.tstextDateSeparator.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstextDateSeparator.MaxLength = 1
        Me.tstextDateSeparator.Name = "tstextDateSeparator"
        Me.tstextDateSeparator.Size = New System.Drawing.Size(15, 25)
        Me.tstextDateSeparator.Text = "/"
        Me.tstextDateSeparator.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tscomboDate2
        '
        Me.tscomboDate2.Items.AddRange(New Object() {"dd", "MM", "MMM", "MMMM", "yy", "yyyy"})
        Me.tscomboDate2.Name = "tscomboDate2"
        Me.tscomboDate2.Size = New System.Drawing.Size(75, 28)
        '
        'tslabeltDateSeparator
        '
        Me.tslabeltDateSeparator.AutoSize = False
        Me.tslabeltDateSeparator.Name = "tslabeltDateSeparator"
        Me.tslabeltDateSeparator.Size = New System.Drawing.Size(15, 25)
        Me.tslabeltDateSeparator.Text = "/"
        '
        'tscomboDate3
        '
        Me.tscomboDate3.Items.AddRange(New Object() {"dd", "MM", "MMM", "MMMM", "yy", "yyyy"})
        Me.tscomboDate3.Name = "tscomboDate3"
        Me.tscomboDate3.Size = New System.Drawing.Size(75, 28)
        '
        'toolstripPrinter
        '
        Me.toolstripPrinter.BackColor = System.Drawing.Color.White
        Me.toolstripPrinter.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripPrinter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPrinting, Me.lblPrinter, Me.tscomboPrinters, Me.btnPageOrientation, Me.tscomboSides, Me.btnPageSetup, Me.btnPrintPreview})
        Me.toolstripPrinter.Location = New System.Drawing.Point(0, 152)
        Me.toolstripPrinter.Name = "toolstripPrinter"
        Me.toolstripPrinter.Size = New System.Drawing.Size(843, 25)
        Me.toolstripPrinter.Stretch = True
        Me.toolstripPrinter.TabIndex = 5
        '
        'lblPrinting
        '
        Me.lblPrinting.AutoSize = False
        Me.lblPrinting.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPrinting.Name = "lblPrinting"
        Me.lblPrinting.Size = New System.Drawing.Size(120, 22)
        Me.lblPrinting.Text = "lblPrinting"
        Me.lblPrinting.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrinter
        '
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(55, 22)
        Me.lblPrinter.Text = "lblPrinter"
        '
        'tscomboPrinters
        '
        Me.tscomboPrinters.AutoSize = False
        Me.tscomboPrinters.Name = "tscomboPrinters"
        Me.tscomboPrinters.Size = New System.Drawing.Size(200, 23)
        '
        'btnPageOrientation
        '
        Me.btnPageOrientation.Image = My.Resources.Resources.imgLandscape
        Me.btnPageOrientation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPageOrientation.Name = "btnPageOrientation"
        Me.btnPageOrientation.Size = New System.Drawing.Size(131, 22)
        Me.btnPageOrientation.Text = "btnPageOrientation"
        '
        'tscomboSides
        '
        Me.tscomboSides.Items.AddRange(New Object() {"Front and Back side", "Front side only"})
        Me.tscomboSides.Name = "tscomboSides"
        Me.tscomboSides.Size = New System.Drawing.Size(130, 25)
        '
        'btnPageSetup
        '
        Me.btnPageSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPageSetup.Image = CType(resources.GetObject("btnPageSetup.Image"), System.Drawing.Image)
        Me.btnPageSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPageSetup.Name = "btnPageSetup"
        Me.btnPageSetup.Size = New System.Drawing.Size(85, 22)
        Me.btnPageSetup.Text = "btnPageSetup"
        '
        'btnPrintPreview
        '
        Me.btnPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnPrintPreview.Image = CType(resources.GetObject("btnPrintPreview.Image"), System.Drawing.Image)
        Me.btnPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrintPreview.Name = "btnPrintPreview"
        Me.btnPrintPreview.Size = New System.Drawing.Size(95, 22)
        Me.btnPrintPreview.Text = "btnPrintPreview"
        '
        'toolstripFont
        '
        Me.toolstripFont.BackColor = System.Drawing.Color.White
        Me.toolstripFont.Dock = System.Windows.Forms.DockStyle.None
        Me.toolstripFont.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTextProperties, Me.tscomboboxFontName, Me.tscomboboxFontSize, Me.tsButtonBold, Me.tsbuttonItalic, Me.tsButtonUnderline, Me.tsButtonAlignLeft, Me.tsbuttonAlignCenter, Me.tsbuttonAlignRight, Me.btnFontColor, Me.tstextLabelText})
        Me.toolstripFont.Location = New System.Drawing.Point(0, 177)
        Me.toolstripFont.Name = "toolstripFont"
        Me.toolstripFont.Size = New System.Drawing.Size(843, 25)
        Me.toolstripFont.Stretch = True
        Me.toolstripFont.TabIndex = 1
        '
        'lblTextProperties
        '
        Me.lblTextProperties.AutoSize = False
        Me.lblTextProperties.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTextProperties.Name = "lblTextProperties"
        Me.lblTextProperties.Size = New System.Drawing.Size(120, 22)
        Me.lblTextProperties.Text = "lblTextProperties"
        Me.lblTextProperties.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tscomboboxFontName
        '
        Me.tscomboboxFontName.DropDownWidth = 200
        Me.tscomboboxFontName.Name = "tscomboboxFontName"
        Me.tscomboboxFontName.Size = New System.Drawing.Size(150, 25)
        '
        'tscomboboxFontSize
        '
        Me.tscomboboxFontSize.AutoSize = False
        Me.tscomboboxFontSize.Name = "tscomboboxFontSize"
        Me.tscomboboxFontSize.Size = New System.Drawing.Size(50, 23)
        Me.tscomboboxFontSize.Text = "100"
        '
        'tsButtonBold
        '
        Me.tsButtonBold.CheckOnClick = True
        Me.tsButtonBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsButtonBold.Image = My.Resources.Resources.imgBold
        Me.tsButtonBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButtonBold.Name = "tsButtonBold"
        Me.tsButtonBold.Size = New System.Drawing.Size(23, 22)
        Me.tsButtonBold.Text = "ToolStripButton1"
        '
        'tsbuttonItalic
        '
        Me.tsbuttonItalic.CheckOnClick = True
        Me.tsbuttonItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbuttonItalic.Image = My.Resources.Resources.imgItalic
        Me.tsbuttonItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbuttonItalic.Name = "tsbuttonItalic"
        Me.tsbuttonItalic.Size = New System.Drawing.Size(23, 22)
        Me.tsbuttonItalic.Text = "ToolStripButton2"
        '
        'tsButtonUnderline
        '
        Me.tsButtonUnderline.CheckOnClick = True
        Me.tsButtonUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsButtonUnderline.Image = My.Resources.Resources.imgUnderline
        Me.tsButtonUnderline.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButtonUnderline.Name = "tsButtonUnderline"
        Me.tsButtonUnderline.Size = New System.Drawing.Size(23, 22)
        Me.tsButtonUnderline.Text = "ToolStripButton3"
        '
        'tsButtonAlignLeft
        '
        Me.tsButtonAlignLeft.BackColor = System.Drawing.Color.White
        Me.tsButtonAlignLeft.CheckOnClick = True
        Me.tsButtonAlignLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsButtonAlignLeft.Image = My.Resources.Resources.imgLeftAlign
        Me.tsButtonAlignLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsButtonAlignLeft.Name = "tsButtonAlignLeft"
        Me.tsButtonAlignLeft.Size = New System.Drawing.Size(23, 22)
        Me.tsButtonAlignLeft.Text = "ToolStripButton1"
        '
        'tsbuttonAlignCenter
        '
        Me.tsbuttonAlignCenter.CheckOnClick = True
        Me.tsbuttonAlignCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbuttonAlignCenter.Image = My.Resources.Resources.imgCenterAlign
        Me.tsbuttonAlignCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbuttonAlignCenter.Name = "tsbuttonAlignCenter"
        Me.tsbuttonAlignCenter.Size = New System.Drawing.Size(23, 22)
        Me.tsbuttonAlignCenter.Text = "ToolStripButton2"
        '
        'tsbuttonAlignRight
        '
        Me.tsbuttonAlignRight.CheckOnClick = True
        Me.tsbuttonAlignRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbuttonAlignRight.Image = My.Resources.Resources.imgRightAlign
        Me.tsbuttonAlignRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbuttonAlignRight.Name = "tsbuttonAlignRight"
        Me.tsbuttonAlignRight.Size = New System.Drawing.Size(23, 22)
        Me.tsbuttonAlignRight.Text = "ToolStripButton3"
        '
        'btnFontColor
        '
        Me.btnFontColor.BackColor = System.Drawing.Color.White
        Me.btnFontColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnFontColor.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnFontColor.ForeColor = System.Drawing.Color.Black
        Me.btnFontColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFontColor.Name = "btnFontColor"
        Me.btnFontColor.Size = New System.Drawing.Size(82, 22)
        Me.btnFontColor.Text = "btnFontColor"
        Me.btnFontColor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'tstextLabelText
        '
        Me.tstextLabelText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tstextLabelText.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.tstextLabelText.MaxLength = 200
        Me.tstextLabelText.Name = "tstextLabelText"
        Me.tstextLabelText.Size = New System.Drawing.Size(250, 25)
        '
        'dialogFontColor
        '
        Me.dialogFontColor.AnyColor = True
        Me.dialogFontColor.FullOpen = True
        '
        'dialogOpenPicture
        '
        Me.dialogOpenPicture.Filter = "Image|*.gif;*.jpg;*.jpeg;*.bmp;*.wmf;*.png"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "IDCard"
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.UseAntiAlias = True
        Me.PrintPreviewDialog1.Visible = False
        '
        'frmCardDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(843, 681)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCardDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Card desgner"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.menuMain.ResumeLayout(False)
        Me.menuMain.PerformLayout()
        Me.tabControlCard.ResumeLayout(False)
        Me.tabFront.ResumeLayout(False)
        Me.tabBack.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.toolstripControl.ResumeLayout(False)
        Me.toolstripControl.PerformLayout()
        Me.toolstripAddItems.ResumeLayout(False)
        Me.toolstripAddItems.PerformLayout()
        Me.toolstripImage.ResumeLayout(False)
        Me.toolstripImage.PerformLayout()
        Me.ToolStripBasic.ResumeLayout(False)
        Me.ToolStripBasic.PerformLayout()
        Me.toolstripDateFormat.ResumeLayout(False)
        Me.toolstripDateFormat.PerformLayout()
        Me.toolstripPrinter.ResumeLayout(False)
        Me.toolstripPrinter.PerformLayout()
        Me.toolstripFont.ResumeLayout(False)
        Me.toolstripFont.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
