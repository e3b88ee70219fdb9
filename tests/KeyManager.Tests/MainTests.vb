' Main window: a site made with Add site and opened with Open site (the login), and what the
' operator's rights and the site's mode enable there. The window is the program's default
' instance, which frmLogin and CloseSite use; it is not shown, so its start-up does not run.
Public Class MainTests

    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    Private SiteName As String
    Private HotelMode As Boolean

    ''' <summary>Fills the next dialog that opens: the new site (name, mode, Save), the login or a new password.</summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Visible Then Continue For
            Dim siteDialog As frmSiteOptions = TryCast(f, frmSiteOptions)
            If siteDialog IsNot Nothing Then
                DialogFiller.Stop()
                siteDialog.txtSiteName.Text = SiteName
                siteDialog.rbHotelMode.Checked = HotelMode
                siteDialog.rbAccessMode.Checked = Not HotelMode
                siteDialog.btnSave.PerformClick()
                Exit For
            End If
            Dim login As frmLogin = TryCast(f, frmLogin)
            If login IsNot Nothing Then
                DialogFiller.Stop()
                login.comboSite.Text = SiteName
                login.txtUsername.Text = "admin"
                login.txtPassword.Text = "admin"
                login.btnLogin.PerformClick()
                Exit For
            End If
            Dim password As frmChangePassword = TryCast(f, frmChangePassword)
            If password IsNot Nothing Then
                DialogFiller.Stop()
                password.txtPasswordNew.Text = "n3w"
                password.txtPasswordConfirm.Text = "n3w"
                DirectCast(password.Controls.Find("btnSave", True).Single, Button).PerformClick()
                Exit For
            End If
        Next
    End Sub

    Private Function NewSite(site As String, hotel As Boolean) As MDI_Main
        KeyManagerSettings.DBIsAccess = True
        CopyOemFiles(Key_Manager.My.Application.Info.DirectoryPath)
        Dim main As MDI_Main = Key_Manager.My.Forms.MDI_Main
        Directory.CreateDirectory(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database"))
        File.Delete(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb"))
        SiteName = site
        HotelMode = hotel
        DialogFiller.Start()
        main.btnNewSite.PerformClick()
        Return main
    End Function

    <Fact>
    Public Sub OpenSiteLogsInAndEnablesTheSite()
        StartMsgBoxCatcher()
        Dim main As MDI_Main = NewSite("MainOpen", True)

        DialogFiller.Start()
        main.BtnOpenSite.PerformClick()

        Assert.Equal("MainOpen", main.lblSiteOpened.Text)
        Assert.True(LoggedSite.HotelMode)
        Assert.Equal(16, HEP.Length)
        Assert.Equal(6, LoggedSite.UserDetails.Length)
        Assert.False(main.BtnOpenSite.Enabled)
        Assert.False(main.BtnDatabaseSetup.Enabled)
        For Each item As ToolStripItem In {main.BtnCloseSite, main.btnSite, main.btnHardware, main.btnAccessAdmin, main.btnUsersToolbar, main.btnGuests, main.btnTools, main.btnReports, main.btnRepository, main.mnuOperators, main.mnuRooms}
            Assert.True(item.Enabled AndAlso item.Available, item.Name)
        Next

        ' The operator's own password, changed from the site menu, is the one the login checks.
        DialogFiller.Start()
        main.mnuChangePassword.PerformClick()
        Assert.Equal({Key_Manager.My.Resources.Passwordchanged}, MsgBoxTexts)
        Assert.Equal("n3w", fnSet_DA_Operators("SELECT * FROM Operators").Rows.Find(LoggedSite.OperatorRedBr)("Lozinka"))

        main.BtnCloseSite.PerformClick()
        Assert.True(main.BtnOpenSite.Enabled)
        Assert.False(main.btnHardware.Enabled)
    End Sub

    <Fact>
    Public Sub OperatorWithoutARightFindsItsEntriesDisabled()
        StartMsgBoxCatcher()
        Dim main As MDI_Main = NewSite("MainRights", False)
        ' As frmLogin leaves them for an operator with the reports right only.
        LoggedSite.SiteName = "MainRights"
        LoggedSite.OperatorPermissions = {"reports"}

        main.OpenSite()

        Assert.True(main.btnReports.Enabled)
        For Each item As ToolStripItem In {main.btnHardware, main.btnAccessAdmin, main.btnUsersToolbar, main.btnRepository, main.mnuOperators, main.mnuSiteOptions, main.mnuEraseCard}
            Assert.False(item.Enabled, item.Name)
        Next
        ' An access-control site has no rooms and no guests.
        Assert.False(main.mnuRooms.Available)
        Assert.False(main.btnGuests.Available)
        CloseSite(True)
        Assert.Empty(MsgBoxTexts)
    End Sub

End Class
