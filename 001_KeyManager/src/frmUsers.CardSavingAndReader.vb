' Moves guest-card data between rowCard and the user form: SaveCard reads the controls into the
' row and writes the card table to the database, fillCardDetails does the reverse, and
' clearCardDetails resets the controls when no usable row exists. The Options1 bits and the
' comma-separated room, floor and building lists are built in SaveCard and read back in
' fillCardDetails, so the two must change together. The rest toggles controls on USB reader events
' and renames the six stored detail captions.
Imports DesktopReader
Partial Public Class frmUsers
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Card Properties"
#End Region

#Region "Card Section"

    ''' <summary>
    ''' Returns False when no card is presented or anything throws (after showing the message), and
    ''' True when the save succeeded or nothing changed.
    ''' </summary>
    Public Function SaveCard() As Boolean
        Try
            Dim cardData = GetCardID(False, True)
            If Not cardData.IsCard Then Return False 'card not present

            ' A detached copy of rowCard's values before editing, used only for the no-change
            ' check below; it is never added to the table.
            Dim r As DataRow = dtCards.NewRow
            r.ItemArray = rowCard.ItemArray
            rowCard("RedBr") = lblCardIDHex.Text
            rowCard("Owner") = CInt(RowUser("RedBr"))
            rowCard("Detail1") = txtDescription.Text
            rowCard("ValidStart") = dtpFrom.Value
            rowCard("ValidEnd") = dtpTo.Value
            rowCard("CardType") = SystemCardTypes.GuestCard
            rowCard("AccessType") = CByte(ComboAccessType.SelectedValue)
            rowCard("Credit") = CInt(txtCredit.Text)
            ' Access type sits in the top three bits and the flags in the low five; for example
            ' access type 2 with privacy override and credit checked gives 64 + 1 + 16 = 81.
            Dim options1 As Byte = CByte(CByte(ComboAccessType.SelectedValue) << 5)
            If CheckOverridePrivacy.Checked Then options1 += 1
            If Check3SecOpen.Checked Then options1 += 2
            If CheckPublicAccess247.Checked Then options1 += 4
            If CheckGuestAccess247.Checked Then options1 += 8
            If CheckCredit.Checked Then options1 += 16
            rowCard("Options1") = options1

            rowCard("TZ") = CInt(comboTimeZone.SelectedValue)
            fillDoorGroupRow(rowCard)
            ' All three lists are cleared first so only the one matching the access type keeps a
            ' value.
            rowCard("GuestRooms") = ""
            rowCard("Floors") = ""
            rowCard("Buildings") = ""
            'Fill GuestRooms, Floors, Buildings
            Dim selectedData As New List(Of Integer)
            Select Case CByte(ComboAccessType.SelectedValue)
                Case AccessType.Rooms
                    For Each row As DataRow In dtDoors.Select($"(DoorType = {1}) AND (SelectedX = TRUE)")
                        selectedData.Add(CInt(row("RedBr")))
                    Next
                    ' Stored as, for example, "3,7,12"; fillCardDetails splits this string back on
                    ' commas.
                    rowCard("GuestRooms") = Join(Array.ConvertAll(selectedData.ToArray, Function(x) x.ToString), ",")
                Case AccessType.Floors
                    For Each row As DataRow In dtFloors.Select("(RedBr < 65280) AND (SelectedX = TRUE)")
                        selectedData.Add(CInt(row("RedBr")))
                    Next
                    rowCard("Floors") = Join(Array.ConvertAll(selectedData.ToArray, Function(x) x.ToString), ",")
                Case AccessType.Buildings
                    For Each row As DataRow In dtBuildings.Select("(RedBr < 255) AND (SelectedX = TRUE)")
                        selectedData.Add(CInt(row("RedBr")))
                    Next
                    rowCard("Buildings") = Join(Array.ConvertAll(selectedData.ToArray, Function(x) x.ToString), ",")
            End Select

            rowCard("Color") = lblCardColor.BackColor.ToArgb
            rowCard("UZCardFunction") = If(Check3SecOpen.Checked, 1, 0)

            ' Compares every column value with the snapshot; if nothing differs the database round
            ' trip is skipped.
            If DataRowComparer.Default.Equals(rowCard, r) Then
                Return True 'no changes
            End If
            If KeyManagerSettings.DBIsAccess Then
                gACC_DA_Cards.Update(dtCards)
            Else
                gSQL_DA_Cards.Update(dtCards)
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", " & "Exception: ," & ex.Message)
            Return False
        End Try
        Return True
    End Function
    Public Sub fillCardDetails()
        ' A missing or detached row has no saved values to show, so the form is reset instead.
        If rowCard Is Nothing Then
            clearCardDetails()
            Exit Sub
        ElseIf rowCard.RowState = DataRowState.Detached Then
            clearCardDetails()
            Exit Sub
        End If

        Me.lblCardIDHex.Text = rowCard("RedBr").ToString
        Me.txtDescription.Text = rowCard("Detail1").ToString 'set textbox to card description
        Me.btnManageCredit.Enabled = True
        Me.btnReadCredit.Enabled = True
        fillDoorGroupsGrid(rowCard)

        'set combobox access type
        Dim accessTypeValue As Integer = CInt(rowCard("AccessType"))
        ' The access type comes from its own column; the top bits of Options1 are not read back.
        ComboAccessType.SelectedValue = accessTypeValue
        Select Case accessTypeValue
            Case AccessType.Rooms


                If LoggedSite.HotelMode Then
                    Dim arr() As Integer = Array.Empty(Of Integer)
                    ' The length check matters: splitting an empty string yields one empty item,
                    ' which CInt cannot convert.
                    If rowCard("GuestRooms").ToString.Length > 0 Then arr = Split(rowCard("GuestRooms").ToString, ",").Select(Function(x) CInt(x)).ToArray

                    For Each row As DataRow In dtDoors.Select($"DoorType = {1}")
                        row("SelectedX") = arr.Contains(CInt(row("RedBr")))
                    Next
                End If
            Case AccessType.Floors
                fillFloorsGrid(rowCard)
            Case AccessType.Buildings
                fillBuildingsGrid(rowCard)
        End Select

        lblCardColor.BackColor = Color.FromArgb(CInt(rowCard("Color")))
        dtpFrom.Value = CDate(rowCard("ValidStart"))
        dtpTo.Value = CDate(rowCard("ValidEnd"))
        CheckBlasklisted.Checked = CBool(rowCard("Blacklisted"))
        txtCredit.Text = rowCard("Credit").ToString

        Dim option1 As Byte = CByte(rowCard("Options1"))

        ' The low five bits of Options1 are decoded with the same masks SaveCard uses to build
        ' them.
        CheckOverridePrivacy.Checked = ((option1 And &H1) = &H1)
        Check3SecOpen.Checked = ((option1 And &H2) = &H2)
        CheckPublicAccess247.Checked = ((option1 And &H4) = &H4)
        CheckGuestAccess247.Checked = ((option1 And &H8) = &H8)
        CheckCredit.Checked = (option1 And &H10) > 0
        comboTimeZone.SelectedValue = CInt(rowCard("TZ"))
    End Sub

    Public Sub clearCardDetails()
        Me.lblCardIDHex.Text = ""
        Me.txtDescription.Text = ""
        Me.comboTimeZone.SelectedIndex = 0
        Me.dtpFrom.Value = Now
        Me.dtpTo.Value = Now.AddYears(1)
        Me.lblCardColor.BackColor = Color.White
        CheckBlasklisted.Checked = False
        txtCredit.Text = "0"
        'clear selected in any grid
        For Each r As DataRow In dtDoorGroups.Rows
            r("SelectedX") = False
        Next
        For Each r As DataRow In dtDoors.Rows
            r("SelectedX") = False
        Next
        ' Floor and building selections are cleared only in hotel mode; door groups and doors
        ' always are.
        If LoggedSite.HotelMode Then
            For Each r As DataRow In dtFloors.Rows
                r("SelectedX") = False
            Next
            For Each r As DataRow In dtBuildings.Rows
                r("SelectedX") = False
            Next
        End If
        btnManageCredit.Enabled = False
        btnReadCredit.Enabled = False
        CheckOverridePrivacy.Checked = False
        Check3SecOpen.Checked = False
        CheckPublicAccess247.Checked = False
        CheckGuestAccess247.Checked = False
        CheckCredit.Checked = False
    End Sub
#End Region



    Public Sub EnableUserTable()
        ' Enabled only when the user table has more than two rows.
        Me.tableBasic.Enabled = Me.dtUsers.Rows.Count > 2

    End Sub

    Public Sub USBEventHandler(sender As Object, e As USBEventArgs)
        EnableControl(e.device)
    End Sub

    Public Sub EnableControl(readertype As Integer)
        ' A reader type of 255 disables the find, write and replace buttons; any other value
        ' enables them.
        Dim enableCtl As Boolean = (readertype <> 255)
        btnFindCards.Enabled = enableCtl
        btnWriteCard.Enabled = enableCtl
        btnReplaceCard.Enabled = enableCtl
    End Sub

    Private Sub btnDetail1_Click(sender As Object, e As EventArgs) Handles btnDetail5.Click, btnDetail4.Click, btnDetail3.Click, btnDetail2.Click, btnDetail1.Click, btnDetail6.Click
        Try
            ' Each button's Tag holds its number, which names both the matching label and the
            ' Sistem row key, e.g. Tag 3 pairs lblDetail3 with the Detail3 row.
            Dim sTag As String = CType(sender, Button).Tag.ToString
            Dim lblDetail As Label = CType(Me.tableBasic.Controls.Item($"lblDetail{sTag}"), Label)
            Dim sNewDetail As String = InputBox(My.Resources.EnterNewDescription, OEM.SoftwareName, lblDetail.Text)
            ' An empty reply, which is also what InputBox returns on Cancel, leaves the caption
            ' unchanged.
            If sNewDetail.Length = 0 Then Exit Sub
            ' Captions are cut to 20 characters before being compared and stored.
            If sNewDetail.Length > 20 Then sNewDetail = sNewDetail.Substring(0, 20)
            If sNewDetail = lblDetail.Text Then Exit Sub
            Dim dtSistemm As DataTable
            If KeyManagerSettings.DBIsAccess Then
                dtSistemm = gdtSistem
            Else
                dtSistemm = fnSet_DA_Sistem("SELECT * FROM Sistem")
            End If

            ' Find looks up by primary key, so the Sistem table must have its key set for this
            ' lookup to work.
            Dim row As DataRow = dtSistemm.Rows.Find($"Detail{sTag}")

            row("Value1") = sNewDetail 'updates the detail caption in dtSistem and saves 
            ' The in-memory caption list is zero-based, so detail n goes to index n minus 1, and
            ' it is set before the save result is known.
            LoggedSite.UserDetails(CInt(sTag) - 1) = sNewDetail
            If fnDatabaseUpdate(dtSistemm, gACC_DA_Sistem, gSQL_DA_Sistem) Then
                lblDetail.Text = sNewDetail
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodInfo.GetCurrentMethod.Name & ", " & "Exception: ," & ex.Message)

        End Try
    End Sub


End Class
