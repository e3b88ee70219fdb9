' Users (frmUsers): a cardholder added through Add user gets a card from the reader, and the card
' is written and read back, replaced, set blacklisted and deleted. The site is made with Add site and opened as the main window does
' after a login; the reader stand-in holds one DESFire card whose memory is kept in a new folder.
Public Class UsersTests
    Implements IDisposable

    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    Private SiteName As String
    Private UserName As String
    Private UserDialog As frmUser
    Private frm As frmUsers

    ''' <summary>Fills the dialogs as they open: the new site (name, access control, Save), then the new user.</summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Visible Then Continue For
            Dim siteDialog As frmSiteOptions = TryCast(f, frmSiteOptions)
            If siteDialog IsNot Nothing Then
                siteDialog.txtSiteName.Text = SiteName
                siteDialog.rbAccessMode.Checked = True
                siteDialog.btnSave.PerformClick()
                Exit For
            End If
            Dim user As frmUser = TryCast(f, frmUser)
            If user IsNot Nothing AndAlso user IsNot UserDialog Then
                UserDialog = user
                user.txtName.Text = UserName
                user.btnSave.PerformClick()
                ' A refused save leaves the dialog open; it is closed as its Close button would.
                If user.DialogResult = DialogResult.None Then user.Close()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>A new site with one door of the first lock family, opened, and its users form.</summary>
    Private Sub OpenUsers(site As String, cardUID As String)
        KeyManagerSettings.DBIsAccess = True
        Directory.CreateDirectory(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database"))
        File.Delete(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb"))
        SiteName = site
        DialogFiller.Start()
        CreateNewAccessSite()
        LoggedSite.SiteName = site
        LoggedSite.OperatorPermissions = {"full"}
        Key_Manager.My.Forms.MDI_Main.OpenSite()

        Dim door As DataRow = gdtDoors.NewRow
        door("RedBr") = &HFF0101
        door("Name") = "Entrance"
        door("DoorType") = 0
        door("DeviceModel") = 1
        door("DoorGroup") = 1
        door("ExitPath") = ""
        door("UZID") = 0
        gdtDoors.Rows.Add(door)
        fnDatabaseUpdate(gdtDoors, gACC_DA_Doors, gSQL_DA_Doors)

        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:" & cardUID)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString))
        USBReader = New DesktopReader.Reader

        frm = New frmUsers
        frm.Show()
    End Sub

    ''' <summary>Alice, added through Add user, with a card for each UID, added from the reader in turn.</summary>
    Private Sub AddAliceWithCards(ParamArray cardUIDs() As String)
        UserName = "Alice"
        frm.btnAdd.PerformClick()
        frm.TabControlUsers.SelectedTab = frm.TabCards
        For Each uid As String In cardUIDs
            Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:" & uid)
            frm.btnAddCard.PerformClick()
        Next
    End Sub

    ''' <summary>After each test: the form and the site are closed and no dialog is filled any more.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DialogFiller.Stop()
        If frm IsNot Nothing Then frm.Close()
        CloseSite(True)
    End Sub

    <Fact>
    Public Sub AddedUserGetsACardThatIsWrittenAndReadBack()
        StartMsgBoxCatcher()
        OpenUsers("UsersCard", "04A1B2C3D4E5F6")
        UserName = "Alice"

        frm.btnAdd.PerformClick()
        frm.TabControlUsers.SelectedTab = frm.TabCards
        frm.btnAddCard.PerformClick()
        frm.btnAllGroups.PerformClick()
        ' Times typed into the pickers are rounded to five minutes when the operator leaves them.
        frm.dtpFrom.Value = Today.AddHours(8).AddMinutes(7).AddSeconds(30)
        frm.dtpTo.Value = Today.AddDays(30).AddHours(10).AddMinutes(32)
        For Each picker In {frm.dtpFrom, frm.dtpTo}
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(picker, {EventArgs.Empty})
        Next
        frm.btnWriteCard.PerformClick()

        Dim alice As DataRow = fnSet_DA_Users("SELECT * FROM Users").Select("Name = 'Alice'").Single
        Dim card As DataRow = fnSet_DA_Cards("SELECT * FROM Cards").Rows.Cast(Of DataRow).Single
        Assert.Equal("04A1B2C3D4E5F6", card("RedBr"))
        Assert.Equal(CInt(alice("RedBr")), CInt(card("Owner")))
        Assert.Equal("1", card("DoorGroups"))
        Assert.Equal({Today.AddHours(8).AddMinutes(10), Today.AddDays(30).AddHours(10).AddMinutes(30)}, {CDate(card("ValidStart")), CDate(card("ValidEnd"))})
        Assert.Equal({Key_Manager.My.Resources.CardCreated, Key_Manager.My.Resources.CardCreated}, MsgBoxTexts)
        ' The card now holds the site's files: the program reads its credit back.
        Dim credit As CardCreditInfo = ReadCardCredit()
        Assert.True(credit.Success)
        Assert.Equal("04A1B2C3D4E5F6", credit.IDString)
    End Sub

    <Fact>
    Public Sub UsersOpensOnTheFirstUserWithItsCards()
        StartMsgBoxCatcher()
        OpenUsers("UsersFirst", "04A1B2C3D4E5F6")
        AddAliceWithCards("04A1B2C3D4E5F6")
        frm.Close()

        frm = New frmUsers
        frm.Show()

        Assert.Equal("Alice", frm.txtName.Text)
        Assert.Equal(1, frm.dgvCards.RowCount)
    End Sub

    <Fact>
    Public Sub UserWithoutANameIsNotAdded()
        StartMsgBoxCatcher()
        OpenUsers("UsersNoName", "04112233445566")
        UserName = ""

        frm.btnAdd.PerformClick()

        ' The dialog keeps the operator in the empty name box and adds no one.
        Assert.NotNull(UserDialog)
        Assert.Equal(DialogResult.Cancel, UserDialog.DialogResult)
        Assert.Equal(2, fnSet_DA_Users("SELECT * FROM Users").Rows.Count)
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub ExpiredFirstOfTwoCardsIsDeleted()
        StartMsgBoxCatcher()
        OpenUsers("UsersDelete", "04A1B2C3D4E5F6")
        AddAliceWithCards("04A1B2C3D4E5F6", "04998877665544")
        ' The first card is entered and issued again with an end already past, so it may go.
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:04A1B2C3D4E5F6")
        frm.dgvCards.CurrentCell = frm.dgvCards.Item(0, 0)
        frm.dtpTo.Value = Now.AddDays(-1)
        frm.btnWriteCard.PerformClick()
        MsgBoxTexts.Clear()

        frm.btnDeleteCard.PerformClick()

        Assert.Equal("04998877665544", fnSet_DA_Cards("SELECT * FROM Cards").Rows.Cast(Of DataRow).Single()("RedBr"))
        ' The card left behind is the one now shown.
        Assert.Equal("04998877665544", frm.lblCardIDHex.Text)
        Assert.Single(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub ReplacedCardIsBlacklistedAndLinkedToItsReplacement()
        StartMsgBoxCatcher()
        OpenUsers("UsersReplace", "04A1B2C3D4E5F6")
        AddAliceWithCards("04A1B2C3D4E5F6")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:04AABBCCDDEEFF")

        frm.btnReplaceCard.PerformClick()

        Dim cards As DataTable = fnSet_DA_Cards("SELECT * FROM Cards")
        Dim oldCard As DataRow = cards.Rows.Find("04A1B2C3D4E5F6")
        Dim newCard As DataRow = cards.Rows.Find("04AABBCCDDEEFF")
        Assert.True(CBool(oldCard("Blacklisted")))
        Assert.Equal("04AABBCCDDEEFF", oldCard("ReplacedBy"))
        Assert.False(CBool(newCard("Blacklisted")))
        Assert.Equal("04A1B2C3D4E5F6", newCard("Replacing"))
        Assert.Equal(oldCard("Owner"), newCard("Owner"))
    End Sub

    <Fact>
    Public Sub CardIsBlacklistedOnlyWhenTheQuestionIsConfirmed()
        StartMsgBoxCatcher(DialogResult.No)
        OpenUsers("UsersBlacklist", "04A1B2C3D4E5F6")
        AddAliceWithCards("04A1B2C3D4E5F6")
        ' A click on the box ticks it first, then raises MouseClick.
        Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim blacklisted = Function() CBool(fnSet_DA_Cards("SELECT * FROM Cards").Rows(0)("Blacklisted"))

        frm.CheckBlasklisted.Checked = True
        click.Invoke(frm.CheckBlasklisted, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.False(frm.CheckBlasklisted.Checked)
        Assert.False(blacklisted())

        MsgBoxAnswer = DialogResult.Yes
        frm.CheckBlasklisted.Checked = True
        click.Invoke(frm.CheckBlasklisted, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.True(blacklisted())
    End Sub

    <Fact>
    Public Sub CardIsReplacedOnlyWithTheRightForItsAccessType()
        StartMsgBoxCatcher()
        OpenUsers("UsersRights", "04A1B2C3D4E5F6")
        AddAliceWithCards("04A1B2C3D4E5F6")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:04AABBCCDDEEFF")
        Dim shownType As String = frm.dgvCards.CurrentRow.Cells(frm.ColAccessType.Index).FormattedValue.ToString
        Dim right As String = {"usercard", "floorcard", "buildingcard", "sitecard"}(Array.IndexOf({Key_Manager.My.Resources.AccessType0, Key_Manager.My.Resources.AccessType1, Key_Manager.My.Resources.AccessType2, Key_Manager.My.Resources.AccessType3}, shownType))

        LoggedSite.OperatorPermissions = {"reports"}
        frm.btnReplaceCard.PerformClick()
        Assert.StartsWith(Key_Manager.My.Resources.NoCardPermission, MsgBoxTexts.Last)
        Assert.Null(fnSet_DA_Cards("SELECT * FROM Cards").Rows.Find("04AABBCCDDEEFF"))

        LoggedSite.OperatorPermissions = {right}
        frm.btnReplaceCard.PerformClick()
        Assert.NotNull(fnSet_DA_Cards("SELECT * FROM Cards").Rows.Find("04AABBCCDDEEFF"))
    End Sub

End Class
