''' <summary>
''' Main MDI window that loads the OEM description from OEM\Info.txt, sets up the menus, lets an
''' operator open and close a site, and opens every other form as a child or a dialog. The
''' constructor fills modOEM.OEM and gdtDeviceModels, then subSetupText uses them (ReaderGroups,
''' SoftwareName) for the toolbar texts. Load picks the help file, shows the site buttons for the
''' database type and creates the desktop reader. Shown runs database setup when there is no
''' settings file, then the login, which calls OpenSite, then the update check. The appisclosing
''' flag lets Shown know whether a database setup closed the form, and FormClosed saves settings,
''' closes the site and disposes the reader.
''' </summary>
Public Class MDI_Main
    Private appisclosing As Boolean

    Public Sub New()
        MyBase.New()
        ' This call is required by the designer.
        InitializeComponent()
        ' The OEM object and its lists exist before Info.txt is read, so they are present even
        ' when reading fails.
        modOEM.OEM = New modOEM.myOEM() With {.USBReaders = New List(Of KeyValuePair(Of Byte, String)), .ReaderGroups = New List(Of String)}
        modOEM.CreateReaderTypesTable()

        Try
            'OEM info
            Dim arr() As String = IO.File.ReadAllLines($"{My.Application.Info.DirectoryPath}\OEM\Info.txt")
            Dim startindex, i, endindex As Integer
            Dim StringBroken() As String
            ' Read as 002's frmMain reads it: company at +2, web at +3 and software name at +6
            ' after the "<Software>" line.
            i = Array.FindIndex(arr, Function(x) x = "<Software>")

            ' Name, company and web lines are read by fixed offsets from the one "<Software>"
            ' marker, so the order of those lines in Info.txt matters.
            modOEM.OEM.SoftwareName = arr(i + 6)
            modOEM.OEM.Company = arr(i + 2)
            ' The Alrevo flag set here is read below for the reader groups and later by
            ' subSetupText for the door, room and access-control texts.
            Alrevo = OEM.Company = "Evdevex"
            modOEM.OEM.CompanyWeb = arr(i + 3)
            ' Each single value is the line right after its marker.
            modOEM.OEM.UpdateURL = arr(Array.FindIndex(arr, Function(x) x = "<Update URL>") + 1)
            modOEM.OEM.DownloadFolder = arr(Array.FindIndex(arr, Function(x) x = "<Download folder>") + 1)
            'reader USB
            startindex = Array.FindIndex(arr, Function(x) x = "<Desktop Readers>") + 1
            endindex = Array.FindIndex(arr, Function(x) x = "<End Desktop Readers>") - 1
            For i = startindex To endindex
                StringBroken = Split(arr(i), "|")
                ' Each reader line is "number|name"; the number must fit CByte (0 to 255),
                ' otherwise the exception ends the whole read in the Catch below.
                modOEM.OEM.USBReaders.Add(New KeyValuePair(Of Byte, String)(CByte(StringBroken(0)), StringBroken(1)))
            Next

            If Alrevo Then
                ' With the Alrevo flag the two reader group names come from resources, and the
                ' file's "<Product groups>" section is not read.
                modOEM.OEM.ReaderGroups.AddRange({My.Resources.AlrevoOffline, My.Resources.AlrevoPXP})
            Else
                'reader group list
                startindex = Array.FindIndex(arr, Function(x) x = "<Product groups>") + 1
                endindex = Array.FindIndex(arr, Function(x) x = "<End Product groups>") - 1
                For i = startindex To endindex
                    modOEM.OEM.ReaderGroups.Add(arr(i))
                Next
            End If

            'device models: RedBr|ProductID|Name|WebPage
            startindex = Array.FindIndex(arr, Function(x) x = "<Devices>") + 1
            endindex = Array.FindIndex(arr, Function(x) x = "<End Devices>") - 1
            For i = startindex To endindex
                StringBroken = Split(arr(i), "|")
                ' The values are added in the table's column order RedBr, ProductID, Name and
                ' WebPage; ProductID must fit a byte and RedBr an Integer.
                modOEM.gdtDeviceModels.Rows.Add(CInt(StringBroken(0)), CByte(StringBroken(1)), StringBroken(2), StringBroken(3))
            Next

            ' Runs only when every section above parsed, because it indexes ReaderGroups(0) and
            ' (1); after a failure the toolbar keeps its designer texts.
            subSetupText()

        Catch E As Exception
            ' GetCurrentMethod.Name in a constructor gives ".ctor", so that is what the message
            ' shows.
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & E.Message)
        End Try

    End Sub

    Private Sub subSetupText()
        ' The window title is the software name, the assembly version, then "Microsoft Access" or
        ' "SQL" with " database".
        Me.Text = String.Format("{0} {1}, {2} database", modOEM.OEM.SoftwareName, My.Application.Info.Version, If(KeyManagerSettings.DBIsAccess, "Microsoft Access", "SQL"))

        SetItem(BtnOpenSite, My.Resources.OpenSite, My.Resources.imgLoginToSite)
        SetItem(BtnCloseSite, My.Resources.CloseSite, My.Resources.imgExit)
        SetItem(btnNewSite, My.Resources.AddSite, My.Resources.imgCreateDatabase)
        SetItem(BtnDeleteSite, My.Resources.DeleteSite, My.Resources.imgDelete)
        SetItem(BtnDatabaseSetup, My.Resources.DatabaseOptions, My.Resources.imgDatabaseSetup)

        SetItem(btnSite, My.Resources.Site, My.Resources.imgSite)
        SetItem(mnuSiteOptions, My.Resources.SiteOptions, My.Resources.imgSites)
        SetItem(mnuOperators, My.Resources.Operators, My.Resources.imgOperator)
        SetItem(mnuChangePassword, My.Resources.ChangePassword, My.Resources.imgChangePassword)
        SetItem(mnuBackup, My.Resources.CreateBackup, My.Resources.imgDatabaseBackup)

        SetItem(btnRepository, My.Resources.Repository1, My.Resources.imgRepository)
        SetItem(mnuRepositoryOptions, My.Resources.RepositoryConfiguration, My.Resources.imgRepositoryConfiguration)
        SetItem(mnuUpload, My.Resources.UploadToRepository, My.Resources.imgRepositoryUpload)
        SetItem(mnuDownload, My.Resources.DownloadFromRepository, My.Resources.imgRepositoryDownload)
        SetItem(mnuRestore, My.Resources.RestorePreviousVersion, My.Resources.imgRepositoryRestore)

        SetItem(btnHardware, My.Resources.Hardware, My.Resources.imgConfigure)
        ' Doors and rooms use other wording when the Alrevo flag is set.
        SetItem(mnuDoors, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors), My.Resources.imgDoor)
        SetItem(mnuRooms, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms), My.Resources.imgRoom)
        SetItem(mnuDoorGroups, My.Resources.CommonDoorGroups, My.Resources.imgAccessLevels)
        SetItem(mnuBuildings, My.Resources.Buildings, My.Resources.imgBuildings)
        SetItem(mnuFloors, My.Resources.Floors, My.Resources.imgFloors)
        SetItem(mnuHolidays, My.Resources.Holidays, My.Resources.imgHoliday)
        ' These two lines need at least two reader groups; with fewer, indexing throws and the
        ' rest of the texts are not set.
        SetItem(mnuUSBReader, $"{My.Resources.ConnectToDevice} ({modOEM.OEM.ReaderGroups(0)})", My.Resources.imgUSB)
        SetItem(mnuUZRadio, $"{My.Resources.ConnectToDevice} ({modOEM.OEM.ReaderGroups(1)})", My.Resources.imgUZRadio)

        SetItem(btnAccessAdmin, If(Alrevo, My.Resources.AlrevoAccessControl, My.Resources.AccessControl), My.Resources.imgCardTemplates)
        SetItem(mnuDepartments, My.Resources.Departments, My.Resources.imgDepartments)
        SetItem(mnuCardTemplates, My.Resources.CardTemplates, My.Resources.imgAddCardTemplate)
        SetItem(mnuServiceCards, My.Resources.ServiceCards, My.Resources.imgConfigCardSmall)
        SetItem(mnuBlacklist, My.Resources.Blacklist, My.Resources.imgBlacklist)
        SetItem(mnuCardDesign, My.Resources.CardDesign, My.Resources.imgPrint)
        SetItem(mnuImportUsers, My.Resources.ImportUsers, My.Resources.imgExcel)
        SetItem(btnUsersToolbar, My.Resources.UsersX, My.Resources.imgUsers)

        SetItem(btnGuests, My.Resources.Guests, My.Resources.imgTravel)
        SetItem(mnuGuestCards, My.Resources.IssueGuestCard, My.Resources.imgIssueGuestCard)
        SetItem(mnuCreateGuestCards, My.Resources.CreateGuestCards, My.Resources.imgCreateGuestCards)
        SetItem(mnuReplaceGuestCard, My.Resources.ReplaceCard, My.Resources.imgReplaceCard)

        SetItem(btnTools, My.Resources.Tools, My.Resources.imgTools)
        SetItem(mnuReadCard, My.Resources.ReadCard, My.Resources.imgReadCardData)
        SetItem(mnuEraseCard, My.Resources.EraseCard, My.Resources.imgEraseData)
        SetItem(mnuDeleteDesfireApp, My.Resources.DeleteDesfireApplicationFromCard, My.Resources.imgDeleteDesfireAPP)
        SetItem(mnuCreateEventCard, My.Resources.CreateEventCard, My.Resources.imgEventCollectCard)
        SetItem(mnuReadEventCard, My.Resources.ReadEventCard, My.Resources.imgFindCard)

        SetItem(btnReports, My.Resources.Reports, My.Resources.imgReports)
        SetItem(mnuEventsReport, My.Resources.EventsReport, My.Resources.imgReports)
        SetItem(mnuProgramLog, My.Resources.ProgramLog, My.Resources.imgReports)
        SetItem(mnuUsersListReport, My.Resources.UserList, My.Resources.ImgUsersReport)
        SetItem(mnuCards, My.Resources.Cards, My.Resources.imgCardSmall)

        SetItem(btnHelp, My.Resources.Help, My.Resources.imgHelp)
        SetItem(mnuManual, My.Resources.Manual, My.Resources.imgInfo24)
        SetItem(mnuUpdate, My.Resources.ChecksoftwareUpdate, My.Resources.imgUpdateSoftware)

        ' The saved language and the ones to choose from, with their flags, as the front desk has them.
        Dim current As KeyValuePair(Of String, String) = Languages.Find(Function(x) x.Value = KeyManagerSettings.Language)
        ' Languages pairs a shown name (Key) with a code (Value); the flag image is the resource
        ' "img" followed by the code.
        SetItem(btnLanguage, current.Key, DirectCast(My.Resources.ResourceManager.GetObject("img" & current.Value), Image))
        For Each language In Languages
            ' All language items share one handler, which tells them apart by their Text, that is
            ' the Key.
            btnLanguage.DropDownItems.Add(language.Key, DirectCast(My.Resources.ResourceManager.GetObject("img" & language.Value), Image), AddressOf mnuLanguage_Click)
        Next
    End Sub

    Private Sub mnuLanguage_Click(sender As Object, e As EventArgs)
        ' The clicked item's text is looked up against the Keys to get back the language code.
        Dim newlang As KeyValuePair(Of String, String) = Languages.Find(Function(x) x.Key = DirectCast(sender, ToolStripMenuItem).Text)
        SetItem(btnLanguage, newlang.Key, DirectCast(My.Resources.ResourceManager.GetObject("img" & newlang.Value), Image))
        ' Stored with the settings when the window closes; the program's texts follow at the next start.
        KeyManagerSettings.Language = newlang.Value
        ' Only the UI culture of the running thread changes; texts already set stay in the old
        ' language, hence the restart message.
        My.Application.ChangeUICulture(KeyManagerSettings.Language)

        MsgBox(My.Resources.RestartApp)
    End Sub

    ''' <summary>
    ''' Sets the text and the image of a toolbar or menu item in one call.
    ''' </summary>
    Private Shared Sub SetItem(item As ToolStripItem, text As String, img As Image)
        item.Text = text
        item.Image = img
    End Sub

    Private Sub MDI_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The help file is chosen by language code, falling back to the "en" file when none
        ' exists.
        modOEM.HelpFile = $"{My.Application.Info.DirectoryPath}\OEM\Help\KM{KeyManagerSettings.Language}.chm"
        ' The language file is tried first, for example KMde.chm for code "de"; when it does not
        ' exist KMen.chm is used, whether or not that file exists.
        If Not IO.File.Exists(modOEM.HelpFile) Then
            modOEM.HelpFile = $"{My.Application.Info.DirectoryPath}\OEM\Help\KMen.chm"
        End If

        ' Sites are files only with Access; a SQL database is made in the database setup.
        btnNewSite.Visible = KeyManagerSettings.DBIsAccess
        BtnDeleteSite.Visible = KeyManagerSettings.DBIsAccess
        ' The same call the close paths make, so the window starts from the state of a closed
        ' site.
        CloseSite(KeyManagerSettings.DBIsAccess)
        GetRepositorySettings()

        ' The reader object lives as long as the window and is disposed in FormClosed.
        USBReader = New DesktopReader.Reader

    End Sub

    Private Sub MDI_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' With no settings file, database setup runs first. If that closes the form, the login
        ' is skipped.
        If Not IO.File.Exists(SettingsFile) Then BtnDatabaseSetup_Click(Me, Nothing)
        If appisclosing Then Exit Sub

        ' Login and update check run only after the window is shown, so their dialogs have a
        ' visible owner.
        BtnOpenSite_Click(Me, Nothing)
        ' An Async Sub: Shown returns at its first Await and the check finishes later on the UI
        ' thread.
        CheckForSoftwareUpdate()

    End Sub

    Private Sub MDI_Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Set before anything else, so MDI_Main_Shown, when database setup closed the form from
        ' inside it, sees the flag and skips the login.
        appisclosing = True
        ' Settings are written first, then the site is closed, and last the SQL connection is
        ' closed, since CloseSite may still need it.
        SaveSettings()
        CloseSite(KeyManagerSettings.DBIsAccess)
        If Not KeyManagerSettings.DBIsAccess Then CloseSQLConnection()

        If USBReader IsNot Nothing Then
            USBReader.Dispose()
            USBReader = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Auto-check: runs when AutoCheckPeriod days have passed since the last check.
    ''' </summary>
    Private Async Sub CheckForSoftwareUpdate()
        Try
            ' The check is due once Now passes the last date plus AutoCheckPeriod days; for
            ' example, a period "7" and a check three days ago gives a time four days ahead, so it
            ' exits. Val of text that is not a number is 0, which makes every start check.
            If Not KeyManagerSettings.AutoCheckNewSoftwareVersion OrElse KeyManagerSettings.AutoCheckLastDate.AddDays(Val(KeyManagerSettings.AutoCheckPeriod)) > Now Then Exit Sub

            Dim buff As String = Await DownloadUpdateFileAsync()
            ' In VB a String compared = Nothing is true for both Nothing and an empty string, so
            ' an empty download is skipped too.
            If buff = Nothing Then Exit Sub
            ' The date is stored as soon as text arrived, before the version is parsed, so a file
            ' that fails below still counts as a check.
            KeyManagerSettings.AutoCheckLastDate = Now

            Dim lines() As String = Split(buff, vbLf)
            ' The line after "<Version>" is parsed as a Version and compared field by field with
            ' the running assembly's version; any failure is ignored by the empty Catch.
            If My.Application.Info.Version < New Version(lines(Array.FindIndex(lines, Function(s) s = "<Version>") + 1)) Then
                MsgBox(My.Resources.UpgradeAvailable)
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Site"

    ''' <summary>
    ''' Asks for a login (SQL: on the connection opened here), then opens the site.
    ''' </summary>
    Private Sub BtnOpenSite_Click(sender As Object, e As EventArgs) Handles BtnOpenSite.Click
        Try
            If Not KeyManagerSettings.DBIsAccess Then
                ' If the SQL connection cannot be opened, the database setup dialog is shown
                ' instead.
                If Not OpenSQLConnection() Then
                    ' The setup dialog takes the place of the login; it may close the window when
                    ' SQL is in use.
                    BtnDatabaseSetup_Click(Me, Nothing)
                    Exit Sub
                End If
            End If

            Dim frmLogin As New frmLogin
            ' The site opens only when the login returns OK; cancelling leaves the window as it
            ' is.
            If frmLogin.ShowDialog(Me) = DialogResult.OK Then OpenSite()

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the logged-in site's tables and globals, then enables what the operator may use.
    ''' </summary>
    Friend Sub OpenSite()
        Try
            ' Must run first: the lines below read gdtSistem and gdtDoors, which hold the site's
            ' data.
            LoadSiteTables()

            ' Rows.Find looks up gdtSistem by its primary key, the setting name, and each setting
            ' is in column Value1.
            LoggedSite.HotelMode = CBool(gdtSistem.Rows.Find("HotelMode").Item("Value1"))
            ' HEP is a comma-separated list of byte values.
            HEP = Array.ConvertAll(Split(gdtSistem.Rows.Find("HEP").Item("Value1").ToString, ","), Function(x) CByte(x))
            ' The same setting is kept twice: as two bytes in the machine's byte order (258 gives
            ' 2 then 1 on a little-endian machine) and as the number itself.
            LoggedSite.ProjectCode = BitConverter.GetBytes(CType(gdtSistem.Rows.Find("ProjectCode").Item("Value1").ToString, UInt16))
            LoggedSite.ProjectCodeUint = CUShort(gdtSistem.Rows.Find("ProjectCode").Item("Value1").ToString)
            ' Reads the settings Detail1 to Detail6 into a six-element array in that order.
            LoggedSite.UserDetails = Array.ConvertAll({1, 2, 3, 4, 5, 6}, Function(x) gdtSistem.Rows.Find($"Detail{x}").Item("Value1").ToString)

            ' Each flag is true when at least one door row has a DeviceModel in the listed set.
            haveXPRDoors = gdtDoors.Select("DeviceModel IN (1,2,9)").FirstOrDefault IsNot Nothing
            haveUZDoors = gdtDoors.Select("DeviceModel IN (6,7,8)").FirstOrDefault IsNot Nothing

            ' A site is open now, so the site-file buttons are off until CloseSite runs.
            BtnOpenSite.Enabled = False
            BtnCloseSite.Enabled = True
            btnNewSite.Enabled = False
            BtnDeleteSite.Enabled = False
            BtnDatabaseSetup.Enabled = False

            btnSite.Enabled = True
            mnuSiteOptions.Enabled = HasRight("site")
            mnuBackup.Enabled = HasRight("site")
            mnuOperators.Enabled = HasRight("operators")
            btnRepository.Enabled = HasRight("repository")
            btnHardware.Enabled = HasRight("hardware")
            ' Rooms and guest cards are shown only in hotel mode; visibility and rights are set
            ' separately.
            mnuRooms.Visible = LoggedSite.HotelMode
            btnAccessAdmin.Enabled = HasRight("accesscontrol")
            btnUsersToolbar.Enabled = HasRight("accesscontrol")

            btnGuests.Visible = LoggedSite.HotelMode
            mnuGuestCards.Enabled = HasRight("issueguestcard")
            mnuReplaceGuestCard.Enabled = HasRight("issueguestcard")
            mnuCreateGuestCards.Enabled = HasRight("createguestcard")
            ' Guests is usable when either issuing or creating guest cards is allowed; replacing a
            ' card follows the issue right.
            btnGuests.Enabled = mnuGuestCards.Enabled OrElse mnuCreateGuestCards.Enabled

            ' Reading a card is open to every operator; the cards that change cards or locks
            ' belong to the hardware right.
            btnTools.Enabled = True
            mnuEraseCard.Enabled = HasRight("hardware")
            mnuDeleteDesfireApp.Enabled = HasRight("hardware")
            mnuCreateEventCard.Enabled = HasRight("hardware")
            mnuReadEventCard.Enabled = HasRight("hardware")
            btnReports.Enabled = HasRight("reports")

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            ' After any failure while loading, the site is closed again after the message.
            CloseSite(KeyManagerSettings.DBIsAccess)
        End Try
    End Sub

    Private Function HasRight(ByVal right As String) As Boolean
        ' The permission "full" stands for every right; otherwise the named right must be present.
        Return LoggedSite.OperatorPermissions.Contains("full") OrElse LoggedSite.OperatorPermissions.Contains(right)
    End Function

    Private Sub BtnCloseSite_Click(sender As Object, e As EventArgs) Handles BtnCloseSite.Click
        ' Child forms close before the site, while its data is still loaded.
        CloseChildren()
        CloseSite(KeyManagerSettings.DBIsAccess)
    End Sub

    Private Sub CloseChildren()
        For Each frm As Form In Me.MdiChildren
            frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' frmRestore and frmDownload close the site before they replace its file; it is opened again
    ''' for the same operator.
    ''' </summary>
    Private Sub ReopenSite(ByVal siteName As String)
        ' Goes on only when the open button is enabled again, that is when the dialog left no site
        ' open; a site still open is left as it is.
        If Not BtnOpenSite.Enabled Then Exit Sub
        CloseChildren()
        If Not KeyManagerSettings.DBIsAccess AndAlso Not OpenSQLConnection() Then Exit Sub
        ' The login is not asked again: the name saved before the dialog is set back and OpenSite
        ' runs for the operator still in LoggedSite.
        LoggedSite.SiteName = siteName
        lblSiteOpened.Text = siteName
        OpenSite()
    End Sub

    Private Sub btnNewSite_Click(sender As Object, e As EventArgs) Handles btnNewSite.Click
        CreateNewAccessSite()
    End Sub

    Private Sub BtnDeleteSite_Click(sender As Object, e As EventArgs) Handles BtnDeleteSite.Click
        Dim frmDelete As New frmDeleteSite
        frmDelete.ShowDialog(Me)
    End Sub

    Private Sub BtnDatabaseSetup_Click(sender As Object, e As EventArgs) Handles BtnDatabaseSetup.Click

        ' The type before the dialog is kept to see whether the dialog changed it.
        Dim DBisAccess As Boolean = KeyManagerSettings.DBIsAccess
        Dim frmDBsetup As New frmDatabaseSetup
        frmDBsetup.ShowDialog(Me)
        SaveSettings()

        ' A restart is needed whenever SQL is in use or the database type changed.
        If Not DBisAccess OrElse DBisAccess <> KeyManagerSettings.DBIsAccess Then
            MsgBox(My.Resources.RestartApp)
            Me.Close()
        End If

    End Sub

    Private Sub mnuSiteOptions_Click(sender As Object, e As EventArgs) Handles mnuSiteOptions.Click
        Dim frmOptions As New frmSiteOptions(False)
        frmOptions.ShowDialog(Me)
    End Sub

    Private Sub mnuOperators_Click(sender As Object, e As EventArgs) Handles mnuOperators.Click
        Dim frm As New frmOperators
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Changes the password of the logged-in operator.
    ''' </summary>
    Private Sub mnuChangePassword_Click(sender As Object, e As EventArgs) Handles mnuChangePassword.Click
        Try
            Using chPass As New frmChangePassword
            If chPass.ShowDialog(Me) = DialogResult.OK Then
                ' With Access the shared operators table is changed in place; with SQL a new table
                ' is read from the database.
                Dim dtOperators As DataTable = If(KeyManagerSettings.DBIsAccess, gdtOperators, fnSet_DA_Operators("SELECT * FROM Operators"))
                ' The row is found by the logged-in operator's key, and the new password goes into
                ' column "Lozinka".
                dtOperators.Rows.Find(LoggedSite.OperatorRedBr)("Lozinka") = chPass.txtPasswordNew.Text
                ' The message is shown only when fnDatabaseUpdate reports success, and it gets
                ' both the Access and the SQL adapter.
                If fnDatabaseUpdate(dtOperators, gACC_DA_Operators, gSQL_DA_Operators) Then MsgBox(My.Resources.Passwordchanged)
            End If
            End Using
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub mnuBackup_Click(sender As Object, e As EventArgs) Handles mnuBackup.Click
        Dim frm As New frmBackupDatabase
        frm.ShowDialog(Me)
    End Sub

#End Region

#Region "Repository"

    Private Sub mnuRepositoryOptions_Click(sender As Object, e As EventArgs) Handles mnuRepositoryOptions.Click
        Dim frm As New frmRepositoryOptions
        frm.ShowDialog(Me)
        ' Settings are written right after the dialog, so the repository options are kept even if
        ' the program ends without closing normally.
        SaveSettings()
    End Sub

    Private Sub mnuUpload_Click(sender As Object, e As EventArgs) Handles mnuUpload.Click
        Dim frm As New frmUpload
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuDownload_Click(sender As Object, e As EventArgs) Handles mnuDownload.Click
        ' The name is taken before the dialog, which may close the site and clear what it holds.
        Dim siteName As String = LoggedSite.SiteName
        Dim frm As New frmDownload
        frm.ShowDialog(Me)
        ReopenSite(siteName)
    End Sub

    Private Sub mnuRestore_Click(sender As Object, e As EventArgs) Handles mnuRestore.Click
        Dim siteName As String = LoggedSite.SiteName
        Dim frm As New frmRestore
        frm.ShowDialog(Me)
        ReopenSite(siteName)
    End Sub

#End Region

#Region "Forms"

    ''' <summary>
    ''' Child forms open without blocking and close with CloseChildren; the ShowDialog forms below
    ''' block the main window instead.
    ''' </summary>
    Private Sub ShowChild(ByVal frm As Form)
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub mnuDoors_Click(sender As Object, e As EventArgs) Handles mnuDoors.Click
        ' Doors and rooms share frmDoors; the menu passes 0 for doors and 1 for rooms.
        ShowChild(New frmDoors(0))
    End Sub

    Private Sub mnuRooms_Click(sender As Object, e As EventArgs) Handles mnuRooms.Click
        ShowChild(New frmDoors(1))
    End Sub

    Private Sub mnuDoorGroups_Click(sender As Object, e As EventArgs) Handles mnuDoorGroups.Click
        ShowChild(New frmDoorGroups)
    End Sub

    Private Sub mnuBuildings_Click(sender As Object, e As EventArgs) Handles mnuBuildings.Click
        ShowChild(New frmBuildings)
    End Sub

    Private Sub mnuFloors_Click(sender As Object, e As EventArgs) Handles mnuFloors.Click
        ShowChild(New frmFloors)
    End Sub

    Private Sub mnuHolidays_Click(sender As Object, e As EventArgs) Handles mnuHolidays.Click
        ShowChild(New frmHolidays)
    End Sub

    Private Sub mnuUSBReader_Click(sender As Object, e As EventArgs) Handles mnuUSBReader.Click
        ShowChild(New frmUSBReader)
    End Sub

    Private Sub mnuUZRadio_Click(sender As Object, e As EventArgs) Handles mnuUZRadio.Click
        ShowChild(New frmUZRadio)
    End Sub

    Private Sub mnuDepartments_Click(sender As Object, e As EventArgs) Handles mnuDepartments.Click
        ShowChild(New frmDepartments)
    End Sub

    Private Sub mnuCardTemplates_Click(sender As Object, e As EventArgs) Handles mnuCardTemplates.Click
        ShowChild(New frmCardTemplates)
    End Sub

    Private Sub mnuServiceCards_Click(sender As Object, e As EventArgs) Handles mnuServiceCards.Click
        ShowChild(New frmServiceCards)
    End Sub

    Private Sub mnuBlacklist_Click(sender As Object, e As EventArgs) Handles mnuBlacklist.Click
        ShowChild(New frmBlacklist)
    End Sub

    Private Sub mnuCardDesign_Click(sender As Object, e As EventArgs) Handles mnuCardDesign.Click
        ShowChild(New frmCardDesign)
    End Sub

    Private Sub mnuImportUsers_Click(sender As Object, e As EventArgs) Handles mnuImportUsers.Click
        ShowChild(New frmImportUsers)
    End Sub

    Private Sub btnUsersToolbar_Click(sender As Object, e As EventArgs) Handles btnUsersToolbar.Click
        ShowChild(New frmUsers)
    End Sub

    Private Sub mnuGuestCards_Click(sender As Object, e As EventArgs) Handles mnuGuestCards.Click
        Dim frm As New frmGuestCards
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuCreateGuestCards_Click(sender As Object, e As EventArgs) Handles mnuCreateGuestCards.Click
        Dim frm As New frmCreateGuestCards
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuReplaceGuestCard_Click(sender As Object, e As EventArgs) Handles mnuReplaceGuestCard.Click
        Dim frm As New frmReplaceGuestCard
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuReadCard_Click(sender As Object, e As EventArgs) Handles mnuReadCard.Click
        ' The read runs on the UI thread; the toolbar is disabled meanwhile.
        ToolStripMain.Enabled = False
        Cursor = Cursors.WaitCursor
        ' The cursor and toolbar are set back only after ReadCardData returns.
        ReadCardData()
        Cursor = Cursors.Default
        ToolStripMain.Enabled = True
    End Sub

    Private Sub mnuEraseCard_Click(sender As Object, e As EventArgs) Handles mnuEraseCard.Click
        ' Erasing runs only after the user answers Yes to the warning.
        If MsgBox(My.Resources.FormatCardWarning, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then EraseCard()
    End Sub

    Private Sub mnuDeleteDesfireApp_Click(sender As Object, e As EventArgs) Handles mnuDeleteDesfireApp.Click
        If MsgBox(My.Resources.DeleteDesfireApplicationFromCardWarning, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then DeleteDesfireApp()
    End Sub

    Private Sub mnuCreateEventCard_Click(sender As Object, e As EventArgs) Handles mnuCreateEventCard.Click
        Dim frm As New frmCreateEventCard
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuReadEventCard_Click(sender As Object, e As EventArgs) Handles mnuReadEventCard.Click
        ShowChild(New frmReadEventCard)
    End Sub

    Private Sub mnuEventsReport_Click(sender As Object, e As EventArgs) Handles mnuEventsReport.Click
        ShowChild(New frmEventsReport)
    End Sub

    Private Sub mnuProgramLog_Click(sender As Object, e As EventArgs) Handles mnuProgramLog.Click
        ShowChild(New frmProgramLog)
    End Sub

    Private Sub mnuUsersListReport_Click(sender As Object, e As EventArgs) Handles mnuUsersListReport.Click
        ShowChild(New frmUsersListReport)
    End Sub

    Private Sub mnuCards_Click(sender As Object, e As EventArgs) Handles mnuCards.Click
        ShowChild(New frmCards)
    End Sub

    Private Sub mnuManual_Click(sender As Object, e As EventArgs) Handles mnuManual.Click
        Try
            ' Any error from showing the help file, such as a missing file, is ignored.
            Help.ShowHelp(Me, modOEM.HelpFile)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuUpdate_Click(sender As Object, e As EventArgs) Handles mnuUpdate.Click
        Dim frm As New frmUpdate
        frm.ShowDialog(Me)
        ' The update dialog may change the auto-check settings, so they are saved right after it.
        SaveSettings()
    End Sub

#End Region

End Class
