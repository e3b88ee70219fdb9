' Reads the card on the USB desktop reader and turns what it holds into text for an operator.
' ReadCardData gets the card ID and branches on the chip type. Mifare Classic cards are read block
' by block with a key from GetEncryptionKey and decrypted. Ultralight EV1 cards are read through
' DesfireReadFile and dispatched on a type byte or, failing that, on which file reads Ok. Each
' Show routine decodes one fixed byte layout, looks up door, floor, building and door-group names
' in cached tables (Access) or through a query, and shows the result in a message box or
' frmCardDetails; the two user-card decoders return text so ReadCardData can join both formats.
Imports DesktopReader.ConstantsUSB

Module modReadCardData
    ''' <summary>
    ''' Exceptions from the reader, the lookups or the conversions are caught at the end and
    ''' reported with the method name, so none reach the caller.
    ''' </summary>
    Friend Sub ReadCardData()
        Try
            ' With no card present IsCard is False, and the method returns without any message.
            Dim ResaultGetCardID As CardIDDetails = GetCardID(True, True)
            If Not ResaultGetCardID.IsCard Then Exit Sub
            Dim str As String

            Select Case (ResaultGetCardID.MifareType)
                ' Both Classic sizes share one path; every block address is taken relative to the
                ' configured sector.
                Case MifareTypes.classic1k, MifareTypes.classic4k
                    ' The Classic sector comes from the site setting "Card Sector"; CByte throws
                    ' on a non-numeric value or one above 255, and the Catch below reports it.
                    Dim sector As Byte = CByte(getSiteParameter("Card Sector"))
                    ' KEYa is used only for the own-format blocks; the UZ blocks below are added
                    ' to bytelistUZ as read, without FnDecrypt.
                    Dim KEYa() As Byte = GetEncryptionKey(ResaultGetCardID.IDBytes)
                    Dim readResultBlock As ReadBlockResault
                    ' ByteDataList collects decrypted own-format bytes and bytelistUZ raw UZ
                    ' bytes; both go to frmCardDetails, even when one of them stays empty.
                    Dim ByteDataList As New List(Of Byte)
                    Dim bytelistUZ As New List(Of Byte)
                    ' The first six bytes of HEP are copied into SectorRead, which is passed with
                    ' KeyTypes.KEYA for every Classic block read below.
                    Dim SectorRead(5) As Byte
                    Array.Copy(HEP, SectorRead, 6)
                    ' Block 0 of the configured sector decides the format: Ok leads to the own
                    ' format, FunctionDiasbled to a search for UZ data three sectors higher, and
                    ' any other code to a message naming the sector and block.
                    readResultBlock = USBReader.ReadMifareClassicBlock(KeyTypes.KEYA, SectorRead, sector, 0)
                    Select Case readResultBlock.ErrorCode
                        Case GeneralErrorCodes.FunctionDiasbled
                            ' Only UZ data is looked for here, so the header block at sector + 3,
                            ' block 0 is read next.
                            readResultBlock = USBReader.ReadMifareClassicBlock(KeyTypes.KEYA, SectorRead, sector + 3, 0)
                            If readResultBlock.ErrorCode <> GeneralErrorCodes.Ok Then
                                MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                                Exit Sub
                            End If
                            ' Compares the first two bytes of the block with the first two of
                            ' UZDefaults.AuthorisationHeader; both sides are read as UInt16, so
                            ' byte order does not matter. A mismatch leaves the Select and ends in
                            ' the general cannot-read message.
                            If BitConverter.ToUInt16(readResultBlock.BlockData, 0) = BitConverter.ToUInt16(UZDefaults.AuthorisationHeader, 0) Then

                                Dim dataOK As Boolean = True
                                Dim strUZ As String

                                ' The six blocks give 96 bytes, header first, as the card writer
                                ' lays them out; ShowUserCardDataUZ reads fixed offsets.
                                For i As Integer = 0 To 5
                                    ' The block index is i Mod 3, so it stays at 0 to 2 and the
                                    ' sector trailer is not read. With sector 1 the order is 4/0,
                                    ' 4/1, 4/2, 5/0, 5/1, 5/2.
                                    Dim sector1 As Byte = sector + 3 + i \ 3
                                    Dim block As Byte = i Mod 3
                                    readResultBlock = USBReader.ReadMifareClassicBlock(KeyTypes.KEYA, SectorRead, sector1, block)
                                    If readResultBlock.ErrorCode = GeneralErrorCodes.Ok Then
                                        bytelistUZ.AddRange(readResultBlock.BlockData)
                                    Else
                                        ' A failure on the first block gets no message of its own
                                        ' here; on any failure dataOK turns False and the loop
                                        ' stops.
                                        If i > 0 Then MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & "Sector" & sector1 & " Block " & block & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                                        dataOK = False
                                        Exit For
                                    End If
                                Next
                                strUZ = ""
                                If dataOK Then
                                    ' ByteDataList is still empty on this path, so the form gets
                                    ' an empty own-format array next to the UZ bytes.
                                    strUZ = ShowUserCardDataUZ(bytelistUZ.ToArray, ResaultGetCardID)
                                    Dim frm As New frmCardDetails(strUZ, ByteDataList.ToArray, bytelistUZ.ToArray)
                                    frm.ShowDialog()
                                    Exit Sub
                                End If
                            End If
                        ' Ok means block 0 opened with the key; its bytes are decrypted before any
                        ' check is made.
                        Case GeneralErrorCodes.Ok
                            Dim sector1 As Byte
                            Dim block As Byte
                            ' The decrypted block starts with the project code, low byte first:
                            ' bytes 34 and 12 hex give &H1234 = 4660. Any other value than
                            ' LoggedSite.ProjectCodeUint refuses the card with the cannot-read
                            ' message.
                            ByteDataList.AddRange(FnDecrypt(readResultBlock.BlockData, KEYa))
                            If ByteDataList(0) + 256 * ByteDataList(1) <> LoggedSite.ProjectCodeUint Then
                                MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                                Exit Sub
                            End If
                            ' Byte 2 of the decrypted block 0 selects the card kind; on Classic
                            ' cards only 192 is decoded and every other value is reported as
                            ' unreadable.
                            Select Case ByteDataList(2)
                                Case 192
                                    Dim dataOK As Boolean = True
                                    Dim strUserCard As String
                                    ' i from 1 to 6 reads (sector,1), (sector,2), (sector+1,0..2)
                                    ' and (sector+2,0), so ByteDataList grows to seven 16-byte
                                    ' blocks, 112 bytes, enough for ShowUserCardData's reads up to
                                    ' byte 103.
                                    For i As Integer = 1 To 6
                                        sector1 = sector + i \ 3
                                        block = i Mod 3
                                        readResultBlock = USBReader.ReadMifareClassicBlock(KeyTypes.KEYA, SectorRead, sector1, block)
                                        If readResultBlock.ErrorCode = GeneralErrorCodes.Ok Then
                                            ByteDataList.AddRange(FnDecrypt(readResultBlock.BlockData, KEYa))
                                        Else
                                            MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & "Sector" & sector1 & " Block " & block & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                                            dataOK = False
                                            Exit For
                                        End If
                                    Next
                                    strUserCard = ""
                                    ' A failed own-format block leaves strUserCard empty, but the
                                    ' UZ part is still tried below.
                                    If dataOK Then strUserCard = ShowUserCardData(ByteDataList.ToArray, ResaultGetCardID)

                                    Dim dataOKUZ As Boolean = True
                                    ' Same six UZ blocks as in the FunctionDiasbled branch; a
                                    ' failure on the first is silent and only clears dataOKUZ, so
                                    ' a card without readable UZ data still shows its own-format
                                    ' data.
                                    For i As Integer = 0 To 5
                                        sector1 = sector + 3 + i \ 3
                                        block = i Mod 3
                                        readResultBlock = USBReader.ReadMifareClassicBlock(KeyTypes.KEYA, SectorRead, sector1, block)
                                        If readResultBlock.ErrorCode = GeneralErrorCodes.Ok Then
                                            bytelistUZ.AddRange(readResultBlock.BlockData)
                                        Else
                                            If i > 0 Then MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & "Sector" & sector1 & " Block " & block & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                                            dataOKUZ = False
                                            Exit For
                                        End If
                                    Next
                                    Dim strUserCardUZ As String = ""
                                    If dataOKUZ Then strUserCardUZ = ShowUserCardDataUZ(bytelistUZ.ToArray, ResaultGetCardID)
                                    ' The dashed separator appears only when both reads succeeded;
                                    ' either text alone is shown without it.
                                    Dim frm As New frmCardDetails((If(dataOK, strUserCard, "")) + (If(dataOK And dataOKUZ, vbCrLf & "----------------" & vbCrLf, "")) + (If(dataOKUZ, strUserCardUZ, "")), ByteDataList.ToArray, bytelistUZ.ToArray)
                                    frm.ShowDialog()
                                    Exit Sub

                                Case Else
                                    MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                            End Select
                        Case Else
                            MsgBox(My.Resources.Resources.CannotReadCard & vbCrLf & "Sector" & sector & " Block 0" & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType))
                            Exit Sub
                    End Select
                Case MifareTypes.UltraLight_EV1
                    ' Ultralight EV1 cards are first read with HEP; on Ok, byte 2 of the data
                    ' picks the decoder, and 212 or any unknown value goes on to the KEY1 reads at
                    ' readNewCard.
                    Dim readResult As ReadBlockResault = USBReader.DesfireReadFile(DesfireAPPID, &HA, 0, 160, 1, HEP)
                    Dim resaultUZ As ReadBlockResault
                    If readResult.ErrorCode = GeneralErrorCodes.Ok Then
                        Select Case readResult.BlockData(2)
                            Case 212
                                GoTo readNewCard
                            Case 208
                                ShowConfigData(readResult.BlockData.ToList, ResaultGetCardID, False)
                                Exit Sub
                            Case 210
                                ShowClockCardData(readResult.BlockData, ResaultGetCardID)
                                Exit Sub
                            Case 209
                                ShowClearCardData(readResult.BlockData, ResaultGetCardID)
                                Exit Sub
                            Case 213
                                ShowEventsCardData(readResult.BlockData, ResaultGetCardID)
                                Exit Sub
                            Case 192
                                Dim dataOK As Boolean = True
                                Dim dataOKUZ As Boolean = False
                                Dim strUZ As String = ""
                                ' The own-format text comes from the first read; the UZ part is a
                                ' separate read, and if it fails only the own part is shown.
                                Dim strMy As String = ShowUserCardData(readResult.BlockData, ResaultGetCardID)
                                resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 0, 0, 96, 1, HEP)
                                If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                    dataOKUZ = True
                                    strUZ = ShowUserCardDataUZ(resaultUZ.BlockData, ResaultGetCardID)
                                End If
                                Dim frm As New frmCardDetails((If(dataOK, strMy, "")) + (If(dataOK And dataOKUZ, vbCrLf & "----------------" & vbCrLf, "")) + (If(dataOKUZ, strUZ, "")), readResult.BlockData, resaultUZ.BlockData)
                                frm.ShowDialog()
                                Exit Sub
                            Case 211
                                ' The first read is kept as the head of the list because
                                ' ShowBlacklistCardData takes the entries from offset 160, right
                                ' after it.
                                Dim mljivBytes As New List(Of Byte)
                                mljivBytes.AddRange(readResult.BlockData)
                                ' Bytes 3-4 hold the entry count, low byte first; with a count of
                                ' 0 no further file is read and the decoder reports a cleared
                                ' blacklist.
                                If BitConverter.ToUInt16(readResult.BlockData, 3) > 0 Then
                                    ' Files &HB, &HC and &HD (11 to 13) are appended in order; the
                                    ' first failing read ends the loop, so later files are not
                                    ' tried and fewer entries may arrive than the count says.
                                    For i As Byte = &HB To 13
                                        readResult = USBReader.DesfireReadFile(DesfireAPPID, i, 0, 2592, 1, HEP)
                                        If readResult.ErrorCode = GeneralErrorCodes.Ok Then
                                            mljivBytes.AddRange(readResult.BlockData)
                                        Else
                                            Exit For
                                        End If
                                    Next
                                End If
                                ShowBlacklistCardData(mljivBytes.ToArray, ResaultGetCardID)
                                Exit Sub
                            Case Else
                                GoTo readNewCard
                        End Select
                    Else 'Maybe  UZ
                        ' After a failed first read the card is probed for UZ content: file 0,
                        ' then 2 and 3, then 4, then 5. The first that reads Ok picks the decoder,
                        ' and each retry after a failure waits 20 ms first.
                        resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 0, 0, 96, 1, HEP)
                        If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                            str = ShowUserCardDataUZ(resaultUZ.BlockData, ResaultGetCardID)
                            Dim frm As New frmCardDetails(str, Nothing, resaultUZ.BlockData)
                            frm.ShowDialog()
                            Exit Sub
                        Else
                            System.Threading.Thread.Sleep(20)
                            resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 2, 0, 96, 1, HEP)
                            If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                Dim uz64Bytes As New List(Of Byte)
                                uz64Bytes.AddRange(resaultUZ.BlockData)
                                System.Threading.Thread.Sleep(20)
                                resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 3, 0, 64, 1, HEP)
                                ' The second part is optional: IllegalCombination is taken as
                                ' absent and replaced by 64 zero bytes, keeping the buffer at 96 +
                                ' 64 = 160 bytes for ShowConfigDataUZ, while any other error ends
                                ' the method without a message.
                                Select Case resaultUZ.ErrorCode
                                    Case GeneralErrorCodes.Ok
                                        uz64Bytes.AddRange(resaultUZ.BlockData)
                                    Case GeneralErrorCodes.IllegalCombination
                                        Dim dataEmpty(63) As Byte
                                        uz64Bytes.AddRange(dataEmpty)
                                    Case Else
                                        Exit Sub
                                End Select
                                ShowConfigDataUZ(uz64Bytes.ToArray, ResaultGetCardID, False)
                                Exit Sub
                            Else
                                System.Threading.Thread.Sleep(20)
                                resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 4, 0, 3408, 1, HEP)
                                If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                    ShowBlacklistCardDataUZ(resaultUZ.BlockData, ResaultGetCardID)
                                    Exit Sub
                                Else
                                    System.Threading.Thread.Sleep(20)
                                    resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 5, 0, 3408, 1, HEP)
                                    If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                        ShowEventCardDataUZ(resaultUZ.BlockData, ResaultGetCardID)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
readNewCard:
                    System.Threading.Thread.Sleep(20)
                    ' Reached from an unknown type byte or after every HEP probe failed; the reads
                    ' are repeated with UZDefaults.KEY1, and a success is shown as an
                    ' initialisation card (isInit True).
                    resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, &HA, 0, 160, 1, UZDefaults.KEY1)
                    Select Case resaultUZ.ErrorCode
                        Case GeneralErrorCodes.Ok
                            ' An Ok read whose byte 2 is not 208 ends the method without any
                            ' message.
                            If resaultUZ.BlockData(2) = 208 Then
                                ShowConfigData(resaultUZ.BlockData.ToList, ResaultGetCardID, True)
                            End If
                            Exit Sub
                        ' IllegalCombination leads to the two-part UZ config read with KEY1; here
                        ' both parts must read Ok, unlike the HEP path, which pads a missing
                        ' second part.
                        Case GeneralErrorCodes.IllegalCombination
                            System.Threading.Thread.Sleep(20)
                            resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 2, 0, 96, 1, UZDefaults.KEY1)
                            If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                Dim uz64Bytes As New List(Of Byte)
                                uz64Bytes.AddRange(resaultUZ.BlockData)
                                System.Threading.Thread.Sleep(20)
                                resaultUZ = USBReader.DesfireReadFile(DesfireAPPID, 3, 0, 64, 1, UZDefaults.KEY1)
                                If resaultUZ.ErrorCode = GeneralErrorCodes.Ok Then
                                    uz64Bytes.AddRange(resaultUZ.BlockData)
                                    ShowConfigDataUZ(uz64Bytes.ToArray, ResaultGetCardID, True)
                                    Exit Sub
                                End If
                            End If
                    End Select

            End Select
            ' Reached when no branch showed data and exited: other chip types, unreadable or
            ' unrecognised cards, and failed probes. For Ultralight EV1 cards size and version are
            ' added.
            str = My.Resources.Resources.CannotReadCard & vbCrLf & My.Resources.Resources.ID_type_0 & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
            If ResaultGetCardID.MifareType = MifareTypes.UltraLight_EV1 Then
                str = str & vbCrLf & My.Resources.Resources.Size & ": " & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ": " & ResaultGetCardID.Version
            End If
            MsgBox(str)
        Catch ex As Exception
            ' Any exception, from the reader, a lookup or a conversion, is reported with the
            ' method name.
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes an own-format configuration card from an Ultralight EV1 read and shows it in a
    ''' message box; isInit only changes the title. Data must reach index 143, the end of the
    ''' holiday table.
    ''' </summary>
    Public Sub ShowConfigData(Data As List(Of Byte), ResaultGetCardID As CardIDDetails, isInit As Boolean)
        ' On Error Resume Next sends a failing step, such as a missing row or resource, on to the
        ' next statement, so the box still appears with what could be built.
        On Error Resume Next
        Dim strTemp As String
        Dim intTemp As Integer
        Dim dtblTemp As DataTable
        Dim rowTemp As DataRow
        strTemp = If(isInit, My.Resources.Resources.InitCard, My.Resources.Resources.ConfigCard)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version
        ' Door number from bytes 3-5, low byte first: 16, 2, 1 give 16 + 512 + 65536 = 66064, the
        ' key for the Doors lookup below.
        intTemp = CInt(Data(3) + 256 * Data(4) + 65536 * Data(5))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & "/" & My.Resources.Resources.repFloor & "/" & My.Resources.Resources.repBuilding & " - " & Data(3).ToString & "/" & Data(4).ToString & "/" & Data(5).ToString
        ' Access databases use the cached gdtDoors; otherwise only the matching row is queried.
        ' Either way Rows.Find searches the primary key, so the table must be keyed on the door
        ' number.
        If Not KeyManagerSettings.DBIsAccess Then
            dtblTemp = fnSet_DA_Doors("SELECT RedBr, Name FROM Doors WHERE RedBr = " & intTemp)
        Else
            dtblTemp = gdtDoors
        End If
        rowTemp = dtblTemp.Rows.Find(intTemp)
        ' A door number with no row shows Unknown.
        Dim strDoor As String = If(IsNothing(rowTemp), My.Resources.Resources.Unknown, rowTemp.Item("Name").ToString)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & " - " & strDoor

        strTemp = strTemp & vbCrLf & My.Resources.Resources.CreditDecrementValue & " - " & Data(8).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.LockTime & " - " & Data(9).ToString
        ' Times are stored in ten-minute steps from midnight: 51 gives 51 \ 6 = 8 and (51 Mod 6) *
        ' 10 = 30, shown 8:30. Byte 10 is the weekday mask for period 1, and bit i adds
        ' WeekdaysList(i).
        strTemp = strTemp & vbCrLf & My.Resources.Resources.FreeAccessPeriod & " 1: " & (Data(11) \ 6).ToString & ":" & ((Data(11) Mod 6) * 10).ToString("D2") & " - " & (Data(12) \ 6).ToString & ":" & ((Data(12) Mod 6) * 10).ToString("D2")
        For i As Integer = 0 To 7
            If (Data(10) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysList(i)
            End If
        Next
        strTemp = strTemp & vbCrLf & My.Resources.Resources.FreeAccessPeriod & " 2: " & (Data(14) \ 6).ToString & ":" & ((Data(14) Mod 6) * 10).ToString("D2") & " - " & (Data(15) \ 6).ToString & ":" & ((Data(15) Mod 6) * 10).ToString("D2")
        For i As Integer = 0 To 7
            If (Data(13) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysList(i)
            End If
        Next
        ' Byte 6 is a flag byte, one line per bit; bit value 32 is not shown.
        strTemp = strTemp & vbCrLf & My.Resources.Resources.AcceptToggleCards & " - " & ((Data(6) And 1) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.IgnoreTimeTestriction & " - " & ((Data(6) And 2) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.EnablePrivacy & " - " & ((Data(6) And 4) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.OpenOnBadClock & " - " & ((Data(6) And 8) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Holidays & " - " & ((Data(6) And 16) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Backlight & " - " & ((Data(6) And 64) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.SignalBadClock & " - " & ((Data(6) And &H80) > 0).ToString
        ' The low three bits of byte 7 give the Classic sector, 0 meaning disabled; bits 6 and 7
        ' are the flags that follow.
        strTemp = strTemp & String.Format("{0}Mifare Classic sector: {1}", vbCrLf, If((Data(7) And 7) <> 0, (Data(7) And 7).ToString, My.Resources.Resources.DisableX))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.SaveUserEvents & ": " & If((Data(7) And &H40) > 0, My.Resources.Resources.EnabledX, My.Resources.Resources.DisableX)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.UpdateClock & " - " & ((Data(7) And &H80) > 0).ToString
        ' Byte 32 is the DST shift in minutes, 0 meaning off: 90 shows 01:30.
        If Data(32) = 0 Then
            strTemp = strTemp & vbCrLf & "DST OFF"
        Else
            strTemp = strTemp & vbCrLf & "DST delta = " & (Data(32) \ 60).ToString("D2") & ":" & (Data(32) Mod 60).ToString("D2")
            ' The day byte keeps a day number above bit 3 and a weekday in the low three bits: 43
            ' gives day 5 and WeekdayName(4) with Sunday as day 1, Wednesday. In the next byte the
            ' low three bits are the week, bits 3-6 the month and bit 7 the fixed-date flag: 138
            ' gives week 2, month 1, True.
            strTemp = strTemp & vbCrLf & "DST Start Day = " & CByte(Data(33) >> 3) & ", " & WeekdayName(1 + (Data(33) And 7), False, FirstDayOfWeek.Sunday)
            strTemp = strTemp & vbCrLf & "DST Start Week = " & (Data(34) And 7) & ", Month = " & (CByte(Data(34) >> 3) And 15) & ", Fixed data rule = " & (Data(34) > 127)
            ' Time of day in minutes, low byte first: 30 and 2 give 30 + 512 = 542, shown 09:02.
            intTemp = Data(35) + Data(36) * 256
            strTemp = strTemp & vbCrLf & "DST Start Time of the day = " & (intTemp \ 60).ToString("D2") & ":" & (intTemp Mod 60).ToString("D2")
            ' The second rule uses bytes 37-40 with the same encoding.
            strTemp = strTemp & vbCrLf & "DST Start Day = " & CByte(Data(37) >> 3) & ", " & WeekdayName(1 + (Data(37) And 7), False, FirstDayOfWeek.Sunday)
            strTemp = strTemp & vbCrLf & "DST Start Week = " & (Data(38) And 7) & ", Month = " & (CByte(Data(38) >> 3) And 15) & ", Fixed data rule = " & (Data(38) > 127)
            intTemp = Data(39) + Data(40) * 256
            strTemp = strTemp & vbCrLf & "DST Start Time of the day = " & (intTemp \ 60).ToString("D2") & ":" & (intTemp Mod 60).ToString("D2")
        End If

        ' Bytes 41-44 are read as a 32-bit value and passed to SecondsToDate; byte 47 is the
        ' holiday count.
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repTime & " - " & SecondsToDate(BitConverter.ToUInt32(Data.ToArray, 41))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Holidays & ": " & Data(47).ToString
        ' All 24 slots are listed whatever the count says; slot i uses bytes 48 + 4i to 51 + 4i as
        ' day, month, day, month, with months named by the resource "Month" plus the number. Slot
        ' 3 (i = 2) reads bytes 56-59.
        For i As Integer = 0 To 23
            strTemp = strTemp & vbCrLf & i + 1 & ": " & Data(i * 4 + 48).ToString & " " & My.Resources.Resources.ResourceManager.GetString("Month" & Data(i * 4 + 49)) & " - " & Data(i * 4 + 50).ToString & " " & My.Resources.Resources.ResourceManager.GetString("Month" & Data(i * 4 + 51))
        Next
        MsgBox(strTemp)
    End Sub

    ''' <summary>
    ''' Builds, without showing it, the text for an own-format user card; ReadCardData puts it in
    ''' frmCardDetails. Data is the decrypted Classic blocks or the Ultralight first read, and must
    ''' reach byte 103 for the door bitmap.
    ''' </summary>
    Public Function ShowUserCardData(Data() As Byte, ResaultGetCardID As CardIDDetails) As String
        On Error Resume Next
        Dim strTemp As String
        Dim lngTemp As UInt32
        Dim dtblDoors As DataTable
        Dim rowTemp As DataRow

        ' The heading names OEM.ReaderGroups(0); ShowUserCardDataUZ uses ReaderGroups(1).
        strTemp = String.Format("**** {0} ****", OEM.ReaderGroups(0))
        ' Byte 3 packs the access type in its top three bits, read with >> 5, and flags in its low
        ' five: &H45 is access type 2 with the OverridePrivacy and PublicAccess247 bits set.
        strTemp = strTemp & vbCrLf & String.Format("{0}: {1}", My.Resources.Resources.AccessType, My.Resources.Resources.ResourceManager.GetString("AccessType" & (Data(3) >> 5).ToString))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        If ResaultGetCardID.MifareType = MifareTypes.UltraLight_EV1 Then
            strTemp = strTemp & " " & ResaultGetCardID.Version & ", " & ResaultGetCardID.Size \ 1024 & "K"
        End If
        ' The owner comes from getUserFromCard with the card ID string, not from the card bytes.
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Owner & " - " & getUserFromCard(ResaultGetCardID.IDString).UserName
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Devices & ": " & OEM.ReaderGroups(0)

        strTemp = strTemp & vbCrLf & vbCrLf & My.Resources.Resources.OverridePrivacy & ": " & ((Data(3) And 1) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Keep3SecOpen & ": " & ((Data(3) And 2) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.PublicAccess247 & ": " & ((Data(3) And 4) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.GuestAccess247 & ": " & ((Data(3) And 8) > 0).ToString
        strTemp = strTemp & vbCrLf & My.Resources.Resources.UnlimitedCredit & ": " & ((Data(3) And 16) > 0).ToString

        ' Validity hours use ten-minute steps but append a literal 0 to the remainder: 51 shows
        ' 8:30 and 49 shows 8:10.
        strTemp = strTemp & vbCrLf & vbCrLf & My.Resources.Resources.ValidityHours & " 1: " & Data(5) \ 6 & ":" & Data(5) Mod 6 & "0 - " & Data(6) \ 6 & ":" & Data(6) Mod 6 & "0"
        strTemp = strTemp & vbCrLf & My.Resources.Resources.ValidityDays & " 1: "
        For i As Integer = 0 To 7
            If (Data(4) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysList(i)
            End If
        Next
        strTemp = strTemp & vbCrLf & vbCrLf & My.Resources.Resources.ValidityHours & " 2: " & Data(8) \ 6 & ":" & Data(8) Mod 6 & "0 - " & Data(9) \ 6 & ":" & Data(9) Mod 6 & "0"
        strTemp = strTemp & vbCrLf & My.Resources.Resources.ValidityDays & " 2: "
        For i As Integer = 0 To 7
            If (Data(7) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysList(i)
            End If
        Next
        ' Bytes 10-12 and 13-15 each hold a 24-bit count of five-minute steps from 1 January 1970;
        ' reading four bytes and masking with 16777215 keeps three. A count of 100 gives 30000
        ' seconds, 08:20 on 1 January 1970.
        lngTemp = (BitConverter.ToUInt32(Data, 10) And 16777215) * 300UI
        strTemp = strTemp & vbCrLf & vbCrLf & String.Format("{0}: {1}", My.Resources.Resources.repValidFrom, (New Date(1970, 1, 1)).AddSeconds(lngTemp))
        lngTemp = (BitConverter.ToUInt32(Data, 13) And 16777215) * 300UI
        strTemp = strTemp & String.Format(" - {0}", (New Date(1970, 1, 1)).AddSeconds(lngTemp))

        ' Credit is bytes 16-17, low byte first; bytes 18-24 are shown as hex, followed by byte 47
        ' in decimal.
        strTemp = strTemp & vbCrLf & String.Format("{0}: {1}", My.Resources.Resources.Credit, BitConverter.ToUInt16(Data, 16))
        strTemp = strTemp & vbCrLf & String.Format("{0}: {1:X2}{2:X2}{3:X2}{4:X2}{5:X2}{6:X2}{7:X2}, {8}{9}", My.Resources.Resources.ReplaceCard, Data(18), Data(19), Data(20), Data(21), Data(22), Data(23), Data(24), Data(47), vbCrLf)

        ' One doors table serves both the room list and the door bitmap below; in the query case
        ' it holds every door.
        If KeyManagerSettings.DBIsAccess Then
            dtblDoors = gdtDoors
        Else
            dtblDoors = fnSet_DA_Doors("SELECT * FROM Doors")
        End If

        ' The access type decides what bytes 32-47 mean: 0 five 24-bit door numbers, 1 eight
        ' 16-bit floor numbers, 2 sixteen one-byte building numbers; other types skip this
        ' section. Zero entries are not listed, and numbers without a row show "?".
        Select Case CByte(Data(3) >> 5)
            Case 0
                strTemp = strTemp & vbCrLf & If(Alrevo, My.Resources.Resources.AlrevoRooms, My.Resources.Resources.Rooms)
                Dim intDoor(4) As Integer
                ' ToInt32 reads four bytes, so the mask drops the byte that starts the next
                ' number; the fifth read touches byte 47 but masks it away.
                intDoor(0) = BitConverter.ToInt32(Data, 32) And 16777215
                intDoor(1) = BitConverter.ToInt32(Data, 35) And 16777215
                intDoor(2) = BitConverter.ToInt32(Data, 38) And 16777215
                intDoor(3) = BitConverter.ToInt32(Data, 41) And 16777215
                intDoor(4) = BitConverter.ToInt32(Data, 44) And 16777215

                For i As Integer = 0 To 4
                    If intDoor(i) > 0 Then
                        Dim strDoor As String = "?"
                        rowTemp = dtblDoors.Rows.Find(intDoor(i))
                        If rowTemp IsNot Nothing Then strDoor = rowTemp.Item("Name").ToString
                        strTemp = strTemp & vbCrLf & vbTab & intDoor(i) & " - " & strDoor
                    End If
                Next
            Case 1
                strTemp = strTemp & vbCrLf & My.Resources.Resources.Floors
                Dim intFloor(7) As Integer
                intFloor(0) = BitConverter.ToUInt16(Data, 32)
                intFloor(1) = BitConverter.ToUInt16(Data, 34)
                intFloor(2) = BitConverter.ToUInt16(Data, 36)
                intFloor(3) = BitConverter.ToUInt16(Data, 38)
                intFloor(4) = BitConverter.ToUInt16(Data, 40)
                intFloor(5) = BitConverter.ToUInt16(Data, 42)
                intFloor(6) = BitConverter.ToUInt16(Data, 44)
                intFloor(7) = BitConverter.ToUInt16(Data, 46)
                Dim dtblFloors As DataTable
                If Not KeyManagerSettings.DBIsAccess Then
                    dtblFloors = fnSet_DA_Floors("SELECT * FROM Floors WHERE RedBr IN (" & String.Join(", ", Array.ConvertAll(intFloor, Function(x As Integer) x.ToString)) & ")")
                Else
                    ' The Access path filters the cached floors table to the listed numbers and
                    ' keys the copy on RedBr so Rows.Find works on it.
                    dtblFloors = gdtFloors.Select(String.Format("RedBr IN ({0})", String.Join(", ", Array.ConvertAll(intFloor, Function(x As Integer) x.ToString)))).CopyToDataTable
                    dtblFloors.PrimaryKey = New DataColumn() {dtblFloors.Columns("RedBr")}
                End If
                For i As Integer = 0 To intFloor.Count - 1
                    If intFloor(i) > 0 Then
                        Dim strFloor As String = "?"
                        rowTemp = dtblFloors.Rows.Find(intFloor(i))
                        If rowTemp IsNot Nothing Then strFloor = rowTemp.Item("Name").ToString
                        strTemp = strTemp & vbCrLf & i + 1 & ": " & strFloor & " - " & CStr(intFloor(i))
                    End If
                Next
            Case 2
                strTemp = strTemp & vbCrLf & My.Resources.Resources.repBuilding
                Dim bytBuilding(15) As Byte
                ' ConstrainedCopy copies all 16 bytes or none, so a short Data fails here instead
                ' of filling the list partly.
                Array.ConstrainedCopy(Data, 32, bytBuilding, 0, 16)
                Dim dtblBuildings As DataTable
                If Not KeyManagerSettings.DBIsAccess Then
                    dtblBuildings = fnSet_DA_Buildings("SELECT * FROM Buildings WHERE RedBr IN (" & String.Join(", ", Array.ConvertAll(bytBuilding, Function(x As Byte) x.ToString)) & ")")
                Else
                    dtblBuildings = gdtBuildings.Select(String.Format("RedBr IN ({0})", String.Join(", ", Array.ConvertAll(bytBuilding, Function(x As Byte) x.ToString)))).CopyToDataTable
                    dtblBuildings.PrimaryKey = New DataColumn() {dtblBuildings.Columns("RedBr")}
                End If
                For i As Integer = 0 To 15
                    If bytBuilding(i) > 0 Then
                        Dim strBuilding As String = "?"
                        rowTemp = dtblBuildings.Rows.Find(bytBuilding(i))
                        If rowTemp IsNot Nothing Then strBuilding = rowTemp.Item("Name").ToString
                        strTemp = strTemp & vbCrLf & i + 1 & ": " & strBuilding & " - " & bytBuilding(i)
                    End If
                Next
        End Select
        strTemp = strTemp & vbCrLf & If(Alrevo, My.Resources.Resources.AlrevoDoors, My.Resources.Resources.Doors)
        ' Only the first eight bytes of each 16-byte block from offset 48 form the bitmap: 48-55,
        ' 64-71, 80-87 and 96-103, 32 bytes or 256 bits.
        Dim bytDoors(31) As Byte
        For i As Integer = 0 To 3
            Array.ConstrainedCopy(Data, 48 + i * 16, bytDoors, i * 8, 8)
        Next
        Dim BitDoors As New BitArray(bytDoors)

        ' BitArray counts bits from the low bit of byte 0, and bit i means door &HFF0100 + i, as the
        ' card writer numbers them. Bit 10 (byte 1, value 4) is door 16711946. Bit 0 is not checked.
        For i As Integer = 1 To 255
            If BitDoors(i) Then
                Dim intDoor As Integer = &HFF0100 + i
                Dim strDoor As String = "?"
                rowTemp = dtblDoors.Rows.Find(intDoor)
                If rowTemp IsNot Nothing Then strDoor = rowTemp.Item("Name").ToString
                strTemp = strTemp & vbCrLf & vbTab & strDoor & " - " & intDoor
            End If
        Next

        Return strTemp
    End Function
    ''' <summary>
    ''' Builds the text for UZ-format user data, 96 bytes read raw from the card. Multi-byte fields
    ''' are stored high byte first, so the method reverses them inside Data itself, which the
    ''' caller's array also shows, before reading them with BitConverter.
    ''' </summary>
    Public Function ShowUserCardDataUZ(Data() As Byte, ResaultGetCardID As CardIDDetails) As String
        On Error Resume Next
        Dim strTemp As String
        Dim dtblDoors As DataTable

        strTemp = String.Format("**** {0} ****", OEM.ReaderGroups(1))
        strTemp = strTemp & My.Resources.Resources.CardType & " - " & My.Resources.Resources.CardHolder

        ' The header is checked before any reversal, so a mismatch returns with Data unchanged and
        ' only the heading and a WrongHeader line.
        If Data(0) <> UZDefaults.AuthorisationHeader(0) Or Data(1) <> UZDefaults.AuthorisationHeader(1) Then
            strTemp = strTemp & vbCrLf & My.Resources.Resources.WrongHeader
            Return strTemp
        End If

        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        If ResaultGetCardID.MifareType = MifareTypes.UltraLight_EV1 Then
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version
        End If
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Devices & ": " & OEM.ReaderGroups(1)
        ' After these swaps BitConverter, on a little-endian machine, reads bytes 4-5, 16-19 and
        ' 20-23 in the card's order: stored 12 34 hex at 4-5 becomes 34 12 and reads as &H1234.
        Array.Reverse(Data, 2, 2)
        Array.Reverse(Data, 4, 2)
        Array.Reverse(Data, 16, 4)
        Array.Reverse(Data, 20, 4)

        strTemp = strTemp & vbCrLf & My.Resources.Resources.UserID & ": " & Hex(BitConverter.ToUInt16(Data, 4))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Generation & ": " & Data(6)
        ' The low nibble of byte 7 picks the resource UZCardFunction plus the number; bit value 16
        ' is the 24/7 flag.
        strTemp = strTemp & vbCrLf & String.Format("{0}: {1}", My.Resources.Resources.FunctionX, My.Resources.Resources.ResourceManager.GetString("UZCardFunction" & (Data(7) And 15).ToString))
        strTemp = strTemp & vbCrLf & My.Resources.Resources.UZAccess247 & ": " & ((Data(7) And 16) > 0).ToString
        ' Times are ten-minute steps added to midnight: 51 becomes 510 minutes, shown 08:30. Byte
        ' 8 is the weekday mask for zone 1 and byte 11 for zone 2.
        strTemp = strTemp & vbCrLf & String.Format("{0}{1} 1: {2} - {3} / ", vbCrLf, My.Resources.Resources.TimeZone, Format(New Date(2000, 1, 1).AddMinutes(Data(9) * 10UI), "HH:mm"), Format(New Date(2000, 1, 1).AddMinutes(Data(10) * 10UI), "HH:mm"))
        For i As Integer = 0 To 7
            If (Data(8) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysListUZ(i)
            End If
        Next

        strTemp = strTemp & vbCrLf & String.Format("{0}{1} 2: {2} - {3}", vbCrLf, My.Resources.Resources.TimeZone, Format(New Date(2000, 1, 1).AddMinutes(Data(12) * 10UI), "HH:mm"), Format(New Date(2000, 1, 1).AddMinutes(Data(13) * 10UI), "HH:mm"))
        For i As Integer = 0 To 7
            If (Data(11) And (1 << i)) > 0 Then
                strTemp = strTemp & ", " & WeekdaysListUZ(i)
            End If
        Next

        ' The start comes from bytes 20-23 and the end from 16-19, each as seconds after 1 January
        ' 1970.
        strTemp = strTemp & vbCrLf & String.Format("{0}: {1} - ", My.Resources.Resources.repValidFrom, (New Date(1970, 1, 1)).AddSeconds(BitConverter.ToUInt32(Data, 20)))
        strTemp = strTemp & String.Format("{0}", (New Date(1970, 1, 1)).AddSeconds(BitConverter.ToUInt32(Data, 16)))

        strTemp = strTemp & vbCrLf & String.Format("{0}: ", My.Resources.Resources.CommonDoorGroups)
        ' Bytes 32-63 are reversed as a whole, so BitArray bit i is bit i Mod 8 of stored byte 63
        ' - i \ 8: group 9 is bit 1 of byte 62.
        Dim bytDoorsGroup(31) As Byte
        Array.ConstrainedCopy(Data, 32, bytDoorsGroup, 0, 32)
        Array.Reverse(bytDoorsGroup)
        Dim bitDoorsGroup As New BitArray(bytDoorsGroup)
        Dim dtblDGRow As DataRow
        Dim dtblDoorGroups As DataTable
        If KeyManagerSettings.DBIsAccess Then
            dtblDoorGroups = gdtDoorGroups
        Else
            dtblDoorGroups = fnSet_DA_DoorGroups()
        End If
        ' Groups 1 to 255 are listed, with an empty name when the table has no row; bit 0 is not a
        ' group but the all-rooms flag tested below.
        For i As Integer = 1 To 255
            dtblDGRow = dtblDoorGroups.Rows.Find(i)
            If bitDoorsGroup(i) Then
                strTemp = strTemp & vbCrLf & vbTab & i & " - " & If(IsNothing(dtblDGRow), "", dtblDGRow("Name"))
            End If
        Next
        ' With bit 0 set the card is shown as valid for all rooms of ReaderGroups(1), and the room
        ' list from byte 14 on is not read.
        If bitDoorsGroup(0) Then
            strTemp = strTemp & vbCrLf & If(Alrevo, My.Resources.Resources.AlrevoRooms, My.Resources.Resources.Rooms) & ": " & My.Resources.Resources.AccessType3 & " (" & OEM.ReaderGroups(1) & ")"
        Else
            ' Byte 14 is the room count; room IDs follow from byte 64 as pairs, high byte first,
            ' so a count of 3 reads 64-65, 66-67 and 68-69.
            strTemp = strTemp & vbCrLf & If(Alrevo, My.Resources.Resources.AlrevoRooms, My.Resources.Resources.Rooms) & ": " & Data(14)
            If Data(14) > 0 Then
                Dim rowDoors As DataRow
                Dim dtblDoors1 As DataTable
                If Not KeyManagerSettings.DBIsAccess Then
                    dtblDoors1 = fnSet_DA_Doors("SELECT RedBr, Name, UZID FROM Doors WHERE UZID > 0")
                Else
                    dtblDoors1 = gdtDoors
                End If
                dtblDoors = dtblDoors1
                ' Rooms are matched on the UZID column with DataTable.Select, since Rows.Find
                ' searches only the primary key; an unknown ID shows an empty name.
                For i As Integer = 64 To 63 + Data(14) * 2 Step 2
                    Dim UZID As UInt16 = CUShort((CInt(Data(i)) << 8) + Data(i + 1))
                    rowDoors = dtblDoors.Select(String.Format("UZID = {0}", UZID)).FirstOrDefault
                    strTemp = strTemp & vbCrLf & vbTab & If(IsNothing(rowDoors), "", rowDoors("Name").ToString) & " - " & UZID
                Next

            End If
        End If
        Array.Reverse(Data, 2, 2)
        Array.Reverse(Data, 4, 2)
        Array.Reverse(Data, 16, 4)
        Return strTemp
    End Function

    ''' <summary>
    ''' Shows a clock card: the door from bytes 3-5 (0 meaning every lock), the time from bytes
    ''' 16-19 through SecondsToDate, and DST rules in bytes 7-15 with the encoding of
    ''' ShowConfigData's bytes 32-40.
    ''' </summary>
    Public Sub ShowClockCardData(Data() As Byte, ResaultGetCardID As CardIDDetails)
        On Error Resume Next
        Dim strTemp As String
        Dim intTemp As Integer
        Dim dtblDoors As DataTable
        Dim rowTemp As DataRow

        strTemp = My.Resources.Resources.CardType & ": " & My.Resources.Resources.ClockCard
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version
        ' Same 24-bit door number as in ShowConfigData, built with shifts: 16, 2, 1 give 66064.
        intTemp = Data(3) + (CInt(Data(4)) << 8) + (CInt(Data(5)) << 16)
        If intTemp > 0 Then
            If KeyManagerSettings.DBIsAccess Then
                dtblDoors = gdtDoors
            Else
                dtblDoors = fnSet_DA_Doors("SELECT * FROM Doors WHERE RedBr = " & intTemp)
            End If
            rowTemp = dtblDoors.Rows.Find(intTemp)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & If(IsNothing(rowTemp), My.Resources.Resources.Unknown, rowTemp.Item("Name").ToString)
        Else
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & My.Resources.Resources.ValidForAllLocks
        End If
        ' Byte 6 only changes the label: 0 shows ReadClockFromLock, any other value the plain time
        ' label; the time is shown either way.
        strTemp = strTemp & vbCrLf & If(Data(6) = 0, My.Resources.Resources.ReadClockFromLock, My.Resources.Resources.repTime) & ": " & SecondsToDate(BitConverter.ToUInt32(Data, 16))

        If Data(7) = 0 Then
            strTemp = strTemp & vbCrLf & "DST OFF"
        Else
            strTemp = strTemp & vbCrLf & "DST delta = " & (Data(7) \ 60).ToString("D2") & ":" & (Data(7) Mod 60).ToString("D2")
            strTemp = strTemp & vbCrLf & "DST Start Day = " & CByte(Data(8) >> 3) & ", " & WeekdayName(1 + (Data(8) And 7), False, FirstDayOfWeek.Sunday)
            strTemp = strTemp & vbCrLf & "DST Start Week = " & (Data(9) And 7) & ", Month = " & (CByte(Data(9) >> 3) And 15) & ", Fixed data rule = " & (Data(9) > 127)
            intTemp = Data(10) + Data(11) * 256
            strTemp = strTemp & vbCrLf & "DST Start Time of the day = " & (intTemp \ 60).ToString("D2") & ":" & (intTemp Mod 60).ToString("D2")
            strTemp = strTemp & vbCrLf & "DST Start Day = " & CByte(Data(12) >> 3) & ", " & WeekdayName(1 + (Data(12) And 7), False, FirstDayOfWeek.Sunday)
            strTemp = strTemp & vbCrLf & "DST Start Week = " & (Data(13) And 7) & ", Month = " & (CByte(Data(13) >> 3) And 15) & ", Fixed data rule = " & (Data(13) > 127)
            intTemp = Data(14) + Data(15) * 256
            strTemp = strTemp & vbCrLf & "DST Start Time of the day = " & (intTemp \ 60).ToString("D2") & ":" & (intTemp Mod 60).ToString("D2")
        End If

        MsgBox(strTemp)
    End Sub
    ''' <summary>
    ''' Shows a clear card: just the door from bytes 3-5, low byte first, with 0 shown as none.
    ''' </summary>
    Public Sub ShowClearCardData(Data() As Byte, ResaultGetCardID As CardIDDetails)
        On Error Resume Next
        Dim strTemp As String
        Dim intTemp As Integer
        Dim dtblDoors As DataTable
        Dim rowTemp As DataRow
        strTemp = My.Resources.Resources.CardType & " - " & My.Resources.Resources.CLearCard
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version

        intTemp = Data(3) + (CInt(Data(4)) << 8) + (CInt(Data(5)) << 16)
        If intTemp > 0 Then
            If KeyManagerSettings.DBIsAccess Then
                dtblDoors = gdtDoors
            Else
                dtblDoors = fnSet_DA_Doors("SELECT * FROM Doors WHERE RedBr = " & intTemp)
            End If
            rowTemp = dtblDoors.Rows.Find(intTemp)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & If(IsNothing(rowTemp), My.Resources.Resources.Unknown, rowTemp.Item("Name").ToString)
        Else
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & My.Resources.Resources.strNone
        End If

        MsgBox(strTemp)
    End Sub

    ''' <summary>
    ''' Shows an event collection card: the door from bytes 3-5 as on the clear card, then the event
    ''' count from bytes 6-7, low byte first.
    ''' </summary>
    Public Sub ShowEventsCardData(Data() As Byte, ResaultGetCardID As CardIDDetails)
        On Error Resume Next
        Dim strTemp As String
        Dim intTemp As Integer
        Dim dtblDoors As DataTable
        Dim rowTemp As DataRow

        strTemp = My.Resources.Resources.CardType & " - " & My.Resources.Resources.EventCollectCard
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version

        strTemp = strTemp & vbCrLf & My.Resources.Resources.EventCollectCard

        intTemp = Data(3) + (CInt(Data(4)) << 8) + (CInt(Data(5)) << 16)
        If intTemp > 0 Then
            If KeyManagerSettings.DBIsAccess Then
                dtblDoors = gdtDoors
            Else
                dtblDoors = fnSet_DA_Doors("SELECT * FROM Doors WHERE RedBr = " & intTemp)
            End If
            rowTemp = dtblDoors.Rows.Find(intTemp)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & If(IsNothing(rowTemp), My.Resources.Resources.Unknown, rowTemp.Item("Name").ToString)
        Else
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & ": " & My.Resources.Resources.strNone
        End If
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Events & ": " & BitConverter.ToUInt16(Data, 6)

        MsgBox(strTemp)
    End Sub
    ''' <summary>
    ''' Shows an own-format blacklist: the count at bytes 3-4, low byte first, and 7-byte card IDs
    ''' packed from offset 160, as ReadCardData builds them from the first read plus the extra
    ''' files.
    ''' </summary>
    Public Sub ShowBlacklistCardData(Data() As Byte, ResaultGetCardID As CardIDDetails)
        On Error Resume Next
        Dim strTemp As String
        Dim intTemp As UInt16
        Dim bytCardID(6) As Byte
        Dim i As Integer
        strTemp = My.Resources.Resources.CardType & " - " & My.Resources.Resources.Blacklist
        strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
        strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ResaultGetCardID.Version

        intTemp = BitConverter.ToUInt16(Data, 3)
        If intTemp = 0 Then
            strTemp = strTemp & vbCrLf & My.Resources.Resources.ClearBlacklist
        Else
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Blacklisted & ": " & BitConverter.ToUInt16(Data, 3)
            ' Entry n starts at 160 + 7n, so a count of 2 reads 160-166 and 167-173; each ID is
            ' printed as 14 hex digits without dashes.
            For i = 160 To 160 + intTemp * 7 - 1 Step 7
                Array.ConstrainedCopy(Data, i, bytCardID, 0, 7)
                strTemp = strTemp & vbCrLf & vbTab & Left(Replace(BitConverter.ToString(bytCardID), "-", ""), 14)
            Next
        End If
        MsgBox(strTemp)
    End Sub

    ''' <summary>
    ''' Shows a UZ configuration card from the 160 bytes ReadCardData joins from two reads; isInit
    ''' only changes the title. Errors are caught and reported with the method name instead of being
    ''' skipped.
    ''' </summary>
    Public Sub ShowConfigDataUZ(Data() As Byte, ResaultGetCardID As CardIDDetails, isInit As Boolean)
        Dim strTemp As String = If(isInit, My.Resources.Resources.InitCard, My.Resources.Resources.ConfigCard)
        Try

            Dim dataUZ(Data.Length - 1) As Byte  'We need both Arrays - Reversed and Non Reversed
            Buffer.BlockCopy(Data, 0, dataUZ, 0, Data.Length)

            ' Bytes 2-3, 4-5, 6-9 and the two 16-byte group masks at 64-79 and 80-95 are stored
            ' high byte first; reversing them lets the little-endian reads below take them as
            ' numbers.
            Array.Reverse(Data, 2, 2)
            Array.Reverse(Data, 4, 2)
            Array.Reverse(Data, 6, 4)
            Array.Reverse(Data, 64, 16)
            Array.Reverse(Data, 80, 16)


            strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
            If ResaultGetCardID.MifareType = MifareTypes.UltraLight_EV1 Then
                strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ": " & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ": " & ResaultGetCardID.Version
            End If
            ' After the swap Data(4) holds the stored low byte: stored 01 02 becomes 02 01, and 2
            ' + 1 * 256 = 258 = &H0102.
            Dim UZID As Integer = Data(4) + Data(5) * 256
            Dim dtblDoors As DataTable
            If KeyManagerSettings.DBIsAccess Then
                dtblDoors = gdtDoors
            Else
                dtblDoors = fnSet_DA_Doors(String.Format("Select * FROM Doors WHERE UZID = {0}", UZID))
            End If
            Dim rowDoors As DataRow = dtblDoors.Select(String.Format("UZID = {0}", UZID)).FirstOrDefault
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & " - " & If(Not IsNothing(rowDoors), rowDoors("Name").ToString, My.Resources.Resources.Unknown)
            ' Bytes 6-9 are a clock value in seconds after 1 January 1970; 0 shows NotSet instead
            ' of a date.
            Dim lngClock As UInt32 = BitConverter.ToUInt32(Data, 6)
            strTemp = strTemp & vbCrLf & String.Format("{0} - {1}", My.Resources.Resources.UpdateClock, If(lngClock <> 0, (New Date(1970, 1, 1)).AddSeconds(lngClock).ToString, My.Resources.Resources.NotSet))
            strTemp = strTemp & vbCrLf & My.Resources.Resources.LockTime & ": " & Data(10).ToString
            ' Byte 11 holds the lock flags. Two are inverted: bit value 1 clear means toggle cards
            ' are accepted, and bit value &H10 clear means user events are saved.
            Dim i As Integer = Data(11)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Toggle & ": " & ((i And &H20) > 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.AcceptToggleCards & " - " & ((i And 1) = 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.IgnoreTimeTestriction & " - " & ((i And 2) > 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.MailBoxMode & " - " & ((i And 4) > 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.DisableFeedback & " - " & ((i And 8) > 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.SaveUserEvents & " - " & ((i And &H10) = 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.ResetKeyCounters & " - " & ((i And &H80) > 0).ToString
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repDoor & " " & My.Resources.Resources.SerialNumber & " - " & Replace(BitConverter.ToString(Data, 12, 4), "-", "")

            ' Free access periods use ten-minute steps as in the own format: byte 16 is the mask
            ' for the times in 17-18, and byte 19 for those in 20-21.
            strTemp = strTemp & vbCrLf & My.Resources.Resources.FreeAccessPeriod & " 1 - " & Data(17) \ 6 & ":" & ((Data(17) Mod 6) * 10).ToString("D2") & " - " & Data(18) \ 6 & ":" & ((Data(18) Mod 6) * 10).ToString("D2") & " "
            For j As Integer = 0 To 7
                If (Data(16) And (1 << j)) > 0 Then
                    strTemp = strTemp & WeekdaysListUZ(j) & ", "
                End If
            Next
            strTemp = strTemp & vbCrLf & My.Resources.Resources.FreeAccessPeriod & " 2 - " & Data(20) \ 6 & ":" & ((Data(20) Mod 6) * 10).ToString("D2") & " - " & Data(21) \ 6 & ":" & ((Data(21) Mod 6) * 10).ToString("D2") & " "
            For j As Integer = 0 To 7
                If (Data(19) And (1 << j)) > 0 Then
                    strTemp = strTemp & WeekdaysListUZ(j) & ", "
                End If
            Next

            ' Byte 31 is the holiday count, each holiday two bytes from 32. The day offset from 1
            ' January 2021 is the low byte plus bit 0 of the high byte times 256; bits 1-5 of the
            ' high byte add the length. Bytes 60, 11 give 316, 13 November 2021, and 11 >> 1 = 5
            ' ends on 18 November.
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Holidays & " - " & Data(31).ToString
            If Data(31) > 0 Then
                Dim dtStart, dtFinish As Date
                For k As Integer = 32 To 31 + Data(31) * 2 Step 2
                    dtStart = New Date(2021, 1, 1).AddDays((Data(k + 1) And 1) * 256 + Data(k))
                    dtFinish = dtStart.AddDays((CByte(Data(k + 1) >> 1)) And 31)
                    strTemp = strTemp & vbCrLf & dtStart.Day & " " & My.Resources.Resources.ResourceManager.GetString("Month" & dtStart.Month.ToString) & " - " & dtFinish.Day & " " & My.Resources.Resources.ResourceManager.GetString("Month" & dtFinish.Month.ToString)
                Next
            End If

            ' Bit 0 of byte 64, after the reversal the last stored byte of that mask, decides
            ' whether door groups are listed.
            If (Data(64) And 1) = 0 Then
                strTemp = strTemp & vbCrLf & My.Resources.Resources.DoorType & ": " & If(Alrevo, My.Resources.Resources.AlrevoRoom, My.Resources.Resources.Room)
                strTemp = strTemp & vbCrLf & My.Resources.Resources.CommonDoorsGroup & ":"
                ' Cleared so the flag bit is not listed as group 128.
                Data(64) = Data(64) And 254UI
                Dim bytTemp As Byte
                Dim intID As Integer
                Dim dtblDGRow As DataRow
                Dim dtblDoorGroups As DataTable
                If KeyManagerSettings.DBIsAccess Then
                    dtblDoorGroups = gdtDoorGroups
                Else

                    dtblDoorGroups = fnSet_DA_DoorGroups()
                End If
                ' Bit j of byte 80 + n is group n * 8 + j; bit j of byte 64 + n in the next loop
                ' is group n * 8 + j + 128.
                For i1 As Integer = 0 To 15
                    bytTemp = Data(i1 + 80)
                    For j As Integer = 0 To 7
                        If (bytTemp And 1 << j) > 0 Then
                            intID = i1 * 8 + j
                            dtblDGRow = dtblDoorGroups.Rows.Find(intID)
                            strTemp = strTemp & vbCrLf & vbTab & intID & " - " & If(Not dtblDGRow Is Nothing, dtblDGRow("Name").ToString, My.Resources.Resources.Unknown)
                        End If
                    Next
                Next
                For i2 As Integer = 0 To 15
                    bytTemp = Data(i2 + 64)
                    For j As Integer = 0 To 7
                        If (bytTemp And 1 << j) > 0 Then
                            intID = i2 * 8 + j + 128
                            dtblDGRow = dtblDoorGroups.Rows.Find(intID)
                            strTemp = strTemp & vbCrLf & vbTab & intID & " - " & If(Not dtblDGRow Is Nothing, dtblDGRow("Name").ToString, My.Resources.Resources.Unknown)
                        End If
                    Next
                Next
            Else
                strTemp = strTemp & vbCrLf & My.Resources.Resources.DoorType & ": " & If(Alrevo, My.Resources.Resources.AlrevoRoom, My.Resources.Resources.Room)
            End If

            ' The form gets the unreversed copy, so its raw view holds the bytes as read.
            Dim frm As New frmCardDetails(strTemp, Nothing, dataUZ)
            frm.ShowDialog()

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Shows a UZ blacklist from one 3408-byte read. The count at bytes 4-5 and the entries from 16
    ''' are two-byte values, high byte first, read directly without reversing. A count of 2 reads
    ''' 16-17 and 18-19; the buffer has room for 1696 entries.
    ''' </summary>
    Public Sub ShowBlacklistCardDataUZ(Data() As Byte, ResaultGetCardID As CardIDDetails)
        Try
            Dim strTemp As String = My.Resources.Resources.CardType & " - " & My.Resources.Resources.Blacklist
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ": " & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ": " & ResaultGetCardID.Version
            Dim BlacklistCount As Integer = Data(4) * 256 + Data(5)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Blacklisted & " " & BlacklistCount & vbCrLf
            Dim blacklist As New List(Of Integer)
            If BlacklistCount > 0 Then
                For i As Integer = 16 To 15 + BlacklistCount * 2 Step 2
                    blacklist.Add(256 * Data(i) + Data(i + 1))
                Next
                strTemp = strTemp & String.Format("{0}{1}", vbCrLf, String.Join(", ", Array.ConvertAll(blacklist.ToArray, Function(x As Integer) x.ToString)))
            End If

            Dim frm As New frmCardDetails(strTemp, Nothing, Data)
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Shows a UZ event collection card. Bytes 4-5 give the device UZID and 6-7 the event count,
    ''' both high byte first; a UZID of 0 shows NotSet and skips the count, and a UZID with no Doors
    ''' row is shown as the number.
    ''' </summary>
    Public Sub ShowEventCardDataUZ(Data() As Byte, ResaultGetCardID As CardIDDetails)
        Try
            Dim strTemp As String = My.Resources.Resources.CardType & " - " & My.Resources.Resources.EventCollectCard
            strTemp = strTemp & vbCrLf & My.Resources.Resources.repCardID & ": " & ResaultGetCardID.IDString & vbCrLf & My.Resources.Resources.CardType & ": " & [Enum].GetName(GetType(MifareTypes), ResaultGetCardID.MifareType)
            strTemp = strTemp & vbCrLf & My.Resources.Resources.Size & ": " & ResaultGetCardID.Size & vbCrLf & My.Resources.Resources.Version & ": " & ResaultGetCardID.Version
            Dim UZID As Integer = Data(4) * 256 + Data(5)
            If UZID = 0 Then
                strTemp = strTemp & vbCrLf & My.Resources.Resources.Device & ": " & My.Resources.Resources.NotSet
            Else
                Dim rowDoors As DataRow
                Dim dtblDoors As DataTable
                If Not KeyManagerSettings.DBIsAccess Then
                    dtblDoors = fnSet_DA_Doors(String.Format("SELECT RedBr, Name, UZID FROM Doors WHERE UZID = {0}", UZID))
                Else
                    dtblDoors = gdtDoors
                End If
                rowDoors = dtblDoors.Select(String.Format("UZID = {0}", UZID)).FirstOrDefault
                If rowDoors Is Nothing Then
                    strTemp = strTemp & vbCrLf & My.Resources.Resources.Device & ": " & UZID
                Else
                    strTemp = strTemp & vbCrLf & My.Resources.Resources.Device & ": " & rowDoors("Name")
                End If
                Dim intEvents As Integer = Data(6) * 256 + Data(7)
                strTemp = strTemp & vbCrLf & My.Resources.Resources.Events & ": " & intEvents
            End If

            Dim frm As New frmCardDetails(strTemp, Nothing, Data)
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
End Module
