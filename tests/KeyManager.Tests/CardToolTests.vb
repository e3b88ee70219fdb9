' Event cards, card templates and the card tools, run from the main window's menus on a site made
' with Add site. The reader stand-in holds one card whose memory is kept in a folder of the test's
' own; where a lock would write events onto an event card, the test writes them through the
' reader's own DESFire calls, in the layout the program reads.
Public Class CardToolTests
    Implements IDisposable

    Private Const XPRDoor As Integer = &HFF0101
    Private ReadOnly CardFolder As String = Path.Combine(Path.GetTempPath(), "CardToolTests-" & Guid.NewGuid.ToString("N"))
    Private WithEvents DialogFiller As New Timer With {.Interval = 30}
    Private ReadOnly Handled As New List(Of Form)
    Private SiteName As String
    Private EventCardForXPR As Boolean = True
    Private TemplateName As String
    Private CardDetailsText As String
    Private HeaderClickError As Exception
    Private main As MDI_Main
    Private ReadOnly Opened As New List(Of Form)

    ''' <summary>Fills each dialog once as it opens.</summary>
    Private Sub DialogFiller_Tick(sender As Object, e As EventArgs) Handles DialogFiller.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            If TypeOf f Is frmSiteOptions Then
                Handled.Add(f)
                Dim site = DirectCast(f, frmSiteOptions)
                site.txtSiteName.Text = SiteName
                site.rbAccessMode.Checked = True
                site.btnSave.PerformClick()
            ElseIf TypeOf f Is frmCreateEventCard Then
                Handled.Add(f)
                Dim frm = DirectCast(f, frmCreateEventCard)
                If EventCardForXPR Then frm.btnEventCollectCardXPR.PerformClick() Else frm.btnEventCollectCardUZ.PerformClick()
                frm.Close()
            ElseIf TypeOf f Is frmCardTemplate Then
                Handled.Add(f)
                Dim frm = DirectCast(f, frmCardTemplate)
                frm.txtName.Text = TemplateName
                HeaderClickError = HeaderClick(frm, frm.dgvGroupsOFF, frm.colGroupSelectON.Index)
                ClickCell(frm.dgvGroupsOFF, frm.colGroupSelectON.Index, 0)
                frm.btnSave.PerformClick()
                If frm.DialogResult = DialogResult.None Then frm.Close()
            ElseIf TypeOf f Is frmCardDetails Then
                Handled.Add(f)
                CardDetailsText = DirectCast(f, frmCardDetails).txtCardData.Text
                f.Close()
            Else
                Continue For
            End If
            Exit For
        Next
    End Sub

    ''' <summary>A mouse click on a cell, raised as Mono's grid raises it.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, column As Integer, row As Integer)
        Dim cell As Rectangle = grid.GetCellDisplayRectangle(column, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)
        For Each name In {"OnMouseDown", "OnMouseClick", "OnMouseUp"}
            GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {args})
        Next
    End Sub

    ''' <summary>A new site with a door of each lock family, opened in the main window, and a card on the reader.</summary>
    Private Sub OpenSite(site As String, card As String)
        KeyManagerSettings.DBIsAccess = True
        CopyOemFiles(Key_Manager.My.Application.Info.DirectoryPath)
        Directory.CreateDirectory(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database"))
        File.Delete(Path.Combine(Key_Manager.My.Application.Info.DirectoryPath, "Database", site & ".accdb"))
        SiteName = site
        main = Key_Manager.My.Forms.MDI_Main
        If main.BtnCloseSite.Enabled Then main.BtnCloseSite.PerformClick()
        DialogFiller.Start()
        main.btnNewSite.PerformClick()
        LoggedSite.SiteName = site
        LoggedSite.OperatorPermissions = {"full"}
        main.OpenSite()
        AddDoor(XPRDoor, "Entrance", 1, 0)
        AddDoor(&HFF0102, "Store", 6, 5)

        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        PlaceCard(card)
        USBReader = New DesktopReader.Reader
    End Sub

    Private Shared Sub AddDoor(redBr As Integer, name As String, model As Integer, uzID As Integer)
        Dim door As DataRow = gdtDoors.NewRow
        door("RedBr") = redBr
        door("Name") = name
        door("DoorType") = 0
        door("DeviceModel") = model
        door("DoorGroup") = 1
        door("ExitPath") = ""
        door("UZID") = uzID
        gdtDoors.Rows.Add(door)
        fnDatabaseUpdate(gdtDoors, gACC_DA_Doors, gSQL_DA_Doors)
    End Sub

    Private Shared Sub PlaceCard(card As String)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", card)
    End Sub

    ''' <summary>A card of the site: one row of Cards, owned by the site's service user (2).</summary>
    Private Shared Sub AddCard(id As String, uzID As Integer)
        Dim card As DataRow = gdtCards.NewRow
        card("RedBr") = id
        card("Owner") = 2
        card("UZID") = uzID
        gdtCards.Rows.Add(card)
        fnDatabaseUpdate(gdtCards, gACC_DA_Cards, gSQL_DA_Cards)
    End Sub

    ''' <summary>
    ''' What a lock of the first family writes on an event card: the door (3 bytes) and the record
    ''' count (2 bytes) after the header of file 10, and 12-byte records from file 11: the 7-byte card
    ''' ID, the seconds since 1970 and the event code.
    ''' </summary>
    Private Shared Sub LockWritesXPREvents(door As Integer, ParamArray records As Object())
        Dim header = BitConverter.GetBytes(door).Take(3).Concat(BitConverter.GetBytes(CUShort(records.Length \ 3))).ToArray
        Assert.Equal(255, USBReader.DesfireWriteFile(DesfireAPPID, 10, 3, header, 1, HEP))
        Dim data As New List(Of Byte)
        For i = 0 To records.Length - 1 Step 3
            Dim id = CStr(records(i))
            data.AddRange(Enumerable.Range(0, 7).Select(Function(b) Convert.ToByte(id.Substring(b * 2, 2), 16)))
            data.AddRange(BitConverter.GetBytes(CUInt((CDate(records(i + 1)) - #1/1/1970#).TotalSeconds)))
            data.Add(CByte(records(i + 2)))
        Next
        Assert.Equal(255, USBReader.DesfireWriteFile(DesfireAPPID, 11, 0, data.ToArray, 1, HEP))
    End Sub

    ''' <summary>
    ''' What a lock of the second family writes in file 5: its UZID (bytes 4-5) and the record count
    ''' (6-7), high byte first, and 8-byte records from byte 16: the seconds since 1970 high byte
    ''' first, the event code and two bytes of detail.
    ''' </summary>
    Private Shared Sub LockWritesUZEvents(uzID As Integer, ParamArray records As Object())
        Dim data As New List(Of Byte) From {CByte(uzID >> 8), CByte(uzID And &HFF), 0, CByte(records.Length \ 3)}
        data.AddRange(New Byte(7) {})
        For i = 0 To records.Length - 1 Step 3
            data.AddRange(BitConverter.GetBytes(CUInt((CDate(records(i)) - #1/1/1970#).TotalSeconds)).Reverse)
            data.Add(CByte(records(i + 1)))
            data.AddRange({CByte(CInt(records(i + 2)) >> 8), CByte(CInt(records(i + 2)) And &HFF), CByte(0)})
        Next
        Assert.Equal(255, USBReader.DesfireWriteFile(DesfireAPPID, 5, 4, data.ToArray, 1, HEP))
    End Sub

    ''' <summary>The main window is not shown, so its child is shown as its menu shows it, on its own.</summary>
    Private Function ReadEventCard() As frmReadEventCard
        Dim frm As New frmReadEventCard
        Opened.Add(frm)
        frm.Show()
        frm.btnReadCard.PerformClick()
        Return frm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        DialogFiller.Stop()
        For Each frm In Opened
            frm.Close()
        Next
        CloseSite(True)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
    End Sub

    <Fact>
    Public Sub EventCardIsCreatedAndReadsBackAsAnEventCard()
        StartMsgBoxCatcher()
        OpenSite("ToolsEventCard", "desfire:04112233445566")

        main.mnuCreateEventCard.PerformClick()
        main.mnuReadCard.PerformClick()

        Assert.Equal(Key_Manager.My.Resources.CardCreated, MsgBoxTexts(0))
        Assert.Contains(Key_Manager.My.Resources.EventCollectCard, MsgBoxTexts(1))
        Assert.Contains("04112233445566", MsgBoxTexts(1))
        Assert.Equal(2, MsgBoxTexts.Count)
    End Sub

    <Fact>
    Public Sub EventCardWithLockEventsIsReadIntoEvents()
        StartMsgBoxCatcher()
        OpenSite("ToolsReadEvents", "desfire:04112233445566")
        AddCard("04A1B2C3D4E5F6", 0)
        main.mnuCreateEventCard.PerformClick()
        LockWritesXPREvents(XPRDoor, "04A1B2C3D4E5F6", #3/1/2026 2:00:00 PM#, 1, "00112233445566", #3/1/2026 3:30:00 PM#, 2)

        Dim frm = ReadEventCard()

        Dim events = fnSet_DA_Events("SELECT * FROM Events ORDER BY EventTime").Rows.Cast(Of DataRow).ToList
        Assert.Equal(2, events.Count)
        Assert.Equal({XPRDoor, 2, 1}, {CInt(events(0)("Door")), CInt(events(0)("UserX")), CInt(events(0)("Event"))})
        Assert.Equal(#3/1/2026 2:00:00 PM#, events(0)("EventTime"))
        Assert.Equal({"04A1B2C3D4E5F6", "00112233445566"}, events.Select(Function(r) CStr(r("CardID"))))
        Assert.Equal(0, CInt(events(1)("UserX")))
        Assert.Equal("Entrance", frm.lblDoorFromCard.Text)
        Assert.Equal(2, frm.dgvEvents.Rows.Count)
        Assert.Equal({Key_Manager.My.Resources.CardCreated, Key_Manager.My.Resources.EventsDownloaded}, MsgBoxTexts)
    End Sub

    ''' <summary>A click on a column header as the Windows grid hands it to the form's handler, with
    ''' row -1 (Mono's grid raises none for headers).</summary>
    Private Shared Function HeaderClick(frm As Form, grid As DataGridView, column As Integer) As Exception
        Dim args As New DataGridViewCellMouseEventArgs(column, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Dim handler = frm.GetType().GetMethod(grid.Name & "_CellMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return Record.Exception(Sub() handler.Invoke(frm, {grid, args}))
    End Function

    <Fact>
    Public Sub CardTemplateIsAddedEditedAndDeleted()
        StartMsgBoxCatcher()
        OpenSite("ToolsTemplates", "desfire:04112233445566")
        Dim frm As New frmCardTemplates
        Opened.Add(frm)
        frm.Show()
        TemplateName = "Staff"

        frm.btnAdd.PerformClick()
        TemplateName = "Visitors"
        frm.btnAdd.PerformClick()
        Dim saved As DataRow = fnSet_DA_CardTemplates("SELECT * FROM CardTemplates").Rows(0)
        Assert.Equal({"Staff", "1", "0"}, {CStr(saved("Name")), CStr(saved("DoorGroups")), CStr(saved("AccessType"))})
        ' A click on the header of a select column moves no group, in the dialog or in the list.
        Assert.Null(HeaderClickError)
        Assert.Null(HeaderClick(frm, frm.dgvGroupsOFF, frm.colGroupSelectON.Index))

        frm.dgvCardTemplates.CurrentCell = frm.dgvCardTemplates.Rows(0).Cells(frm.colName.Index)
        ' A template of rooms shows the logo, not a list of floors or buildings.
        Assert.Equal(0, frm.PictureBoxSystem.Parent.Controls.GetChildIndex(frm.PictureBoxSystem))
        frm.txtName.Text = "Night staff"
        frm.btnSave.PerformClick()
        Assert.Equal("Night staff", fnSet_DA_CardTemplates("SELECT * FROM CardTemplates").Rows(0)("Name"))

        frm.btnDelete.PerformClick()
        Assert.Equal("Visitors", fnSet_DA_CardTemplates("SELECT * FROM CardTemplates").Rows.Cast(Of DataRow).Single()("Name"))
        Assert.Equal({$"{Key_Manager.My.Resources.DeleteTemplate} Night staff?"}, MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub SectorCardIsErasedToTransportKeys()
        StartMsgBoxCatcher()
        OpenSite("ToolsErase", "classic1k:04A1B2C3")
        AddCard("04A1B2C3000000", 0)
        Dim card As DataRow = gdtCards.Rows.Find("04A1B2C3000000")
        card("TZ") = 1 : card("Options1") = 0 : card("Credit") = 0 : card("AccessType") = 0
        card("ValidStart") = #3/1/2026# : card("ValidEnd") = #3/1/2027# : card("DoorGroups") = "1"
        Assert.True(WriteUserCard(True, False, gdtDoors, card, "00000000000000"))
        main.mnuReadCard.PerformClick()
        ' The doors of the card's group are listed by name.
        Assert.Contains($"Entrance - {XPRDoor}", CardDetailsText)

        main.mnuEraseCard.PerformClick()
        main.mnuReadCard.PerformClick()

        Assert.Equal({Key_Manager.My.Resources.FormatCardWarning, Key_Manager.My.Resources.CardErased}, MsgBoxTexts.Take(2))
        Assert.StartsWith(Key_Manager.My.Resources.CannotReadCard, MsgBoxTexts(2))
        ' The site's sectors open again with the blank card's key and hold FF bytes.
        Dim block = USBReader.ReadMifareClassicBlock(&H60, FFPasswordBytes, 1, 0)
        Assert.Equal(AllFFBytes, block.BlockData)
    End Sub

    <Fact>
    Public Sub SiteApplicationIsDeletedFromADesfireCard()
        StartMsgBoxCatcher()
        OpenSite("ToolsDeleteApp", "desfire:04112233445566")
        main.mnuCreateEventCard.PerformClick()

        main.mnuDeleteDesfireApp.PerformClick()
        main.mnuReadCard.PerformClick()

        Assert.Equal($"{Key_Manager.My.Resources.DeleteDesfireApplicationFromCard}: {[Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), 255)}", MsgBoxTexts(2))
        Assert.StartsWith(Key_Manager.My.Resources.CannotReadCard, MsgBoxTexts(3))
        Assert.Equal(4, MsgBoxTexts.Count)
    End Sub

    <Fact>
    Public Sub EventsAlreadyStoredAreCountedOldAndEmptySlotsSkipped()
        StartMsgBoxCatcher()
        OpenSite("ToolsOldEvents", "desfire:04112233445566")
        main.mnuCreateEventCard.PerformClick()
        LockWritesXPREvents(XPRDoor, "00112233445566", #3/1/2026 2:00:00 PM#, 1, "00112233445566", #3/1/2026 2:00:00 PM#, 1, "00000000000000", #1/1/1970#, 0)

        Dim first = ReadEventCard()
        Dim second = ReadEventCard()

        Dim counts = Function(n As Integer, o As Integer) $"{Key_Manager.My.Resources.repTotal}: 3, {Key_Manager.My.Resources.New1}: {n}, {Key_Manager.My.Resources.Old}: {o}"
        Assert.Equal(counts(1, 1), first.lblEventsCount.Text)
        Assert.Equal(counts(0, 2), second.lblEventsCount.Text)
        Assert.Single(fnSet_DA_Events("SELECT * FROM Events").Rows)
    End Sub

    <Fact>
    Public Sub SecondFamilyEventsFindTheDoorAndCardByUZID()
        StartMsgBoxCatcher()
        OpenSite("ToolsUZEvents", "desfire:04112233445566")
        AddCard("04A1B2C3D4E5F6", 7)
        EventCardForXPR = False
        main.mnuCreateEventCard.PerformClick()
        ' Event 11 names a card by its UZID; event 3 carries a detail byte (9).
        LockWritesUZEvents(5, #3/1/2026 2:00:00 PM#, 11, 7, #3/1/2026 3:00:00 PM#, 3, 9 << 8)

        Dim frm = ReadEventCard()

        Dim events = fnSet_DA_Events("SELECT * FROM Events ORDER BY EventTime").Rows.Cast(Of DataRow).ToList
        Assert.Equal({&HFF0102, &HFF0102}, events.Select(Function(r) CInt(r("Door"))))
        Assert.Equal({#3/1/2026 2:00:00 PM#, #3/1/2026 3:00:00 PM#}, events.Select(Function(r) CDate(r("EventTime"))))
        Assert.Equal({2, 0}, events.Select(Function(r) CInt(r("UserX"))))
        Assert.Equal({"04A1B2C3D4E5F6", ""}, events.Select(Function(r) CStr(r("CardID"))))
        Assert.Equal({"", "9"}, events.Select(Function(r) CStr(r("Detail1"))))
        Assert.Equal("Store", frm.lblDoorFromCard.Text)
        ' Read card shows the same card as the second family's event card of that lock.
        main.mnuReadCard.PerformClick()
        Assert.Contains(Key_Manager.My.Resources.EventCollectCard, CardDetailsText)
        Assert.Contains("Store", CardDetailsText)
    End Sub

    <Fact>
    Public Sub EventCardWithoutEventsOrOfAnUnknownDoorStoresNothing()
        StartMsgBoxCatcher()
        OpenSite("ToolsNoEvents", "desfire:04112233445566")
        main.mnuCreateEventCard.PerformClick()
        ReadEventCard()
        LockWritesXPREvents(&HFF0199, "00112233445566", #3/1/2026 2:00:00 PM#, 1)
        ReadEventCard()

        Assert.Equal({Key_Manager.My.Resources.CardCreated, Key_Manager.My.Resources.NoEventsWrittenInCard,
                     $"{Key_Manager.My.Resources.DoorNotFound} (ID = {&HFF0199})"}, MsgBoxTexts)
        Assert.Empty(fnSet_DA_Events("SELECT * FROM Events").Rows)
    End Sub

    <Fact>
    Public Sub CardsOfAnotherKindOrSiteAreRefused()
        StartMsgBoxCatcher()
        OpenSite("ToolsRefused", "classic1k:04A1B2C3")
        main.mnuCreateEventCard.PerformClick()
        main.mnuDeleteDesfireApp.PerformClick()
        Assert.All({MsgBoxTexts(0), MsgBoxTexts(2)}, Sub(t) Assert.StartsWith(Key_Manager.My.Resources.CardTypeWrong, t))
        ' A card of the site's users is not made into an event card.
        PlaceCard("desfire:04A1B2C3D4E5F6")
        AddCard("04A1B2C3D4E5F6", 0)
        main.mnuCreateEventCard.PerformClick()
        Assert.Equal(Key_Manager.My.Resources.ThisIsUserCardDeny, MsgBoxTexts(3))
        ' Another site's event card: its application opens with that site's key only.
        PlaceCard("desfire:04112233445566")
        Dim otherKey = Enumerable.Range(21, 16).Select(Function(x) CByte(x)).ToArray
        Assert.Equal(255, USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, otherKey))
        MsgBoxTexts.Clear()
        ReadEventCard()
        main.mnuDeleteDesfireApp.PerformClick()
        Assert.StartsWith(Key_Manager.My.Resources.CannotReadCard, MsgBoxTexts(0))
        Assert.EndsWith(": " & [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), 181), MsgBoxTexts(2))
        Assert.Equal(255, USBReader.DesfireReadFile(DesfireAPPID, 10, 0, 0, 1, otherKey).ErrorCode)
    End Sub

    <Fact>
    Public Sub CardRightsFollowTheAccessTypeOfTheCard()
        Dim types = {Key_Manager.My.Resources.AccessType0, Key_Manager.My.Resources.AccessType1, Key_Manager.My.Resources.AccessType2, Key_Manager.My.Resources.AccessType3}
        Dim rights = {"usercard", "floorcard", "buildingcard", "sitecard"}
        For i = 0 To 3
            LoggedSite.OperatorPermissions = {"accesscontrol", rights(i)}
            For j = 0 To 3
                Assert.Equal(i = j, CheckCardsRights(types(j)))
            Next
        Next
        LoggedSite.OperatorPermissions = {"full"}
        Assert.True(types.All(Function(t) CheckCardsRights(t)) AndAlso CheckCardsRights("?"))
        LoggedSite.OperatorPermissions = rights
        Assert.False(CheckCardsRights("?"))
    End Sub

    <Fact>
    Public Sub TemplateOfACardTheOperatorMayNotMakeIsNotSaved()
        StartMsgBoxCatcher()
        OpenSite("ToolsNoRight", "desfire:04112233445566")
        LoggedSite.OperatorPermissions = {"accesscontrol", "floorcard"}
        Dim frm As New frmCardTemplates
        Opened.Add(frm)
        frm.Show()
        TemplateName = "Staff"

        frm.btnAdd.PerformClick()

        Assert.Equal({$"{Key_Manager.My.Resources.NoCardPermission} {Key_Manager.My.Resources.AccessType0} {Key_Manager.My.Resources.Cards}"}, MsgBoxTexts)
        Assert.Empty(fnSet_DA_CardTemplates("SELECT * FROM CardTemplates").Rows)
    End Sub

End Class
