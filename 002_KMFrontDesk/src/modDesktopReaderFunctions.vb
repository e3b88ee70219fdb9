' Reads and writes access-control data on Mifare cards through a USB desktop reader. GetCardID
' identifies the card on the reader and refuses unsupported types. WriteUserCard calls GetCardID
' to confirm that the card matches the user's row. It then builds 16-byte data blocks for two door
' families, XPR and UZ, which the shared flags haveXPRDoors and haveUZDoors switch on. It writes
' those blocks either to consecutive Classic sectors starting at the shared CardSector, or to
' DESFire files. FormatClassicCard brings each Classic sector to the per-card key before any block
' is written, and failures are shown in a message box and returned as False or as a result with
' IsCard False.
Imports DesktopReader

Module modDesktopReaderFunctions
    ''' <summary>
    ''' Result of GetCardID. IsCard is True only when the card type is accepted and its ID was read;
    ''' otherwise the other fields keep their defaults. Size and Version are filled only for DESFire
    ''' cards when details are requested.
    ''' </summary>
    Friend Structure CardIDDetails
        Dim IsCard As Boolean
        Dim IDString As String
        ''' <summary>
        ''' When IsCard is True this is always exactly 7 bytes, padded with zeros or cut to length,
        ''' so IDString is 14 hex characters.
        ''' </summary>
        Dim IDBytes() As Byte
        Dim MifareType As Integer
        Dim Size As Integer
        Dim Version As String
    End Structure
    'Formats one sector of Mifare cards
    Friend Function FormatClassicCard(sector As Byte, APassword() As Byte) As Boolean
        Try
            Dim Result = USBReader.ReadMifareClassicBlock(&H60, APassword, CByte(sector), 0).ErrorCode
            ' An ErrorCode of 0 ends the call as a failure without writing anything.
            If Result = 0 Then
                Return False
            ElseIf Result = 255 Then
                Return True
            Else
                ' Result now holds the return code of the password write; 255 again means success,
                ' and any other code is looked up as a "USBError" resource string.
                Result = USBReader.WriteMifareClassicPassword(&H60, FFPasswordBytes, CByte(sector), APassword, New Byte() {&H0, &H0, &H0, &H0, &H0, &H0}, &H7F, &H7, &H88, &H69)
                If Result = 255 Then
                    Return True
                Else
                    MsgBox(My.Resources.ResourceManager.GetString("USBError" + Result.ToString))
                    Return False
                End If
            End If
        Catch ex As Exception
            ' Exceptions from the reader library are reported with the method name and swallowed,
            ' so the caller only sees False.
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
        Return False
    End Function

    'Reads ID from card
    Friend Function GetCardID(getDetails As Boolean, EnableClassic As Boolean) As CardIDDetails
        Dim Result As New CardIDDetails
        Result.IsCard = False
        Try
            'Get card ID
            If USBReader.AttachedDevice = 255 Then
                MsgBox(My.Resources.DesktopReaderNotFound)
                Return Result
            End If
            Dim CardData = USBReader.ReadCardID(2)
            ' 255 is the reader's success code throughout this module; any other code is shown
            ' through the matching "USBError" resource.
            If CardData.ErrorCode <> 255 Then
                MsgBox(My.Resources.ResourceManager.GetString("USBError" + CardData.ErrorCode.ToString))
                Return Result
            End If
            'Evaluate card type
            Select Case CardData.MifareType
                Case ConstantsUSB.MifareTypes.MifareClassic1K, ConstantsUSB.MifareTypes.MifareClassic4K
                    ' Classic cards pass only when the caller allows them and CardSector is
                    ' nonzero. CardSector is the first sector WriteUserCard writes, so a zero
                    ' CardSector refuses every Classic card.
                    If Not EnableClassic OrElse CardSector = 0 Then
                        MsgBox(My.Resources.CardTypeWrong + vbCrLf + System.Enum.GetName(GetType(ConstantsUSB.MifareTypes), CardData.MifareType))
                        Return Result
                    End If
                Case ConstantsUSB.MifareTypes.MifareDESFire
                    'Get card size
                    If getDetails Then
                        Dim Properties = USBReader.GetCardProperties()
                        If Properties.ErrorCode = 255 Then
                            ' Size is 2 raised to the upper seven bits of byte 5; when the low bit
                            ' is set, half the gap to the next lower power of two is added.
                            ' Example: &H18 gives 2^12 = 4096; &H19 gives 4096 + (4096 - 2048)/2 =
                            ' 5120.
                            Result.Size = CInt(2 ^ (Properties.BlockData(5) >> 1))
                            If (Properties.BlockData(5) And 1) > 0 Then
                                Result.Size = Result.Size + CInt((Result.Size - 2 ^ ((CByte(Properties.BlockData(5)) >> 1) - 1)) / 2)
                            End If
                            ' Version is "EV" followed by byte 10 in decimal, e.g. 2 gives "EV2".
                            ' If GetCardProperties fails, Size and Version stay unset and the card
                            ' is still accepted.
                            Result.Version = String.Format("EV{0}", Properties.BlockData(10))
                        End If
                    End If
                ' Anything other than Classic or DESFire is refused, so callers only see those two
                ' types with IsCard True.
                Case Else
                    MsgBox(My.Resources.CardTypeWrong + vbCrLf + System.Enum.GetName(GetType(ConstantsUSB.MifareTypes), CardData.MifareType))
                    Return Result
            End Select
            Result.IDBytes = CardData.ID
            ' Resize pads a short ID with zeros or truncates a long one to a fixed 7 bytes. The
            ' hex string is compared with stored IDs and the bytes feed GetEncryptionKey, so both
            ' depend on this fixed length.
            System.Array.Resize(Result.IDBytes, 7)
            ' BitConverter gives "04-A1-..."; removing the dashes leaves 14 uppercase hex
            ' characters, the same width as the all-zero BlackListID that WriteUserCard treats as
            ' no blacklist.
            Result.IDString = Replace(BitConverter.ToString(Result.IDBytes), "-", "")
            Result.MifareType = CardData.MifareType
            Result.IsCard = True
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
        Return Result
    End Function

    'Writes user access information to the card
    Public Function WriteUserCard(ByRef rowCard As DataRow, BlackListID As String) As Boolean
        Try
            'Wait on other operations on reader
            Threading.Thread.Sleep(20)

            'Read user card and check if card is good
            Dim CardInfo = GetCardID(False, True)
            If Not (CardInfo.IsCard) Then Return False
            ' The card on the reader must be the one recorded in the row, so one user's data
            ' cannot land on another card.
            If rowCard("RedBr").ToString <> CardInfo.IDString Then MsgBox(My.Resources.CardNoMatch) : Return False

            'Get timezones information for XPR doors
            Dim rowTimeZone = gdtTimeZones.Rows.Find(CInt(rowCard("TZ")))

            'Set timezone information for XPR doors
            Dim XPRTimeZone1 As Integer = rowTimeZone("TZ1")
            Dim XPRTimeZone2 As Integer = rowTimeZone("TZ2")

            'Write information to the card:
            'Get list of blocks to write
            Dim BlockList As New List(Of Byte())
            'Main Block
            Dim MainBlock(15) As Byte
            'Blacklist block
            Dim BlackListBlock(15) As Byte
            'Access block
            Dim AccessBlock(15) As Byte
            'Timezones block
            Dim TimezonesBlock(15) As Byte
            'Doors blocks
            Dim DoorBlock0(15) As Byte
            Dim DoorBlock1(15) As Byte
            Dim DoorBlock2(15) As Byte
            ' Counts XPR door numbers already placed in AccessBlock; it is capped at five.
            Dim intCount As Integer

            If haveXPRDoors Then

                'Check blacklist if blacklist is requested
                Dim Blacklist As Boolean = (BlackListID <> "00000000000000")

                'MainBlock filling
                'Site code
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, MainBlock, 0, 2)
                ' MainBlock layout: bytes 0-1 are the project code and 2 and 3 are fixed codes.
                ' Bytes 4-6 and 7-9 hold the low three bytes of each timezone value, low byte
                ' first on little-endian platforms (&H030201 gives 01 02 03). Bytes 10-12 and
                ' 13-15 hold the start and end times.
                MainBlock(2) = &HC0
                'Activity/functionality code
                MainBlock(3) = &HD
                'Timezone 1
                Array.ConstrainedCopy(BitConverter.GetBytes(XPRTimeZone1), 0, MainBlock, 4, 3)
                'Timezone 2
                Array.ConstrainedCopy(BitConverter.GetBytes(XPRTimeZone2), 0, MainBlock, 7, 3)
                'Time restrictions
                Buffer.BlockCopy(DateTo5MinutesArray(rowCard("ValidStart")), 0, MainBlock, 10, 3)
                ' Only the first three bytes from DateTo5MinutesArray are used for each date.
                Buffer.BlockCopy(DateTo5MinutesArray(rowCard("ValidEnd")), 0, MainBlock, 13, 3)

                '-------------------------------------------------------------------------------
                'BlacklistBlock filling
                Array.ConstrainedCopy(HexStringToByteArray(BlackListID), 0, BlackListBlock, 2, 7)

                '-------------------------------------------------------------------------------
                'AccessBlock filling
                'Get list of XPR doors that user have acccess to
                Dim ExitPathGroups As New List(Of Byte)
                ' GuestRooms is a comma-separated list of gdtDoors keys; a non-numeric entry makes
                ' CInt throw and the whole write returns False.
                Dim Rooms = rowCard("GuestRooms").ToString
                If Rooms.Length > 0 Then
                    Dim arrDoors() As Integer = Array.ConvertAll(Split(Rooms, ","), Function(x) CInt(x))
                    For i = 0 To arrDoors.Count - 1
                        Dim rowDoor = gdtDoors.Rows.Find(arrDoors(i))
                        If rowDoor IsNot Nothing Then
                            'Check if XPR door
                            If IsXPRDevice(rowDoor("DeviceModel")) AndAlso (intCount < 5) Then
                                Array.ConstrainedCopy(BitConverter.GetBytes(arrDoors(i)), 0, AccessBlock, intCount * 3, 3)
                                intCount += 1
                            End If
                            'Get group's egress
                            Dim Path As String = rowDoor("ExitPath").ToString
                            ' Every listed door, XPR or not, adds its ExitPath groups; each entry
                            ' must fit in a byte or CByte throws.
                            If Path.Length > 0 Then ExitPathGroups.AddRange(Array.ConvertAll(Split(Path, ","), Function(y) CByte(y)))
                        End If
                    Next
                End If
                ' The card's own door groups, such as the optional ones of a guest card.
                If rowCard("DoorGroups").ToString.Length > 0 Then ExitPathGroups.AddRange(Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CByte(x)))
                'Set bit for activated blacklist
                If Blacklist Then AccessBlock(&HF) = &H1F
                'Remove duplicate egress groups
                ExitPathGroups = ExitPathGroups.Distinct.ToList
                'Filling TZ blocks
                Dim Timezones(31) As Byte
                'Loop for each reader group
                For Each rowDoor In gdtDoors.Select("(RedBr > 16711936) AND (RedBr < 16712192)")
                    'Check if group is needed for this user
                    If ExitPathGroups.Contains(rowDoor("DoorGroup")) Then
                        ' Only rows with RedBr between &HFF0101 and &HFF01FF pass the filter, so
                        ' this low byte is 1 to 255 and addresses one bit of the 256-bit Timezones
                        ' map.
                        Dim XPRDoor As Integer = CInt(rowDoor("RedBr")) And &HFF
                        ' Byte index is XPRDoor\8 and bit is XPRDoor mod 8. Example: low byte 19
                        ' sets bit 3 of Timezones(2), adding 8.
                        Timezones(XPRDoor \ 8) += CByte(1 << (XPRDoor - (XPRDoor \ 8) * 8))
                    End If
                Next
                'Fill timezones and blacklist blocks
                Array.ConstrainedCopy(Timezones, 0, TimezonesBlock, 0, 8)
                ' The 32-byte map is split into four 8-byte pieces, placed in the low half of
                ' TimezonesBlock, DoorBlock0, DoorBlock1 and DoorBlock2. With a blacklist, the
                ' high half of each is filled from AllFFBytes; otherwise it stays zero.
                If Blacklist Then Array.ConstrainedCopy(AllFFBytes, 0, TimezonesBlock, 8, 8)
                Array.ConstrainedCopy(Timezones, 8, DoorBlock0, 0, 8)
                If Blacklist Then Array.ConstrainedCopy(AllFFBytes, 0, DoorBlock0, 8, 8)
                Array.ConstrainedCopy(Timezones, 16, DoorBlock1, 0, 8)
                If Blacklist Then Array.ConstrainedCopy(AllFFBytes, 0, DoorBlock1, 8, 8)
                Array.ConstrainedCopy(Timezones, 24, DoorBlock2, 0, 8)
                If Blacklist Then Array.ConstrainedCopy(AllFFBytes, 0, DoorBlock2, 8, 8)

            End If

            'Get UZ information for UZ doors
            Dim UZBlockList As New List(Of Byte())
            ' The six UZ blocks are declared outside the If so the DESFire write code further down
            ' can reach them.
            Dim UZAuthHeaderBlock(15) As Byte
            Dim UZFixedHeaderBlock(15) As Byte
            Dim UZAuthTZBlock(15) As Byte
            Dim UZAuthAreaReaderBlock(15) As Byte
            Dim UZAuthDoorGroupsBlock(15) As Byte
            Dim UZAuthDoorListBlock(15) As Byte

            ' UZ header layout: bytes 0-1 AuthorisationHeader, 2-3 project code, 4-5 the value
            ' &H3FFF, 6-7 zero, 8-10 and 11-13 the two timezone values, and 14 the UZ door count.
            If haveUZDoors Then
                'Fill Authorisation header block
                Array.ConstrainedCopy(UZDefaults.AuthorisationHeader, 0, UZAuthHeaderBlock, 0, 2)
                'Fill project code
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, UZAuthHeaderBlock, 2, 2)
                'Fill application capabilities block (optional)
                Array.ConstrainedCopy(BitConverter.GetBytes(CUShort(&H3FFF)), 0, UZAuthHeaderBlock, 4, 2)
                'Fill flags and timezones number
                UZAuthHeaderBlock(6) = &H0  'No menu/no time changer/No Anti-Theft mode
                UZAuthHeaderBlock(7) = &H0  'Monday to Friday
                ' Byte 8 is the low byte of TZ1 with bits 0-6 rotated: bit 7 stays, bit 0 moves to
                ' bit 6, and bits 1-6 each move down one. BitArray.CopyTo puts index 0 in the
                ' least significant bit. Example: &H01 gives &H40, &H02 gives &H01, and &H80 stays
                ' &H80.
                Dim array1 As New BitArray(New Integer() {XPRTimeZone1})
                Dim array2 As New BitArray(8)
                array2(7) = array1(7)
                array2(6) = array1(0)
                array2(5) = array1(6)
                array2(4) = array1(5)
                array2(3) = array1(4)
                array2(2) = array1(3)
                array2(1) = array1(2)
                array2(0) = array1(1)
                array2.CopyTo(UZAuthHeaderBlock, 8)
                ' Bytes 9 and 10 take bits 8-15 and 16-23 of TZ1 unchanged; the top byte of TZ1 is
                ' not stored.
                UZAuthHeaderBlock(9) = CByte((XPRTimeZone1 >> 8) And &HFF)
                UZAuthHeaderBlock(10) = CByte((XPRTimeZone1 >> 16) And &HFF)
                ' array2 is reused for TZ2; all eight of its bits are reassigned, so nothing from
                ' TZ1 carries over.
                array1 = New BitArray(New Integer() {XPRTimeZone2})
                array2(7) = array1(7)
                array2(6) = array1(0)
                array2(5) = array1(6)
                array2(4) = array1(5)
                array2(3) = array1(4)
                array2(2) = array1(3)
                array2(1) = array1(2)
                array2(0) = array1(1)
                array2.CopyTo(UZAuthHeaderBlock, 11)
                UZAuthHeaderBlock(12) = CByte((XPRTimeZone2 >> 8) And &HFF)
                UZAuthHeaderBlock(13) = CByte((XPRTimeZone2 >> 16) And &HFF)
                ' Reversing each pair swaps the project-code bytes relative to their MainBlock
                ' order, and on little-endian platforms turns &H3FFF's FF 3F into 3F FF.
                Array.Reverse(UZAuthHeaderBlock, 2, 2)
                Array.Reverse(UZAuthHeaderBlock, 4, 2)
                'Fill fixed header block
                'End date
                Array.ConstrainedCopy(BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, New Date(1970, 1, 1, 0, 0, 0), rowCard.Item("ValidEnd")))), 0, UZFixedHeaderBlock, 0, 4)
                ' Bytes 0-3 hold ValidEnd as whole seconds since the Unix epoch, reversed into
                ' big-endian order. DateDiff uses the dates as given, with no time-zone
                ' conversion. A date before the epoch makes CUInt overflow, which the outer
                ' handler turns into False.
                Array.Reverse(UZFixedHeaderBlock, 0, 4)
                'Start date
                Array.ConstrainedCopy(BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, New Date(1970, 1, 1, 0, 0, 0), rowCard.Item("ValidStart")))), 0, UZFixedHeaderBlock, 4, 4)
                ' Bytes 4-7 hold ValidStart the same way; bytes 8-15 stay zero.
                Array.Reverse(UZFixedHeaderBlock, 4, 4)

                'Create a list of doors, and fill in areas, struture and area reader blocks.
                Dim ExitAreas As New List(Of Integer)
                ' As in the XPR data, the UZ areas include the card's own DoorGroups.
                If rowCard("DoorGroups").ToString.Length > 0 Then
                    ' Here DoorGroups entries are parsed as Integer rather than Byte. Values above
                    ' 255 therefore parse, but they fall outside the 16-byte bitmaps below and
                    ' throw.
                    Dim arrayIDs() As Integer = Array.ConvertAll(Split(rowCard("DoorGroups").ToString, ","), Function(x) CInt(x))
                    ExitAreas.AddRange(arrayIDs)
                End If
                Dim Guestrooms As String = ""
                Dim rowDoor As DataRow,
                    arrDoors() As Integer = {},
                    ExitDoors As New List(Of Integer)

                Guestrooms = rowCard("GuestRooms").ToString
                If Guestrooms.Length > 0 Then
                    arrDoors = Array.ConvertAll(Split(Guestrooms, ","), Function(x) CInt(x))

                    For Each intPR In arrDoors
                        ' Doors are looked up by a filter on RedBr; a number missing from gdtDoors
                        ' is skipped.
                        rowDoor = gdtDoors.Select(String.Format("RedBr = {0}", intPR)).FirstOrDefault
                        If rowDoor IsNot Nothing Then
                            ' Only doors with a positive UZID enter the access list, while
                            ' ExitPath areas are taken from every door found.
                            If CInt(rowDoor("UZID")) > 0 Then ExitDoors.Add(rowDoor("UZID"))
                            If rowDoor("ExitPath").ToString.Length > 0 Then ExitAreas.AddRange(Array.ConvertAll(Split(rowDoor("ExitPath").ToString, ","), Function(x) CInt(x)))
                        End If
                    Next

                    ' Byte 14 counts all UZ doors found; CByte throws if there are more than 255.
                    UZAuthHeaderBlock(14) = CByte(ExitDoors.Count) 'Limit number of doors in access control list
                    If ExitDoors.Count > 0 Then
                        ' Door IDs are stored as 16-bit big-endian values: the first eight fill
                        ' UZAuthDoorGroupsBlock and the next eight fill UZAuthDoorListBlock. A
                        ' seventeenth door would index past the block, throw and end in False.
                        ' Example: UZID &H0123 at position 1 writes 01 23 into bytes 2-3.
                        For i = 0 To ExitDoors.Count - 1
                            If i < 8 Then
                                UZAuthDoorGroupsBlock(i * 2) = CByte((ExitDoors(i) >> 8) And &HFF)
                                UZAuthDoorGroupsBlock(i * 2 + 1) = CByte(ExitDoors(i) And &HFF)
                            Else
                                UZAuthDoorListBlock((i - 8) * 2) = CByte((ExitDoors(i) >> 8) And &HFF)
                                UZAuthDoorListBlock((i - 8) * 2 + 1) = CByte(ExitDoors(i) And &HFF)
                            End If
                        Next

                    End If
                End If

                ' Duplicates are removed so that the += below sets each bit once instead of
                ' carrying into the next bit.
                ExitAreas = ExitAreas.Distinct.ToList
                For Each intPR In ExitAreas
                    ' Areas below &H80 map to UZAuthAreaReaderBlock, at byte area\8 and bit area
                    ' mod 8. Areas from &H80 map the same way into UZAuthTZBlock after subtracting
                    ' &H80. Example: area 10 sets bit 2 of byte 1 (+4), and area 130 sets bit 2 of
                    ' byte 0.
                    If intPR < &H80 Then
                        UZAuthAreaReaderBlock(intPR \ 8) += CByte(1 << (intPR Mod 8))
                    Else
                        UZAuthTZBlock((intPR - &H80) \ 8) += CByte(1 << (intPR Mod 8))
                    End If
                Next
                ' Reversing puts bitmap byte 0 last, so area 0 ends up in byte 15.
                Array.Reverse(UZAuthTZBlock)
                Array.Reverse(UZAuthAreaReaderBlock)

                ' This order fixes the UZ card layout: header, fixed header, TZ, area reader, door
                ' groups, door list.
                UZBlockList.AddRange({UZAuthHeaderBlock, UZFixedHeaderBlock, UZAuthTZBlock, UZAuthAreaReaderBlock, UZAuthDoorGroupsBlock, UZAuthDoorListBlock})

            End If
            '-------------------------------------------------------------------------------

            Dim KeyBytes(5) As Byte
            ' The key is derived from the card's own 7-byte ID. Its first six bytes serve as the
            ' Classic sector key, while fnEncrypt receives the whole key.
            Dim EncryptionKey = GetEncryptionKey(CardInfo.IDBytes)
            'Write to card now
            Array.ConstrainedCopy(EncryptionKey, 0, KeyBytes, 0, 6)
            ' GetCardID with EnableClassic True lets only Classic and DESFire through, so no other
            ' branch is needed.
            Select Case CardInfo.MifareType
                Case ConstantsUSB.MifareTypes.MifareClassic1K, ConstantsUSB.MifareTypes.MifareClassic4K
                    If haveXPRDoors Then
                        'Classic card format
                        For i = CardSector To CardSector + 2
                            If Not FormatClassicCard(i, KeyBytes) Then Return False
                        Next

                        ' The XPR blocks pass through fnEncrypt before writing; the UZ blocks
                        ' below are written as built.
                        BlockList.AddRange({fnEncrypt(MainBlock, EncryptionKey), fnEncrypt(BlackListBlock, EncryptionKey), fnEncrypt(AccessBlock, EncryptionKey), fnEncrypt(TimezonesBlock, EncryptionKey), fnEncrypt(DoorBlock0, EncryptionKey), fnEncrypt(DoorBlock1, EncryptionKey), fnEncrypt(DoorBlock2, EncryptionKey)})
                        'Write user blocks to card
                        For j = 0 To BlockList.Count - 1
                            ' Block j goes to sector CardSector + j\3, block j mod 3, so only
                            ' blocks 0-2 of each sector are used. Example: j = 4 writes sector
                            ' CardSector+1, block 1; j = 6 writes sector CardSector+2, block 0.
                            Dim sector As Byte = CByte(CardSector + (j \ 3)),
                                block As Byte = CByte(j - (3 * (j \ 3))),
                                Resault = USBReader.WriteMifareClassicBlock(&H60, KeyBytes, sector, block, BlockList(j))
                            If Resault <> 255 Then
                                MsgBox(My.Resources.ErrorWritingBlock + " " + sector.ToString + "/" + block.ToString + vbCrLf + My.Resources.ResourceManager.GetString("USBError" + Resault.ToString))
                                Return False
                            End If
                        Next
                    End If

                    If haveUZDoors Then
                        'Classic card format
                        For i = CardSector + 3 To CardSector + 4
                            ' UZ data uses the two sectors after the XPR ones, CardSector+3 and
                            ' CardSector+4, whether or not XPR data was written.
                            If Not FormatClassicCard(i, KeyBytes) Then Return False
                        Next
                        For j = 0 To UZBlockList.Count - 1
                            ' Same mapping from a base of CardSector+3: j = 0-2 go to the first
                            ' sector and j = 3-5 to the second.
                            Dim sector As Byte = CByte(CardSector + 3 + (j \ 3)),
                                block As Byte = CByte(j - (3 * (j \ 3))),
                                Resault = USBReader.WriteMifareClassicBlock(&H60, KeyBytes, sector, block, UZBlockList.Item(j))
                            If Resault <> 255 Then
                                MsgBox(My.Resources.ErrorWritingBlock + " " + sector.ToString + "/" + block.ToString + vbCrLf + My.Resources.ResourceManager.GetString("USBError" + Resault.ToString))
                                Return False
                            End If
                        Next
                    End If
                Case ConstantsUSB.MifareTypes.MifareDESFire
                    If haveXPRDoors Then
                        'Desfire card format
                        'Create file
                        Threading.Thread.Sleep(20)
                        ' The XPR file is created in application DesfireAPPID. A return of 477 is
                        ' accepted alongside 255, so the write goes ahead on either code. Each
                        ' reader call here is preceded by a 20 ms pause.
                        Dim Result = USBReader.DesfireCreateFile(DesfireAPPID,
                                                                 &HA,
                                                                 &HA0,
                                                                 1,
                                                                 HEP)

                        Select Case Result
                            Case 255, 477
                                'If no error creating file
                                'Write user data blocks
                                Dim DesfireBlockList As New List(Of Byte)
                                ' The seven XPR blocks are joined in the Classic order into one
                                ' 112-byte buffer and written at offset 0 without fnEncrypt.
                                DesfireBlockList.AddRange(MainBlock)
                                DesfireBlockList.AddRange(BlackListBlock)
                                DesfireBlockList.AddRange(AccessBlock)
                                DesfireBlockList.AddRange(TimezonesBlock)
                                DesfireBlockList.AddRange(DoorBlock0)
                                DesfireBlockList.AddRange(DoorBlock1)
                                DesfireBlockList.AddRange(DoorBlock2)

                                Threading.Thread.Sleep(20)
                                Result = USBReader.DesfireWriteFile(DesfireAPPID,
                                                                    &HA,
                                                                    0,
                                                                    DesfireBlockList.ToArray,
                                                                    1,
                                                                    HEP)

                                If Result <> 255 Then
                                    ' The failing code is shown by its name in
                                    ' ConstantsUSB.ErrorCodes.
                                    MsgBox(String.Format("{0}: {1}", My.Resources.ErrorWritingToDesfireFile, System.Enum.GetName(GetType(ConstantsUSB.ErrorCodes), Result)))
                                    Return False
                                End If
                            Case Else
                                MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, System.Enum.GetName(GetType(ConstantsUSB.ErrorCodes), Result)))
                                Return False
                        End Select
                    End If

                    If haveUZDoors Then
                        'Desfire card format
                        'Create file
                        Threading.Thread.Sleep(20)
                        ' The UZ file is created in UZDefaults.ApplicationID; the same 255 or 477
                        ' rule decides whether to write.
                        Dim Result = USBReader.DesfireCreateFile(UZDefaults.ApplicationID,
                                                                 &H0,
                                                                 &H60,
                                                                 1,
                                                                 HEP)

                        Select Case Result
                            Case 255, 477
                                'If no error creating file
                                'Write user data blocks
                                Dim UZDesfireBlockList As New List(Of Byte)
                                ' The six UZ blocks form a 96-byte buffer in the same order as
                                ' UZBlockList.
                                UZDesfireBlockList.AddRange(UZAuthHeaderBlock)
                                UZDesfireBlockList.AddRange(UZFixedHeaderBlock)
                                UZDesfireBlockList.AddRange(UZAuthTZBlock)
                                UZDesfireBlockList.AddRange(UZAuthAreaReaderBlock)
                                UZDesfireBlockList.AddRange(UZAuthDoorGroupsBlock)
                                UZDesfireBlockList.AddRange(UZAuthDoorListBlock)

                                Threading.Thread.Sleep(20)
                                Result = USBReader.DesfireWriteFile(UZDefaults.ApplicationID,
                                                                    &H0,
                                                                    0,
                                                                    UZDesfireBlockList.ToArray,
                                                                    1,
                                                                    HEP)

                                If Result <> 255 Then
                                    MsgBox(String.Format("{0}: {1}", My.Resources.ErrorWritingToDesfireFile, System.Enum.GetName(GetType(ConstantsUSB.ErrorCodes), Result)))
                                    Return False
                                End If
                            Case Else
                                MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, System.Enum.GetName(GetType(ConstantsUSB.ErrorCodes), Result)))
                                Return False
                        End Select
                    End If
            End Select

            'Write all data successfully
            Return True
        Catch ex As Exception
            ' Any exception, including parse and overflow failures from the row data, lands here,
            ' and the method returns False.
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try
        Return False
    End Function
End Module
