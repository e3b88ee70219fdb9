<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDI_Main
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
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip()
        Me.BtnOpenSite = New System.Windows.Forms.ToolStripButton()
        Me.BtnCloseSite = New System.Windows.Forms.ToolStripButton()
        Me.btnNewSite = New System.Windows.Forms.ToolStripButton()
        Me.BtnDeleteSite = New System.Windows.Forms.ToolStripButton()
        Me.BtnDatabaseSetup = New System.Windows.Forms.ToolStripButton()
        Me.btnSite = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuSiteOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOperators = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnRepository = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuRepositoryOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHardware = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuDoors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRooms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDoorGroups = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFloors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHolidays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUSBReader = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUZRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnAccessAdmin = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuDepartments = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCardTemplates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuServiceCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlacklist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCardDesign = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnUsersToolbar = New System.Windows.Forms.ToolStripButton()
        Me.btnGuests = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuGuestCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateGuestCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReplaceGuestCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnTools = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuReadCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEraseCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteDesfireApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreateEventCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadEventCard = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnReports = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuEventsReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgramLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUsersListReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCards = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnLanguage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuManual = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.lblSiteOpened = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMain.SuspendLayout()
        Me.StatusStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripMain
        '
        Me.ToolStripMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnOpenSite, Me.BtnCloseSite, Me.btnNewSite, Me.BtnDeleteSite, Me.BtnDatabaseSetup, Me.btnSite, Me.btnRepository, Me.btnHardware, Me.btnAccessAdmin, Me.btnUsersToolbar, Me.btnGuests, Me.btnTools, Me.btnReports, Me.btnLanguage, Me.btnHelp})
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.Size = New System.Drawing.Size(1184, 55)
        Me.ToolStripMain.TabIndex = 0
        '
        'BtnOpenSite
        '
        Me.BtnOpenSite.Name = "BtnOpenSite"
        Me.BtnOpenSite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnCloseSite
        '
        Me.BtnCloseSite.Name = "BtnCloseSite"
        Me.BtnCloseSite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnNewSite
        '
        Me.btnNewSite.Name = "btnNewSite"
        Me.btnNewSite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnDeleteSite
        '
        Me.BtnDeleteSite.Name = "BtnDeleteSite"
        Me.BtnDeleteSite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BtnDatabaseSetup
        '
        Me.BtnDatabaseSetup.Name = "BtnDatabaseSetup"
        Me.BtnDatabaseSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSite
        '
        Me.btnSite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSiteOptions, Me.mnuOperators, Me.mnuChangePassword, Me.mnuBackup})
        Me.btnSite.Name = "btnSite"
        Me.btnSite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuSiteOptions
        '
        Me.mnuSiteOptions.Name = "mnuSiteOptions"
        '
        'mnuOperators
        '
        Me.mnuOperators.Name = "mnuOperators"
        '
        'mnuChangePassword
        '
        Me.mnuChangePassword.Name = "mnuChangePassword"
        '
        'mnuBackup
        '
        Me.mnuBackup.Name = "mnuBackup"
        '
        'btnRepository
        '
        Me.btnRepository.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRepositoryOptions, Me.mnuUpload, Me.mnuDownload, Me.mnuRestore})
        Me.btnRepository.Name = "btnRepository"
        Me.btnRepository.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuRepositoryOptions
        '
        Me.mnuRepositoryOptions.Name = "mnuRepositoryOptions"
        '
        'mnuUpload
        '
        Me.mnuUpload.Name = "mnuUpload"
        '
        'mnuDownload
        '
        Me.mnuDownload.Name = "mnuDownload"
        '
        'mnuRestore
        '
        Me.mnuRestore.Name = "mnuRestore"
        '
        'btnHardware
        '
        Me.btnHardware.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDoors, Me.mnuRooms, Me.mnuDoorGroups, Me.mnuBuildings, Me.mnuFloors, Me.mnuHolidays, Me.mnuUSBReader, Me.mnuUZRadio})
        Me.btnHardware.Name = "btnHardware"
        Me.btnHardware.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuDoors
        '
        Me.mnuDoors.Name = "mnuDoors"
        '
        'mnuRooms
        '
        Me.mnuRooms.Name = "mnuRooms"
        '
        'mnuDoorGroups
        '
        Me.mnuDoorGroups.Name = "mnuDoorGroups"
        '
        'mnuBuildings
        '
        Me.mnuBuildings.Name = "mnuBuildings"
        '
        'mnuFloors
        '
        Me.mnuFloors.Name = "mnuFloors"
        '
        'mnuHolidays
        '
        Me.mnuHolidays.Name = "mnuHolidays"
        '
        'mnuUSBReader
        '
        Me.mnuUSBReader.Name = "mnuUSBReader"
        '
        'mnuUZRadio
        '
        Me.mnuUZRadio.Name = "mnuUZRadio"
        '
        'btnAccessAdmin
        '
        Me.btnAccessAdmin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDepartments, Me.mnuCardTemplates, Me.mnuServiceCards, Me.mnuBlacklist, Me.mnuCardDesign, Me.mnuImportUsers})
        Me.btnAccessAdmin.Name = "btnAccessAdmin"
        Me.btnAccessAdmin.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuDepartments
        '
        Me.mnuDepartments.Name = "mnuDepartments"
        '
        'mnuCardTemplates
        '
        Me.mnuCardTemplates.Name = "mnuCardTemplates"
        '
        'mnuServiceCards
        '
        Me.mnuServiceCards.Name = "mnuServiceCards"
        '
        'mnuBlacklist
        '
        Me.mnuBlacklist.Name = "mnuBlacklist"
        '
        'mnuCardDesign
        '
        Me.mnuCardDesign.Name = "mnuCardDesign"
        '
        'mnuImportUsers
        '
        Me.mnuImportUsers.Name = "mnuImportUsers"
        '
        'btnUsersToolbar
        '
        Me.btnUsersToolbar.Name = "btnUsersToolbar"
        Me.btnUsersToolbar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnGuests
        '
        Me.btnGuests.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGuestCards, Me.mnuCreateGuestCards, Me.mnuReplaceGuestCard})
        Me.btnGuests.Name = "btnGuests"
        Me.btnGuests.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuGuestCards
        '
        Me.mnuGuestCards.Name = "mnuGuestCards"
        '
        'mnuCreateGuestCards
        '
        Me.mnuCreateGuestCards.Name = "mnuCreateGuestCards"
        '
        'mnuReplaceGuestCard
        '
        Me.mnuReplaceGuestCard.Name = "mnuReplaceGuestCard"
        '
        'btnTools
        '
        Me.btnTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReadCard, Me.mnuEraseCard, Me.mnuDeleteDesfireApp, Me.mnuCreateEventCard, Me.mnuReadEventCard})
        Me.btnTools.Name = "btnTools"
        Me.btnTools.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuReadCard
        '
        Me.mnuReadCard.Name = "mnuReadCard"
        '
        'mnuEraseCard
        '
        Me.mnuEraseCard.Name = "mnuEraseCard"
        '
        'mnuDeleteDesfireApp
        '
        Me.mnuDeleteDesfireApp.Name = "mnuDeleteDesfireApp"
        '
        'mnuCreateEventCard
        '
        Me.mnuCreateEventCard.Name = "mnuCreateEventCard"
        '
        'mnuReadEventCard
        '
        Me.mnuReadEventCard.Name = "mnuReadEventCard"
        '
        'btnReports
        '
        Me.btnReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEventsReport, Me.mnuProgramLog, Me.mnuUsersListReport, Me.mnuCards})
        Me.btnReports.Name = "btnReports"
        Me.btnReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuEventsReport
        '
        Me.mnuEventsReport.Name = "mnuEventsReport"
        '
        'mnuProgramLog
        '
        Me.mnuProgramLog.Name = "mnuProgramLog"
        '
        'mnuUsersListReport
        '
        Me.mnuUsersListReport.Name = "mnuUsersListReport"
        '
        'mnuCards
        '
        Me.mnuCards.Name = "mnuCards"
        '
        'btnHelp
        '
        Me.btnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuManual, Me.mnuUpdate})
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnLanguage
        '
        Me.btnLanguage.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLanguage.Name = "btnLanguage"
        Me.btnLanguage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'mnuManual
        '
        Me.mnuManual.Name = "mnuManual"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Name = "mnuUpdate"
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSiteOpened})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 739)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(1184, 22)
        Me.StatusStripMain.TabIndex = 1
        '
        'lblSiteOpened
        '
        Me.lblSiteOpened.Name = "lblSiteOpened"
        Me.lblSiteOpened.Size = New System.Drawing.Size(0, 17)
        '
        'MDI_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 761)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.ToolStripMain)
        Me.IsMdiContainer = True
        Me.Name = "MDI_Main"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnOpenSite As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnCloseSite As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewSite As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnDeleteSite As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnDatabaseSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSite As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSiteOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOperators As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuChangePassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnRepository As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRepositoryOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRestore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHardware As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuDoors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRooms As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDoorGroups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuildings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFloors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHolidays As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUSBReader As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUZRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAccessAdmin As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuDepartments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCardTemplates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuServiceCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBlacklist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCardDesign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUsersToolbar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnGuests As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuGuestCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateGuestCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReplaceGuestCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuReadCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEraseCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteDesfireApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreateEventCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReadEventCard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnReports As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuEventsReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProgramLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersListReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCards As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnLanguage As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStripMain As System.Windows.Forms.StatusStrip
    Friend WithEvents lblSiteOpened As System.Windows.Forms.ToolStripStatusLabel
End Class
