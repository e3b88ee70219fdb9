' Service cards (Owner 2, written for the second lock family) and the blacklist: a card added from
' the reader, given a function, door groups and a room, written and read back with Read card,
' found again and replaced by its next generation; blacklist cards of both lock families made from
' the cards chosen in the blacklist; then the rules they rest on: which cards a blacklist holds, the
' clear-blacklist cards, and the cards that are refused. The site is HotelSite's (GuestCardTests.vb).
Public Class ServiceCardTests
    Implements IDisposable

    Private frm As frmServiceCards
    Private blacklist As frmBlacklist

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Close()
        If blacklist IsNot Nothing Then blacklist.Close()
        HotelSite.Close()
    End Sub

    ''' <summary>The site and its service cards form.</summary>
    Private Sub OpenServiceCards(site As String, card As String)
        HotelSite.Open(site, card)
        frm = New frmServiceCards
        frm.Show()
    End Sub

    ''' <summary>Add card with the card on the reader.</summary>
    Private Sub AddCard(card As String)
        HotelSite.PutCard(card)
        frm.btnAddCard.PerformClick()
    End Sub

    ''' <summary>The blacklist form, its cards chosen by a click on their Blacklisted box.</summary>
    Private Sub OpenBlacklist(ParamArray chosen As String())
        blacklist = New frmBlacklist
        blacklist.Show()
        For Each id In chosen
            HotelSite.ClickCell(blacklist.dgvCards, blacklist.ColBlacklisted, blacklist.colRedBr, id)
        Next
    End Sub

    <Fact>
    Public Sub AddedServiceCardIsWrittenWithFunctionGroupsAndRoom()
        StartMsgBoxCatcher()
        OpenServiceCards("ServiceWrite", "desfire:04D1D2D3D4D5D6")

        frm.btnAddCard.PerformClick()
        frm.txtDescription.Text = "Maid"
        frm.ComboUZCardType.SelectedValue = 3
        HotelSite.ClickCell(frm.dgvGroupsOFF, frm.colGroupSelectON, frm.colGroupNameOFF, "Pool")
        HotelSite.ClickCell(frm.dgvGuestDoorsUZOFF, frm.ColSelectDoorUZOff, frm.ColDoorNameUZOFF, "Room 102")
        frm.btnWriteCard.PerformClick()

        Dim card As DataRow = HotelSite.StoredCard("04D1D2D3D4D5D6")
        Assert.Equal({2, 1, 3}, {CInt(card("Owner")), CInt(card("UZID")), CInt(card("UZCardFunction"))})
        Assert.Equal({"Maid", "2", "102"}, {card("Detail1"), card("DoorGroups"), card("GuestRooms")})
        Assert.Equal({Key_Manager.My.Resources.CardCreated, Key_Manager.My.Resources.CardCreated}, MsgBoxTexts)
        Dim text = HotelSite.ReadBack()
        Assert.Contains($"{gdtUZCardFunction.Rows.Find(3)("UZCardFunction")}", text)
        Assert.Contains("2 - Pool", text)
        Assert.Contains("Room 102 - 5", text)

        ' The next card starts without the groups of the card shown before it.
        AddCard("desfire:04E1E2E3E4E5E6")
        frm.txtDescription.Text = "Porter"
        frm.btnWriteCard.PerformClick()
        Assert.Equal("", HotelSite.StoredCard("04E1E2E3E4E5E6")("DoorGroups").ToString)
    End Sub

    <Fact>
    Public Sub FindShowsTheServiceCardOnTheReader()
        StartMsgBoxCatcher()
        OpenServiceCards("ServiceFind", "desfire:04A1A1A1A1A1A1")
        AddCard("desfire:04A1A1A1A1A1A1")
        frm.txtDescription.Text = "Porter"
        frm.btnWriteCard.PerformClick()
        AddCard("desfire:04B2B2B2B2B2B2")

        HotelSite.PutCard("desfire:04A1A1A1A1A1A1")
        frm.btnFindCards.PerformClick()

        Assert.Equal("04A1A1A1A1A1A1", frm.lblCardIDHex.Text)
        Assert.Equal("Porter", frm.txtDescription.Text)
        Assert.True(frm.dgvCards.Rows(0).Selected)
    End Sub

    <Fact>
    Public Sub ReplacedServiceCardIsTheNextGenerationAndTheOldOneIsBlacklisted()
        StartMsgBoxCatcher()
        OpenServiceCards("ServiceReplace", "desfire:04C1C2C3C4C5C6")
        frm.btnAddCard.PerformClick()
        frm.txtDescription.Text = "Cleaner"
        frm.btnWriteCard.PerformClick()

        ' The new card is a sector card, which holds the second lock family's data only.
        HotelSite.PutCard("classic1k:C7C7C7C7")
        ' The form's layout keeps the Replace button hidden; it is shown here to run its handler.
        frm.btnReplaceCard.Visible = True
        frm.btnReplaceCard.PerformClick()

        Dim old As DataRow = HotelSite.StoredCard("04C1C2C3C4C5C6")
        Dim card As DataRow = HotelSite.StoredCard("C7C7C7C7000000")
        Assert.True(CBool(old("Blacklisted")))
        Assert.Equal("C7C7C7C7000000", old("ReplacedBy"))
        Assert.Equal({"04C1C2C3C4C5C6", "Cleaner"}, {card("Replacing"), card("Detail1")})
        Assert.Equal({1, 1}, {CInt(card("UZID")), CInt(card("UZGeneration"))})
        Dim text = HotelSite.ReadBack()
        Assert.Contains("C7C7C7C7000000", text)
        Assert.Contains(": 1", text.Split({vbCrLf}, StringSplitOptions.None).Single(Function(l) l.StartsWith("Generation")))
    End Sub

    <Fact>
    Public Sub CardsThatAreNotThisSitesServiceCardsAreRefused()
        StartMsgBoxCatcher()
        OpenServiceCards("ServiceRefused", "desfire:04E1E2E3E4E5E6")
        Dim guest As New frmCreateGuestCards
        guest.Show()
        guest.btnCreateCard.PerformClick()
        guest.Close()
        AddCard("desfire:04E7E7E7E7E7E7")
        MsgBoxTexts.Clear()

        AddCard("desfire:04E1E2E3E4E5E6")
        frm.btnFindCards.PerformClick()
        frm.btnWriteCard.PerformClick()

        Assert.Equal({Key_Manager.My.Resources.CardUsed, Key_Manager.My.Resources.CardIsNotFoundInDB, Key_Manager.My.Resources.CardNoMatch}, MsgBoxTexts)
        Assert.Equal(1, CInt(HotelSite.StoredCard("04E1E2E3E4E5E6")("Owner")))
    End Sub

    <Fact>
    Public Sub BlacklistCardsOfBothLockFamiliesHoldTheChosenCards()
        StartMsgBoxCatcher()
        OpenServiceCards("Blacklist", "desfire:0411111111111A")
        AddCard("desfire:0411111111111A")
        AddCard("desfire:0422222222222B")
        MsgBoxTexts.Clear()

        OpenBlacklist("0422222222222B")
        HotelSite.PutCard("desfire:04F1F2F3F4F5F6")
        blacklist.btnWriteCard.PerformClick()
        Dim firstFamily As String = MsgBoxTexts.Last
        Dim text = HotelSite.ReadBack()
        Dim firstFamilyCard As String = MsgBoxTexts.Last
        HotelSite.PutCard("desfire:04F7F7F7F7F7F7")
        blacklist.btnWriteCardUZ.PerformClick()
        Dim secondFamily = HotelSite.ReadBack()

        Assert.Equal("1", blacklist.lblCount.Text)
        Assert.True(CBool(HotelSite.StoredCard("0422222222222B")("Blacklisted")))
        Assert.False(CBool(HotelSite.StoredCard("0411111111111A")("Blacklisted")))
        Assert.Equal($"{Key_Manager.My.Resources.BlacklistCardCreated}.{vbCrLf}{vbCrLf}{Key_Manager.My.Resources.Cards}: 1", firstFamily)
        ' Read card: the first family's card lists the card ID, the second family's its lock number.
        Assert.EndsWith($"{Key_Manager.My.Resources.Blacklisted}: 1{vbCrLf}{vbTab}0422222222222B", firstFamilyCard)
        Assert.Null(text)
        Assert.EndsWith($"{Key_Manager.My.Resources.Blacklisted} 1{vbCrLf}{vbCrLf}2", secondFamily)

        ' 511 cards: the two count bytes, FF 01, add up to more than one byte holds.
        Dim chosen = gdtCards.Rows.Find("0422222222222B")
        For n As Integer = 1 To 510
            Dim copy = gdtCards.NewRow
            copy.ItemArray = chosen.ItemArray
            copy("RedBr") = n.ToString("X14")
            gdtCards.Rows.Add(copy)
        Next
        HotelSite.PutCard("desfire:04F8F8F8F8F8F8")
        blacklist.btnWriteCard.PerformClick()
        HotelSite.ReadBack()
        Assert.Contains($"{Key_Manager.My.Resources.Blacklisted}: 511{vbCrLf}{vbTab}0422222222222B", MsgBoxTexts.Last)
    End Sub

    <Fact>
    Public Sub BlacklistLeavesOutExpiredCardsAndRepeatedOrTooHighLockNumbers()
        StartMsgBoxCatcher()
        OpenServiceCards("BlacklistRules", "desfire:04313131313131")
        For Each card In {"04313131313131", "04323232323232", "04333333333333", "04343434343434"}
            AddCard("desfire:" & card)
        Next
        gdtCards.Rows.Find("04323232323232")("ValidEnd") = Today.AddDays(-2)
        gdtCards.Rows.Find("04333333333333")("UZID") = 1
        gdtCards.Rows.Find("04343434343434")("UZID") = 16384
        fnDatabaseUpdate(gdtCards, gACC_DA_Cards, gSQL_DA_Cards)

        OpenBlacklist("04313131313131", "04323232323232", "04333333333333", "04343434343434")
        HotelSite.PutCard("desfire:04F1F2F3F4F5F6")
        blacklist.btnWriteCard.PerformClick()
        Dim firstFamily = MsgBoxTexts.Last
        HotelSite.PutCard("desfire:04F7F7F7F7F7F7")
        blacklist.btnWriteCardUZ.PerformClick()
        Dim secondFamily = HotelSite.ReadBack()

        ' The expired card is left out of both; the second family also writes lock number 1 once
        ' and none above 16383.
        Assert.EndsWith($"{Key_Manager.My.Resources.Cards}: 3", firstFamily)
        Assert.EndsWith($"{Key_Manager.My.Resources.Blacklisted} 1{vbCrLf}{vbCrLf}1", secondFamily)
    End Sub

    <Fact>
    Public Sub ClearBlacklistCardsAndTheirRefusals()
        StartMsgBoxCatcher()
        OpenServiceCards("BlacklistClear", "desfire:04414141414141")
        AddCard("desfire:04414141414141")
        OpenBlacklist()
        MsgBoxTexts.Clear()

        ' No card chosen, a card of the site, and a sector card where the blacklist needs DESFire.
        blacklist.btnWriteCard.PerformClick()
        blacklist.btnClearBlacklist.PerformClick()
        HotelSite.PutCard("classic1k:42424242")
        blacklist.btnWriteCardUZ.PerformClick()
        Assert.Equal({Key_Manager.My.Resources.SelectAtLeastOneCard, Key_Manager.My.Resources.ThisIsUserCardDeny, Key_Manager.My.Resources.SelectAtLeastOneCard}, MsgBoxTexts)
        HotelSite.ClickCell(blacklist.dgvCards, blacklist.ColBlacklisted, blacklist.colRedBr, "04414141414141")
        blacklist.btnWriteCardUZ.PerformClick()
        Assert.Equal($"{Key_Manager.My.Resources.ErrorWritingToDesfireFile}: WRONG_CARD_TYPE", MsgBoxTexts.Last)

        HotelSite.PutCard("desfire:04434343434343")
        blacklist.btnClearBlacklist.PerformClick()
        Assert.Equal(Key_Manager.My.Resources.ClearBlacklistCardCreated, MsgBoxTexts.Last)
        HotelSite.ReadBack()
        Assert.EndsWith(Key_Manager.My.Resources.ClearBlacklist, MsgBoxTexts.Last)
        HotelSite.PutCard("desfire:04444444444444")
        blacklist.btnClearBlacklistUZ.PerformClick()
        ' The second family's clear card: every one of the 1696 places empty (FF FF). It is read
        ' from the card directly, as Read card takes long to show all 1696 of them.
        Dim clear = USBReader.DesfireReadFile(DesfireAPPID, 4, 0, 3408, 1, HEP).BlockData
        Assert.Equal({CByte(1696 >> 8), CByte(1696 And &HFF)}, clear.Skip(4).Take(2).ToArray)
        Assert.True(clear.Skip(16).All(Function(b) b = &HFF))
    End Sub

End Class
