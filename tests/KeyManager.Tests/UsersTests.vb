' Users (frmUsers): a cardholder added through Add user gets a card from the reader, and the card
' is written and read back. The site is made with Add site and opened as the main window does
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
        frm.btnWriteCard.PerformClick()

        Dim alice As DataRow = fnSet_DA_Users("SELECT * FROM Users").Select("Name = 'Alice'").Single
        Dim card As DataRow = fnSet_DA_Cards("SELECT * FROM Cards").Rows.Cast(Of DataRow).Single
        Assert.Equal("04A1B2C3D4E5F6", card("RedBr"))
        Assert.Equal(CInt(alice("RedBr")), CInt(card("Owner")))
        Assert.Equal("1", card("DoorGroups"))
        Assert.Equal({Key_Manager.My.Resources.CardCreated, Key_Manager.My.Resources.CardCreated}, MsgBoxTexts)
        ' The card now holds the site's files: the program reads its credit back.
        Dim credit As CardCreditInfo = ReadCardCredit()
        Assert.True(credit.Success)
        Assert.Equal("04A1B2C3D4E5F6", credit.IDString)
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

End Class
