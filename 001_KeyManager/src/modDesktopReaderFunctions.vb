' Reads, writes and erases access-control data on Mifare Classic and DesFire EV1 cards through the
' USB desktop reader. GetCardID is the shared first step: the card routines for writing, erasing,
' deleting the DesFire application and reading credit all call it and stop unless IsCard comes
' back True. WriteUserCard builds fixed 16-byte blocks for XPR-model and UZ-model doors from the
' card's row and the door table. It then writes them into consecutive Classic sectors, preparing
' each sector with FormatClassicCard, or into DesFire files. ReadCardCredit reads back the credit
' field that WriteUserCard puts at the start of the second XPR block. Reader result codes of 255
' count as success, and failures end in a message box and a False or empty result.
Imports System.BitConverter
Imports System.Reflection
Imports CpbLib
Imports DesktopReader.ConstantsUSB

Module modDesktopReaderFunctions

    ''' <summary>
    ''' Result of GetCardID. IsCard is only True when every check passed; Size and Version are only
    ''' filled for DesFire EV1 cards when details were requested, and stay zero or Nothing
    ''' otherwise.
    ''' </summary>
    Friend Structure CardIDDetails
        Dim IsCard As Boolean
        Dim IDString As String
        Dim IDBytes As Byte()
        Dim MifareType As Integer
        Dim Size As Integer
        Dim Version As String
    End Structure

    ''' <summary>
    ''' Prepares one Classic sector so it accepts APassword as key A. It returns True without
    ''' writing when the sector already reads with that key, and False when the read returns 0 or
    ''' the key rewrite fails.
    ''' </summary>
    Friend Function FormatClassicCard(ByVal sector As Byte, ByVal APassword As Byte()) As Boolean
        Try
            ' Block 0 is read only to test the key: 255 means APassword already works, so the
            ' rewrite below is skipped and the function falls through to True.
            Dim writeRes As Integer = USBReader.ReadMifareClassicBlock(MifareKeyTypes.KEY_A, APassword, sector, 0).ErrorCode
            If writeRes = 0 Then Return False
            If writeRes <> 255 Then
                ' Any other non-zero code leads to a key rewrite that passes FFPasswordBytes under
                ' KEY_A for the sector, then APassword, a six-byte zero key and fixed access
                ' bytes.
                writeRes = USBReader.WriteMifareClassicPassword(MifareKeyTypes.KEY_A, FFPasswordBytes, sector, APassword, New Byte() {&H0, &H0, &H0, &H0, &H0, &H0}, &H7F, &H7, &H88, &H69)
                If writeRes <> 255 Then
                    ' The reader error code picks a localised text through the resource name
                    ' "USBError" plus the code, e.g. code 3 looks up "USBError3".
                    MsgBox(My.Resources.ResourceManager.GetString("USBError" & writeRes.ToString))
                    Return False
                End If
            End If
        Catch ex As Exception
            ' Exceptions are shown to the user and turned into False, so callers only need the
            ' Boolean result.
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Identifies the card on the reader and checks its type. getDetails adds size and version for
    ''' DesFire EV1, and EnableClassic decides whether Classic 1k/4k cards are accepted at all.
    ''' </summary>
    Friend Function GetCardID(ByVal getDetails As Boolean, ByVal EnableClassic As Boolean) As CardIDDetails
        ' The result starts empty with IsCard False, and IsCard is only set as the last step, so
        ' every early Return and every exception leaves IsCard False.
        GetCardID = Nothing
        GetCardID.IsCard = False
        Try
            ' An AttachedDevice of 255 means no reader is connected, unlike the other calls where
            ' 255 is success.
            If USBReader.AttachedDevice = 255 Then
                MsgBox(My.Resources.DesktopReaderNotFound)
                Return GetCardID
            End If
            Dim idResult As ReadIDResault = USBReader.ReadCardID(2)
            If idResult.ErrorCode <> 255 Then
                MsgBox(My.Resources.ResourceManager.GetString("USBError" & idResult.ErrorCode.ToString))
                Return GetCardID
            End If
            ' Classic cards need both the caller's permission and a non-zero "Card Sector" site
            ' parameter, because that parameter is the first sector WriteUserCard writes to.
            ' DeleteDesfireApp passes False here, so a Classic card is rejected with a message.
            Select Case idResult.MifareType
                Case MifareTypes.One_4k, MifareTypes.One_1k
                    If Not EnableClassic OrElse CInt(getSiteParameter("Card Sector")) = 0 Then
                        MsgBox($"{My.Resources.CardTypeWrong}{vbCrLf}{[Enum].GetName(GetType(MifareTypes), idResult.MifareType)}")
                        Return GetCardID
                    End If
                Case MifareTypes.DesFire_EV1
                    If getDetails Then
                        Dim val As ReadBlockResault = USBReader.GetCardProperties
                        If val.ErrorCode = 255 Then
                            ' Size is a power of two taken from the byte at index 5: 0x18 gives
                            ' 2^(24>>1) = 4096.
                            Dim desfireSize As Integer = 2 ^ (val.BlockData(5) >> 1)
                            ' An odd byte adds half the gap to the next lower power of two: 0x19
                            ' gives 4096 + (4096 - 2048) / 2 = 5120.
                            If (val.BlockData(5) And 1) > 0 Then desfireSize += CInt((desfireSize - 2 ^ ((val.BlockData(5) >> 1) - 1)) / 2)
                            GetCardID.Size = desfireSize
                            ' Version is "EV" followed by the decimal value of the byte at index
                            ' 10, e.g. 1 gives "EV1".
                            GetCardID.Version = $"EV{val.BlockData(10)}"
                        End If
                    End If
                Case Else
                    MsgBox($"{My.Resources.CardTypeWrong}{vbCrLf}{[Enum].GetName(GetType(MifareTypes), idResult.MifareType)}")
                    Return GetCardID
            End Select
            GetCardID.IDBytes = idResult.ID
            ' Array.Resize makes the ID exactly 7 bytes, padding shorter IDs with zeros and
            ' cutting longer ones. IDString is therefore always 14 hex digits without dashes, the
            ' form WriteUserCard compares against the card row's RedBr.
            Array.Resize(GetCardID.IDBytes, 7)
            GetCardID.IDString = Replace(BitConverter.ToString(GetCardID.IDBytes), "-", "")
            GetCardID.MifareType = idResult.MifareType
            GetCardID.IsCard = True
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes one user card. It checks that the card on the reader is the one in rowCard, builds
    ''' seven XPR blocks and six UZ blocks from rowCard, its time-zone row and dtDoors, then writes
    ''' them according to card type. It returns True when every needed write succeeded, and also
    ''' when neither door family applies and nothing is written.
    ''' </summary>
    Public Function WriteUserCard(ByVal writeXPR As Boolean, ByVal writeUZ As Boolean, ByRef dtDoors As DataTable, ByRef rowCard As DataRow, ByVal BlackListID As String) As Boolean
        Try
            Threading.Thread.Sleep(20)

            Dim cardID As CardIDDetails = GetCardID(False, True)
            If Not cardID.IsCard Then Return False
            ' Guards against writing one user's rights onto another card: the row's RedBr must
            ' equal the 14-digit ID string.
            If rowCard("RedBr").ToString <> cardID.IDString Then
                MsgBox(My.Resources.CardNoMatch)
                Return False
            End If
            ' XPR data is only built and written when the caller asks for it and dtDoors holds at
            ' least one door of model 1, 2 or 9. UZ data likewise needs model 6, 7 or 8.
            Dim XPRDoorExists As Boolean = dtDoors.Select("DeviceModel IN (1,2,9)").FirstOrDefault Is Nothing = False And writeXPR
            Dim UZDoorExists As Boolean = dtDoors.Select("DeviceModel IN (6,7,8)").FirstOrDefault Is Nothing = False And writeUZ

            Dim tzRow As DataRow
            ' With Access the cached table is searched by primary key. Otherwise a query is run,
            ' and Rows(0) throws when no time zone matches, which the outer Catch turns into a
            ' message and False.
            If KeyManagerSettings.DBIsAccess Then
                tzRow = gdtTimeZones.Rows.Find(CInt(rowCard("TZ")))
            Else
                tzRow = fnSet_DA_TimeZones($"SELECT * FROM TimeZones WHERE RedBr = {CInt(rowCard("TZ"))}").Rows(0)
            End If
            Dim ptz1 As Integer = tzRow("TZ1")
            Dim ptz2 As Integer = tzRow("TZ2")
            ' Each buffer is one 16-byte card block and stays all zero when its door family is
            ' absent or a field is unused.
            Dim writeClassicBytesList As New List(Of Byte())
            Dim classicInfo(15) As Byte
            Dim classicKeySector1(15) As Byte
            Dim classicKeysA2(15) As Byte
            Dim classicKeysA3(15) As Byte
            Dim classicKeysA4(15) As Byte
            Dim classicKeysA5(15) As Byte
            Dim classicKeysA6(15) As Byte
            If XPRDoorExists Then
                ' The blacklist extras, namely byte 15 of classicKeysA2 and the FF halves of
                ' blocks A3 to A6, are only written when BlackListID differs from fourteen zero
                ' characters.
                Dim blackListWrite As Boolean = BlackListID <> "00000000000000"
                ' classicInfo layout: bytes 0-1 project code, 2 fixed 0xC0, 3 Options1, 4-6 and
                ' 7-9 the lowest three bytes of TZ1 and TZ2, 10-12 and 13-15 ValidStart and
                ' ValidEnd as produced by DateTo5MinutesArray.
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, classicInfo, 0, 2)
                classicInfo(2) = &HC0
                classicInfo(3) = rowCard("Options1")
                ' BitConverter.GetBytes uses the machine byte order, least significant byte first
                ' on little-endian hardware, so the three copied bytes are the low 24 bits.
                Array.ConstrainedCopy(GetBytes(ptz1), 0, classicInfo, 4, 3)
                Array.ConstrainedCopy(GetBytes(ptz2), 0, classicInfo, 7, 3)
                Dim validFrom As Date = rowCard("ValidStart")
                Buffer.BlockCopy(DateTo5MinutesArray(rowCard("ValidStart")), 0, classicInfo, 10, 3)
                Buffer.BlockCopy(DateTo5MinutesArray(rowCard("ValidEnd")), 0, classicInfo, 13, 3)
                ' classicKeySector1: bytes 0-1 are the credit's low two bytes, which
                ' ReadCardCredit reads back; bytes 2-8 are the 7 blacklist ID bytes parsed from
                ' hex.
                Array.ConstrainedCopy(GetBytes(CInt(rowCard("Credit"))), 0, classicKeySector1, 0, 2)
                Array.ConstrainedCopy(HexStringToByteArray(BlackListID), 0, classicKeySector1, 2, 7)
                Dim groupList As New List(Of Byte)
                ' Every access type fills classicKeysA2 in its own way and collects door groups
                ' from the ExitPath lists of the related doors. groupList later becomes the door
                ' bitmap.
                Select Case CByte(rowCard("AccessType"))
                    Case 0  ' Acces Groups
                        Dim guestRooms As String = rowCard("GuestRooms").ToString
                        If guestRooms.Length > 0 Then
                            ' Guest rooms are door RedBr values. Rows.Find needs dtDoors to have a
                            ' primary key, and rooms missing from dtDoors are skipped.
                            Dim roomNumbers As Integer() = Array.ConvertAll(Split(guestRooms, ","), Function(x) CInt(x))
                            Dim xprRoomCount As Integer = 0
                            For roomIdx As Integer = 0 To roomNumbers.Count - 1
                                Dim doorRow As DataRow = dtDoors.Rows.Find(roomNumbers(roomIdx))
                                If doorRow IsNot Nothing Then
                                    ' At most five XPR rooms are stored, 3 bytes each, at offsets
                                    ' 0, 3, 6, 9 and 12, which uses bytes 0-14. Rooms of any model
                                    ' still add their exit-path groups.
                                    If IsXPRDevice(CByte(doorRow("DeviceModel"))) AndAlso xprRoomCount < 5 Then
                                        Array.ConstrainedCopy(GetBytes(roomNumbers(roomIdx)), 0, classicKeysA2, xprRoomCount * 3, 3)
                                        xprRoomCount += 1
                                    End If
                                    Dim exitPath As String = doorRow("ExitPath").ToString
                                    If exitPath.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(exitPath, ","), Function(y) CByte(y)))
                                End If
                            Next
                        End If
                        If blackListWrite Then classicKeysA2(15) = &H1F
                    Case 1  'Floor Plan
                        Dim floorsText As String = rowCard("Floors").ToString
                        If floorsText.Length > 0 Then
                            ' Each floor takes 2 bytes at offset floorIdx*2. More than eight
                            ' floors would run past the 16-byte block, making the copy throw,
                            ' which the outer Catch reports as a failure.
                            Dim floors As UShort() = Array.ConvertAll(Split(floorsText, ","), Function(x) CUShort(x))
                            For floorIdx As Integer = 0 To floors.Count - 1
                                Array.ConstrainedCopy(GetBytes(floors(floorIdx)), 0, classicKeysA2, floorIdx * 2, 2)
                                For Each floorDoor As DataRow In dtDoors.Select($"Floor = {floors(floorIdx)}")
                                    Dim exitPath As String = floorDoor("ExitPath").ToString
                                    If exitPath.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(exitPath, ","), Function(y) CByte(y)))
                                Next
                            Next
                        End If
                    Case 2 'Buildings
                        Dim buildingsText As String = rowCard("Buildings").ToString
                        If buildingsText.Length > 0 Then
                            ' Building numbers are copied one byte each from offset 0, so more
                            ' than sixteen buildings makes the copy throw.
                            Dim buildings As Byte() = Array.ConvertAll(Split(buildingsText, ","), Function(x) CByte(x))
                            Array.ConstrainedCopy(buildings, 0, classicKeysA2, 0, buildings.Length)
                            For buildingIdx As Integer = 0 To buildings.Count - 1
                                For Each buildingDoor As DataRow In dtDoors.Select($"Building = {buildings(buildingIdx)}")
                                    Dim exitPath As String = buildingDoor("ExitPath").ToString
                                    If exitPath.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(exitPath, ","), Function(y) CByte(y)))
                                Next
                            Next
                        End If
                    Case 3 'No Access Groups
                        ' With no access groups, the exit paths of every door with DoorType 1
                        ' supply the groups.
                        For Each templateRow As DataRow In dtDoors.Select("DoorType = 1")
                            Dim exitPath As String = templateRow("ExitPath").ToString
                            If exitPath.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(exitPath, ","), Function(y) CByte(y)))
                        Next
                End Select
                ' The card's own DoorGroups are added for every access type. Distinct then removes
                ' repeats, which matters because bits below are set by addition.
                If rowCard("DoorGroups").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CByte(x)))
                groupList = groupList.Distinct.ToList
                Dim byList(31) As Byte
                ' Only door rows whose RedBr lies strictly between the two bounds count. Their low
                ' byte, 1 to 255, is the door's bit index in the 32-byte, 256-bit bitmap.
                For Each row As DataRow In dtDoors.Select("(RedBr > 16711936) AND (RedBr < 16712192)")
                    If groupList.Contains(CByte(row("DoorGroup"))) Then
                        Dim DoorRedBr As Integer = CInt(row("RedBr")) And &HFF
                        ' Bit n goes to byte n\8 at position n mod 8: a door whose low byte is 19
                        ' adds 1<<3 = 8 to byList(2).
                        byList(DoorRedBr \ 8) += (1 << (DoorRedBr - ((DoorRedBr \ 8) * 8)))
                    End If
                Next
                ' The 32-byte bitmap is split into four 8-byte quarters in the first halves of
                ' blocks A3 to A6. The second halves are either all FF for a blacklist write or
                ' left zero.
                Array.ConstrainedCopy(byList, 0, classicKeysA3, 0, 8)
                If blackListWrite Then Array.ConstrainedCopy(AllFFBytes, 0, classicKeysA3, 8, 8)
                Array.ConstrainedCopy(byList, 8, classicKeysA4, 0, 8)
                If blackListWrite Then Array.ConstrainedCopy(AllFFBytes, 0, classicKeysA4, 8, 8)
                Array.ConstrainedCopy(byList, 16, classicKeysA5, 0, 8)
                If blackListWrite Then Array.ConstrainedCopy(AllFFBytes, 0, classicKeysA5, 8, 8)
                Array.ConstrainedCopy(byList, 24, classicKeysA6, 0, 8)
                If blackListWrite Then Array.ConstrainedCopy(AllFFBytes, 0, classicKeysA6, 8, 8)
            End If

            Dim writeUZList As New List(Of Byte())
            Dim uzAppHeader(15) As Byte
            Dim uzAppData1(15) As Byte
            Dim uzGroups2(15) As Byte
            Dim uzGroups1(15) As Byte
            Dim uzRooms1(15) As Byte
            Dim uzRooms2(15) As Byte
            If UZDoorExists Then
                ' uzAppHeader layout: 0-1 authorisation header, 2-3 project code, 4-5 UZID, 6
                ' generation, 7 card function, 8-10 TZ1, 11-13 TZ2, 14 room count, 15 unused.
                Array.ConstrainedCopy(UZDefaults.AuthorisationHeader, 0, uzAppHeader, 0, 2)
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, uzAppHeader, 2, 2)
                Array.ConstrainedCopy(GetBytes(CUShort(rowCard("UZID"))), 0, uzAppHeader, 4, 2)
                uzAppHeader(6) = rowCard("UZGeneration")
                uzAppHeader(7) = rowCard("UZCardFunction")
                ' The low byte of TZ1 is rearranged: bit 7 stays, and bits 0-6 rotate right by
                ' one, so old bit 0 becomes bit 6. Example: 0x03 becomes 0x41. BitArray.CopyTo
                ' packs bit 0 into the least significant bit of byte 8.
                Dim tmpBits As New BitArray({ptz1})
                Dim tmpBitsExact As New BitArray(8)
                tmpBitsExact(7) = tmpBits(7)
                tmpBitsExact(6) = tmpBits(0)
                tmpBitsExact(5) = tmpBits(6)
                tmpBitsExact(4) = tmpBits(5)
                tmpBitsExact(3) = tmpBits(4)
                tmpBitsExact(2) = tmpBits(3)
                tmpBitsExact(1) = tmpBits(2)
                tmpBitsExact(0) = tmpBits(1)
                tmpBitsExact.CopyTo(uzAppHeader, 8)
                ' Bytes 9 and 10 hold bits 8-15 and 16-23 of TZ1 unchanged. Byte 14 later holds
                ' the room count.
                uzAppHeader(9) = (ptz1 >> 8) And &HFF
                uzAppHeader(10) = (ptz1 >> 16) And &HFF
                ' tmpBitsExact is reused for TZ2. All eight bits are overwritten, so nothing
                ' carries over from TZ1.
                tmpBits = New BitArray({ptz2})
                tmpBitsExact(7) = tmpBits(7)
                tmpBitsExact(6) = tmpBits(0)
                tmpBitsExact(5) = tmpBits(6)
                tmpBitsExact(4) = tmpBits(5)
                tmpBitsExact(3) = tmpBits(4)
                tmpBitsExact(2) = tmpBits(3)
                tmpBitsExact(1) = tmpBits(2)
                tmpBitsExact(0) = tmpBits(1)
                tmpBitsExact.CopyTo(uzAppHeader, 11)
                uzAppHeader(12) = (ptz2 >> 8) And &HFF
                uzAppHeader(13) = (ptz2 >> 16) And &HFF
                ' GetBytes gave the project code and UZID least significant byte first. Reversing
                ' each pair stores them most significant byte first, as the time-zone bytes above
                ' already are.
                Array.Reverse(uzAppHeader, 2, 2)
                Array.Reverse(uzAppHeader, 4, 2)
                ' uzAppData1 holds ValidEnd, then ValidStart, as whole seconds since 1 January
                ' 1970, each reversed to most significant byte first. Dates before 1970 or past
                ' the UInt32 range make CUInt throw, which the outer Catch reports.
                Array.ConstrainedCopy(GetBytes(CUInt(DateDiff(DateInterval.Second, #1/1/1970#, CDate(rowCard("ValidEnd")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))), 0, uzAppData1, 0, 4)
                Array.Reverse(uzAppData1, 0, 4)
                Array.ConstrainedCopy(GetBytes(CUInt(DateDiff(DateInterval.Second, #1/1/1970#, CDate(rowCard("ValidStart")), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))), 0, uzAppData1, 4, 4)
                Array.Reverse(uzAppData1, 4, 4)
                Select Case CByte(rowCard("AccessType"))
                    Case 0  ' Acces Groups
                        Dim groupList As New List(Of Integer)
                        ' For UZ doors the groups are kept as Integers up to 255 and come from
                        ' DoorGroups plus the exit paths of the guest rooms.
                        If rowCard("DoorGroups").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CInt(x)))
                        Dim guestRooms As String = ""
                        Dim guestRoomsNums() As Integer = {}
                        guestRooms = rowCard("GuestRooms").ToString
                        If guestRooms.Length > 0 Then
                            guestRoomsNums = Array.ConvertAll(Split(guestRooms, ","), Function(x) CInt(x))
                            Dim doorInfo As DataRow
                            Dim uzIDs As New List(Of Integer)
                            For Each item As Integer In guestRoomsNums
                                doorInfo = dtDoors.Select($"RedBr = {item}").FirstOrDefault
                                If doorInfo Is Nothing Then Continue For
                                ' Only rooms with a positive UZID are listed. Rooms missing from
                                ' dtDoors are skipped, and the exit paths of found rooms are added
                                ' whatever their UZID.
                                If CInt(doorInfo("UZID")) > 0 Then uzIDs.Add(CInt(doorInfo("UZID")))
                                If doorInfo("ExitPath").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(doorInfo("ExitPath").ToString, ","), Function(x) CInt(x)))
                            Next
                            ' The room count byte comes from the number of UZIDs found, not the
                            ' number of guest rooms listed.
                            uzAppHeader(14) = CByte(uzIDs.Count)
                            If uzIDs.Count > 0 Then
                                For idIndex As Integer = 0 To uzIDs.Count - 1
                                    ' Each UZID takes two bytes, most significant first: the first
                                    ' eight go into uzRooms1 and the next eight into uzRooms2. A
                                    ' seventeenth room indexes past uzRooms2 and throws, which the
                                    ' outer Catch reports.
                                    If idIndex < 8 Then
                                        uzRooms1(idIndex * 2) = (uzIDs(idIndex) >> 8) And &HFF
                                        uzRooms1(idIndex * 2 + 1) = uzIDs(idIndex) And &HFF
                                    Else
                                        uzRooms2((idIndex - 8) * 2) = (uzIDs(idIndex) >> 8) And &HFF
                                        uzRooms2((idIndex - 8) * 2 + 1) = uzIDs(idIndex) And &HFF
                                    End If
                                Next
                            End If
                        End If
                        groupList = groupList.Distinct.ToList
                        ' Groups 0-127 map to uzGroups1 and 128-255 to uzGroups2, at byte (g mod
                        ' 128)\8 and bit g mod 8. Group 10 adds 4 to uzGroups1(1), and group 130
                        ' adds 4 to uzGroups2(0).
                        For Each group In groupList
                            If group < 128 Then
                                uzGroups1(group \ 8) = uzGroups1(group \ 8) + (1 << (group Mod 8))
                            Else
                                uzGroups2((group - 128) \ 8) = uzGroups2((group - 128) \ 8) + (1 << (group Mod 8))
                            End If
                        Next
                        ' Reversing the blocks moves group 0 into the last byte: after this, group
                        ' 10 sits in uzGroups1(14).
                        Array.Reverse(uzGroups2)
                        Array.Reverse(uzGroups1)
                    ' Floor-plan and building cards carry only their own DoorGroups in the UZ
                    ' data. The UZ room blocks and room count stay zero.
                    Case 1, 2  ' Floor Plan, Buildings
                        Dim groupList As New List(Of Integer)
                        If rowCard("DoorGroups").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CInt(x)))
                        groupList = groupList.Distinct.ToList
                        For Each group In groupList
                            If group < 128 Then
                                uzGroups1(group \ 8) = uzGroups1(group \ 8) + (1 << (group Mod 8))
                            Else
                                uzGroups2((group - 128) \ 8) = uzGroups2((group - 128) \ 8) + (1 << (group Mod 8))
                            End If
                        Next
                        Array.Reverse(uzGroups2)
                        Array.Reverse(uzGroups1)

                    Case 3 ' No Access Groups
                        Dim groupList As New List(Of Integer)
                        If rowCard("DoorGroups").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CInt(x)))
                        ' Group 0 is always set for this access type, together with the exit paths
                        ' of every door with DoorType 1.
                        groupList.Add(0)
                        Dim doorsList As DataRow() = dtDoors.Select("DoorType = 1")
                        For Each item As DataRow In doorsList
                            If item.Item("ExitPath").ToString.Length > 0 Then groupList.AddRange(Array.ConvertAll(Split(item.Item("ExitPath").ToString, ","), Function(x) CInt(x)))
                        Next
                        groupList = groupList.Distinct.ToList
                        For Each group In groupList
                            If group < 128 Then
                                uzGroups1(group \ 8) = uzGroups1(group \ 8) + (1 << (group Mod 8))
                            Else
                                uzGroups2((group - 128) \ 8) = uzGroups2((group - 128) \ 8) + (1 << (group Mod 8))
                            End If
                        Next
                        Array.Reverse(uzGroups2)
                        Array.Reverse(uzGroups1)
                End Select
                ' The order here, groups2 before groups1, decides both the Classic block positions
                ' and the DesFire file byte order.
                writeUZList.AddRange({uzAppHeader, uzAppData1, uzGroups2, uzGroups1, uzRooms1, uzRooms2})
            End If

            ' Classic data starts at the "Card Sector" site parameter: XPR uses that sector and
            ' the next two, and UZ uses the two after those.
            Dim writeOptionSector As Byte = getSiteParameter("Card Sector")
            Dim KeyBytes(5) As Byte
            ' The per-card key from the card ID serves twice: its first six bytes are the Classic
            ' key A, and the full key encrypts each XPR block.
            Dim EncKey As Byte() = GetEncryptionKey(cardID.IDBytes)
            Array.ConstrainedCopy(EncKey, 0, KeyBytes, 0, 6)
            Select Case cardID.MifareType
                Case MifareTypes.One_4k, MifareTypes.One_1k
                    If XPRDoorExists Then
                        ' Seven XPR blocks need three sectors, so sectors s to s+2 are prepared
                        ' first and any failure stops before writing data.
                        For i As Byte = writeOptionSector To writeOptionSector + 2
                            If Not FormatClassicCard(i, KeyBytes) Then Return False
                        Next
                        ' On Classic cards the XPR blocks are encrypted one by one with EncKey.
                        ' The UZ blocks and all DesFire data are written as built.
                        writeClassicBytesList.AddRange({FnEncrypt(classicInfo, EncKey), FnEncrypt(classicKeySector1, EncKey), FnEncrypt(classicKeysA2, EncKey), FnEncrypt(classicKeysA3, EncKey), FnEncrypt(classicKeysA4, EncKey), FnEncrypt(classicKeysA5, EncKey), FnEncrypt(classicKeysA6, EncKey)})
                        For bItem As Integer = 0 To writeClassicBytesList.Count - 1
                            ' Item k goes to sector s + k\3, block k mod 3: items 0-2 fill s,
                            ' items 3-5 fill s+1, and item 6 is block 0 of s+2. Block 3 of each
                            ' sector is never written here.
                            Dim writeSector As Byte = writeOptionSector + (bItem \ 3)
                            Dim writeBlock As Byte = bItem - ((bItem \ 3) * 3)
                            Dim writeRes As Integer = USBReader.WriteMifareClassicBlock(MifareKeyTypes.KEY_A, KeyBytes, writeSector, writeBlock, writeClassicBytesList(bItem))
                            If writeRes <> 255 Then
                                MsgBox($"{My.Resources.ErrorWritingBlock} {writeSector}/{writeBlock}{vbCrLf}{My.Resources.ResourceManager.GetString("USBError" & writeRes.ToString)}")
                                Return False
                            End If
                        Next
                    End If
                    If UZDoorExists Then
                        For s As Byte = writeOptionSector + 3 To writeOptionSector + 4
                            If Not FormatClassicCard(s, KeyBytes) Then Return False
                        Next
                        For bItem As Integer = 0 To writeUZList.Count - 1
                            ' The six UZ blocks fill blocks 0-2 of sectors s+3 and s+4, so only
                            ' those two sectors are prepared.
                            Dim writeSector As Byte = writeOptionSector + 3 + (bItem \ 3)
                            Dim writeBlock As Byte = bItem - ((bItem \ 3) * 3)
                            Dim writeRes As Integer = USBReader.WriteMifareClassicBlock(MifareKeyTypes.KEY_A, KeyBytes, writeSector, writeBlock, writeUZList(bItem))
                            If writeRes <> 255 Then
                                MsgBox($"{My.Resources.ErrorWritingBlock} {writeSector}/{writeBlock}{vbCrLf}{My.Resources.ResourceManager.GetString("USBError" & writeRes.ToString)}")
                                Return False
                            End If
                        Next
                    End If

                Case MifareTypes.DesFire_EV1
                    If XPRDoorExists Then
                        ' Short pauses come before each DesFire command, as before the card read
                        ' at the start.
                        Threading.Thread.Sleep(20)
                        Dim createResult As Integer = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, HEP)
                        Select Case createResult
                            ' File creation continues to the write on 255 or 477. Any other code
                            ' aborts, with the ErrorCodes member name shown.
                            Case 255, 477
                                Dim writeList As New List(Of Byte)
                                ' The seven XPR blocks go in unencrypted, one after another,
                                ' making 112 bytes. classicKeySector1 starts at offset 16, where
                                ' ReadCardCredit reads the credit.
                                writeList.AddRange(classicInfo)
                                writeList.AddRange(classicKeySector1)
                                writeList.AddRange(classicKeysA2)
                                writeList.AddRange(classicKeysA3)
                                writeList.AddRange(classicKeysA4)
                                writeList.AddRange(classicKeysA5)
                                writeList.AddRange(classicKeysA6)
                                Threading.Thread.Sleep(20)
                                createResult = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, writeList.ToArray, 1, HEP)
                                If createResult <> 255 Then
                                    MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ErrorCodes), createResult)}")
                                    Return False
                                End If
                            Case Else
                                MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ErrorCodes), createResult)}")
                                Return False
                        End Select
                    End If

                    If UZDoorExists Then
                        Threading.Thread.Sleep(20)
                        ' UZ data goes into file 0 of the UZ application as 96 bytes, six blocks
                        ' in the same order as writeUZList.
                        Dim createResult As Integer = USBReader.DesfireCreateFile(UZDefaults.ApplicationID, 0, 96, 1, HEP)
                        Select Case createResult
                            Case 255, 477
                                Dim writeList As New List(Of Byte)
                                writeList.AddRange(uzAppHeader)
                                writeList.AddRange(uzAppData1)
                                writeList.AddRange(uzGroups2)
                                writeList.AddRange(uzGroups1)
                                writeList.AddRange(uzRooms1)
                                writeList.AddRange(uzRooms2)
                                Threading.Thread.Sleep(20)
                                createResult = USBReader.DesfireWriteFile(UZDefaults.ApplicationID, 0, 0, writeList.ToArray, 1, HEP)
                                If createResult <> 255 Then
                                    MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ErrorCodes), createResult)}")
                                    Return False
                                End If
                            Case Else
                                MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ErrorCodes), createResult)}")
                                Return False
                        End Select
                    End If
            End Select
            ' The card types GetCardID rejects never get here, so every path that reaches this
            ' line has written everything its flags required.
            Return True
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets a card. On Classic cards it rewrites the keys of sectors 1 to 15 and fills their data
    ''' blocks with FF. On DesFire EV1 cards it formats the card.
    ''' </summary>
    Friend Sub EraseCard()
        Try
            Dim cardID As CardIDDetails = GetCardID(False, True)
            If Not cardID.IsCard Then Return
            Select Case cardID.MifareType
                Case MifareTypes.One_1k, MifareTypes.One_4k
                    Dim writeRes As Integer
                    ' Sector 0 is left alone. A sector whose key rewrite does not return 255 is
                    ' skipped without a message, and the CardErased message still follows.
                    For i As Byte = 1 To 15
                        writeRes = USBReader.WriteMifareClassicPassword(MifareKeyTypes.KEY_B, New Byte() {&H0, &H0, &H0, &H0, &H0, &H0}, i, FFPasswordBytes, FFPasswordBytes, &HFF, &H7, &H80, &H69)
                        If writeRes = 255 Then
                            For j As Byte = 0 To 2
                                Threading.Thread.Sleep(50)
                                ' After the key rewrite, blocks 0-2 are filled with AllFFBytes
                                ' using FFPasswordBytes as key A, pausing 50 ms before each block.
                                ' The first failed block ends that sector's loop.
                                writeRes = USBReader.WriteMifareClassicBlock(MifareKeyTypes.KEY_A, FFPasswordBytes, i, j, AllFFBytes)
                                If writeRes <> 255 Then Exit For
                            Next
                        End If
                    Next
                Case MifareTypes.DesFire_EV1
                    ' Only a failed DesFire format shows an error and returns before the
                    ' CardErased message.
                    Dim writeRes As Integer = USBReader.FormatDesfireCard
                    If writeRes <> 255 Then
                        MsgBox($"{My.Resources.EraseCard}: {[Enum].GetName(GetType(ErrorCodes), writeRes)}")
                        Return
                    End If
            End Select
            MsgBox(My.Resources.CardErased)
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Removes the XPR DesFire application from the card. Classic cards are refused inside
    ''' GetCardID, and other card types do nothing.
    ''' </summary>
    Friend Sub DeleteDesfireApp()
        Try
            Dim cardID As CardIDDetails = GetCardID(False, False)
            If Not cardID.IsCard Then Return
            Select Case cardID.MifareType
                Case MifareTypes.DesFire_EV1
                    Dim writeRes As Integer = USBReader.DesfireDeleteApplication(DesfireAPPID, 1, HEP)
                    ' The result is always shown by its ErrorCodes name, success included, and
                    ' nothing is returned to the caller.
                    MsgBox($"{My.Resources.DeleteDesfireApplicationFromCard}: {[Enum].GetName(GetType(ErrorCodes), writeRes)}")
            End Select
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Reads the credit value that WriteUserCard stored. Success stays False, with no message, when
    ''' the read fails, and IDString is set as soon as a card is found.
    ''' </summary>
    Public Function ReadCardCredit() As CardCreditInfo
        ReadCardCredit = Nothing
        ReadCardCredit.Success = False
        Try
            Dim id As CardIDDetails = GetCardID(False, True)
            If Not id.IsCard Then Return ReadCardCredit
            ' The first 14 hex digits match the IDString format GetCardID produces.
            ReadCardCredit.IDString = Left(Replace(BitConverter.ToString(id.IDBytes), "-", ""), 14)
            Select Case id.MifareType
                Case MifareTypes.One_1k, MifareTypes.One_4k
                    Dim KeyBytes As Byte() = GetEncryptionKey(id.IDBytes)
                    Dim pass(5) As Byte
                    Array.ConstrainedCopy(HEP, 0, pass, 0, 6)
                    Dim optionSecotr As Byte = getSiteParameter("Card Sector")
                    ' Block 1 of the card sector is where WriteUserCard puts classicKeySector1. It
                    ' is read here with the first six bytes of HEP as key A.
                    Dim readRes As ReadBlockResault = USBReader.ReadMifareClassicBlock(MifareKeyTypes.KEY_A, pass, optionSecotr, 1)
                    If readRes.ErrorCode = 255 Then
                        ' The block is decrypted with the full per-card key. Its first two bytes,
                        ' taken in machine byte order like the GetBytes call that wrote them, are
                        ' the credit.
                        Dim blockData As Byte() = FnDecrypt(readRes.BlockData, KeyBytes)
                        ReadCardCredit.Credit = ToUInt16(blockData, 0)
                        ReadCardCredit.Success = True
                    End If
                Case MifareTypes.DesFire_EV1
                    ' Offset 0x10 with length 2 selects the first two bytes of classicKeySector1
                    ' inside the 112-byte XPR file, and these are not encrypted on DesFire.
                    Dim readResult As ReadBlockResault = USBReader.DesfireReadFile(DesfireAPPID, 10, &H10, 2, 1, HEP)
                    If readResult.ErrorCode = 255 Then
                        ReadCardCredit.Credit = ToUInt16(readResult.BlockData, 0)
                        ReadCardCredit.Success = True
                    End If
            End Select
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return ReadCardCredit
        End Try
    End Function

End Module
