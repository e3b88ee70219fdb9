Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports AdvancedDataGridView
Imports DesktopReader
Imports Key_Manager.modDatabase
Imports MigraDoc.DocumentObjectModel
Imports MigraDoc.Rendering
Imports MigraDoc.DocumentObjectModel.Tables
Imports System.Management
Imports System.Reflection

Partial Public Class frmDoors
    Inherits System.Windows.Forms.Form

#Region "UZ Cards"

    ''' <summary>
    ''' Creates the UZ serial card.
    ''' </summary>
    Sub CreateClockCard()
        Dim CID As CardIDDetails
        ' The card holds 21 bytes: project code at 0-1, card type at 2, door at 3-5, write flag at
        ' 6, daylight-saving rule at 7-15 and time at 16-19. Byte 20 is left zero.
        Dim serialcardB(20) As Byte
        Dim exSt As Integer
        Try
            CID = GetCardID(False, False)
            If Not CID.IsCard Then Exit Sub
            'Provjera da li je user card
            If CheckIsItUserCard(CID.IDString) Then
                MsgBox(My.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, serialcardB, 0, 2)
            serialcardB(2) = 210 '210 = d2 time - serial 

            If Not CheckReadLockClock.Checked Then 'Ako NIJE read Lock nego je Set Lock/Clock
                'write to card
                serialcardB(6) = 1
                If CheckClockAllLock.Checked = False Then
                    ' This copies the low three bytes of RedBr. When the all-locks box is checked
                    ' they stay zero.
                    Array.ConstrainedCopy(BitConverter.GetBytes(CInt(rowDoor.Item("RedBr"))), 0, serialcardB, 3, 3)
                End If
                Dim z As TimeZoneInfo = TimeZoneInfo.Local
                If z.SupportsDaylightSavingTime Then
                    Dim adjustments() As TimeZoneInfo.AdjustmentRule = z.GetAdjustmentRules()
                    ' Find the adjustment rule for today's date. 
                    If adjustments.Length > 0 Then
                        For Each adjustmentRule In adjustments
                            ' Only the first rule whose range holds the current moment is used. If
                            ' no rule matches, or the zone has no daylight saving, bytes 7-15 stay
                            ' zero.
                            If Now > adjustmentRule.DateStart AndAlso Now < adjustmentRule.DateEnd Then
                                With adjustmentRule
                                    '===============================
                                    serialcardB(7) = (.DaylightDelta.Hours * 60 + .DaylightDelta.Minutes) And &HFF 'DaylightDeltaInMinutes
                                    ' Bits 0-2 hold the weekday (Sunday = 0) and bits 3-7 the day
                                    ' of month, so the value is at most 6 + (31 << 3) = 254. The
                                    ' next byte holds the week in bits 0-2, the month in bits 3-6
                                    ' and the fixed-date flag in bit 7. Example: a floating rule
                                    ' in week 5 of March gives 5 + (3 << 3) = 29.
                                    serialcardB(8) = (.DaylightTransitionStart.DayOfWeek + (.DaylightTransitionStart.Day << 3)) And &HFF 'Dan u tjednu(ned = 0) + tjedan
                                    serialcardB(9) = (.DaylightTransitionStart.Week + (.DaylightTransitionStart.Month << 3) + If(.DaylightTransitionStart.IsFixedDateRule, 128, 0)) And &HFF 'tjedan + mjesec + fixedDayRule
                                    ' The transition time is stored as minutes after midnight,
                                    ' using the low two bytes, little-endian. Seconds are dropped.
                                    ' Example: 02:00 gives 120.
                                    Buffer.BlockCopy(BitConverter.GetBytes((.DaylightTransitionStart.TimeOfDay.Hour * 60) + .DaylightTransitionStart.TimeOfDay.Minute), 0, serialcardB, 10, 2)
                                    serialcardB(12) = (.DaylightTransitionEnd.DayOfWeek + (.DaylightTransitionEnd.Day << 3)) And &HFF 'Dan u tjednu(ned = 0) + tjedan
                                    serialcardB(13) = (.DaylightTransitionEnd.Week + (.DaylightTransitionEnd.Month << 3) + If(.DaylightTransitionEnd.IsFixedDateRule, 128, 0)) And &HFF 'tjedan + mjesec + fixedDayRule
                                    Buffer.BlockCopy(BitConverter.GetBytes((.DaylightTransitionEnd.TimeOfDay.Hour * 60) + .DaylightTransitionEnd.TimeOfDay.Minute), 0, serialcardB, 14, 2)
                                    '================================
                                End With
                                Exit For
                            End If
                        Next
                    End If
                End If
                '18.04.2019 - Nema veze sto je odabrano, vrijeme upisujemo u svakom slucaju
                'insert set clock & set lock
                Dim DateToInsert As Date
                ' The time is taken from the two pickers, or from the current local time when
                ' CheckCardTime is checked.
                If CheckCardTime.Checked = False Then
                    DateToInsert = dtpCardDate.Value.Date.Add(dtpCardTime.Value.TimeOfDay)
                Else
                    DateToInsert = Now
                End If
                Buffer.BlockCopy(DateToSecondsArray(DateToInsert), 0, serialcardB, 16, 4)

            Else
                ' do nothing becose all other bytes in array are zero
            End If

            'Kreiraj file
            exSt = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, VELLANEX) 'File Id, sFormat.FileSize, 1)
            Select Case exSt
                ' An existing file is accepted and written again from offset 0, so the same card
                ' can be reused.
                Case ConstantsUSB.ErrorCodes.E_DESFIRE_SUCCESS, ConstantsUSB.ErrorCodes.E_DESFIRE_FILE_ALREADY_EXISTS
                    'upiši content
                    exSt = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, serialcardB, 1, VELLANEX)
                    If exSt <> ConstantsUSB.ErrorCodes.E_SUCCESS Then
                        MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), exSt)}")
                        Exit Sub
                    End If
                Case Else
                    MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), exSt)}")
                    Exit Sub
            End Select

            MsgBox(My.Resources.ClockCardCreated)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a 6-byte card: project code, type 209 and the low three bytes of RedBr. It goes into
    ''' the same file 10 as the clock card, and the two differ in byte 2.
    ''' </summary>
    Sub CreateClearCard()
        Dim CID As CardIDDetails
        Dim DeleteB(5) As Byte
        Dim exSt As Integer
        Try
            CID = GetCardID(False, False)
            If Not CID.IsCard Then Exit Sub
            'Provjera da li je user card
            If CheckIsItUserCard(CID.IDString) Then
                MsgBox(My.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, DeleteB, 0, 2)
            DeleteB(2) = 209
            Array.ConstrainedCopy(BitConverter.GetBytes(CInt(rowDoor.Item("RedBr"))), 0, DeleteB, 3, 3)

            'Kreiraj file
            exSt = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, VELLANEX) 'File Id, sFormat.FileSize, 1)
            Select Case exSt
                Case ConstantsUSB.ErrorCodes.E_DESFIRE_SUCCESS, ConstantsUSB.ErrorCodes.E_DESFIRE_FILE_ALREADY_EXISTS
                    'upiši content
                    exSt = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, DeleteB, 1, VELLANEX)
                    If exSt <> ConstantsUSB.ErrorCodes.E_SUCCESS Then
                        MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), exSt)}")
                        Exit Sub
                    End If
                Case Else
                    MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), exSt)}")
                    Exit Sub
            End Select

            MsgBox(My.Resources.ClearCardCreated)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes files 2 and 3 for an Init, Config or ResetToFactoryDefault card. For the
    ''' factory-default card the project code, door ID, time stamp, flags and holidays stay zero,
    ''' the groups are all FF, and the content carries the UZDefaults keys.
    ''' </summary>
    Public Sub CreateConfigCardUZ(CardOption As CardStateUZ)
        'AutoActionArgs: 12,13,14,....
        '001(4 bits per day)     ' This value can contain three parts: day of week, pulse time and lock type:
        '                       ' day of week (bits 0-2) - 1:Sunday,..... 7:Saturday 0: All seven days
        '                       ' pulse time (bits 3-8) - if lock type >= 3 this value from 0 to 63*2 represents time of pulse in seconds. After midnight this value must be reset. If value is 0, only status of open door will be reported
        '                       ' lock type (bit 9) - Value 0 is for closing lock, value 1 is for opening lock asynchronously, value 2 is for closing lock asynchronously, value 3 is for opening lock synchronously and value 4 is for closing lock synchronously.
        Dim CID As CardIDDetails
        Dim XPRSector2 As Byte
        Dim tempKey(5) As Byte
        Dim dbHeader(15) As Byte
        Dim Flags As Integer
        Dim HolidaysBytes(15) As Byte
        Dim HolidaysArray(16) As Integer
        Dim HolidaysBytes1(15) As Byte
        Dim HolidaysBytes2(15) As Byte
        Dim RFHeader(15) As Byte
        Dim ApplicationIDs(15) As Byte
        Dim LoopAutoAction As Integer
        Dim HolidaysCount As Integer
        Dim DoorGroupBytes1(15) As Byte
        Dim DoorGroupBytes2(15) As Byte
        Dim RGroupID As Integer
        Dim dataToSaveArray As Byte()
        Dim ExSt As Integer
        Dim CloneStamp(15) As Byte
        Dim KEY1B(15) As Byte
        Try
            CID = GetCardID(False, False)
            If Not CID.IsCard Then Exit Sub
            'Provjera da li je user card
            If CheckIsItUserCard(CID.IDString) Then
                MsgBox(My.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If
            ' XPRSector must be 250 or less so that XPRSector2 + 2 still fits in a Byte.
            XPRSector2 = XPRSector + 3

            '=====================
            tempKey = {VELLANEX(0), VELLANEX(1), VELLANEX(2), VELLANEX(3), VELLANEX(4), VELLANEX(5)}
            'Prva četiri bajta se koriste osim ako nije factory default
            dbHeader(0) = UZDefaults.ProjectHeader(0)
            dbHeader(1) = UZDefaults.ProjectHeader(1)
            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, dbHeader, 2, 2)
                Array.ConstrainedCopy(BitConverter.GetBytes(CInt(rowDoor.Item("UZID"))), 0, dbHeader, 4, 2)
            End If


            Dim DateToInsert As Date
            If CheckCardTime.Checked = False Then
                DateToInsert = dtpCardDate.Value.Date.Add(dtpCardTime.Value.TimeOfDay)
            Else
                DateToInsert = Now
            End If

            If CardOption = CardStateUZ.Init Then
                ' This counts seconds since 1970-01-01 from local time, not UTC. CUInt throws for
                ' a date before 1970, and the Catch reports it before anything is written.
                Array.ConstrainedCopy(BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, #1/1/1970#, DateToInsert))), 0, dbHeader, 6, 4)
            End If

            If CardOption = CardStateUZ.Config Then
                If CheckSetClock.Checked = True Then
                    Array.ConstrainedCopy(BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, #1/1/1970#, DateToInsert))), 0, dbHeader, 6, 4)
                End If
            End If

            '15 bajt - timeout door open - Trajanje otključavanja vrata 
            dbHeader(10) = If(CardOption = CardStateUZ.ResetToFactoryDefault, 5, CByte(rowDoor.Item("RelayTime")))

            '16 -flags (bit0: buzzer enabled, bit1: double badge, bit2: lock restore enable, bit3: redundancy enable, bit4: holiday mode enable, 5:unlock timeout enable, 6: no acces restore after unlock, 7: keys counters reset)
            Flags = rowDoor.Item("Options1")
            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                ' Card bit 0 is the inverse of Options1 bit 0, and card bit 4 is the inverse of
                ' Options1 &H400. Bit 1 is copied, bit 2 follows Options1 &H100, and bit 3 is
                ' always set. Adding the values acts like Or because each of these bits is still
                ' clear when it is added.
                If (Flags And &H1) = 0 Then
                    dbHeader(11) = 1
                End If
                '.checked znači enable? za svaki slučaj OR()
                dbHeader(11) = dbHeader(11) Or (Flags And &H2)
                If (Flags And &H100) > 1 Then dbHeader(11) = dbHeader(11) + 4
                dbHeader(11) = dbHeader(11) + 8
                If (Flags And &H400) = 0 Then dbHeader(11) = dbHeader(11) + 16 '//?ako je checked=disabled dodajemo 16 - zato je ovo != option1
                ' A relay time of 0 is replaced by 5, and bit 5 is set.
                If dbHeader(10) = 0 Then
                    dbHeader(10) = 5
                    dbHeader(11) = dbHeader(11) Or (1 << 5)
                End If
                If checkResetKeysCounters.Checked Then dbHeader(11) = dbHeader(11) Or (1 << 7)
            End If
            ' This runs last because it reverses bytes in place. BitConverter gives little-endian
            ' bytes here, so after the reversal the project code, UZID and time stamp are stored
            ' most significant byte first. Example: UZID &H0102 goes from 02 01 to 01 02. Anything
            ' written into these ranges after this point would stay unreversed.
            Array.Reverse(dbHeader, 2, 2) 'Door ID - little endian, a ostalo je big endian
            Array.Reverse(dbHeader, 4, 2) 'Door ID - little endian, a ostalo je big endian
            Array.Reverse(dbHeader, 6, 4) 'time stamp - little endian, a ostalo je big endian


            'Holidays
            ReDim HolidaysBytes(15)
            ReDim HolidaysArray(16)

            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                Dim AutoActionArgs() As String

                AutoActionArgs = Split(rowDoor.Item("AutoAction").ToString(), ",")
                ' AutoAction must hold at least six comma-separated values, each from 0 to 255.
                ' Fewer values or a non-number throws, and nothing is written.
                Dim AutoActionBytes() As Byte = Array.ConvertAll(Of String, Byte)(AutoActionArgs, Function(x As String) CByte(x))

                LoopAutoAction = AutoActionBytes(0)
                ' Bytes 0 and 3 are repacked. Bit 7 stays, bit 0 moves to bit 6, and bits 1-6
                ' shift down to bits 0-5. Example: &H83 becomes &H80 + &H40 + &H01 = &HC1. Bytes
                ' 1, 2, 4 and 5 are copied as stored.
                HolidaysBytes(0) = (LoopAutoAction And &H80)
                HolidaysBytes(0) = HolidaysBytes(0) + ((LoopAutoAction And &H1) << 6)
                HolidaysBytes(0) = HolidaysBytes(0) + ((LoopAutoAction And &H7E) >> 1)

                HolidaysBytes(1) = AutoActionBytes(1)
                HolidaysBytes(2) = AutoActionBytes(2)
                LoopAutoAction = AutoActionBytes(3)
                HolidaysBytes(3) = (LoopAutoAction And &H80)
                HolidaysBytes(3) = HolidaysBytes(3) + ((LoopAutoAction And &H1) << 6)
                HolidaysBytes(3) = HolidaysBytes(3) + ((LoopAutoAction And &H7E) >> 1)

                HolidaysBytes(4) = AutoActionBytes(4)
                HolidaysBytes(5) = AutoActionBytes(5)
                'where:
                'bit 0-2  - Day of week (0=All days, 1=Sunday, ... 7=Saturday)
                'bits 3-8 - Pulse time in x*2 sekundi (0 – 126 sekundi). The value 0 means Status check.
                'bit 9    - Door open type (0=Open relay in close state, until close time expired, 1=Open relay in close state and wait unlock, 2=Open relay in open state until close time expired, 3=Open relay in open state and wait unlock)


                '----Holidays----
                If (Flags And &H10) > 0 Then
                    Dim lstHolidays() As DataRow = If(KeyManagerSettings.DBIsAccess, gdtHolidays, fnSet_DA_Holidays("SELECT * FROM Holidays WHERE HolidayEnabled = TRUE")).Select("HolidayEnabled = TRUE")
                    For Each holiday As DataRow In lstHolidays
                        If HolidaysCount >= 16 Then Exit For
                        HolidaysCount = HolidaysCount + 1 ' Broj praznika
                        ' Using a fixed non-leap year makes the day number independent of the year
                        ' stored with the holiday.
                        Dim DayOfYearFrom As Integer = New Date(2021, CDate(holiday.Item("HolidayStart")).Month, CDate(holiday.Item("HolidayStart")).Day).DayOfYear - 1 ' Hak- 2048 . 11 . day of year - date time day of year pa -1 zato sto je od 0 ne od 1
                        Dim DayOfYearTo As Integer = New Date(2021, CDate(holiday.Item("HolidayEnd")).Month, CDate(holiday.Item("HolidayEnd")).Day).DayOfYear - 1  ' Hak- 2048 . 11 . day of year - date time day of year pa -1 zato sto je od 0 ne od 1
                        If DayOfYearTo < DayOfYearFrom Then DayOfYearTo = DayOfYearTo + 365
                        ' Each entry uses three parts. Bit 15 is always set, bits 9-14 hold the
                        ' length in days and bits 0-8 hold the 0-based start day. Example: 24 to
                        ' 26 December gives 357 and 359, so the entry is &H8000 + (2 << 9) + 357 =
                        ' &H8565.
                        HolidaysArray(HolidaysCount - 1) = &H8000 + ((DayOfYearTo - DayOfYearFrom) << 9) + DayOfYearFrom
                    Next
                End If
                HolidaysBytes(15) = HolidaysCount
            End If
            '-------------

            ReDim HolidaysBytes1(15)
            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                ' Each block holds eight 2-byte little-endian entries, and the second block takes
                ' entries 8-15. Unused slots stay 0.
                For i As Integer = 0 To 8 - 1
                    Array.ConstrainedCopy(BitConverter.GetBytes(HolidaysArray(i)), 0, HolidaysBytes1, i * 2, 2)
                Next
            End If

            ReDim HolidaysBytes2(15)
            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                For i As Integer = 0 To 8 - 1
                    Array.ConstrainedCopy(BitConverter.GetBytes(HolidaysArray(i + 8)), 0, HolidaysBytes2, i * 2, 2)
                Next
            End If

            'Group
            ReDim DoorGroupBytes1(15)
            ReDim DoorGroupBytes2(15)
            If CardOption = CardStateUZ.ResetToFactoryDefault Then
                ' The factory-default card sets every group bit in both blocks.
                Buffer.BlockCopy(AllFFBytes, 0, DoorGroupBytes1, 0, 16)
                Buffer.BlockCopy(AllFFBytes, 0, DoorGroupBytes2, 0, 16)
            Else
                If CInt(rowDoor.Item("DoorType")) = 1 Then 'Door is group leader - add this door to all groups
                    '==== ovo mijenja da ta vrata ulaze u sve grupe ?!
                    DoorGroupBytes1(0) = 1
                Else
                    RGroupID = CInt(rowDoor.Item("DoorGroup"))
                    ' Groups 1-127 go into the second block and 128-255 into the first. Each group
                    ' sets one bit: bit (id Mod 8) of byte (id \ 8), counted before the reversal
                    ' below. Example: group 10 sets bit 2 of byte 1, which becomes byte 14 after
                    ' the reversal. A group of 0 or less sets nothing.
                    If RGroupID > 0 Then
                        If RGroupID < &H80 Then
                            DoorGroupBytes2(RGroupID \ 8) = CByte(2 ^ ((RGroupID Mod 8)))
                        Else
                            RGroupID = RGroupID - &H80
                            DoorGroupBytes1(RGroupID \ 8) = CByte(2 ^ ((RGroupID Mod 8)))
                        End If
                    End If
                End If
                ' The reversal makes byte positions count from the end of each block.
                Array.Reverse(DoorGroupBytes1)
                Array.Reverse(DoorGroupBytes2)
            End If

            'RFID header
            ReDim RFHeader(15)
            RFHeader(0) = UZDefaults.RFHeader(0)
            RFHeader(1) = UZDefaults.RFHeader(1)
            If Not CardOption = CardStateUZ.ResetToFactoryDefault Then
                Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, RFHeader, 2, 2)
            End If
            If CardOption = CardStateUZ.ResetToFactoryDefault Then
                ' The factory-default card carries Key0; every other card carries the first 6
                ' bytes of VELLANEX.
                Array.ConstrainedCopy(UZDefaults.Key0, 0, RFHeader, 4, 6)
            Else
                Array.ConstrainedCopy(tempKey, 0, RFHeader, 4, 6)
            End If
            Array.Reverse(RFHeader, 2, 2)
            'Application ID
            ReDim ApplicationIDs(15)
            If CardOption = CardStateUZ.ResetToFactoryDefault Then
                ApplicationIDs(0) = 1
                ApplicationIDs(1) = 3
                ApplicationIDs(2) = 1
                ApplicationIDs(3) = 3
                ApplicationIDs(4) = 1
                ApplicationIDs(5) = 1
                Array.ConstrainedCopy(UZDefaults.ApplicationID, 0, ApplicationIDs, 8, 3)
                ApplicationIDs(11) = 0
                ApplicationIDs(12) = 16
                ApplicationIDs(15) = 3
            Else
                ApplicationIDs(0) = XPRSector2
                ApplicationIDs(1) = XPRSector2 + &H2
                ApplicationIDs(2) = XPRSector2
                ApplicationIDs(3) = XPRSector2 + &H2
                ApplicationIDs(4) = XPRSector2
                ApplicationIDs(5) = XPRSector2
                Array.ConstrainedCopy(DesfireAPPID, 0, ApplicationIDs, 8, 3)
                ApplicationIDs(11) = 0
                ApplicationIDs(12) = 16
                ApplicationIDs(15) = 3
            End If
            ' The three AID bytes are stored in reverse order.
            Array.Reverse(ApplicationIDs, 8, 3)

            'Key1
            ReDim KEY1B(15)
            If CardOption = CardStateUZ.ResetToFactoryDefault Then
                Array.ConstrainedCopy(UZDefaults.KEY1, 0, KEY1B, 0, 16)
            Else
                Array.ConstrainedCopy(VELLANEX, 0, KEY1B, 0, 16)
            End If


            'Stamp
            ReDim CloneStamp(15)
            Array.ConstrainedCopy(UZDefaults.Stamp, 0, CloneStamp, 0, 12)
            CloneStamp(12) = 7

            'ovo treba[Serial 16][Flags 1][options 1][Handle 2][stamp 4][crc 4][keys 6][rvrijeme 1, ovo je broj praznika][praznici 16][praznici grupe 1][grupa 16][groupflag 1]

            Dim dataToSave As New List(Of Byte)
            dataToSave.AddRange(dbHeader)
            dataToSave.AddRange(HolidaysBytes) 'converted to 4 bytes holidaya by UZ formuar
            dataToSave.AddRange(HolidaysBytes1)
            dataToSave.AddRange(HolidaysBytes2)
            dataToSave.AddRange(DoorGroupBytes1) 'Reverse encoding - 128-155 prva, ostatak nakon 128, ne može se samo 0-160(razlikuje bit vrijednosti) ???
            dataToSave.AddRange(DoorGroupBytes2)

            ' File 2 is 96 bytes, which is exactly the six 16-byte blocks above. File 3 is 64
            ' bytes, the four blocks added below. Adding a block means changing these sizes. The
            ' init card passes UZDefaults.KEY1 as the key; the config and factory-default cards
            ' pass VELLANEX.
            If CardOption = CardStateUZ.Init Then
                ExSt = USBReader.DesfireCreateFile(DesfireAPPID, 2, 96, 1, UZDefaults.KEY1)
            Else
                ExSt = USBReader.DesfireCreateFile(DesfireAPPID, 2, 96, 1, VELLANEX)
            End If
            Select Case ExSt
                Case ConstantsUSB.ErrorCodes.E_DESFIRE_SUCCESS, ConstantsUSB.ErrorCodes.E_DESFIRE_FILE_ALREADY_EXISTS
                    'upiši contenta
                    dataToSaveArray = dataToSave.ToArray                '--------------------------
                    If CardOption = CardStateUZ.Init Then
                        ExSt = USBReader.DesfireWriteFile(DesfireAPPID, 2, 0, dataToSaveArray, 1, UZDefaults.KEY1)
                    Else
                        ExSt = USBReader.DesfireWriteFile(DesfireAPPID, 2, 0, dataToSaveArray, 1, VELLANEX)
                    End If

                    If ExSt <> ConstantsUSB.ErrorCodes.E_SUCCESS Then
                        MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ExSt)}")
                        Exit Sub
                    End If
                Case Else
                    MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ExSt)}")
                    Exit Sub
            End Select

            ' File 2 is written before file 3 is tried. If file 3 fails, the card is left with
            ' only file 2 updated.
            dataToSave.Clear()
            dataToSave.AddRange(RFHeader)
            dataToSave.AddRange(ApplicationIDs)
            dataToSave.AddRange(KEY1B)
            dataToSave.AddRange(CloneStamp)
            If CardOption = CardStateUZ.Init Then
                ExSt = USBReader.DesfireCreateFile(DesfireAPPID, 3, 64, 1, UZDefaults.KEY1)
            Else
                ExSt = USBReader.DesfireCreateFile(DesfireAPPID, 3, 64, 1, VELLANEX)
            End If

            Select Case ExSt
                Case ConstantsUSB.ErrorCodes.E_DESFIRE_SUCCESS, ConstantsUSB.ErrorCodes.E_DESFIRE_FILE_ALREADY_EXISTS
                    'upiši contenta
                    dataToSaveArray = dataToSave.ToArray
                    If CardOption = CardStateUZ.Init Then
                        ExSt = USBReader.DesfireWriteFile(DesfireAPPID, 3, 0, dataToSaveArray, 1, UZDefaults.KEY1)
                    Else
                        ExSt = USBReader.DesfireWriteFile(DesfireAPPID, 3, 0, dataToSaveArray, 1, VELLANEX)
                    End If

                    If ExSt <> ConstantsUSB.ErrorCodes.E_SUCCESS Then
                        MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ExSt)}")
                        Exit Sub
                    End If
                Case Else
                    MsgBox($"{My.Resources.ErrorCreatingDesfireFile}: {[Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ExSt)}")
                    Exit Sub
            End Select

            Select Case CardOption
                Case CardStateUZ.Init
                    MsgBox(My.Resources.InitCardCreated)
                Case CardStateUZ.Config
                    MsgBox(My.Resources.ConfigCardCreated)
                Case CardStateUZ.ResetToFactoryDefault
                    MsgBox(My.Resources.ClearCardCreated)
            End Select

        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub

#End Region

End Class
