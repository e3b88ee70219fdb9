' The front desk's guest card jobs from its main window: a hotel site file (made here with the
' tables and first rows the front desk reads, as Key Manager makes them), logged into through the
' program's start-up, and the stand-in reader with Classic 1K cards kept in the test's own folder.
Imports Mono.Data.Sqlite

Public Class FrontDeskTests
    Implements IDisposable

    ''' <summary>
    ''' Card UIDs of 14 hex characters (7 bytes), the width of the Cards table's RedBr key.
    ''' </summary>
    Private Const CardA As String = "04A1B2C3000000"
    Private Const CardB As String = "04D4E5F6000000"
    ''' <summary>
    ''' A fresh site name for each test instance, so runs never share a site file; the login finds
    ''' the site by this name.
    ''' </summary>
    Private ReadOnly SiteName As String = "FrontDesk" & Guid.NewGuid.ToString("N").Substring(0, 8)
    Private ReadOnly CardFolder As String = Path.Combine(Path.GetTempPath(), "FrontDeskTests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly SiteFile As String = Path.Combine(KM_Front_Desk.My.Application.Info.DirectoryPath, "Database", SiteName & ".accdb")
    ''' <summary>
    ''' Its Tick is handled by LoginFiller_Tick, which fills the login window that the start-up
    ''' shows while frmMain is being opened.
    ''' </summary>
    Private WithEvents LoginFiller As New Timer With {.Interval = 30}

    Public Sub New()
        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        KMFrontDeskSettings.DBIsAccess = True
        ' The settings file's presence skips the first-start database setup.
        modKeyManagerSettings.SaveSettings()
        CopyOemFiles(KM_Front_Desk.My.Application.Info.DirectoryPath)

        Directory.CreateDirectory(Path.GetDirectoryName(SiteFile))
        ' Pooling is off so that no pooled connection keeps the file open when Dispose deletes it.
        Using db As New SqliteConnection($"Data Source={SiteFile};Pooling=False")
            db.Open()
            Run(db, "CREATE TABLE Sistem (Parameter TEXT(50) PRIMARY KEY, Value1 MEMO)")
            Run(db, "CREATE TABLE Doors (RedBr INT PRIMARY KEY, Name TEXT(50), DoorType INT, DeviceModel INT, DoorGroup INT, ExitPath MEMO, UZID INT)")
            Run(db, "CREATE TABLE DoorGroups (RedBr INT PRIMARY KEY, Name TEXT(50))")
            Run(db, "CREATE TABLE Cards (RedBr TEXT(14) PRIMARY KEY, Owner INT, Detail1 TEXT(80), ValidStart DATETIME, ValidEnd DATETIME, Blacklisted BIT, Options1 INT, TZ INT, DoorGroups MEMO, GuestRooms MEMO, ReplacedBy TEXT(14), Replacing TEXT(14))")
            Run(db, "CREATE TABLE TimeZones (RedBr INT PRIMARY KEY, Name TEXT(50), TZ1 INT, TZ2 INT)")
            Run(db, "CREATE TABLE Operators (RedBr INTEGER PRIMARY KEY AUTOINCREMENT, Name TEXT(40), Login TEXT(20), Lozinka TEXT(20), Permissions MEMO)")
            Run(db, "CREATE TABLE ProgramLog (RedBr INTEGER PRIMARY KEY AUTOINCREMENT, EventTime DATETIME, Operator INT, Event INT, Detail1 TEXT(255), CardID TEXT(50))")
            ' Each entry is Parameter=Value and is split on "=" into @p0 and @p1. GuestStartHour
            ' and GuestEndHour give the 14:00 and 12:00 that the issue test expects.
            ' GuestOptionalDoorGroups names group 2 (Pool).
            For Each setting As String In ("HotelMode=True|HEP=1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16|ProjectCode=4660|Card Sector=1|GuestStartHour=14:00|" &
                    "EnableGuestStartHourChange=False|EnableGuestFromDate=False|GuestEndHour=12:00|EnableGuestEndHourChange=False|GuestDefaultDays=1|" &
                    "GuestMaxDays=30|GuestDescription=False|GuestDefaultTimeZone=1|EnableGuestTimeZoneDoors=False|GuestOptionalDoorGroups=2").Split("|"c)
                Run(db, "INSERT INTO Sistem VALUES (@p0, @p1)", setting.Split("="c))
            Next
            ' The room's key is 257, and that key, not the name "Room 101", is what an issued card
            ' stores in GuestRooms.
            Run(db, "INSERT INTO Doors VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", 257, "Room 101", 1, 1, 0, "", 0)
            Run(db, "INSERT INTO DoorGroups VALUES (@p0, @p1)", 1, "Default")
            Run(db, "INSERT INTO DoorGroups VALUES (@p0, @p1)", 2, "Pool")
            Run(db, "INSERT INTO TimeZones VALUES (@p0, @p1, @p2, @p3)", 1, "Always", 9437439, 0)
            ' The admin/admin login that LoginFiller_Tick types in.
            Run(db, "INSERT INTO Operators (Name, Login, Lozinka, Permissions) VALUES (@p0, @p1, @p2, @p3)", "Administrator", "admin", "admin", "full")
            ' Two blank guest cards, as Key Manager's Create guest cards registers them.
            For Each card As String In {CardA, CardB}
                ' @p2 fills both ValidStart and ValidEnd with the same time. "Unissued guest card"
                ' is the text that the refused-stay test expects to stay unchanged.
                Run(db, "INSERT INTO Cards (RedBr, Owner, Detail1, ValidStart, ValidEnd, Blacklisted, Options1, TZ) VALUES (@p0, 1, @p1, @p2, @p2, 0, 9, 1)", card, "Unissued guest card", Now)
            Next
        End Using
    End Sub

    Private Shared Sub Run(db As SqliteConnection, sql As String, ParamArray values As Object())
        Using command As New SqliteCommand(sql, db)
            For i = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Logs in as the site's first operator when the start-up shows the login; closes a refused login.</summary>
    Private Sub LoginFiller_Tick(sender As Object, e As EventArgs) Handles LoginFiller.Tick
        ' The timer is stopped before anything is clicked, so no tick arrives while the login
        ' runs. On the first tick the password box is empty, so the form is filled and submitted
        ' and the timer restarts. If the login is refused, the form stays open with text in the
        ' password box, and the next tick closes it.
        For Each login As frmLogin In Application.OpenForms.OfType(Of frmLogin).Where(Function(f) f.Visible).ToList
            LoginFiller.Stop()
            If login.txtPassword.TextLength > 0 Then
                login.Close()
            Else
                login.comboSite.Text = SiteName
                login.txtUsername.Text = "admin"
                login.txtPassword.Text = "admin"
                login.btnLogin.PerformClick()
                LoginFiller.Start()
            End If
        Next
    End Sub

    ''' <summary>Starts the main window (its default instance, as the program does) with a card on the reader.</summary>
    Private Function OpenSite(card As String) As frmMain
        ' The card must be on the reader before the main window starts.
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "classic1k:" & card)
        LoginFiller.Start()
        ' The default instance is created again after the previous one has been closed, so a
        ' second OpenSite in a test gets a fresh window and a fresh login.
        Dim main As frmMain = KM_Front_Desk.My.Forms.frmMain
        main.Show()
        LoginFiller.Stop()
        ' The site label shows the site name only once the login has opened this site.
        Assert.Equal(SiteName, main.lblSiteOpened.Text)
        Return main
    End Function

    ''' <summary>Issues the card on the reader to a guest of room 101 for three nights.</summary>
    Private Sub IssueGuestCard(main As frmMain)
        main.txtDescription.Text = "Guest Smith"
        ' The dates this gives are checked in GuestCardIsIssuedForARoomAndDates: from today 14:00
        ' to three days later at 12:00.
        main.Button3.PerformClick()
        main.btnIssueCard.PerformClick()
    End Sub

    <Fact>
    Public Sub GuestCardIsIssuedForARoomAndDates()
        StartMsgBoxCatcher()
        Dim main As frmMain = OpenSite(CardA)
        IssueGuestCard(main)

        ' Exactly one message may appear, the card-created text.
        Assert.Equal({KM_Front_Desk.My.Resources.CardCreated}, MsgBoxTexts)
        ' gdtCards is refilled before the row is found by its primary key, the card UID, so the
        ' asserts see what was saved.
        modDatabase.fnSet_DA_Cards()
        Dim saved As DataRow = modDatabase.gdtCards.Rows.Find(CardA)
        Assert.Equal("Guest Smith", saved("Detail1"))
        Assert.Equal("257", saved("GuestRooms"))
        ' Today at 00:00 plus 14 hours is the site's GuestStartHour. The end below is today plus 3
        ' days plus 12 hours, the GuestEndHour.
        Assert.Equal(Today.AddHours(14), saved("ValidStart"))
        Assert.Equal(Today.AddDays(3).AddHours(12), saved("ValidEnd"))
        main.Close()
    End Sub

    <Fact>
    Public Sub StayEndingTheDayBeforeItStartsIsRefused()
        StartMsgBoxCatcher()
        Dim main As frmMain = OpenSite(CardA)
        main.txtDescription.Text = "Guest Smith"
        ' Less than 24 hours before the start, but on the day before.
        main.dtpDateTo.Value = Today.AddDays(-1).AddHours(23)
        main.btnIssueCard.PerformClick()

        ' The only message is the refusal, and the card row keeps its unissued description.
        Assert.Equal({KM_Front_Desk.My.Resources.StartIsAfterEnd}, MsgBoxTexts)
        modDatabase.fnSet_DA_Cards()
        Assert.Equal("Unissued guest card", modDatabase.gdtCards.Rows.Find(CardA)("Detail1"))
        main.Close()
    End Sub

    <Fact>
    Public Sub OptionalDoorGroupMovedToAllowedGoesOnTheCard()
        StartMsgBoxCatcher()
        Dim main As frmMain = OpenSite(CardA)
        ' Row 0 of the grid of groups not yet allowed; the click lands in the middle of its move
        ' cell.
        Dim cell As Rectangle = main.dgvGroupsOFF.GetCellDisplayRectangle(main.colGroupSelectON.Index, 0, False)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        ' The grid's own mouse handling, in the order the control raises it for a click.
        For Each handler In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            ' Control's protected mouse methods are virtual, so invoking them through reflection
            ' runs the grid's own overrides, as a real click would.
            GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main.dgvGroupsOFF, {click})
        Next

        ' After the click the group has left the "off" grid and is the one row of the allowed
        ' grid.
        Assert.Equal({0, 1}, {main.dgvGroupsOFF.RowCount, main.dgvGroups.RowCount})
        IssueGuestCard(main)
        modDatabase.fnSet_DA_Cards()
        ' "2" is the key of the Pool group.
        Assert.Equal("2", modDatabase.gdtCards.Rows.Find(CardA)("DoorGroups"))
        main.Close()
    End Sub

    <Fact>
    Public Sub LostGuestCardIsReplacedAfterTheSiteIsReopened()
        StartMsgBoxCatcher()
        ' The first card is issued and the window closed, so the replacement runs after a fresh
        ' login with CardB on the reader.
        IssueGuestCard(OpenSite(CardA))
        KM_Front_Desk.My.Forms.frmMain.Close()
        Dim main As frmMain = OpenSite(CardB)

        Using replace As New frmReplaceGuestCard
            replace.Show(main)
            ' Selects the row listing CardA. First throws if CardA is not listed.
            replace.dgvCards.CurrentCell = replace.dgvCards.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(replace.colRedBrCard.Index).Value) = CardA).Cells(replace.colDescription.Index)
            replace.btnReplaceCard.PerformClick()
        End Using

        ' Last is used because the first issue has already added its own message.
        Assert.Equal(KM_Front_Desk.My.Resources.CardCreated, MsgBoxTexts.Last)
        modDatabase.fnSet_DA_Cards()
        ' The lost card is blacklisted and both cards point at each other. The new card takes over
        ' the guest description.
        Assert.True(CBool(modDatabase.gdtCards.Rows.Find(CardA)("Blacklisted")))
        Assert.Equal(CardB, modDatabase.gdtCards.Rows.Find(CardA)("ReplacedBy"))
        Assert.Equal(CardA, modDatabase.gdtCards.Rows.Find(CardB)("Replacing"))
        Assert.Equal("Guest Smith", modDatabase.gdtCards.Rows.Find(CardB)("Detail1"))
        main.Close()
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        StartMsgBoxCatcher()
        ' The login window is opened directly, without LoginFiller, so the wrong password stays in
        ' place.
        Using login As New frmLogin
            login.Show()
            login.comboSite.Text = SiteName
            login.txtUsername.Text = "admin"
            login.txtPassword.Text = "wrong"
            login.btnLogin.PerformClick()
            ' A refused login must not end the dialog with OK.
            Assert.NotEqual(DialogResult.OK, login.DialogResult)
        End Using
        Assert.Equal({KM_Front_Desk.My.Resources.InvalidOperatorNamePassword}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub CardButtonsAreOffOnceTheSiteIsClosed()
        Dim main As frmMain = OpenSite(CardA)
        Assert.True(main.btnIssueCard.Enabled)
        modFunkcii.CloseSite(True)
        ' OrElse is False only when all three buttons are off.
        Assert.False(main.btnIssueCard.Enabled OrElse main.btnReadCard.Enabled OrElse main.BtnReplaceGuestCard.Enabled)
        main.Close()
    End Sub

    ''' <summary>
    ''' Closes every main window still open and clears the reader's card before deleting the site
    ''' file and the card folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        LoginFiller.Stop()
        For Each main As frmMain In Application.OpenForms.OfType(Of frmMain).ToList
            main.Close()
        Next
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        File.Delete(SiteFile)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
    End Sub

End Class
