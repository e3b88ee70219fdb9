' Data layer: a site made through Add site is logged into, and rows are saved through the
' adapters the program keeps (Access mode, the site file in the program's Database folder).
Public Class DataTests

    Private WithEvents SiteDialogFiller As New Timer With {.Interval = 30}
    Private NewSiteName As String

    ''' <summary>Fills the new-site dialog when it opens: name, hotel mode, Save.</summary>
    Private Sub SiteDialogFiller_Tick(sender As Object, e As EventArgs) Handles SiteDialogFiller.Tick
        For Each f As Form In Application.OpenForms
            Dim dialog As frmSiteOptions = TryCast(f, frmSiteOptions)
            If dialog IsNot Nothing AndAlso dialog.Visible Then
                SiteDialogFiller.Stop()
                dialog.txtSiteName.Text = NewSiteName
                dialog.rbHotelMode.Checked = True
                dialog.btnSave.PerformClick()
                Exit For
            End If
        Next
    End Sub

    Private Function SiteFile(site As String) As String
        Return Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb")
    End Function

    ''' <summary>A new site made through Add site's routine, opened as after a login.</summary>
    Private Sub OpenNewSite(site As String)
        KeyManagerSettings.DBIsAccess = True
        Directory.CreateDirectory(Path.GetDirectoryName(SiteFile(site)))
        File.Delete(SiteFile(site))
        NewSiteName = site
        SiteDialogFiller.Start()
        CreateNewAccessSite()
        SiteDialogFiller.Stop()
        LoggedSite.SiteName = site
        LoadSiteTables()
    End Sub

    <Fact>
    Public Sub NewSiteFromAddSiteCanBeLoggedInto()
        StartMsgBoxCatcher()
        KeyManagerSettings.DBIsAccess = True
        Directory.CreateDirectory(Path.GetDirectoryName(SiteFile("DataLogin")))
        File.Delete(SiteFile("DataLogin"))
        NewSiteName = "DataLogin"
        Using frm As New frmLogin
            frm.Show()
            SiteDialogFiller.Start()
            frm.btnAddSite.PerformClick()
            SiteDialogFiller.Stop()
            frm.comboSite.Text = "DataLogin"
            frm.txtUsername.Text = "admin"
            frm.txtPassword.Text = "wrong"
            frm.btnLogin.PerformClick()
            Assert.Equal({Key_Manager.My.Resources.InvalidOperatorNamePassword}, MsgBoxTexts)
            frm.txtPassword.Text = "admin"
            frm.btnLogin.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.Equal(1, LoggedSite.OperatorRedBr)
        Assert.Contains("full", LoggedSite.OperatorPermissions)
        Assert.Single(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub AutoincrementInsertGetsTheNewRedBr()
        StartMsgBoxCatcher()
        OpenNewSite("DataAutoincrement")
        Dim row As DataRow = gdtDepartments.NewRow
        row("RedBr") = 0
        row("Name") = "Kitchen"
        gdtDepartments.Rows.Add(row)
        Assert.True(fnDatabaseUpdateWithAutoincrement(gdtDepartments, gACC_DA_Departments, gSQL_DA_Departments))
        ' Department 1 is the site's own, so the new one is 2, in memory and in the file.
        Assert.Equal(2, CInt(row("RedBr")))
        Assert.Equal("Kitchen", fnSet_DA_Departments().Rows.Find(2)("Name"))
        gACC_Connection.Close()
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub UpdateFindsTheRowByItsKeyAsLoaded()
        StartMsgBoxCatcher()
        OpenNewSite("DataKeyedUpdate")
        Dim card As DataRow = gdtCards.NewRow
        card("RedBr") = "0123456789ABCD"
        card("Owner") = 1
        card("Detail1") = "first"
        gdtCards.Rows.Add(card)
        Assert.True(fnDatabaseUpdate(gdtCards, gACC_DA_Cards, gSQL_DA_Cards))
        ' The card is replaced by another UID on the same row, as the card-replacing code does.
        card("RedBr") = "DCBA9876543210"
        card("Detail1") = "second"
        Assert.True(fnDatabaseUpdate(gdtCards, gACC_DA_Cards, gSQL_DA_Cards))
        Dim saved As DataTable = fnSet_DA_Cards("SELECT * FROM Cards")
        Assert.Equal(1, saved.Rows.Count)
        Assert.Equal("second", saved.Rows.Find("DCBA9876543210")("Detail1"))
        gACC_Connection.Close()
        Assert.Empty(MsgBoxTexts)
    End Sub

End Class
