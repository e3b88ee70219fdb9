' The guest card jobs through the program's own card code, on the stand-in reader with a Classic
' 1K card whose memory lives in a folder of the test's own.
Public Class ReaderTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder of card memory.
    ''' </summary>
    Private ReadOnly CardFolder As String = Path.Combine(Path.GetTempPath(), "ReaderTests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly CardRow As DataRow
    Private CardDetailsText As String
    Private WithEvents DetailsCloser As New Timer With {.Interval = 30}

    Public Sub New()
        Environment.SetEnvironmentVariable("DESKTOPREADER_MODEL", "40")
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARDS", CardFolder)
        ' A 4-byte UID, while the card's row below is keyed by the same UID padded with zeros to
        ' 14 characters.
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", "classic1k:04A1B2C3")
        modVarijabli.USBReader = New DesktopReader.Reader
        modVarijabli.HEP = Enumerable.Range(1, 16).Select(Function(x) CByte(x)).ToArray
        modVarijabli.CardSector = 1
        modVarijabli.haveXPRDoors = True
        modVarijabli.haveUZDoors = False
        ' The bytes are &H1234 low byte first, the same code that ProjectCodeUint holds.
        modVarijabli.LoggedSite.ProjectCode = {&H34, &H12}
        modVarijabli.LoggedSite.ProjectCodeUint = &H1234

        modDatabase.gdtTimeZones = NewTable("RedBr,TZ1,TZ2", 1, 0, 0)
        modDatabase.gdtDoors = NewTable("RedBr,Name,DeviceModel,ExitPath,DoorGroup,UZID", 101, "Room 101", 1, "", 1, 0)
        modDatabase.gdtCards = NewTable("RedBr,Detail1,ValidStart,ValidEnd,GuestRooms,TZ,DoorGroups", "04A1B2C3000000", "Guest Smith", #3/1/2026 2:00:00 PM#, #3/4/2026 11:00:00 AM#, "101", 1, "")
        CardRow = modDatabase.gdtCards.Rows(0)
    End Sub

    ''' <summary>A table keyed on its first column, with one row whose values give the column types.</summary>
    Private Shared Function NewTable(columns As String, ParamArray row As Object()) As DataTable
        ' Each column's type is taken from the runtime type of its value in the row, e.g. 101
        ' gives Int32 and "Room 101" gives String, so no value may be Nothing.
        Dim dt As New DataTable
        Dim names = columns.Split(","c)
        For i = 0 To names.Length - 1
            dt.Columns.Add(names(i), row(i).GetType)
        Next
        dt.PrimaryKey = {dt.Columns(0)}
        dt.Rows.Add(row)
        Return dt
    End Function

    ''' <summary>
    ''' Started just before ReadCardData, so the details window it opens is read into
    ''' CardDetailsText and closed by a tick.
    ''' </summary>
    Private Sub DetailsCloser_Tick(sender As Object, e As EventArgs) Handles DetailsCloser.Tick
        For Each f In Application.OpenForms.OfType(Of frmCardDetails).ToList
            CardDetailsText = f.txtCardData.Text
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub IssuedGuestCardReadsBackWithRoomAndDates()
        Assert.True(modDesktopReaderFunctions.WriteUserCard(CardRow, "00000000000000"))

        DetailsCloser.Start()
        modReadCardData.ReadCardData()

        Assert.Contains("Guest Smith", CardDetailsText)
        Assert.Contains("Room 101", CardDetailsText)
        Assert.Contains(#3/1/2026 2:00:00 PM#.ToString, CardDetailsText)
        Assert.Contains(#3/4/2026 11:00:00 AM#.ToString, CardDetailsText)
    End Sub

    <Fact>
    Public Sub CardOpensTheDoorsOfItsOptionalDoorGroup()
        ' The door is in group 2. The assert below expects its key written in decimal: &HFF0103 is
        ' 16711939.
        modDatabase.gdtDoors.Rows.Add(&HFF0103, "Pool door", 1, "", 2, 0)
        CardRow("DoorGroups") = "2"
        Assert.True(modDesktopReaderFunctions.WriteUserCard(CardRow, "00000000000000"))

        DetailsCloser.Start()
        modReadCardData.ReadCardData()

        Assert.Contains($"Pool door  ({&HFF0103})", CardDetailsText)
    End Sub

    <Fact>
    Public Sub CardWithSixXPRRoomsIsWrittenWithFiveOfThem()
        ' Together with room 101 these make six rooms, and the card must still be written without
        ' any message.
        For room = 102 To 106
            modDatabase.gdtDoors.Rows.Add(room, $"Room {room}", 1, "", 1, 0)
        Next
        CardRow("GuestRooms") = "101,102,103,104,105,106"

        StartMsgBoxCatcher()
        Assert.True(modDesktopReaderFunctions.WriteUserCard(CardRow, "00000000000000"))
        Assert.Empty(MsgBoxTexts)
    End Sub

    <Fact>
    Public Sub CardOfAnotherSiteIsNotWritten()
        ' Another site has given the card's first sector its own key.
        Dim blank As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
        Assert.Equal(255, modVarijabli.USBReader.WriteMifareClassicPassword(&H60, blank, 1, {9, 9, 9, 9, 9, 9}, New Byte(5) {}, &H7F, &H7, &H88, &H69))

        StartMsgBoxCatcher()
        ' The write is refused with one message, USBError181, looked up by its resource name.
        Assert.False(modDesktopReaderFunctions.WriteUserCard(CardRow, "00000000000000"))
        Assert.Equal({KM_Front_Desk.My.Resources.ResourceManager.GetString("USBError181")}, MsgBoxTexts)
    End Sub

    ''' <summary>
    ''' The reader is disposed and the card variable cleared, so the next test starts with a new
    ''' reader and card.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DetailsCloser.Stop()
        modVarijabli.USBReader.Dispose()
        Environment.SetEnvironmentVariable("DESKTOPREADER_CARD", Nothing)
        If Directory.Exists(CardFolder) Then Directory.Delete(CardFolder, True)
    End Sub

End Class
