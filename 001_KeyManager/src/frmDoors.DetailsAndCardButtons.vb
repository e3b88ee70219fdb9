' Loads a door's database row into the door details form, resets the form to defaults, and turns
' the selected door into reader cards and reset files. fillDoorDetails decodes the row's packed
' fields (the Options1 bit mask and the comma-separated AutoAction list) into controls.
' CreateConfigCardXPR packs those same row fields, plus the local daylight-saving rule, the card
' time and the enabled holidays, into a 160-byte buffer and writes it to a Desfire file through
' USBReader. The card buttons all need a selected rowDoor and choose the XPR or UZ path from the
' row's DeviceModel. dvDeviceModels is shared between filling and clearing, and its RowFilter
' decides whether the model combo gets rebound.
Imports System.IO
Imports DesktopReader

Partial Public Class frmDoors
    Inherits System.Windows.Forms.Form

    Public Sub fillDoorDetails()
        Try
            ' Building and floor apply only to doors of type 1.
            If DoorType = 1 Then
                comboBuildings.SelectedValue = CInt(rowDoor("Building"))
                comboFloors.SelectedValue = CInt(rowDoor("Floor"))
            End If

            txtName.Text = rowDoor("Name").ToString
            ' XPR rows list only models 1, 2 and 9 (open time up to 255). Other rows list models
            ' 6, 7 and 8 (up to 15). The combo is rebound and the limit label changed only when
            ' the filter actually changes, so a door of the same family as the previous one keeps
            ' its binding.
            If IsXPRDevice(CByte(rowDoor("DeviceModel"))) Then
                If dvDeviceModels.RowFilter <> String.Format("RedBr IN {0}", "(1,2,9)") Then
                    dvDeviceModels.RowFilter = String.Format("RedBr IN {0}", "(1,2,9)")
                    ComboDeviceModel.DataSource = New BindingSource(dvDeviceModels, Nothing)
                    lblMaxOpenTime.Text = "255"
                End If

            Else
                If dvDeviceModels.RowFilter <> String.Format("RedBr IN {0}", "(6,7,8)") Then
                    dvDeviceModels.RowFilter = String.Format("RedBr IN {0}", "(6,7,8)")
                    ComboDeviceModel.DataSource = New BindingSource(dvDeviceModels, Nothing)
                    lblMaxOpenTime.Text = "15"
                End If

            End If
            ComboDeviceModel.SelectedValue = CInt(rowDoor("DeviceModel"))

            ComboDoorGroups.SelectedValue = CInt(rowDoor("DoorGroup"))
            txtOpenTime.Text = rowDoor("RelayTime").ToString

            ' Options1 is a bit mask. For example, 1026 = 1024 + 2 checks
            ' CheckIgnoreTimeRestriction and CheckSaveUserEvents and clears the rest. The value 8
            ' is not read here.
            Dim tOptions = CInt(rowDoor("Options1"))
            Check3Sec.Checked = (tOptions And 1) > 0
            CheckIgnoreTimeRestriction.Checked = (tOptions And 2) > 0
            CheckEnablePrivacyButton.Checked = (tOptions And 4) > 0
            CheckHolidays.Checked = (tOptions And 16) > 0
            CheckEnableCredit.Checked = (tOptions And 32) > 0
            CheckBacklight.Checked = (tOptions And 64) > 0
            CheckSignalBadClock.Checked = (tOptions And 128) > 0
            CheckMailbox.Checked = (tOptions And 256) > 0
            checkFeedbackIgnore.Checked = (tOptions And 512) > 0
            CheckSaveUserEvents.Checked = (tOptions And 1024) > 0

            ' A relay time of 0 means toggle mode rather than a timed open.
            CheckToggle.Checked = CByte(rowDoor("RelayTime")) = 0
            txtCreditDecrementValue.Text = CUShort(rowDoor("CreditCost")).ToString

            Dim tDest As Integer()
            ' AutoAction holds six integers: day mask, start hour and end hour for the first
            ' schedule, then the same three for the second. With fewer than six fields, or a
            ' non-numeric one, this throws into the catch below.
            tDest = Array.ConvertAll(Split(rowDoor("AutoAction").ToString, ","), Function(x) CInt(x))

            For index As Integer = 0 To 7
                ' Bit n of the day mask checks day box n. For example, a mask of 5 checks boxes 0
                ' and 2.
                listActionDays(0)(index).Checked = (tDest(0) And 1 << index) > 0
            Next
            ComboStartHour1.SelectedValue = tDest(1)
            ComboEndHour1.SelectedValue = tDest(2)

            For index As Integer = 0 To 7
                listActionDays(1)(index).Checked = (tDest(3) And 1 << index) > 0
            Next
            ComboStartHour2.SelectedValue = tDest(4)
            ComboEndHour2.SelectedValue = tDest(5)
            ' Called by hand so that the controls tied to the credit option follow the value just
            ' loaded.
            CheckEnableCredit_CheckedChanged(Me, Nothing)

            FillExitPath()

        Catch ex As Exception
            ' Any failure while loading leaves the form partly filled and shows the method name
            ' with the message.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try

    End Sub

    Public Sub FillExitPath()
        ' ExitPath is a comma list of RedBr values. A grid row is checked only when its RedBr text
        ' exactly matches an entry, so "12,15" checks 12 and 15 but not 1.
        If (DoorType = 1) AndAlso (dgvExitDoors.Rows.Count > 0) Then
            Dim tExitPathARR As String()
            tExitPathARR = Split(rowDoor("ExitPath").ToString, ",")

            For i As Integer = 0 To dgvExitDoors.Rows.Count - 1
                dgvExitDoors(ColCheck.Index, i).Value = tExitPathARR.Contains(dgvExitDoors(ColRedBr.Index, i).Value.ToString)
            Next
        End If
    End Sub

    Public Sub clearDoorDetails()
        Try
            txtName.Text = ""

            Dim dv As New DataView
            ' The combo gets its own view filtered to models 1, 2 and 9. dvDeviceModels is left
            ' unfiltered, so the next fillDoorDetails sees a changed filter and always rebinds.
            dv = New DataView(gdtDeviceModels, String.Format("RedBr IN {0}", "(1,2,9)"), "RedBr", DataViewRowState.CurrentRows)
            ComboDeviceModel.DataSource = New BindingSource(dv, Nothing)
            dvDeviceModels.RowFilter = String.Empty
            ComboDeviceModel.SelectedIndex = 0

            ComboDoorGroups.SelectedIndex = 0
            CheckToggle.Checked = False
            ' Defaults for a new door: a 3-second open time under the 255 limit of the XPR model
            ' list bound above.
            txtOpenTime.Text = "3"
            lblMaxOpenTime.Text = "255"
            Check3Sec.Checked = False
            CheckIgnoreTimeRestriction.Checked = False
            CheckEnablePrivacyButton.Checked = True
            CheckHolidays.Checked = False
            CheckEnableCredit.Checked = False
            CheckBacklight.Checked = True
            CheckSignalBadClock.Checked = True
            CheckMailbox.Checked = False
            checkFeedbackIgnore.Checked = True
            CheckSaveUserEvents.Checked = True
            txtCreditDecrementValue.Text = "0"

            For index As Integer = 0 To 7
                listActionDays(0)(index).Checked = False
                listActionDays(1)(index).Checked = False
            Next

            ComboStartHour1.SelectedIndex = 0
            ComboEndHour1.SelectedIndex = 0
            ComboStartHour2.SelectedIndex = 0
            ComboEndHour2.SelectedIndex = 0


        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Locks or unlocks the door list, the user buttons, the detail tabs and the exit grid
    ''' together.
    ''' </summary>
    Public Sub EnableControls(ByVal En As Boolean)
        dgvDoors.Enabled = En
        flpUserButtons.Enabled = En
        TabControlDoor.Enabled = En

        dgvExitDoors.Enabled = En
    End Sub

    Private Sub btnInitCard_Click(sender As Object, e As EventArgs) Handles btnInitCard.Click
        ' Every card action needs a selected door, because the model and the data come from
        ' rowDoor.
        If rowDoor Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' The whole form is disabled while the card is written, so no other input interrupts the
        ' reader operation.
        Me.Enabled = False

        If IsXPRDevice(CByte(rowDoor("DeviceModel"))) Then
            ' XPR doors get an init card (False). Other models go through the UZ path with the
            ' Init state.
            CreateConfigCardXPR(False)
        Else
            CreateConfigCardUZ(CardStateUZ.Init)
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnConfigCard_Click(sender As Object, e As EventArgs) Handles btnConfigCard.Click
        If rowDoor Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        If IsXPRDevice(CByte(rowDoor("DeviceModel"))) Then
            ' The same XPR routine with True produces a configuration card instead of an init
            ' card.
            CreateConfigCardXPR(True)
        Else
            CreateConfigCardUZ(CardStateUZ.Config)
        End If

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckTimeValue_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCardTime.CheckedChanged
        ' When CheckCardTime is checked the card takes the current time, so the manual date and
        ' time pickers are disabled.
        Me.dtpCardDate.Enabled = Not Me.CheckCardTime.Checked
        Me.dtpCardTime.Enabled = Not Me.CheckCardTime.Checked
    End Sub

    Private Sub btnClockCard_Click(sender As Object, e As EventArgs) Handles btnClockCard.Click
        If rowDoor Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' Clock cards are made only for XPR models; for other models the button does nothing.
        If IsXPRDevice(CByte(rowDoor("DeviceModel"))) Then
            CreateClockCard()
        End If

        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnClearCard_Click(sender As Object, e As EventArgs) Handles btnClearCard.Click
        If rowDoor Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        ' XPR doors get a clear card. Other models get a UZ card that resets the device to factory
        ' defaults.
        If IsXPRDevice(CByte(rowDoor("DeviceModel"))) Then
            CreateClearCard()

        Else
            CreateConfigCardUZ(CardStateUZ.ResetToFactoryDefault)

        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If rowDoor Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnClearClassic_Click(sender As Object, e As EventArgs) Handles btnClearClassic.Click
        If rowDoor Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor

        CreateConfigCardUZSoClassic()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnMakeResetRFFile_Click(sender As Object, e As EventArgs) Handles btnMakeResetRFFile.Click

        Try

            ' The same list builds both files in turn: first 96 bytes in six 16-byte blocks, then
            ' 64 bytes in four blocks.
            Dim tResetFile As New List(Of Byte)


            Dim tFace_0(15) As Byte
            Array.ConstrainedCopy(UZDefaults.ProjectHeader, 0, tFace_0, 0, 2)
            tFace_0(10) = &H5

            Dim tFace_1_2_3(15) As Byte
            Dim tFace_4(15) As Byte
            Dim tFace_6(15) As Byte

            Array.Copy(AllFFBytes, tFace_4, 16)
            ' Blocks 4 and 6 are all 0xFF. The block 1–3 array is never filled, so the three
            ' copies added below are all zero bytes.
            Array.Copy(AllFFBytes, tFace_6, 16)

            tResetFile.AddRange(tFace_0)
            tResetFile.AddRange(tFace_1_2_3)
            tResetFile.AddRange(tFace_1_2_3)
            tResetFile.AddRange(tFace_1_2_3)
            tResetFile.AddRange(tFace_4)
            tResetFile.AddRange(tFace_6)

            ' FileMode.CreateNew throws if the file already exists. The catch then reports it and
            ' the RF file is not written either.
            Using Writer = New BinaryWriter(File.Open(String.Format("{0}\DefaultProjectFile.bin", My.Application.Info.DirectoryPath), FileMode.CreateNew))
                Writer.Write(tResetFile.ToArray)
            End Using

            Dim tRFKey0(15) As Byte
            Array.ConstrainedCopy(UZDefaults.RFHeader, 0, tRFKey0, 0, 2)
            Array.ConstrainedCopy(UZDefaults.Key0, 0, tRFKey0, 4, 6)
            ' Reverses bytes 2–3 of block 0 in place.
            Array.Reverse(tRFKey0, 2, 2)

            Dim tRFKey1(15) As Byte
            tRFKey1(0) = &H1
            tRFKey1(1) = &H3
            tRFKey1(2) = &H1
            tRFKey1(3) = &H3
            tRFKey1(4) = &H1
            tRFKey1(5) = &H1
            Array.ConstrainedCopy(UZDefaults.ApplicationID, 0, tRFKey1, 8, 3)
            tRFKey1(11) = &H0
            tRFKey1(12) = &H10
            tRFKey1(15) = &H3
            ' Reverses the three application ID bytes copied at offset 8.
            Array.Reverse(tRFKey1, 8, 3)

            Dim tRFKey2(15) As Byte
            Array.ConstrainedCopy(UZDefaults.KEY1, 0, tRFKey2, 0, 16)

            Dim tRFKey3(15) As Byte
            Array.ConstrainedCopy(UZDefaults.Stamp, 0, tRFKey3, 0, 12)
            tRFKey3(12) = &H7

            tResetFile.Clear()
            tResetFile.AddRange(tRFKey0)
            tResetFile.AddRange(tRFKey1)
            tResetFile.AddRange(tRFKey2)
            tResetFile.AddRange(tRFKey3)

            Using Writer = New BinaryWriter(File.Open(String.Format("{0}\DefaultRFFile.bin", My.Application.Info.DirectoryPath), FileMode.CreateNew))
                Writer.Write(tResetFile.ToArray)
            End Using

            MsgBox("Reset files created!")

        Catch ex As Exception
            MsgBox(String.Format("Error in {0}, Exception:  ,{1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try

    End Sub



    Private Sub TmrClock_Tick(sender As Object, e As EventArgs) Handles TmrClock.Tick
        ' Keeps the disabled pickers showing the current time while the card uses the current
        ' time.
        If CheckCardTime.Checked Then
            dtpCardDate.Value = Now
            dtpCardTime.Value = Now
        End If
    End Sub

#Region "Cards.."

    Public Sub CreateConfigCardXPR(ByVal IsConfigCard As Boolean)

        Try

            Dim tCardIDDetails As CardIDDetails
            ' Card details come from the reader. Without a card present, nothing is written.
            tCardIDDetails = GetCardID(False, False)

            If Not tCardIDDetails.IsCard Then Exit Sub

            'validate Card is not User Card
            If CheckIsItUserCard(tCardIDDetails.IDString) Then
                MsgBox(My.Resources.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If


            Dim tConfigDataBuffer(159) As Byte
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, tConfigDataBuffer, 0, 2)
            tConfigDataBuffer(2) = &HD0
            ' Bytes 3–5 take the low three bytes of RedBr, least significant first. For example,
            ' 70000 (0x011170) gives 0x70, 0x11, 0x01.
            Array.ConstrainedCopy(BitConverter.GetBytes(CInt(rowDoor("RedBr"))), 0, tConfigDataBuffer, 3, 3)

            ' Only bits 1 through 128 of Options1 fit in byte 6. The 1024 bit is carried in byte 7
            ' below.
            tConfigDataBuffer(6) = CInt(rowDoor("Options1")) And &HFF

            Dim tDeviceModel As Byte = CByte(ComboDeviceModel.SelectedValue)

            If tDeviceModel = 9 Then
                ' Model 9 has the 64 bit (shown as CheckBacklight) cleared.
                tConfigDataBuffer(6) = tConfigDataBuffer(6) And &HBF
            End If

            ' Byte 7 is XPRSector plus 64 when user events are saved, plus 128 unless this is a
            ' config card with CheckSetClock unchecked. An init card always gets the 128.
            tConfigDataBuffer(7) = XPRSector + If((CInt(rowDoor("Options1")) And 1024) > 0, 64, 0) + If(IsConfigCard, If(CheckSetClock.Checked, 128, 0), 128)
            tConfigDataBuffer(8) = CByte(rowDoor("CreditCost"))
            tConfigDataBuffer(9) = CByte(rowDoor("RelayTime"))

            ' The six AutoAction values fill bytes 10–15. Each must fit in a byte or CByte throws.
            Array.ConstrainedCopy(Array.ConvertAll(Split(rowDoor("AutoAction").ToString, ","), Function(x) CByte(x)), 0, tConfigDataBuffer, 10, 6)

            If IsConfigCard Then
                ' Bytes 16–31 hold all 0xFF on a config card and the HEP key bytes on an init
                ' card.
                Buffer.BlockCopy(AllFFBytes, 0, tConfigDataBuffer, 16, 16)
            Else
                Buffer.BlockCopy(HEP, 0, tConfigDataBuffer, 16, 16)
            End If

            'Daylight Saving Time
            Dim tTimeZone As TimeZoneInfo = TimeZoneInfo.Local
            If tTimeZone.SupportsDaylightSavingTime Then
                Dim tTimeZoneAdjustmentRules As Global.System.TimeZoneInfo.AdjustmentRule() = tTimeZone.GetAdjustmentRules
                If tTimeZoneAdjustmentRules.Length > 0 Then
                    'Get current valid AdjRule
                    For Each adjRule As TimeZoneInfo.AdjustmentRule In tTimeZoneAdjustmentRules
                        ' Only the first rule whose date range contains the current moment is
                        ' encoded. If none matches, bytes 32–40 stay zero.
                        If (Now > adjRule.DateStart) AndAlso (Now < adjRule.DateEnd) Then
                            Dim CurentAdjRule = CType(adjRule, TimeZoneInfo.AdjustmentRule)
                            ' Byte 32 is the daylight shift in minutes; a one-hour shift gives 60.
                            tConfigDataBuffer(32) = CByte((CurentAdjRule.DaylightDelta.Hours * 60 + CurentAdjRule.DaylightDelta.Minutes) And &HFF)
                            tConfigDataBuffer(33) = CByte((CurentAdjRule.DaylightTransitionStart.DayOfWeek + (CurentAdjRule.DaylightTransitionStart.Day << 3)) And &HFF)
                            ' Byte 34 is week + month × 8, plus 128 for a fixed-date rule. For
                            ' example, the last week (5) of March gives 5 + 24 = 29.
                            tConfigDataBuffer(34) = CByte((CurentAdjRule.DaylightTransitionStart.Week + (CurentAdjRule.DaylightTransitionStart.Month << 3) + If(CurentAdjRule.DaylightTransitionStart.IsFixedDateRule, 128, 0)) And &HFF)
                            ' Bytes 35–36 hold the transition time as minutes past midnight, low
                            ' byte first. 02:00 gives 120, 0.
                            Buffer.BlockCopy(BitConverter.GetBytes(CurentAdjRule.DaylightTransitionStart.TimeOfDay.Hour * 60 + CurentAdjRule.DaylightTransitionStart.TimeOfDay.Minute), 0, tConfigDataBuffer, 35, 2)
                            tConfigDataBuffer(37) = CByte((CurentAdjRule.DaylightTransitionEnd.DayOfWeek + (CurentAdjRule.DaylightTransitionEnd.Day << 3)) And &HFF)
                            tConfigDataBuffer(38) = CByte((CurentAdjRule.DaylightTransitionEnd.Week + (CurentAdjRule.DaylightTransitionEnd.Month << 3) + If(CurentAdjRule.DaylightTransitionEnd.IsFixedDateRule, 128, 0)) And &HFF)
                            Buffer.BlockCopy(BitConverter.GetBytes(CurentAdjRule.DaylightTransitionEnd.TimeOfDay.Hour * 60 + CurentAdjRule.DaylightTransitionEnd.TimeOfDay.Minute), 0, tConfigDataBuffer, 39, 2)
                            Exit For
                        End If
                    Next adjRule
                End If
            End If

            Dim tDateTime As Date
            If Not CheckCardTime.Checked Then
                tDateTime = dtpCardDate.Value.Date.Add(dtpCardTime.Value.TimeOfDay)
            Else
                tDateTime = Now
            End If
            ' The card time, converted by DateToSecondsArray, fills bytes 41–44.
            Buffer.BlockCopy(DateToSecondsArray(tDateTime), 0, tConfigDataBuffer, 41, 4)

            Dim tDataTable As DataTable
            ' With an Access database the loaded holiday table is reused. Otherwise the table is
            ' queried fresh.
            If KeyManagerSettings.DBIsAccess Then
                tDataTable = gdtHolidays
            Else
                tDataTable = fnSet_DA_Holidays("SELECT * FROM Holidays")
            End If

            Dim tHolidays As New List(Of Byte)
            For Each tRow As DataRow In tDataTable.Rows
                If tRow("HolidayEnabled") Then
                    tHolidays.AddRange({
                            CByte(CDate(tRow("HolidayStart")).Day),
                            CByte(CDate(tRow("HolidayStart")).Month),
                            CByte(CDate(tRow("HolidayEnd")).Day),
                            CByte(CDate(tRow("HolidayEnd")).Month)
                            })
                End If
            Next
            ' Byte 47 is the holiday count. Each holiday adds four bytes from byte 48: start day,
            ' start month, end day, end month. The buffer has room for 28.
            tConfigDataBuffer(47) = tHolidays.Count \ 4

            If tHolidays.Count > 0 Then
                Array.ConstrainedCopy(tHolidays.ToArray, 0, tConfigDataBuffer, 48, tHolidays.Count)
            End If


            Dim tReplyValue As Integer
            If IsConfigCard Then
                ' The file is created with the same key that the write below uses: HEP for config
                ' cards, UZDefaults.KEY1 for init cards.
                tReplyValue = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, HEP)
            Else
                tReplyValue = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, UZDefaults.KEY1)
            End If

            Select Case tReplyValue
                ' Create results 255 and 477 both go on to the write. Any other result stops with
                ' the error code's name.
                Case 255, 477
                    If IsConfigCard Then
                        tReplyValue = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, tConfigDataBuffer, 1, HEP)
                    Else
                        tReplyValue = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, tConfigDataBuffer, 1, UZDefaults.KEY1)
                    End If
                    ' The write counts as successful only when it returns 255.
                    If tReplyValue <> 255 Then
                        MsgBox(String.Format("{0}: {1}", My.Resources.Resources.ErrorWritingToDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), tReplyValue)))
                        Exit Sub
                    Else
                        If IsConfigCard Then
                            MsgBox(My.Resources.Resources.ConfigCardCreated)
                        Else
                            MsgBox(My.Resources.Resources.InitCardCreated)
                        End If
                    End If
                Case Else
                    MsgBox(String.Format("{0}: {1}", My.Resources.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), tReplyValue)))
            End Select

        Catch ex As Exception
            MsgBox(String.Format("Error in {0}, Exception:  ,{1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try

    End Sub

#End Region

End Class
