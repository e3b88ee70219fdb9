' Guest cards (hotel mode): blank cards registered with Create guest cards, one issued for a room
' with Issue guest card and a lost one replaced, each card read back with Read card; then the
' rules they rest on: the stay's dates and its limits, the optional door groups, and the cards
' that are refused. The site is made with Add site in hotel mode and opened as the main window
' does after a login, with one room of each lock family.

''' <summary>A new hotel site for the card tests, the card on the reader, grid clicks and Read card.</summary>
Friend Module HotelSite

    Private WithEvents Filler As New Timer With {.Interval = 30}
    Private SiteName As String
    Private CardDetailsText As String
    Private CardFolder As String

    ''' <summary>Fills the new-site dialog (name, hotel mode, Save) and keeps and closes the card details Read card shows.</summary>
    Private Sub Filler_Tick(sender As Object, e As EventArgs) Handles Filler.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible Then Continue For
            Dim siteDialog As frmSiteOptions = TryCast(f, frmSiteOptions)
            If siteDialog IsNot Nothing Then
                siteDialog.txtSiteName.Text = SiteName
                siteDialog.rbHotelMode.Checked = True
                siteDialog.btnSave.PerformClick()
            End If
            Dim details As frmCardDetails = TryCast(f, frmCardDetails)
            If details IsNot Nothing Then
                CardDetailsText = details.txtCardData.Text
                details.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Makes and opens the site, with room 101 of the first lock family, room 102 of the second
    ''' (lock 5) and door group 2 "Pool", and puts the card kind:uid on the reader.
    ''' </summary>
    Friend Sub Open(site As String, card As String)
        KeyManagerSettings.DBIsAccess = True
        CopyOemFiles(Key_Manager.My.Application.Info.DirectoryPath)
        Dim folder = Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database")
        Directory.CreateDirectory(folder)
        File.Delete(Path.Combine(folder, site & ".accdb"))
        SiteName = site
        Filler.Start()
        CreateNewAccessSite()
        LoggedSite.SiteName = site
        LoggedSite.OperatorPermissions = {"full"}
        Key_Manager.My.Forms.MDI_Main.OpenSite()

        For Each room In {New With {.RedBr = 101, .Model = 1, .UZID = 0}, New With {.RedBr = 102, .Model = 6, .UZID = 5}}
            Dim door As DataRow = gdtDoors.NewRow
            door("RedBr") = room.RedBr
            door("Name") = $"Room {room.RedBr}"
            door("DoorType") = 1
            door("DeviceModel") = room.Model
            door("DoorGroup") = 1
            door("ExitPath") = ""
            door("UZID") = room.UZID
            gdtDoors.Rows.Add(door)
        Next
        fnDatabaseUpdate(gdtDoors, gACC_DA_Doors, gSQL_DA_Doors)
        gdtDoorGroups.Rows.Add(2, "Pool")
        fnDatabaseUpdate(gdtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)

        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        CardFolder = Path.Combine(Path.GetTempPath, "HotelSite-" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        PutCard(card)
        USBReader = New DesktopReader.Reader
    End Sub

    ''' <summary>Puts the card kind:uid on the reader.</summary>
    Friend Sub PutCard(card As String)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", card)
    End Sub

    ''' <summary>A mouse click on the cell of column in the row whose nameColumn shows name.</summary>
    Friend Sub ClickCell(grid As DataGridView, column As DataGridViewColumn, nameColumn As DataGridViewColumn, name As String)
        Dim row As Integer = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(nameColumn.Index).Value) = name).Index
        Dim cell As Rectangle = grid.GetCellDisplayRectangle(column.Index, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        ' In the order Mono's control raises them for a click.
        For Each handler In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {args})
        Next
    End Sub

    ''' <summary>Tools > Read card: the text of the card details it shows, or Nothing.</summary>
    Friend Function ReadBack() As String
        CardDetailsText = Nothing
        Key_Manager.My.Forms.MDI_Main.mnuReadCard.PerformClick()
        Return CardDetailsText
    End Function

    ''' <summary>The card's row as it stands in the site's database.</summary>
    Friend Function StoredCard(id As String) As DataRow
        Return fnSet_DA_Cards("SELECT * FROM Cards").Rows.Find(id)
    End Function

    Friend Sub Close()
        Filler.Stop()
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
        CloseSite(True)
    End Sub

End Module

Public Class GuestCardTests
    Implements IDisposable

    Private ReadOnly Forms As New List(Of Form)

    Private Function Shown(Of T As {Form, New})() As T
        Dim frm As New T
        Forms.Add(frm)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Create guest cards with the card on the reader.</summary>
    Private Sub CreateGuestCard(card As String)
        HotelSite.PutCard(card)
        Shown(Of frmCreateGuestCards)().btnCreateCard.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Forms
            f.Close()
        Next
        HotelSite.Close()
    End Sub

    <Fact>
    Public Sub CreatedGuestCardIsStoredUnissued()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestCreate", "desfire:04A1A2A3A4A5A6")

        Dim frm = Shown(Of frmCreateGuestCards)()
        frm.btnCreateCard.PerformClick()

        Dim card As DataRow = HotelSite.StoredCard("04A1A2A3A4A5A6")
        Assert.Equal(1, CInt(card("Owner")))
        Assert.Equal(Key_Manager.My.Resources.UnissuedGuestCard, card("Detail1"))
        Assert.Equal(&H3FFF, CInt(card("UZID")))
        Assert.Empty(MsgBoxTexts)
        Assert.Contains($"{Key_Manager.My.Resources.CardCreated}: 04A1A2A3A4A5A6", frm.txtLog.Text)
        Assert.Equal(1, fnSet_DA_ProgramLogReport("SELECT * FROM ProgramLog WHERE Event = 1007").Rows.Count)
    End Sub

    <Fact>
    Public Sub IssuedGuestCardReadsBackWithRoomAndDates()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestIssue", "desfire:04B1B2B3B4B5B6")
        CreateGuestCard("desfire:04B1B2B3B4B5B6")

        Dim frm = Shown(Of frmGuestCards)()
        frm.ComboDoors.SelectedValue = 101
        frm.txtDescription.Text = "Mr Brown"
        frm.Button3.PerformClick()
        frm.btnIssueCard.PerformClick()

        ' The stay runs from the site's start hour today to its end hour three days on.
        Dim card As DataRow = HotelSite.StoredCard("04B1B2B3B4B5B6")
        Assert.Equal("Mr Brown", card("Detail1"))
        Assert.Equal("101", card("GuestRooms"))
        Assert.Equal(Today.AddHours(14), CDate(card("ValidStart")))
        Assert.Equal(Today.AddDays(3).AddHours(12), CDate(card("ValidEnd")))
        Assert.Equal({Key_Manager.My.Resources.CardCreated}, MsgBoxTexts)
        Dim text = HotelSite.ReadBack()
        Assert.Contains("101 - Room 101", text)
        Assert.Contains($"{Today.AddHours(14)} - {Today.AddDays(3).AddHours(12)}", text)
    End Sub

    <Fact>
    Public Sub LostGuestCardIsReplacedAndBlacklisted()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestReplace", "classic1k:A1B2C3D4")
        CreateGuestCard("classic1k:A1B2C3D4")
        Dim issue = Shown(Of frmGuestCards)()
        issue.ComboDoors.SelectedValue = 101
        issue.btnIssueCard.PerformClick()
        CreateGuestCard("desfire:04C1C2C3C4C5C6")

        Dim frm = Shown(Of frmReplaceGuestCard)()
        frm.dgvCards.CurrentCell = frm.dgvCards.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(frm.colRedBrCard.Index).Value) = "A1B2C3D4000000").Cells(frm.colRedBrCard.Index)
        frm.btnReplaceCard.PerformClick()

        Dim lost As DataRow = HotelSite.StoredCard("A1B2C3D4000000")
        Dim card As DataRow = HotelSite.StoredCard("04C1C2C3C4C5C6")
        Assert.True(CBool(lost("Blacklisted")))
        Assert.Equal("04C1C2C3C4C5C6", lost("ReplacedBy"))
        Assert.Equal("A1B2C3D4000000", card("Replacing"))
        Assert.Equal("101", card("GuestRooms"))
        Assert.Equal(lost("ValidEnd"), card("ValidEnd"))
        Assert.Equal(Key_Manager.My.Resources.CardCreated, MsgBoxTexts.Last)
        ' The new card opens the room and tells the lock which card it replaces.
        Dim text = HotelSite.ReadBack()
        Assert.Contains("101 - Room 101", text)
        Assert.Contains("A1B2C3D4000000", text)
    End Sub

    <Fact>
    Public Sub StayLongerThanAllowedEndingBeforeItStartsOrAlreadyOverIsRefused()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestDates", "desfire:04D1D2D3D4D5D6")
        CreateGuestCard("desfire:04D1D2D3D4D5D6")
        Dim frm = Shown(Of frmGuestCards)()

        frm.dtpDateTo.Value = Today.AddDays(31)
        frm.btnIssueCard.PerformClick()
        frm.dtpDateTo.Value = Today.AddDays(-1)
        frm.btnIssueCard.PerformClick()
        ' An end the day before, less than 24 hours before the start, is still a day before it.
        frm.dtpDateTo.Value = Today.AddDays(-1).AddHours(23)
        frm.btnIssueCard.PerformClick()
        ' A card whose stay ended yesterday is not replaced.
        gdtCards.Rows.Find("04D1D2D3D4D5D6")("ValidEnd") = Today.AddDays(-1).AddHours(12)
        Shown(Of frmReplaceGuestCard)().btnReplaceCard.PerformClick()

        Assert.Equal({$"{Key_Manager.My.Resources.ValidityOverMaxDays} (30).", Key_Manager.My.Resources.StartIsAfterEnd, Key_Manager.My.Resources.StartIsAfterEnd, Key_Manager.My.Resources.CardAlreadyExpired}, MsgBoxTexts)
        Assert.Equal(Key_Manager.My.Resources.UnissuedGuestCard, HotelSite.StoredCard("04D1D2D3D4D5D6")("Detail1"))
    End Sub

    <Fact>
    Public Sub OptionalDoorGroupChosenInTheGridIsOnTheCard()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestGroups", "desfire:04E1E2E3E4E5E6")
        gdtSistem.Rows.Find("GuestOptionalDoorGroups")("Value1") = "2"
        CreateGuestCard("desfire:04E1E2E3E4E5E6")
        Dim frm = Shown(Of frmGuestCards)()
        frm.ComboDoors.SelectedValue = 102

        HotelSite.ClickCell(frm.dgvGroupsOFF, frm.colGroupSelectON, frm.colGroupNameOFF, "Pool")
        frm.btnIssueCard.PerformClick()

        Assert.Equal(1, frm.dgvGroups.RowCount)
        Assert.Equal("2", HotelSite.StoredCard("04E1E2E3E4E5E6")("DoorGroups"))
        Dim text = HotelSite.ReadBack()
        Assert.Contains("2 - Pool", text)
        Assert.Contains("Room 102 - 5", text)
    End Sub

    <Fact>
    Public Sub CardsThatAreNotGuestCardsAreRefused()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestRefused", "desfire:04F1F2F3F4F5F6")
        ' A service card of the site.
        Dim service = Shown(Of frmServiceCards)()
        service.btnAddCard.PerformClick()
        CreateGuestCard("desfire:04A9A9A9A9A9A9")
        MsgBoxTexts.Clear()
        HotelSite.PutCard("desfire:04F1F2F3F4F5F6")

        Shown(Of frmCreateGuestCards)().btnCreateCard.PerformClick()
        Shown(Of frmGuestCards)().btnIssueCard.PerformClick()
        Shown(Of frmReplaceGuestCard)().btnReplaceCard.PerformClick()

        Assert.Equal({Key_Manager.My.Resources.ThisIsUserCardDeny, Key_Manager.My.Resources.CardIsNotGuestCard,
                      $"{Key_Manager.My.Resources.ReplaceCardQuestion}{vbCrLf}{vbCrLf}{Key_Manager.My.Resources.UnissuedGuestCard}{vbCrLf}04A9A9A9A9A9A9",
                      Key_Manager.My.Resources.CardIsNotGuestCard}, MsgBoxTexts)
        Assert.Equal(2, CInt(HotelSite.StoredCard("04F1F2F3F4F5F6")("Owner")))
        Assert.False(CBool(HotelSite.StoredCard("04A9A9A9A9A9A9")("Blacklisted")))
    End Sub

    <Fact>
    Public Sub GuestCardOfAnotherSiteIsRefused()
        StartMsgBoxCatcher()
        HotelSite.Open("GuestOtherSite", "desfire:04ABABABABABAB")
        ' Another site's application, under its own key, is on the card.
        Dim otherKey = Enumerable.Range(21, 16).Select(Function(x) CByte(x)).ToArray
        USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, otherKey)

        Dim frm = Shown(Of frmCreateGuestCards)()
        frm.btnCreateCard.PerformClick()

        Assert.Equal({$"{Key_Manager.My.Resources.ErrorCreatingDesfireFile}: AUTHENTICATION_ERROR"}, MsgBoxTexts)
        Assert.Null(HotelSite.StoredCard("04ABABABABABAB"))
        Assert.Equal("", frm.txtLog.Text)
    End Sub

End Class
