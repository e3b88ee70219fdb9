' A user's card through the program's own card code, on the stand-in reader with a DESFire card
' whose memory lives in a folder of the test's own.
Public Class ReaderTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so every test gets its own card
    ''' folder, reader and tables, and Dispose cleans them up afterwards.
    ''' </summary>
    Private ReadOnly CardFolder As String = Path.Combine(Path.GetTempPath(), "ReaderTests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly CardRow As DataRow
    Private CardDetailsText As String
    Private WithEvents DetailsCloser As New Timer With {.Interval = 30}

    Public Sub New()
        ' The variables are set before the Reader is created at the next line so that they are
        ' already in place when it starts; the card number after the prefix equals the RedBr of
        ' the card row built below.
        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "desfire:04112233445566")
        modVarijabli.USBReader = New DesktopReader.Reader
        ' Sixteen bytes, 1 through 16; the rival key in CardOfAnotherSiteIsNotRead uses 21 through
        ' 36, so the two never match.
        modVarijabli.HEP = Enumerable.Range(1, 16).Select(Function(x) CByte(x)).ToArray
        ' The byte array is the little-endian form of the uint below: &H1234 gives low byte &H34
        ' first, then &H12.
        modVarijabli.LoggedSite.ProjectCode = {&H34, &H12}
        modVarijabli.LoggedSite.ProjectCodeUint = &H1234
        KeyManagerSettings.DBIsAccess = True

        modDatabase.gdtSistem = NewTable("Parameter,Value1", "Card Sector", "1")
        modDatabase.gdtTimeZones = NewTable("RedBr,TZ1,TZ2", 1, 0, 0)
        modDatabase.gdtDoors = NewTable("RedBr,Name,DeviceModel,ExitPath,DoorGroup", 101, "Room 101", 1, "", 1)
        modDatabase.gdtUsers = NewTable("RedBr,Name", 3, "Ann Smith")
        ' GuestRooms "101" names the one door in gdtDoors, which is why the read-back shows "101 -
        ' Room 101".
        modDatabase.gdtCards = NewTable("RedBr,Owner,Detail1,TZ,Options1,ValidStart,ValidEnd,Credit,AccessType,GuestRooms,DoorGroups",
                                        "04112233445566", 3, "", 1, 0, #3/1/2026 2:00:00 PM#, #3/4/2026 11:00:00 AM#, 0, 0, "101", "")
        ' Kept so a test can change the row before writing, as
        ' CardWithSixXPRRoomsIsWrittenWithFiveOfThem does with GuestRooms.
        CardRow = modDatabase.gdtCards.Rows(0)
    End Sub

    ''' <summary>A table keyed on its first column, with one row whose values give the column types.</summary>
    Private Shared Function NewTable(columns As String, ParamArray row As Object()) As DataTable
        Dim dt As New DataTable
        Dim names = columns.Split(","c)
        For i = 0 To names.Length - 1
            ' Each column takes the type of its value in the row, so no value may be Nothing: 101
            ' makes an Integer column and "" makes a String column.
            dt.Columns.Add(names(i), row(i).GetType)
        Next
        ' With the first column as key, any later row with a repeated first value throws; the
        ' doors 102 to 106 added in one test do not clash with 101.
        dt.PrimaryKey = {dt.Columns(0)}
        dt.Rows.Add(row)
        Return dt
    End Function

    Private Sub DetailsCloser_Tick(sender As Object, e As EventArgs) Handles DetailsCloser.Tick
        ' ToList takes a copy first, because closing a form removes it from OpenForms while the
        ' loop would still be walking it.
        For Each f In Application.OpenForms.OfType(Of frmCardDetails).ToList
            CardDetailsText = f.txtCardData.Text
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub WrittenUserCardReadsBackWithOwnerRoomAndDates()
        Assert.True(modDesktopReaderFunctions.WriteUserCard(True, False, modDatabase.gdtDoors, CardRow, "00000000000000"))

        ' The timer starts before the read so that it can catch the details window while
        ' ReadCardData is still running.
        DetailsCloser.Start()
        modReadCardData.ReadCardData()

        Assert.Contains("Ann Smith", CardDetailsText)
        Assert.Contains("101 - Room 101", CardDetailsText)
        ' ToString uses the current culture, so the expected text follows the date format of the
        ' machine that runs the test.
        Assert.Contains(#3/1/2026 2:00:00 PM#.ToString, CardDetailsText)
        Assert.Contains(#3/4/2026 11:00:00 AM#.ToString, CardDetailsText)
    End Sub

    <Fact>
    Public Sub CardWithSixXPRRoomsIsWrittenWithFiveOfThem()
        For room = 102 To 106
            modDatabase.gdtDoors.Rows.Add(room, $"Room {room}", 1, "", 1)
        Next
        CardRow("GuestRooms") = "101,102,103,104,105,106"

        StartMsgBoxCatcher()
        Assert.True(modDesktopReaderFunctions.WriteUserCard(True, False, modDatabase.gdtDoors, CardRow, "00000000000000"))
        DetailsCloser.Start()
        modReadCardData.ReadCardData()

        ' Writing six rooms must not raise any message.
        Assert.Empty(MsgBoxTexts)
        Assert.Contains("105 - Room 105", CardDetailsText)
    End Sub

    <Fact>
    Public Sub CardOfAnotherSiteIsNotRead()
        ' Another site's application, under its own key, is on the card.
        Dim otherKey = Enumerable.Range(21, 16).Select(Function(x) CByte(x)).ToArray
        Assert.Equal(255, modVarijabli.USBReader.DesfireCreateFile(modConstants.DesfireAPPID, 10, 160, 1, otherKey))

        StartMsgBoxCatcher()
        DetailsCloser.Start()
        modReadCardData.ReadCardData()

        ' The field is still Nothing, which shows that no details window opened.
        Assert.Null(CardDetailsText)
        Assert.StartsWith(Key_Manager.My.Resources.CannotReadCard, MsgBoxTexts.Single)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the reader it could touch is disposed.
        DetailsCloser.Stop()
        modVarijabli.USBReader.Dispose()
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
    End Sub

End Class
