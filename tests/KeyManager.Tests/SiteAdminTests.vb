' Site administration from the main window: database setup (SQL catalog made and used after a
' restart), sites, site options, operators, backup and restore, the repository and the update
' check. The main window is the program's default instance, not shown; each dialog it opens is
' filled by the next step in Steps as soon as it is visible.
Public Class SiteAdminTests
    Implements IDisposable

    ''' <summary>
    ''' Ticks of this window timer are also handled while a modal dialog runs its own message loop.
    ''' So a dialog opened with a button press can be filled while that press is still waiting for
    ''' the dialog to close.
    ''' </summary>
    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    ''' <summary>
    ''' Each step is offered the candidate form, returns False to leave it, or removes itself from
    ''' the head of the queue and returns True. Steps must therefore be queued in the order their
    ''' dialogs appear.
    ''' </summary>
    Private ReadOnly Steps As New Queue(Of Func(Of Form, Boolean))
    ''' <summary>
    ''' Forms already taken by a step stay here. This means a dialog still open after its step is
    ''' not offered again, and a second dialog of the same type, such as the second frmOperator,
    ''' gets the next step.
    ''' </summary>
    Private ReadOnly Handled As New List(Of Form)
    ''' <summary>
    ''' The program's own folder, under which the tests delete and create site databases and into
    ''' which the OEM files are copied.
    ''' </summary>
    Private ReadOnly Folder As String = Key_Manager.My.Application.Info.DirectoryPath
    ''' <summary>
    ''' A new folder name for each test instance; it is created only by the tests that need it and
    ''' removed in Dispose.
    ''' </summary>
    Private ReadOnly Temp As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString)

    ''' <summary>Hands the newest visible dialog not handled yet (not a message box) to the next step, if it is of the step's type.</summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        ' With nothing queued the tick does nothing, so an idle timer never touches the open
        ' forms.
        If Steps.Count = 0 Then Exit Sub
        ' Newest form first, taken from a snapshot of the open forms rather than the live
        ' collection.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse.ToList
            ' Hidden forms, message boxes, the main window and dialogs already handled are never
            ' offered to a step.
            If Not f.Visible OrElse f.GetType.Name = "MessageBoxForm" OrElse TypeOf f Is MDI_Main OrElse Handled.Contains(f) Then Continue For
            ' Only the head step is tried. If it turns a form down, the next older form is
            ' offered; once it takes one, this tick stops, so at most one step runs per tick.
            If Steps.Peek()(f) Then Exit For
        Next
    End Sub

    ''' <summary>A step for the dialog of type T; the dialogs it opens are filled by the steps after it.</summary>
    Private Sub Fill(Of T As Form)(action As Action(Of T))
        Steps.Enqueue(Function(f)
                          ' A dialog of another type leaves the step at the head, to be offered
                          ' the next form or a later tick's forms.
                          If TypeOf f IsNot T Then Return False
                          ' The step leaves the queue before its action runs, so any dialog the
                          ' action opens is offered to the step after it.
                          Steps.Dequeue()
                          ' Kept in Handled so that later ticks skip this dialog while its action
                          ' is still pressing its buttons.
                          Handled.Add(f)
                          ' Run from the dialog's own loop, out of this tick, so that the timer fills the dialogs it opens.
                          f.BeginInvoke(New MethodInvoker(Sub() action(DirectCast(f, T))))
                          ' True ends the tick's search over the open forms.
                          Return True
                      End Function)
    End Sub

    ''' <summary>The new-site dialog: name, mode, Save.</summary>
    Private Sub FillNewSite(name As String, Optional hotel As Boolean = True)
        Fill(Of frmSiteOptions)(Sub(d)
                                    d.txtSiteName.Text = name
                                    ' Both radio buttons are set, so the chosen mode does not
                                    ' depend on the dialog's starting state.
                                    d.rbHotelMode.Checked = hotel
                                    d.rbAccessMode.Checked = Not hotel
                                    d.btnSave.PerformClick()
                                End Sub)
    End Sub

    ''' <summary>The password dialog: the same new password twice, Save.</summary>
    Private Sub FillPassword(password As String)
        Fill(Of frmChangePassword)(Sub(d)
                                       d.txtPasswordNew.Text = password
                                       d.txtPasswordConfirm.Text = password
                                       ' The Save button is reached by name through Part, as the
                                       ' dialog does not expose it.
                                       Part(Of Button)(d, "btnSave").PerformClick()
                                   End Sub)
    End Sub

    ''' <summary>
    ''' The defaults log in as admin/admin with an empty site name, which is what the SQL tests use.
    ''' </summary>
    Private Sub FillLogin(Optional site As String = "", Optional login As String = "admin", Optional password As String = "admin")
        Fill(Of frmLogin)(Sub(d)
                              d.comboSite.Text = site
                              d.txtUsername.Text = login
                              d.txtPassword.Text = password
                              d.btnLogin.PerformClick()
                          End Sub)
    End Sub

    ''' <summary>The main window, with the OEM files the test runner's shadow copy lacks.</summary>
    Private Function Main() As MDI_Main
        ' Runs on every call, so each test's main window finds the OEM files and a Database folder
        ' before it reads them.
        CopyOemFiles(Folder)
        Directory.CreateDirectory(Path.Combine(Folder, "Database"))
        ' My.Forms gives the default instance, so later calls in the same test get the same main
        ' window while it stays open.
        Return Key_Manager.My.Forms.MDI_Main
    End Function

    Private Sub Run(action As Action)
        ' The timer runs only while the action's button presses block in their dialogs. Stopping
        ' it afterwards keeps leftover steps from filling forms between steps of the test.
        DialogFiller.Start()
        action()
        DialogFiller.Stop()
    End Sub

    ''' <summary>An Access site made with Add site and opened with Open site, as admin.</summary>
    Private Function OpenAccessSite(site As String) As MDI_Main
        KeyManagerSettings.DBIsAccess = True
        Dim m As MDI_Main = Main()
        ' An earlier run's file would make Add site refuse the name with SiteExistsEx, as
        ' SitesAreAddedOnceAndDeleted shows.
        File.Delete(Path.Combine(Folder, "Database", site & ".accdb"))
        ' Queued in the order the two presses below open their dialogs: the new-site dialog first,
        ' then the login.
        FillNewSite(site)
        FillLogin(site)
        Run(Sub()
                m.btnNewSite.PerformClick()
                m.BtnOpenSite.PerformClick()
            End Sub)
        ' The logged site's name shows that the login opened the site just made.
        Assert.Equal(site, LoggedSite.SiteName)
        Return m
    End Function

    ''' <summary>The SQL catalog made by the program's own routines, opened with Open site.</summary>
    Private Function OpenSqlSite(site As String) As MDI_Main
        ' A catalog left by an earlier test is removed, so the catalog is made fresh below.
        File.Delete(Path.Combine(Folder, "Database", "KeyManager.mdf"))
        KeyManagerSettings.DBIsAccess = False
        ' The catalog, its login and then its tables are made in that order, the tables holding
        ' the given site name.
        CreateSQLDatabase(False, 10)
        CreateSQLLogin(False, 10)
        CreateSQLTables(GetSQLConnectionString(), 1, True, site)
        Dim m As MDI_Main = Main()
        FillLogin()
        Run(Sub() m.BtnOpenSite.PerformClick())
        ' A loaded Sistem table is taken as proof that Open site reached the SQL catalog.
        Assert.NotNull(gdtSistem)
        Return m
    End Function

    ''' <summary>A click on a grid cell, handed to the form's own CellClick handler.</summary>
    Private Function Invoke(frm As Form, handler As String, column As Integer, row As Integer) As Object
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The private handler is called with no sender and the given column and row. A wrong
        ' handler name makes GetMethod return Nothing and the call throw.
        Return frm.GetType.GetMethod(handler, flags).Invoke(frm, {Nothing, New DataGridViewCellEventArgs(column, row)})
    End Function

    ''' <summary>After each test: the site closed, Access mode again, no settings file, no dialog filled.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first, so no queued step fills a dialog while the site is being closed.
        DialogFiller.Stop()
        ' Closed in the mode the test left set, before Access mode is restored below.
        CloseSite(KeyManagerSettings.DBIsAccess)
        CloseSQLConnection()
        KeyManagerSettings.DBIsAccess = True
        RepositoryFolder = ""
        ZIPPassword = ""
        ' Without this file, the next test's ReadSettings does not see settings saved here.
        File.Delete(SettingsFile)
        If Directory.Exists(Temp) Then Directory.Delete(Temp, True)
    End Sub

    <Fact>
    Public Sub DatabaseSetupCreatesTheSqlDatabaseUsedAfterARestart()
        StartMsgBoxCatcher()
        KeyManagerSettings.DBIsAccess = True
        File.Delete(Path.Combine(Folder, "Database", "KeyManager.mdf"))
        Dim m As MDI_Main = Main()
        Fill(Of frmDatabaseSetup)(Sub(d)
                                      ' The catalog is not there yet, so the first Test connection
                                      ' fails and its exception text becomes message 0.
                                      d.ComboBoxDBType.SelectedIndex = 1
                                      d.btnTestConnection.PerformClick()
                                      ' Queued from inside the dialog before Create local DB is
                                      ' pressed, so the site dialog that press opens finds this
                                      ' step next.
                                      FillNewSite("SetupSQL")
                                      d.btnCreateLocalDB.PerformClick()
                                      ' The second press finds the catalog and reports
                                      ' SQLDBFileExist, so one site-options step is enough.
                                      d.btnCreateLocalDB.PerformClick()
                                      d.btnTestConnection.PerformClick()
                                      d.btnSave.PerformClick()
                                  End Sub)
        Run(Sub() m.BtnDatabaseSetup.PerformClick())
        ' No catalog yet; then it is made, a second one is refused, and the test reads its Version.
        Assert.StartsWith("btnTestConnection_Click, Exception", MsgBoxTexts(0))
        Assert.Equal({Key_Manager.My.Resources.DatabaseCreatedInfo, Key_Manager.My.Resources.SQLDBFileExist, Key_Manager.My.Resources.ConnectionOK, Key_Manager.My.Resources.RestartApp}, MsgBoxTexts.Skip(1))

        ' The restart reads the saved settings; the login then opens the SQL site.
        KeyManagerSettings.DBIsAccess = True
        ' The saved settings switch the program back to SQL mode, undoing the line above, just as
        ' a restart would.
        ReadSettings()
        Assert.False(KeyManagerSettings.DBIsAccess)
        m = Main()
        FillLogin()
        Run(Sub() m.BtnOpenSite.PerformClick())
        Assert.Equal("SetupSQL", gdtSistem.Rows.Find("SiteName")("Value1"))
        Assert.True(LoggedSite.HotelMode)
        Assert.False(m.btnNewSite.Visible)
        ' Still five messages after the login, so opening the SQL site showed none of its own.
        Assert.Equal(5, MsgBoxTexts.Count)
    End Sub

    <Fact>
    Public Sub SitesAreAddedOnceAndDeleted()
        StartMsgBoxCatcher()
        KeyManagerSettings.DBIsAccess = True
        Dim m As MDI_Main = Main()
        Dim file As String = Path.Combine(Folder, "Database", "SiteAdd.accdb")
        IO.File.Delete(file)
        ' A new site needs a name; the same name again is refused.
        Fill(Of frmSiteOptions)(Sub(d)
                                    ' Save with an empty name gives EnterSiteName; the name is
                                    ' then typed and saved.
                                    d.btnSave.PerformClick()
                                    d.txtSiteName.Text = "SiteAdd"
                                    d.btnSave.PerformClick()
                                End Sub)
        ' The second Add site uses the same name and is refused with SiteExistsEx, leaving the one
        ' file checked below.
        FillNewSite("SiteAdd")
        Run(Sub()
                m.btnNewSite.PerformClick()
                m.btnNewSite.PerformClick()
            End Sub)
        Assert.True(IO.File.Exists(file))
        Assert.Equal({Key_Manager.My.Resources.EnterSiteName, Key_Manager.My.Resources.SiteExistsEx}, MsgBoxTexts)

        Fill(Of frmDeleteSite)(Sub(d)
                                   d.ListSites.SelectedItem = "SiteAdd"
                                   d.btnDelete.PerformClick()
                                   d.btnExit.PerformClick()
                               End Sub)
        Run(Sub() m.BtnDeleteSite.PerformClick())
        Assert.False(IO.File.Exists(file))
        ' The delete first asks for confirmation, naming the site; the assertions show the file is
        ' then deleted.
        Assert.Equal(Key_Manager.My.Resources.DeleteSite & " SiteAdd?", MsgBoxTexts.Last)
    End Sub

    <Fact>
    Public Sub SiteOptionsSaveTheNameGuestDefaultsAndOptionalDoorGroups()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenAccessSite("SiteOptions")
        Fill(Of frmSiteOptions)(Sub(d)
                                    d.txtSiteName.Text = ""
                                    d.btnSave.PerformClick()
                                    d.txtSiteName.Text = "Seaside"
                                    d.txtGuestMaxDays.Text = "14"
                                    ' Index 3 is stored as "3" under Card Sector, and All groups
                                    ' is stored as "1" under GuestOptionalDoorGroups, as the
                                    ' assertions below read.
                                    d.ComboSectors.SelectedIndex = 3
                                    d.btnAllGroups.PerformClick()
                                    d.btnSave.PerformClick()
                                End Sub)
        Run(Sub() m.mnuSiteOptions.PerformClick())
        ' The name is checked as the dialog closes, which Mono does before the Save handler runs.
        Assert.Contains(Key_Manager.My.Resources.EnterSiteName, MsgBoxTexts)
        ' Both presses of Save report ChangesSaved, the empty name being reported on its own.
        Assert.Equal(2, MsgBoxTexts.Where(Function(x) x = Key_Manager.My.Resources.ChangesSaved).Count)
        ' Read again from the database instead of the loaded table, so only values actually saved
        ' pass.
        Dim saved As DataTable = fnSet_DA_Sistem("SELECT * FROM Sistem")
        Assert.Equal("Seaside", saved.Rows.Find("SiteName")("Value1"))
        Assert.Equal("14", saved.Rows.Find("GuestMaxDays")("Value1"))
        Assert.Equal("3", saved.Rows.Find("Card Sector")("Value1"))
        Assert.Equal("1", saved.Rows.Find("GuestOptionalDoorGroups")("Value1"))
    End Sub

    <Fact>
    Public Sub OperatorsAreAddedEditedGivenAPasswordAndDeletedButNotTheFirst()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenSqlSite("OperatorsSQL")
        Fill(Of frmOperators)(Sub(d)
                                  ' Each Add opens an frmOperator. The two frmOperator steps below
                                  ' take them in order: the first is refused, the second saved as
                                  ' operator 2.
                                  d.btnAdd.PerformClick()
                                  d.btnAdd.PerformClick()
                                  ' Row 1 is the new operator, whose permissions are widened by
                                  ' hardware settings and whose password is then changed by the
                                  ' frmChangePassword step.
                                  d.dgvOperators.CurrentCell = d.dgvOperators.Rows(1).Cells(0)
                                  d.CheckHardwareSettings.Checked = True
                                  d.btnSave.PerformClick()
                                  d.btnChangePassword.PerformClick()
                                  d.btnExit.PerformClick()
                              End Sub)
        ' The first add repeats the administrator's name and is refused.
        Fill(Of frmOperator)(Sub(d)
                                 d.txtName.Text = "Administrator"
                                 d.txtLogin.Text = "clerk"
                                 d.btnSave.PerformClick()
                             End Sub)
        Fill(Of frmOperator)(Sub(d)
                                 d.txtName.Text = "Clerk"
                                 d.txtLogin.Text = "clerk"
                                 d.txtPassword.Text = "pw1"
                                 d.CheckReports.Checked = True
                                 d.btnSave.PerformClick()
                             End Sub)
        FillPassword("pw2")
        Run(Sub() m.mnuOperators.PerformClick())
        ' Only the repeated name showed a message, so the save and the password change showed
        ' none.
        Assert.Equal({Key_Manager.My.Resources.NameExists}, MsgBoxTexts)
        Dim saved As DataRow = fnSet_DA_Operators("SELECT * FROM Operators").Rows.Find(2)
        ' The stored Permissions join both granted rights, and the stored password is the one from
        ' the change dialog, not the one first typed.
        Assert.Equal({"Clerk", "clerk", "pw2", "hardware,reports"}, {saved("Name"), saved("Login"), saved("Lozinka"), saved("Permissions")})

        ' Operator 2 is deleted; operator 1 can't be.
        Dim firstDeletable As Boolean = True
        Fill(Of frmOperators)(Sub(d)
                                  d.dgvOperators.CurrentCell = d.dgvOperators.Rows(1).Cells(0)
                                  d.btnDeleteOperator.PerformClick()
                                  d.dgvOperators.CurrentCell = d.dgvOperators.Rows(0).Cells(0)
                                  ' Read with operator 1 selected; the variable starts True, so a
                                  ' step that never ran also fails the assertion below.
                                  firstDeletable = d.btnDeleteOperator.Enabled
                                  d.btnExit.PerformClick()
                              End Sub)
        Run(Sub() m.mnuOperators.PerformClick())
        Assert.False(firstDeletable)
        Assert.Equal(Key_Manager.My.Resources.DeleteOperator & " Clerk", MsgBoxTexts.Last)
        ' Only key 1 remains, so the delete removed operator 2 from the database.
        Assert.Equal({1}, fnSet_DA_Operators("SELECT * FROM Operators").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("RedBr"))))
    End Sub


    <Fact>
    Public Sub OperatorsOpensOnTheAdministratorWhosePasswordCanBeChanged()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenAccessSite("OperatorsFirst")
        Dim shown As String = Nothing
        Fill(Of frmOperators)(Sub(d)
                                  ' Read before any button press, so it shows the operator the
                                  ' dialog opens on.
                                  shown = d.txtName.Text
                                  d.btnChangePassword.PerformClick()
                                  d.btnExit.PerformClick()
                              End Sub)
        FillPassword("pw9")
        Run(Sub() m.mnuOperators.PerformClick())

        Assert.Equal("Administrator", shown)
        Assert.Equal("pw9", fnSet_DA_Operators("SELECT * FROM Operators").Rows.Find(1)("Lozinka"))
    End Sub

    ''' <summary>A control of the dialog that its Designer keeps private.</summary>
    Private Function Part(Of T As Control)(d As Form, name As String) As T
        ' Searches nested containers as well; with no control of that name, the index throws.
        Return DirectCast(d.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A department added to the open site, for a later copy to drop.</summary>
    Private Sub AddDepartment(name As String)
        Dim row As DataRow = gdtDepartments.NewRow
        row("RedBr") = 0
        row("Name") = name
        gdtDepartments.Rows.Add(row)
        ' Written to the database as well as the table, so a later restore or download that
        ' replaces the database drops it.
        Assert.True(fnDatabaseUpdateWithAutoincrement(gdtDepartments, gACC_DA_Departments, gSQL_DA_Departments))
    End Sub

    <Fact>
    Public Sub LoggedInOperatorChangesItsPasswordWhenBothEntriesMatch()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenAccessSite("OwnPassword")
        Dim mismatchShown As Boolean
        Fill(Of frmChangePassword)(Sub(d)
                                       d.txtPasswordNew.Text = "new1"
                                       d.txtPasswordConfirm.Text = "new2"
                                       Part(Of Button)(d, "btnSave").PerformClick()
                                       ' Taken after the mismatched Save: the dialog is still open
                                       ' and its mismatch label is visible.
                                       mismatchShown = d.Visible AndAlso Part(Of Label)(d, "lblPasswordMismatch").Visible
                                       d.txtPasswordConfirm.Text = "new1"
                                       Part(Of Button)(d, "btnSave").PerformClick()
                                   End Sub)
        Run(Sub() m.mnuChangePassword.PerformClick())
        Assert.True(mismatchShown)
        ' The mismatch is shown by the label alone, so the only message is the one for the
        ' matching pair.
        Assert.Equal({Key_Manager.My.Resources.Passwordchanged}, MsgBoxTexts)
        Assert.Equal("new1", fnSet_DA_Operators("SELECT * FROM Operators").Rows.Find(1)("Lozinka"))
    End Sub

    <Fact>
    Public Sub BackupOfTheSiteIsRestoredOverIt()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenAccessSite("Restored")
        Dim backups As String = Path.Combine(Folder, "Database", "RepositoryBackup")
        ' Earlier backups of this site are removed, so the single-file assertion below counts only
        ' this run's copy.
        If Directory.Exists(backups) Then Array.ForEach(Directory.GetFiles(backups, "Restored *.accdb"), Sub(f) File.Delete(f))
        ' Without a folder the backup is refused; the next one goes to the folder it proposes.
        Fill(Of frmBackupDatabase)(Sub(d)
                                       ' The folder the dialog proposes is kept, then cleared to
                                       ' check the refusal, then restored.
                                       Dim proposed As String = d.txtFolder.Text
                                       d.txtFolder.Text = ""
                                       d.btnBackup.PerformClick()
                                       d.txtFolder.Text = proposed
                                       d.btnBackup.PerformClick()
                                       d.btnExit.PerformClick()
                                   End Sub)
        Run(Sub() m.mnuBackup.PerformClick())
        Assert.Equal(Key_Manager.My.Resources.SelectBackupLocation, MsgBoxTexts(0))
        ' The name is the site followed by a date and time in fixed-width fields matched by the ?
        ' wildcards.
        Assert.Single(Directory.GetFiles(backups, "Restored ????.??.?? ??.??.??.accdb"))

        AddDepartment("Kitchen")
        Dim listed As Integer
        Fill(Of frmRestore)(Sub(d)
                                ' Counted before the click, so it shows how many copies the dialog
                                ' lists: here the one backup made above.
                                listed = d.dgvCopies.Rows.Count
                                ' Row 0 is the backup just made; a click in its Restore column
                                ' restores it over the open site.
                                Invoke(d, "dgvCopies_CellClick", d.colRestore.Index, 0)
                                d.btnClose.PerformClick()
                            End Sub)
        Run(Sub() m.mnuRestore.PerformClick())
        Assert.Equal(1, listed)
        Assert.Equal(Key_Manager.My.Resources.RestoreDoneText, MsgBoxTexts.Last)
        ' The main window opens the site again, as the backup has it.
        Assert.Equal("Restored", m.lblSiteOpened.Text)
        ' Kitchen was added after the backup, so only the department the backup holds is left.
        Assert.Equal({"Default"}, gdtDepartments.Rows.Cast(Of DataRow).Select(Function(r) r("Name")))
    End Sub

    <Fact>
    Public Sub BackupInSqlModeCopiesTheCatalog()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenSqlSite("BackupSQL")
        Directory.CreateDirectory(Temp)
        Fill(Of frmBackupDatabase)(Sub(d)
                                       d.txtFolder.Text = Temp
                                       d.btnBackup.PerformClick()
                                       d.btnExit.PerformClick()
                                   End Sub)
        Run(Sub() m.mnuBackup.PerformClick())
        ' Exactly one .bak must have been written into the empty folder.
        Dim copy As String = Directory.GetFiles(Temp, "*.bak").Single
        Assert.StartsWith(modOEM.OEM.SoftwareName & " SQL backup ", Path.GetFileName(copy))
        ' The copy opens as an SQLite database, and its Sistem table still holds the site name.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & copy)
            c.Open()
            Assert.Equal("BackupSQL", New Mono.Data.Sqlite.SqliteCommand("SELECT Value1 FROM Sistem WHERE Parameter = 'SiteName'", c).ExecuteScalar)
        End Using
    End Sub

    <Fact>
    Public Sub SiteIsUploadedToTheRepositoryAndDownloadedWithItsPassword()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = OpenAccessSite("Repository")
        Directory.CreateDirectory(Temp)
        Fill(Of frmRepositoryOptions)(Sub(d)
                                          ' The folder label is set directly, and Save stores it
                                          ' with the ZIP password.
                                          d.lblFolder.Text = Temp
                                          d.txtZIPPassword.Text = "zip-secret"
                                          d.btnSave.PerformClick()
                                      End Sub)
        Run(Sub() m.mnuRepositoryOptions.PerformClick())
        ' Kept encrypted in the settings and read back as at the next start.
        RepositoryFolder = ""
        ZIPPassword = ""
        ReadSettings()
        GetRepositorySettings()
        Assert.Equal({Temp, "zip-secret"}, {RepositoryFolder, ZIPPassword})

        Fill(Of frmUpload)(Sub(d)
                               ' Row 0, in the Commit column, is the open site; it is uploaded as
                               ' Repository.zip in the repository folder.
                               Invoke(d, "dgvSites_CellClick", d.colCommit.Index, 0)
                               d.btnClose.PerformClick()
                           End Sub)
        Run(Sub() m.mnuUpload.PerformClick())
        Assert.True(File.Exists(Path.Combine(Temp, "Repository.zip")))
        Assert.Equal({Key_Manager.My.Resources.DatabaseUploadedText}, MsgBoxTexts)

        ' A department added after the upload; the download with a wrong password fails, then
        ' with the right one it brings back the uploaded site.
        AddDepartment("Kitchen")
        ' The wrong password is set before the download dialog opens, so its first click fails.
        ZIPPassword = "wrong"
        Fill(Of frmDownload)(Sub(d)
                                 Invoke(d, "dgvSites_CellClick", d.colUpdate.Index, 0)
                                 ' With the right password the same click succeeds and replaces
                                 ' the database.
                                 ZIPPassword = "zip-secret"
                                 Invoke(d, "dgvSites_CellClick", d.colUpdate.Index, 0)
                             End Sub)
        Run(Sub() m.mnuDownload.PerformClick())
        ' Message 0 is the upload's. Each click first warns that the database will be replaced,
        ' and the failing click adds the error as message 2.
        Assert.Equal(Key_Manager.My.Resources.DBWillBeReplacedWarning, MsgBoxTexts(1))
        Assert.StartsWith("Error in dgvSites_CellClick", MsgBoxTexts(2))
        Assert.Equal(Key_Manager.My.Resources.DatabaseUpdatedText, MsgBoxTexts.Last)
        Assert.Equal("Repository", m.lblSiteOpened.Text)
        Assert.Equal({"Default"}, gdtDepartments.Rows.Cast(Of DataRow).Select(Function(r) r("Name")))
    End Sub

    <Fact>
    Public Sub UpdateCheckReadsTheVersionAndHistoryOfTheUpdateFile()
        StartMsgBoxCatcher()
        Dim m As MDI_Main = Main()
        Directory.CreateDirectory(Temp)
        Dim update As String = Path.Combine(Temp, "update.txt")
        ' The update file gives the version after <Version> and the history lines between
        ' <History> and <History end>.
        File.WriteAllText(update, "<Version>" & vbLf & "99.0.0.0" & vbLf & "<History>" & vbLf & "99.0: faster cards" & vbLf & "<History end>" & vbLf)
        Dim details As New List(Of String)
        ' The check awaits the download on the window thread, as in the program, not on xunit's context.
        Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        ' Set for the whole loop and restored after it, so the test runner's own context is back
        ' for the tests that follow.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        ' One existing file and one that does not exist; as file URIs they reach the check as its
        ' update address.
        For Each url As String In {New Uri(update).AbsoluteUri, New Uri(update & ".missing").AbsoluteUri}
            modOEM.OEM.UpdateURL = url
            ' Taken up once the check has written its result; until then the dialog is left alone.
            Steps.Enqueue(Function(f)
                              Dim d As frmUpdate = TryCast(f, frmUpdate)
                              ' The step waits for the details box to be filled, so it is only
                              ' taken after the check has finished.
                              If d Is Nothing OrElse d.TextBoxUpdteDetails.Text = "" Then Return False
                              Steps.Dequeue()
                              Handled.Add(d)
                              details.Add(d.TextBoxUpdteDetails.Text)
                              ' Closed through the dialog's own loop, so that mnuUpdate's press
                              ' returns and the loop goes on to the next URL.
                              d.BeginInvoke(New MethodInvoker(Sub() d.btnClose.PerformClick()))
                              Return True
                          End Function)
            Run(Sub() m.mnuUpdate.PerformClick())
        Next
        Threading.SynchronizationContext.SetSynchronizationContext(context)
        Assert.Equal({Key_Manager.My.Resources.NewVersionAvailable}, MsgBoxTexts)
        ' The history line comes back ending in CR LF although the file uses LF, and the missing
        ' file leaves FailToGetUpdate in the box.
        Assert.Equal({"99.0: faster cards" & vbCrLf, Key_Manager.My.Resources.FailToGetUpdate}, details)
    End Sub

End Class
