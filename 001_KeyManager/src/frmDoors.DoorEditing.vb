Partial Public Class frmDoors
    Inherits System.Windows.Forms.Form

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim i As Integer, k As Integer, Options1 As Integer = Nothing, nStartEndHours As List(Of String)
        Dim IsUZDevice As Boolean
        Try
            Dim frm As New frmDoor(DoorType, dtDoors, dtDoorGroups, dtBuildings, dtFloors)
            If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return
            Dim dr As DataRow = dtDoors.NewRow
            dr("RedBr") = 0
            With frm
                IsUZDevice = Key_Manager.IsUZDevice(.ComboDeviceModel.SelectedValue)
                ' Public rooms go to building 255. Doors of other types take the building chosen
                ' in the dialog.
                Dim nBuilding As Integer = 255
                Dim nFloor As Integer
                Dim n As Integer
                dr("DoorType") = DoorType
                n = 0
                If IsUZDevice Then
                    'Find door with unique number
                    n = 1
                    ' UZID must be unique among doors and runs from 1 to 65535; the first unused
                    ' number is taken. Non-UZ doors keep UZID 0 and never enter this search.
                    Do While n <= UShort.MaxValue
                        If IsNothing(dtDoors.Select("UZID = " & n.ToString).FirstOrDefault) Then Exit Do
                        n += 1
                    Loop
                    If n > UShort.MaxValue Then
                        MsgBox(My.Resources.MaxCylindersMessage)
                        Return
                    End If
                End If
                If DoorType = 0 Then
                    If IsUZDevice Then
                        'Find door with unique number
                        i = &HFF0200
                        ' UZ public rooms take numbers &HFF0200 to &HFFFFFF, so they never overlap
                        ' the &HFF0101 to &HFF01FF range used by other readers. The low byte is
                        ' the door index and the bits above it are the floor.
                        Do While i <= &HFFFFFF
                            If IsNothing(dtDoors.Select("RedBr = " & i.ToString).FirstOrDefault) Then Exit Do
                            i += 1
                        Loop
                        If i > &HFFFFFF Then
                            MsgBox(My.Resources.MaxPublicRoom)
                            Return
                        End If
                        'Get floor and door indexes for public rooms
                        nFloor = i >> 8
                        ' The floor row is created and saved before the door, so the door's Floor
                        ' value always names an existing floor. Rows.Contains looks up the table's
                        ' primary key, which is the value stored in RedBr.
                        If dtFloors.Rows.Contains(nFloor) = False Then
                            Dim drFloor As DataRow = dtFloors.NewRow
                            drFloor("RedBr") = nFloor
                            drFloor("Name") = String.Format("B255 F{0}", nFloor And 255)
                            drFloor("Building") = nBuilding
                            dtFloors.Rows.Add(drFloor)
                            If fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors) = False Then
                                MsgBox(My.Resources.ErrorAddingFloor)
                                Return
                            End If
                        End If
                    Else
                        'Find door with unique number
                        i = &HFF0101
                        Do While i <= &HFF01FF
                            If IsNothing(dtDoors.Select("RedBr = " & i.ToString).FirstOrDefault) Then Exit Do
                            i += 1
                        Loop
                        If i > &HFF01FF Then
                            MsgBox(My.Resources.MaxPublicRoom)
                            Return
                        End If
                        'Get floor and door indexes for public rooms
                        nFloor = i >> 8
                        If dtFloors.Rows.Contains(nFloor) = False Then
                            Dim drFloor As DataRow = dtFloors.NewRow
                            drFloor("RedBr") = nFloor
                            drFloor("Name") = String.Format("B255 F{0}", nFloor And 255)
                            drFloor("Building") = nBuilding
                            dtFloors.Rows.Add(drFloor)
                            If fnDatabaseUpdate(dtFloors, gACC_DA_Floors, gSQL_DA_Floors) = False Then
                                MsgBox(My.Resources.ErrorAddingFloor)
                                Return
                            End If
                        End If
                    End If
                Else
                    nFloor = .comboFloors.SelectedValue
                    nBuilding = .comboBuildings.SelectedValue

                    Dim floorDoorsStart As Integer, floorDoorsEnd As Integer
                    ' A floor holds door numbers floor*256 + 1 to floor*256 + 255, and index 0 is
                    ' never used. For floor &H305 that is &H30501 to &H305FF.
                    floorDoorsStart = (nFloor << 8) + &H1
                    floorDoorsEnd = (nFloor << 8) + &HFF
                    For i = floorDoorsStart To floorDoorsEnd
                        If dtDoors.Rows.Contains(i) = False Then Exit For
                    Next
                    ' When every number is taken, the For loop leaves i one past floorDoorsEnd,
                    ' and that is what this test catches.
                    If i > (nFloor << 8) + &HFF Then
                        MsgBox(My.Resources.msgMaximumDoors)
                        Return
                    End If
                End If
                dr("RedBr") = i
                dr("Floor") = nFloor
                dr("Building") = nBuilding
                dr("UZID") = n
                dr("Name") = .txtName.Text
                ' Options1 is a bit field. Each flag is added at most once, so += works like Or,
                ' and bit &H8 is never set here. For example, 3 seconds, holidays and mailbox give
                ' 1 + &H10 + &H100 = &H111 (273). This block must stay in step with the same block
                ' in btnSave_Click.
                If .Check3Sec.Checked Then Options1 = 1
                If .CheckIgnoreTimeRestriction.Checked Then Options1 += &H2
                If .CheckEnablePrivacyButton.Checked Then Options1 += &H4
                If .CheckHolidays.Checked Then Options1 += &H10
                If .CheckEnableCredit.Checked Then Options1 += &H20
                Select Case CByte(.ComboDeviceModel.SelectedValue)
                    Case 1, 2
                        ' The backlight bit is stored only for device models 1 and 2, which are
                        ' the models where the checkbox is shown.
                        If .CheckBacklight.Checked Then Options1 += &H40
                End Select
                If .CheckSignalBadClock.Checked Then Options1 += &H80
                If .CheckMailbox.Checked Then Options1 += &H100
                If .checkFeedbackIgnore.Checked Then Options1 += &H200
                If .CheckSaveUserEvents.Checked Then Options1 += &H400
                dr("Options1") = Options1
                ' A toggling door stores relay time 0. CByte throws on empty text or values above
                ' 255, and the Catch below then reports it without saving.
                dr("RelayTime") = If(.CheckToggle.Checked = False, CByte(.txtOpenTime.Text), 0)
                dr("CreditCost") = CByte(.txtCreditDecrementValue.Text)
                nStartEndHours = New List(Of String)
                k = 0
                ' Bit i of the day mask is set when checkbox i is ticked, giving 0 to 255. For
                ' example, boxes 0 and 2 give 5.
                For i = 0 To 7
                    If .listActionDays(0)(i).Checked = True Then k += (1 << i)
                Next
                nStartEndHours.AddRange({k.ToString, .ComboStartHour1.SelectedValue.ToString, .ComboEndHour1.SelectedValue.ToString})
                k = 0
                For i = 0 To 7
                    If .listActionDays(1)(i).Checked = True Then k += (1 << i)
                Next
                nStartEndHours.AddRange({k.ToString, .ComboStartHour2.SelectedValue.ToString, .ComboEndHour2.SelectedValue.ToString})
                If IsUZDevice Then
                    If CInt(nStartEndHours(1)) > 143 Then nStartEndHours(1) = "143"
                    If CInt(nStartEndHours(2)) > 143 Then nStartEndHours(2) = "143"
                    If CInt(nStartEndHours(4)) > 143 Then nStartEndHours(4) = "143"
                    If CInt(nStartEndHours(5)) > 143 Then nStartEndHours(5) = "143"
                End If
                ' AutoAction is stored as "days1,start1,end1,days2,start2,end2". Items 1, 2, 4 and
                ' 5 are the hour values, capped at 143 for UZ devices. For example,
                ' "5,36,72,0,0,0".
                dr("AutoAction") = Join(nStartEndHours.ToArray, ",")
                dr("DeviceModel") = CInt(.ComboDeviceModel.SelectedValue)

                If .CheckMakeDoorGroup.Checked Then
                    ' Quotes are doubled so that a name containing ' still forms a valid DataTable
                    ' filter. An existing group with the same name is reused instead of adding a
                    ' second one.
                    Dim dRow As DataRow = dtDoorGroups.Select(String.Format("Name = '{0}'", .txtName.Text.Replace("'", "''"))).FirstOrDefault
                    If dRow Is Nothing Then
                        dRow = dtDoorGroups.NewRow
                        dRow("Name") = .txtName.Text

                        ' Add door automatically to the new door group
                        Dim u As Integer
                        ' Group numbers run from 1 to 255, and the first free one is taken.
                        For u = 1 To &HFF
                            If dtDoorGroups.Rows.Contains(u) = False Then Exit For
                        Next
                        If u > &HFF Then
                            MessageBox.Show($"{My.Resources.MaxGroupsMessage} ({&HFF})")
                            Return
                        End If
                        dRow("RedBr") = u

                        dtDoorGroups.Rows.Add(dRow)
                        fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
                        dr("DoorGroup") = u
                    Else
                        dr("DoorGroup") = CInt(dRow("RedBr"))
                    End If
                Else
                    dr("DoorGroup") = CInt(.ComboDoorGroups.SelectedValue)
                End If
                'Add exit doors
                Dim exitDoors As New List(Of String)
                ' ExitPath is the comma-separated RedBr list of the ticked exit doors. It is empty
                ' when none are ticked.
                For Each row As DataGridViewRow In .dgvExitDoors.Rows
                    If CBool(row.Cells(.ColCheck.Index).Value) Then exitDoors.Add(row.Cells(.ColRedBr.Index).Value.ToString)
                Next
                dr("ExitPath") = Join(exitDoors.ToArray, ",")
            End With

            dtDoors.Rows.Add(dr)
            fnDatabaseUpdate(dtDoors, gACC_DA_Doors, gSQL_DA_Doors)
            If IsUZDevice Then UZDoorIsAdded = True

            ' Setting Selected does not change the current row, so RowEnter is not raised and the
            ' handler is called directly. Matching by name relies on door names being unique,
            ' which btnSave_Click enforces.
            For Each row As DataGridViewRow In dgvDoors.Rows
                If row.Cells(colName.Index).Value.ToString = frm.txtName.Text Then
                    dgvDoors.FirstDisplayedScrollingRowIndex = row.Index
                    row.Selected = True
                    dgvDoors_RowEnter(dgvDoors, New DataGridViewCellEventArgs(colName.Index, row.Index))
                    Exit For
                End If
            Next

        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnDeleteDoor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteDoor.Click
        Try
            If rowDoor Is Nothing Then Exit Sub
            If MessageBox.Show($"{My.Resources.DeleteX} {rowDoor("Name")}", OEM.SoftwareName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                ' Delete only marks the row, and fnDatabaseUpdate then sends the deletion to the
                ' database.
                rowDoor.Delete()
                fnDatabaseUpdate(dtDoors, gACC_DA_Doors, gSQL_DA_Doors)
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Setting Handled to True drops the key, so the filter's result decides which characters
        ' reach the box.
        e.Handled = KeyPressFilters.isNameText(Asc(e.KeyChar))
    End Sub

    Private Sub comboFloors_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboFloors.SelectedIndexChanged
        ' Choosing a floor moves the building combo to the building that floor belongs to.
        comboBuildings.SelectedValue = CInt(dtFloors.Rows.Find(CInt(comboFloors.SelectedValue))("Building"))
    End Sub

    Private Sub ComboDeviceModel_SelectedIndexChanged(sender As Object, e As EventArgs)
        'Display picture of device
        Dim DevicePictureFileName As String = String.Format("{0}/Devices/{1}.png",
                                                            My.Application.Info.DirectoryPath, ComboDeviceModel.SelectedValue)
        ' The picture is looked up as Devices\<model value>.png under the program folder. A
        ' missing file clears the picture.
        Dim oldImage As Image = PictureDevice.BackgroundImage
        If IO.File.Exists(DevicePictureFileName) Then
            Using img As Image = Image.FromFile(DevicePictureFileName)
                PictureDevice.BackgroundImage = New Bitmap(img)
            End Using
        Else
            PictureDevice.BackgroundImage = Nothing
        End If
        If oldImage IsNot Nothing Then oldImage.Dispose()
        lblReaderWeb.Text = TryCast(ComboDeviceModel.SelectedItem, DataRowView).Row("WebPage").ToString()

        Dim cReader As Byte = ComboDeviceModel.SelectedValue
        IsUZReader = Key_Manager.IsUZDevice(cReader)
        Select Case cReader
            Case 1, 2
                CheckBacklight.Visible = True
            Case Else
                CheckBacklight.Visible = False
        End Select
        CheckMailbox.Visible = (cReader = 8)
        ' Any reader that is not UZ is treated as XPR, so the two flags are always opposite.
        IsXPRReader = Not IsUZReader

        btnClockCard.Enabled = IsXPRReader
        checkResetKeysCounters.Visible = Not IsXPRReader
        lblInitCard.Text = If(IsXPRReader, My.Resources.InitCardManual, My.Resources.InitCardManualUZ)

        CheckSignalBadClock.Visible = IsXPRReader
        CheckEnablePrivacyButton.Visible = IsXPRReader
        lblCreditValues.Visible = IsXPRReader
        txtCreditDecrementValue.Visible = IsXPRReader
        lblCreditDectementValue.Visible = IsXPRReader

        CheckEnableCredit.Visible = IsXPRReader

        ' btnSave_Click reads this label back as the open time limit.
        lblMaxOpenTime.Text = If(IsUZReader, "15", "255")
    End Sub

    Private Sub CheckToggle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckToggle.CheckedChanged
        txtOpenTime.Enabled = Not CheckToggle.Checked
    End Sub

    Private Sub txtOpenTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOpenTime.KeyPress, txtCreditDecrementValue.KeyPress
        e.Handled = KeyPressFilters.isNumericText(Asc(e.KeyChar))
    End Sub

    Private Sub CheckEnableCredit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckEnableCredit.CheckedChanged
        txtCreditDecrementValue.Visible = CheckEnableCredit.Checked
        lblCreditValues.Visible = CheckEnableCredit.Checked
    End Sub

    Private Sub btnAddAG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddAG.Click
        Try
            Dim r As String = InputBox(My.Resources.EnterAGName)
            ' InputBox returns an empty string on Cancel, so both Cancel and empty input stop
            ' here. Names are cut to 50 characters before the duplicate check.
            If r.Length = 0 Then Exit Sub
            r = Microsoft.VisualBasic.Left(r, 50)
            If dtDoorGroups.Select("Name = '" & r.Replace("'", "''") & "'").Count > 0 Then
                MsgBox(My.Resources.AGExists)
                Exit Sub
            End If
            Dim i As Integer
            For i = 1 To 255
                If dtDoorGroups.Rows.Contains(i) = False Then Exit For
            Next
            If i > 255 Then
                MessageBox.Show(My.Resources.MaxGroupsMessage, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim dRow As DataRow = dtDoorGroups.NewRow
            dRow("RedBr") = i
            dRow("Name") = r
            dtDoorGroups.Rows.Add(dRow)
            fnDatabaseUpdate(dtDoorGroups, gACC_DA_DoorGroups, gSQL_DA_DoorGroups)
            ' DoEvents lets the group combo take in the new row before it is selected.
            Application.DoEvents()
            ComboDoorGroups.SelectedValue = i
        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub SelectAllDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button4.Click
        ' Tag holds the schedule index, 0 or 1, into listActionDays.
        Dim n As Integer = CType(sender, Button).Tag
        For i = 0 To 7
            listActionDays(n)(i).Checked = True
        Next
    End Sub

    Private Sub ClearAllDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click, Button8.Click
        Dim n As Integer = CType(sender, Button).Tag
        For i = 0 To 7
            listActionDays(n)(i).Checked = False
        Next
    End Sub

    Private Sub lblReaderWeb_Click(sender As Object, e As EventArgs) Handles lblReaderWeb.Click
        If lblReaderWeb.Text.Length() = 0 Then Exit Sub
        Try
            ' Opens the reader's web page with the shell's default handler. Any failure is
            ' ignored.
            System.Diagnostics.Process.Start(lblReaderWeb.Text)
        Catch
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If rowDoor Is Nothing Then Exit Sub

        ' The handler is detached so that writing the door row does not run the ComboDoors
        ' selection code in the middle of a save. Finally reattaches it on every path, including
        ' the Exit Sub returns inside Try.
        RemoveHandler ComboDoors.SelectedIndexChanged, AddressOf ComboDoors_SelectedIndexChanged
        Try
            Dim IsUZDevice As Boolean = Key_Manager.IsUZDevice(ComboDeviceModel.SelectedValue)
            If txtName.TextLength = 0 Then
                txtName.Focus()
                Exit Sub
            End If
            ' No other door may use the same name; the current door is excluded by its RedBr.
            If dtDoors.Select(String.Format("Name = '{0}' AND RedBr <> {1}", txtName.Text.Replace("'", "''"), rowDoor("RedBr"))).Count > 0 Then
                MsgBox(My.Resources.NameExists)
                txtName.SelectionLength = txtName.TextLength
                txtName.Focus()
                Exit Sub
            End If
            If CheckToggle.Checked = False Then
                ' The limit is read from lblMaxOpenTime, which is 15 for UZ readers and 255
                ' otherwise.
                If CInt(txtOpenTime.Text) > CInt(lblMaxOpenTime.Text) Then
                    MsgBox(Replace(My.Resources.msgOpenTimesValue, " X", lblMaxOpenTime.Text))
                    txtOpenTime.Focus()
                    Exit Sub
                End If
            End If
            ' This check comes before the CByte below, which would throw for values above 255.
            If CInt(txtCreditDecrementValue.Text) > 255 Then
                MsgBox(Replace(My.Resources.InvalidCreditDecriment, " X", 255.ToString))
                txtCreditDecrementValue.Focus()
                Exit Sub
            End If

            ' Reversed start and end are swapped, so each window is stored with its start not
            ' after its end.
            If ComboStartHour1.SelectedIndex > ComboEndHour1.SelectedIndex Then
                Dim n1 As Integer = ComboStartHour1.SelectedIndex
                ComboStartHour1.SelectedIndex = ComboEndHour1.SelectedIndex
                ComboEndHour1.SelectedIndex = n1
            End If
            If ComboStartHour2.SelectedIndex > ComboEndHour2.SelectedIndex Then
                Dim n2 As Integer = ComboStartHour2.SelectedIndex
                ComboStartHour2.SelectedIndex = ComboEndHour2.SelectedIndex
                ComboEndHour2.SelectedIndex = n2
            End If

            rowDoor("Name") = txtName.Text
            Dim Options1 As Integer = Nothing
            If Check3Sec.Checked Then Options1 = 1
            If CheckIgnoreTimeRestriction.Checked Then Options1 += &H2
            If CheckEnablePrivacyButton.Checked Then Options1 += &H4
            If CheckHolidays.Checked Then Options1 += &H10
            If CheckEnableCredit.Checked Then Options1 += &H20
            Select Case CByte(ComboDeviceModel.SelectedValue)
                Case 1, 2
                    If CheckBacklight.Checked Then Options1 += &H40
            End Select
            If CheckSignalBadClock.Checked Then Options1 += &H80
            If CheckMailbox.Checked Then Options1 += &H100
            If checkFeedbackIgnore.Checked Then Options1 += &H200
            If CheckSaveUserEvents.Checked Then Options1 += &H400
            rowDoor("Options1") = Options1

            rowDoor("RelayTime") = If(CheckToggle.Checked = False, CByte(txtOpenTime.Text), 0)
            rowDoor("CreditCost") = CByte(txtCreditDecrementValue.Text)
            Dim n As Integer, nStartEndHours As New List(Of String)
            Dim i As Integer
            n = 0

            For i = 0 To 7
                If listActionDays(0)(i).Checked = True Then n += (1 << i)
            Next
            nStartEndHours.AddRange({n.ToString, ComboStartHour1.SelectedValue.ToString, ComboEndHour1.SelectedValue.ToString})
            n = 0
            For i = 0 To 7
                If listActionDays(1)(i).Checked = True Then n += (1 << i)
            Next
            nStartEndHours.AddRange({n.ToString, ComboStartHour2.SelectedValue.ToString, ComboEndHour2.SelectedValue.ToString})
            If IsUZDevice Then
                If CInt(nStartEndHours(1)) > 143 Then nStartEndHours(1) = "143"
                If CInt(nStartEndHours(2)) > 143 Then nStartEndHours(2) = "143"
                If CInt(nStartEndHours(4)) > 143 Then nStartEndHours(4) = "143"
                If CInt(nStartEndHours(5)) > 143 Then nStartEndHours(5) = "143"
            End If
            rowDoor("AutoAction") = Join(nStartEndHours.ToArray, ",")
            rowDoor("DeviceModel") = CInt(ComboDeviceModel.SelectedValue)
            ' Only type 0 doors carry a door group; other types store 0. Exit paths are kept only
            ' for type 1 doors.
            rowDoor("DoorGroup") = If(DoorType = 0, CInt(ComboDoorGroups.SelectedValue), 0)
            If DoorType = 1 Then
                'Add exit doors
                Dim exitDoors As New List(Of String)
                For Each row As DataGridViewRow In dgvExitDoors.Rows
                    If CBool(row.Cells(ColCheck.Index).Value) Then
                        exitDoors.Add(row.Cells(ColRedBr.Index).Value.ToString)
                    End If
                Next
                rowDoor("ExitPath") = Join(exitDoors.ToArray, ",")
            Else
                rowDoor("ExitPath") = ""
            End If
            fnDatabaseUpdate(dtDoors, gACC_DA_Doors, gSQL_DA_Doors)
        Catch ex As Exception
            MsgBox(Reflection.MethodInfo.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        Finally
            AddHandler ComboDoors.SelectedIndexChanged, AddressOf ComboDoors_SelectedIndexChanged
        End Try
    End Sub

End Class
