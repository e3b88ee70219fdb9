Imports System.Security.Cryptography
Imports DesktopReader
Imports System.Reflection

Module modReadCardData

    ''' <summary>
    ''' Reads the card on the reader in two record formats, XPR and UZ, each with its own success
    ''' flag, and shows details if either succeeded. No card exits silently, and a card type with no
    ''' Case leaves both flags False and shows the cannot-read message.
    ''' </summary>
    Friend Sub ReadCardData()
        Try
            Dim CardID As CardIDDetails

            CardID = GetCardID(True, True)
            If Not CardID.IsCard Then Exit Sub

            Dim xprSuccess As Boolean = False
            Dim uzSuccess As Boolean = False

            Dim cardDataXPR As New List(Of Byte)
            Dim cardDataUZ As New List(Of Byte)

            Select Case CardID.MifareType
                Case CardType.MifareClassic1K_4BK, CardType.MifareClassic4K_32BK
                    Dim CardKey() As Byte
                    ' The 16-byte decryption key comes from the card ID, while the reader
                    ' authenticates with the first six HEP bytes.
                    CardKey = GetEncryptionKey(CardID.IDBytes)

                    Dim authPass(5) As Byte
                    Array.Copy(HEP, authPass, 6)

                    ' Block 0 of CardSector holds the XPR header; 255 is the code treated as a
                    ' successful read.
                    Dim result As ConstantsUSB.ReadBlockResault = USBReader.ReadMifareClassicBlock(&H60, authPass, CardSector, 0)

                    If result.ErrorCode = 255 Then
                        cardDataXPR.AddRange(fnDecrypt(result.BlockData, CardKey))
                        ' Bytes 0 and 1, low byte first, must equal the site's project code and
                        ' byte 2 must be 192; code 4660 (0x1234) needs 34 12 C0. Otherwise no more
                        ' XPR blocks are read and xprSuccess stays False.
                        If CUShort(cardDataXPR(0) + 256 * cardDataXPR(1)) = LoggedSite.ProjectCodeUint AndAlso cardDataXPR(2) = 192 Then
                            ' Filler in place of block index 1, which the loop below skips, so
                            ' blocks from index 2 follow it in card order.
                            cardDataXPR.AddRange(AllFFBytes)
                            For I As Integer = 2 To 6
                                Dim xSector As Byte = CardSector + (I \ 3)
                                Dim xBlock As Byte = I - 3 * (I \ 3)

                                result = USBReader.ReadMifareClassicBlock(&H60, authPass, xSector, xBlock)
                                If result.ErrorCode <> 255 Then Exit For
                                cardDataXPR.AddRange(fnDecrypt(result.BlockData, CardKey))
                                ' Success is set only after the last block, so any failed read
                                ' leaves it False.
                                xprSuccess = I = 6
                            Next
                        End If
                    End If

                    ' The UZ record starts three sectors after CardSector and is read even if XPR
                    ' failed; it is not decrypted.
                    result = USBReader.ReadMifareClassicBlock(&H60, authPass, CardSector + 3, 0)
                    If result.ErrorCode = 255 Then
                        cardDataUZ.AddRange(result.BlockData)
                        ' Only a record whose first two bytes match the authorisation header goes
                        ' on to read its remaining five blocks.
                        If BitConverter.ToUInt16(result.BlockData, 0) = BitConverter.ToUInt16(UZDefaults.AuthorisationHeader, 0) Then
                            For I As Integer = 1 To 5
                                ' I=1 and 2 are blocks 1 and 2 of this sector and I=3 to 5 are
                                ' blocks 0 to 2 of the next, giving six blocks, 96 bytes in all.
                                Dim xSector As Byte = CardSector + 3 + (I \ 3)
                                Dim xBlock As Byte = I - 3 * (I \ 3)
                                result = USBReader.ReadMifareClassicBlock(&H60, authPass, xSector, xBlock)

                                If result.ErrorCode <> 255 Then Exit For
                                cardDataUZ.AddRange(result.BlockData)
                                uzSuccess = I = 5

                            Next
                        End If
                    End If
                Case CardType.DesFireEV1_8K_2K1
                    ' Each file read is preceded by a 20 ms pause.
                    System.Threading.Thread.Sleep(20)
                    Dim result As ConstantsUSB.ReadBlockResault = USBReader.DesfireReadFile(DesfireAPPID, &HA, 0, 160, 1, HEP)

                    If result.ErrorCode = 255 Then
                        ' In this branch XPR data is accepted on byte 2 being 192 alone and used
                        ' as returned, without fnDecrypt or a project code check.
                        xprSuccess = result.BlockData(2) = 192
                        cardDataXPR = result.BlockData.ToList
                    End If

                    System.Threading.Thread.Sleep(20)
                    Dim resultUZ As ConstantsUSB.ReadBlockResault = USBReader.DesfireReadFile(DesfireAPPID, &H0, 0, 96, 1, HEP)
                    If resultUZ.ErrorCode = 255 Then
                        ' The UZ file counts as read on any successful result, with no header
                        ' check.
                        uzSuccess = True
                        cardDataUZ = resultUZ.BlockData.ToList
                    End If

            End Select

            If uzSuccess OrElse xprSuccess Then
                ' The array of a failed format may be empty or partial; ShowCardData picks the
                ' fields it reads by the flags.
                ShowCardData(xprSuccess, uzSuccess, cardDataXPR.ToArray, cardDataUZ.ToArray, CardID.IDString)
            Else
                MessageBox.Show(My.Resources.Resources.CannotReadCard, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error in {0}, Exception:  {1}", MethodBase.GetCurrentMethod.Name, ex.Message), OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Formats both records into one text and shows it modally in frmCardDetails, reading fixed
    ''' byte offsets of the arrays ReadCardData assembles.
    ''' </summary>
    Public Sub ShowCardData(ByVal successXPR As Boolean, ByVal successUZ As Boolean, ByVal CardDataXPR() As Byte, ByVal CardDataUZ() As Byte, ByVal IDString As String)

        Dim cardDataStr As String = String.Format("{0}{1}: {2}", vbNewLine, My.Resources.Description, getUserFromCard(IDString).CardDescription)

        Dim dateOD As DateTime
        Dim dateDO As DateTime
        Dim DoorName As String = "?"

        If successXPR Then
            Dim WX As UInteger
            ' Validity dates are 24-bit counts of 5-minute units since the Unix epoch at offsets
            ' 10 and 13, low byte first. Bytes 20 1C 00 give 7200 units, which is 2,160,000
            ' seconds, 25 days after the epoch.
            WX = (BitConverter.ToUInt32(CardDataXPR, 10) And &HFFFFFFUI) * 300UI
            dateOD = (New DateTime(1970, 1, 1)).AddSeconds(WX)
            WX = (BitConverter.ToUInt32(CardDataXPR, 13) And &HFFFFFFUI) * 300UI
            dateDO = (New DateTime(1970, 1, 1)).AddSeconds(WX)

            ' The door number is the 24-bit value at offset 32; 0 leaves the name as "?".
            Dim xprDoor As Integer = BitConverter.ToInt32(CardDataXPR, 32) And &HFFFFFF

            If xprDoor > 0 Then
                Dim dr As DataRow = gdtDoors.Rows.Find(xprDoor)
                If dr IsNot Nothing Then DoorName = dr.Item("Name").ToString
            End If

        Else
            ' Reached only when the UZ read succeeded. UZ dates are big-endian seconds since the
            ' epoch at 20 (from) and 16 (to), reversed in place so BitConverter reads them on a
            ' little-endian machine.
            Array.Reverse(CardDataUZ, 20, 4)
            dateOD = (New DateTime(1970, 1, 1)).AddSeconds(BitConverter.ToUInt32(CardDataUZ, 20))
            Array.Reverse(CardDataUZ, 16, 4)
            dateDO = (New DateTime(1970, 1, 1)).AddSeconds(BitConverter.ToUInt32(CardDataUZ, 16))
        End If

        ' When UZ data lists rooms, the first room's big-endian ID at 64-65 (01 02 gives 258)
        ' replaces any XPR door name.
        If successUZ AndAlso CardDataUZ(14) > 0 Then
            Dim uzID As UInt16 = (CUShort(CardDataUZ(64)) << 8) + CardDataUZ(65)
            Dim dr As DataRow = gdtDoors.Select(String.Format("UZID = {0}", uzID)).FirstOrDefault
            If dr IsNot Nothing Then DoorName = dr.Item("Name").ToString

        End If
        cardDataStr &= String.Format("{0}{1}{2}: {3}", vbNewLine, vbNewLine, My.Resources.repValidFrom, dateOD)
        cardDataStr &= String.Format("{0}{1}{2}: {3}", vbNewLine, vbNewLine, My.Resources.repValidTo, dateDO)
        cardDataStr &= String.Format("{0}{1}{2}: {3}", vbNewLine, vbNewLine, If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room), DoorName)
        cardDataStr &= String.Format("{0}{1}{2}:", vbNewLine, vbNewLine, My.Resources.TimeZoneForOptionalAccess)
        cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)

        If successXPR Then

            cardDataStr &= String.Format("{0}{1} 1: {2}:{3}0 - {4}:{5}0", vbNewLine, My.Resources.ValidityHours, (CardDataXPR(5) \ 6), CardDataXPR(5) Mod 6, (CardDataXPR(6) \ 6), CardDataXPR(6) Mod 6)
            cardDataStr &= String.Format("{0}{1} 1: ", vbNewLine, My.Resources.ValidityDays)
            For I As Integer = 0 To 7
                If (CardDataXPR(4) And (1 << I)) > 0 Then
                    cardDataStr &= String.Format(", {0}", WeekdaysList(I))
                End If
            Next

            cardDataStr &= String.Format("{0}{1}{2} 2: {3}:{4}0 - {5}:{6}0", vbNewLine, vbNewLine, My.Resources.ValidityHours, (CardDataXPR(8) \ 6), CardDataXPR(8) Mod 6, (CardDataXPR(9) \ 6), CardDataXPR(9) Mod 6)

            cardDataStr &= String.Format("{0}{1} 2: ", vbNewLine, My.Resources.ValidityDays)
            For I As Integer = 0 To 7
                If (CardDataXPR(7) And (1 << I)) > 0 Then
                    cardDataStr &= String.Format(", {0}", WeekdaysList(I))
                End If
            Next

        Else

            ' UZ windows use bytes 9/10 and 12/13 as 10-minute counts formatted HH:mm (51 gives
            ' 08:30), with day masks in bytes 8 and 11. They are shown only when XPR failed.
            cardDataStr &= String.Format("{0}{1} 1: {2} - {3} / ", vbNewLine, My.Resources.TimeZone, Format(New DateTime(2000, 1, 1).AddMinutes(CInt(CardDataUZ(9)) * 10), "HH:mm"), Format(New DateTime(2000, 1, 1).AddMinutes(CInt(CardDataUZ(10)) * 10), "HH:mm"))
            For I As Integer = 0 To 7
                If (CardDataUZ(8) And (1 << I)) > 0 Then
                    cardDataStr &= String.Format(", {0}", WeekdaysListUZ(I))
                End If
            Next

            cardDataStr &= String.Format("{0}{1} 2: {2} - {3}", vbNewLine, My.Resources.TimeZone, Format(New DateTime(2000, 1, 1).AddMinutes(CInt(CardDataUZ(12)) * 10), "HH:mm"), Format(New DateTime(2000, 1, 1).AddMinutes(CInt(CardDataUZ(13)) * 10), "HH:mm"))
            For I As Integer = 0 To 7
                If (CardDataUZ(11) And (1 << I)) > 0 Then
                    cardDataStr &= String.Format(", {0}", WeekdaysListUZ(I))
                End If
            Next

        End If

        cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)

        If successXPR Then
            cardDataStr &= String.Format("{0}{1}{2}:", vbNewLine, vbNewLine, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
            cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)

            Dim TempArr As Byte() = New Byte(31) {}

            For I As Integer = 0 To 3
                Array.ConstrainedCopy(CardDataXPR, 48 + I * 16, TempArr, I * 8, 8)
            Next

            Dim ControllerAccessBytes = New BitArray(TempArr)
            Dim DoorGroupName As String

            For I As Integer = 1 To 255
                If ControllerAccessBytes(I) Then
                    Dim XPRDoor As Integer = &HFF0100 + I
                    DoorGroupName = "?"
                    Dim dr As DataRow = gdtDoors.Rows.Find(XPRDoor)
                    If dr IsNot Nothing Then DoorGroupName = dr.Item("Name").ToString
                    cardDataStr &= String.Format("{0}{1}: {2}  ({3})", vbNewLine, vbTab, DoorGroupName, XPRDoor)
                End If
            Next

            cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)
        End If

        If successUZ Then
            cardDataStr &= String.Format("{0}{1}: ", vbNewLine, My.Resources.CommonDoorGroups)
            cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)

            Dim Temp2Arr As Byte() = New Byte(31) {}
            Array.ConstrainedCopy(CardDataUZ, 32, Temp2Arr, 0, 32)
            Array.Reverse(Temp2Arr)
            Dim DoorGroupsBitArray = New BitArray(Temp2Arr)
            Dim dr As DataRow
            For I As Integer = 1 To 255
                dr = gdtDoorGroups.Rows.Find(I)
                If DoorGroupsBitArray(I) Then
                    cardDataStr &= String.Format("{0}{1}{2} - {3}", vbNewLine, vbTab, I, If(IsNothing(dr), "", dr.Item("Name")))
                End If
            Next

            ' Bit 0 set means access to all rooms. Otherwise byte 14 gives the room count and each
            ' room is a big-endian ID pair from offset 64; a count of 2 reads 64-65 and 66-67.
            If DoorGroupsBitArray(0) Then
                cardDataStr &= String.Format("{0}{1}: {2} ({3})", vbNewLine, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms), My.Resources.AccessType3, (OEM.ReaderGroups(1)))
            Else
                cardDataStr &= String.Format("{0}{1}: {2}", vbNewLine, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms), CardDataUZ(14))
                If CardDataUZ(14) > 0 Then
                    Dim drDoor As DataRow

                    For I As Integer = 64 To 63 + CardDataUZ(14) * 2 Step 2
                        Dim uzID As UInt16 = (CUShort(CardDataUZ(I)) << 8) + CardDataUZ(I + 1)
                        drDoor = gdtDoors.Select(String.Format("UZID = {0}", uzID)).FirstOrDefault
                        cardDataStr &= String.Format("{0}{1}{2} - {3}", vbNewLine, vbTab, If(IsNothing(drDoor), "", drDoor.Item("Name").ToString), uzID)
                    Next
                End If
            End If

            cardDataStr &= String.Format("{0}---------------------------------------------", vbNewLine)
        End If

        Dim dlg As New frmCardDetails(cardDataStr)
        dlg.ShowDialog()

    End Sub
End Module
