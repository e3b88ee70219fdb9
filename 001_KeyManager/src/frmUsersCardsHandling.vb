' Handles cards on the users form: it saves card templates from the current card settings, and it
' prints, writes, replaces, locates and adds cards. It also keeps the door group, floor and
' building selections in step with the comma-separated ID lists stored in card rows. The methods
' share the form's RowUser and rowCard rows and the dtCards, dtCardTemplates, dtDoorGroups,
' dtFloors and dtBuildings tables, whose SelectedX column holds the tick state. The fill*Grid
' methods turn a row's ID list into SelectedX flags, and fillDoorGroupRow does the reverse, so the
' ticks must be current before a row is built from them. Rows reach the database only after they
' are added to their table and passed to fnDatabaseUpdate or fnDatabaseUpdateWithAutoincrement.
Imports System.Reflection
Imports Key_Manager.modDesktopReaderFunctions

Partial Public Class frmUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a template name and detail, refuses a name already in dtCardTemplates, then builds
    ''' a guest card template from the current validity, access type, option checkboxes, time zone,
    ''' selections and colour.
    ''' </summary>
    Private Sub btnSaveTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTemplate.Click
        Try
            Using frmNewCardTemplateNameX As New frmNewCardTemplateName
            If frmNewCardTemplateNameX.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            ' Single quotes are doubled so a name such as O'Neil stays a valid filter literal; any
            ' matching row means the name is taken.
            If dtCardTemplates.Select(String.Format("Name = '{0}'", frmNewCardTemplateNameX.txtName.Text.Replace("'", "''"))).FirstOrDefault IsNot Nothing Then
                MsgBox(My.Resources.NameExists)
                Exit Sub
            End If

            Dim rowTemplateX As DataRow = dtCardTemplates.NewRow
            rowTemplateX("RedBr") = 0
            rowTemplateX("Name") = frmNewCardTemplateNameX.txtName.Text
            rowTemplateX("Detail1") = frmNewCardTemplateNameX.txtDetail.Text
            rowTemplateX("ValidStart") = dtpFrom.Value
            rowTemplateX("ValidEnd") = dtpTo.Value
            rowTemplateX("CardType") = SystemCardTypes.GuestCard
            rowTemplateX("AccessType") = CByte(ComboAccessType.SelectedValue)
            rowTemplateX("Credit") = 0
            ' Packs the access type into bits 5 to 7 and the checkboxes into bits 0 to 4. For
            ' example, access type 2 with privacy override and credit ticked gives 64 + 1 + 16 =
            ' 81.
            Dim options1 As Byte = CByte(CByte(ComboAccessType.SelectedValue) << 5)
            If CheckOverridePrivacy.Checked Then options1 = options1 + 1
            If Check3SecOpen.Checked Then options1 = options1 + 2
            If CheckPublicAccess247.Checked Then options1 = options1 + 4
            If CheckGuestAccess247.Checked Then options1 = options1 + 8
            If CheckCredit.Checked Then options1 = options1 + 16
            rowTemplateX("Options1") = options1
            rowTemplateX("TZ") = CInt(comboTimeZone.SelectedValue)

            Dim DoorsGroupsIDsX As New List(Of Integer)
            ' Copies the ticked door groups into the template's DoorGroups column.
            fillDoorGroupRow(rowTemplateX)

            rowTemplateX("GuestRooms") = ""

            rowTemplateX("Floors") = ""
            rowTemplateX("Buildings") = ""

            ' Floors or Buildings get an ID list only for their own access type, and the other
            ' column keeps the empty string set above. DoorsGroupsIDsX collects floor or building
            ' IDs here, not door groups.
            Select Case CByte(ComboAccessType.SelectedValue)
                Case AccessTypes.Floors
                    ' Takes only ticked floors whose RedBr is below 65280; buildings below use a
                    ' limit of 255 instead.
                    Dim FloorsRows() As DataRow = dtFloors.Select("(RedBr < 65280) AND (SelectedX = TRUE)")
                    For Each rowX As DataRow In FloorsRows
                        DoorsGroupsIDsX.Add(CInt(rowX.Item("RedBr")))
                    Next
                    ' Produces a list such as "3,7,12", the same form that fillFloorsGrid and
                    ' fillBuildingsGrid split back into ticks.
                    rowTemplateX("Floors") = Join(Array.ConvertAll(DoorsGroupsIDsX.ToArray, New Converter(Of Integer, String)(Function(x) x.ToString)), ",")

                Case AccessTypes.Building
                    Dim BuildingsRows() As DataRow = dtBuildings.Select("(RedBr < 255) AND (SelectedX = TRUE)")

                    For Each rowX As DataRow In BuildingsRows
                        DoorsGroupsIDsX.Add(CInt(rowX.Item("RedBr")))
                    Next
                    rowTemplateX("Buildings") = Join(Array.ConvertAll(DoorsGroupsIDsX.ToArray, New Converter(Of Integer, String)(Function(x) x.ToString)), ",")

                Case AccessTypes.Complex
                    'Nothing to do

                Case AccessTypes.Rooms
                    'GuestRooms

            End Select

            rowTemplateX("Color") = lblCardColor.BackColor.ToArgb
            rowTemplateX("UZCardFunction") = If(Check3SecOpen.Checked, 1, 0)
            ' A row from NewRow is Detached until it is added, so this adds the template exactly
            ' once.
            If rowTemplateX.RowState = DataRowState.Detached Then dtCardTemplates.Rows.Add(rowTemplateX)

            ' RedBr was set to 0 above, and the row is saved through the autoincrement variant of
            ' the update routine.
            fnDatabaseUpdateWithAutoincrement(dtCardTemplates, gACC_DA_CardTemplates, gsql_DA_CardTemplates)
            End Using
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

    End Sub
#Region "User_UC"
    ''' <summary>
    ''' Needs a selected card. The department name comes from looking up the user's Department key
    ''' in dtDepartments.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If rowCard Is Nothing Then Exit Sub
        Using frmCardPrintX As New frmCardPrint(RowUser, dtDepartments.Rows.Find(RowUser("Department").ToString)("Name").ToString, rowCard)
            frmCardPrintX.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Writes the selected card to the card on the reader. It first refuses users with RedBr below
    ''' 3, which are reported as system accounts, and access types the operator has no card rights
    ''' for.
    ''' </summary>
    Private Sub btnWriteCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteCard.Click
        If rowCard Is Nothing Then Exit Sub
        If CInt(RowUser("RedBr")) < 3 Then MessageBox.Show(My.Resources.ThisIsSystemAccount, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        Try
            If CheckCardsRights(ComboAccessType.Text) = False Then
                MsgBox(String.Format("{0} {1} {2}", My.Resources.NoCardPermission, ComboAccessType.Text, My.Resources.Cards))
                Exit Sub
            End If

            ' With the credit option unticked, this reads the card on the reader. If that card has
            ' the selected card's ID, its current balance is copied into txtCredit before SaveCard
            ' runs.
            If CheckCredit.Checked = False Then
                Dim TempCardCreditInfo As CardCreditInfo = ReadCardCredit()
                If TempCardCreditInfo.Success = True AndAlso TempCardCreditInfo.IDString = rowCard("RedBr").ToString Then
                    txtCredit.Text = TempCardCreditInfo.Credit.ToString
                End If
            End If

            If SaveCard() = False Then Exit Sub


            ' Stays fourteen zeros unless Replacing holds a 14-character card ID whose row still
            ' exists and whose ValidEnd is in the future. In that case the replaced card's ID is
            ' passed to WriteUserCard.
            Dim UZRedBr As String = "00000000000000"
            If rowCard("Replacing").ToString.Length = 14 Then
                Dim rowcard2 As DataRow = dtCards.Rows.Find(rowCard("Replacing").ToString)
                If rowcard2 IsNot Nothing Then
                    If CDate(rowcard2("ValidEnd")) > Now Then UZRedBr = rowCard("Replacing").ToString
                End If
            End If

            ' On a successful write it logs event 1002 with the end date and the hex card ID, and
            ' enables the credit buttons.
            If WriteUserCard(True, True, dtDoors, rowCard, UZRedBr) = True Then
                subWriteProgramLog(1002, dtpTo.Value.ToString("yyyy.MM.dd HH:mm"), lblCardIDHex.Text)
                MsgBox(My.Resources.CardCreated)
                btnManageCredit.Enabled = True
                btnReadCredit.Enabled = True

            End If
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selected card with the blank card on the reader. The new card inherits the old
    ''' card's settings, and the old card is blacklisted.
    ''' </summary>
    Private Sub btnReplaceCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceCard.Click
        If rowCard Is Nothing Then Exit Sub
        If CInt(RowUser("RedBr")) < 3 Then MessageBox.Show(My.Resources.ThisIsSystemAccount, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        Try
            ' Rights are checked against the access type text shown in the selected cards grid
            ' row.
            If CheckCardsRights(dgvCards.CurrentRow.Cells(ColAccessType.Index).FormattedValue.ToString) = False Then
                MsgBox(String.Format("{0} {1} {2}", My.Resources.NoCardPermission, dgvCards.CurrentRow.Cells(ColAccessType.Index).Value, My.Resources.Cards))
                Exit Sub
            End If

            If MsgBox(String.Format("{0}{1}{2}{3}{4}{5}", My.Resources.ReplaceCardQuestion, vbNewLine, vbNewLine, rowCard("Detail1"), vbNewLine, rowCard("RedBr")), MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            ' The generation only advances when haveUZDoors is set. A card at 254 moves to 255,
            ' while one already at 255 is refused because the Byte cannot go higher.
            Dim UZGenerationX As Byte = CByte(rowCard("UZGeneration"))
            If haveUZDoors Then
                If UZGenerationX > 254 Then
                    MsgBox(My.Resources.UZGenerationReached)
                    Exit Sub
                Else
                    UZGenerationX += 1
                End If
            End If


            ' The card on the reader must be readable and must not already belong to a user.
            Dim tempCardID As CardIDDetails = GetCardID(False, True)
            If tempCardID.IsCard = False Then MsgBox(My.Resources.NoReplaceCardOnReader) : Exit Sub

            If CheckIsItUserCard(tempCardID.IDString) Then MsgBox(My.Resources.CardUsed) : Exit Sub

            Dim newRowCard As DataRow = dtCards.NewRow
            ' Copies every column of the old card, then overrides the ID, start time, blacklist
            ' flag, credit, generation and both replacement links.
            newRowCard.ItemArray = rowCard.ItemArray.Clone
            newRowCard("RedBr") = tempCardID.IDString
            newRowCard("ValidStart") = Now
            newRowCard("Blacklisted") = False
            newRowCard("Credit") = 0
            newRowCard("UZGeneration") = UZGenerationX
            newRowCard("ReplacedBy") = ""
            newRowCard("Replacing") = rowCard("RedBr").ToString

            ' The old card's ID goes to WriteUserCard. The old row is blacklisted and linked, and
            ' the new row added and saved, only after the write succeeds, so a failed write leaves
            ' dtCards unchanged.
            If WriteUserCard(True, True, dtDoors, newRowCard, rowCard("RedBr").ToString) = True Then

                rowCard("Blacklisted") = True
                rowCard("ReplacedBy") = tempCardID.IDString
                dtCards.Rows.Add(newRowCard)

                fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)

                MsgBox(My.Resources.CardCreated)
                Exit Sub

            End If
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "cardholders")
    End Sub
    ''' <summary>
    ''' Reads the card on the reader and finds its row and owner. It selects that owner in dgvUsers,
    ''' then selects the card in dgvCards.
    ''' </summary>
    Public Sub FindCard()
        Try
            Dim tempCardID As CardIDDetails = GetCardID(True, True)
            If tempCardID.IsCard = False Then Exit Sub

            Dim rowCardX As DataRow
            rowCardX = dtCards.Rows.Find(tempCardID.IDString)
            If rowCardX Is Nothing Then MsgBox(My.Resources.CardIsNotFoundInDB) : Exit Sub

            Dim rowUserX As DataRow = dtUsers.Select(String.Format("RedBr = {0}", rowCardX("Owner"))).FirstOrDefault
            ' Owners with RedBr below 3 are reported as not found, just like a missing owner.
            If rowUserX Is Nothing OrElse CInt(rowUserX("RedBr")) < 3 Then MsgBox(My.Resources.UserIsNotFoundInTable) : Exit Sub

            Dim gridRowUserX As DataGridViewRow = (From r As DataGridViewRow In dgvUsers.Rows Where CInt(r.Cells(0).Value) = CInt(rowUserX("RedBr"))).FirstOrDefault
            If gridRowUserX Is Nothing Then MsgBox(My.Resources.UserIsNotFoundInTable) : Exit Sub
            dgvUsers.FirstDisplayedScrollingRowIndex = gridRowUserX.Index
            gridRowUserX.Selected = True
            ' Calling the RowEnter handler directly loads the owner's cards. DoEvents lets
            ' dgvCards refresh before it is searched for the card.
            dgvUsers_RowEnter(dgvUsers, New DataGridViewCellEventArgs(colName.Index, gridRowUserX.Index))
            Application.DoEvents()

            Dim gridRowCardX As DataGridViewRow = (From r As DataGridViewRow In dgvCards.Rows Where r.Cells(0).Value.ToString = rowCardX("RedBr").ToString).FirstOrDefault
            If gridRowCardX Is Nothing Then MsgBox(My.Resources.CardIsNotFoundInDB) : Exit Sub
            dgvCards.FirstDisplayedScrollingRowIndex = gridRowCardX.Index
            gridRowCardX.Selected = True
            dgvCards_RowEnter(dgvCards, New DataGridViewCellEventArgs(colRedBrCard.Index, gridRowCardX.Index))
        Catch ex As Exception
            MsgBox(String.Format("Error in {0}, Exception:  {1}", MethodBase.GetCurrentMethod.Name, ex.Message))
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Copies RowUser into the detail controls; a null Foto leaves the picture box empty.
    ''' </summary>
    Public Sub fillUserDetails()
        txtName.Text = RowUser("Name").ToString
        txtEmplID.Text = RowUser("EmployeeID").ToString
        ComboDepartment.SelectedValue = CInt(RowUser("Department"))
        picFoto.Image = If(IsDBNull(RowUser("Foto")) = True, Nothing, fnImageFromBytes(CType(RowUser("Foto"), Byte())))
        txtPhones.Text = RowUser("Phones").ToString
        txtEmails.Text = RowUser("Emails").ToString
        txtDetail1.Text = RowUser("Detail1").ToString
        txtDetail2.Text = RowUser("Detail2").ToString
        txtDetail3.Text = RowUser("Detail3").ToString
        txtDetail4.Text = RowUser("Detail4").ToString
        txtDetail5.Text = RowUser("Detail5").ToString
        txtDetail6.Text = RowUser("Detail6").ToString
    End Sub
    Public Sub clearUserDetails()
        txtName.Clear()
        txtEmplID.Clear()
        ' Clearing resets the department to the one with value 1 rather than leaving it blank.
        ComboDepartment.SelectedValue = 1
        picFoto.Image = Nothing
        txtPhones.Clear()
        txtEmails.Clear()
        txtDetail1.Clear()
        txtDetail2.Clear()
        txtDetail3.Clear()
        txtDetail4.Clear()
        txtDetail5.Clear()
        txtDetail6.Clear()
    End Sub
    ''' <summary>
    ''' Ticks each door group whose RedBr is in the row's DoorGroups list and unticks all others.
    ''' For example, "2,5" ticks groups 2 and 5, and an empty list unticks every group.
    ''' </summary>
    Public Sub fillDoorGroupsGrid(ByRef rowCardX As DataRow)
        Dim DoorsGroupsIDsX() As Integer = {}
        If rowCardX("DoorGroups").ToString.Length > 0 Then DoorsGroupsIDsX = Array.ConvertAll(Split(rowCardX("DoorGroups").ToString, ","), New Converter(Of String, Integer)(Function(x) CInt(x)))
        For Each row As DataRow In dtDoorGroups.Rows
            row.Item("SelectedX") = DoorsGroupsIDsX.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub
    Public Sub fillDoorGroupRow(ByRef rowCardX As DataRow)
        Dim DoorsGroupsIDsX As New List(Of Integer)
        For Each row As DataRow In dtDoorGroups.Rows
            If CBool(row.Item("SelectedX")) Then
                DoorsGroupsIDsX.Add(CInt(row.Item("RedBr")))
            End If
        Next
        ' Remove drops only the first entry equal to 0, so one ticked group with ID 0 is never
        ' written to the list.
        DoorsGroupsIDsX.Remove(0)
        rowCardX("DoorGroups") = Join(Array.ConvertAll(DoorsGroupsIDsX.ToArray, New Converter(Of Integer, String)(Function(x) x.ToString)), ",")
    End Sub
    ''' <summary>
    ''' Works like fillDoorGroupsGrid but reads the Floors column and ticks rows of dtFloors.
    ''' </summary>
    Public Sub fillFloorsGrid(ByRef rowCardX As DataRow)
        Dim FloorsIDsX() As Integer = {}

        If rowCardX("Floors").ToString.Length > 0 Then FloorsIDsX = Array.ConvertAll(Split(rowCardX("Floors").ToString, ","), New Converter(Of String, Integer)(Function(x) CInt(x)))

        For Each row As DataRow In dtFloors.Rows
            row.Item("SelectedX") = FloorsIDsX.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub
    ''' <summary>
    ''' Works like fillDoorGroupsGrid but reads the Buildings column and ticks rows of dtBuildings.
    ''' </summary>
    Public Sub fillBuildingsGrid(ByRef rowCardX As DataRow)
        Dim BuildingsIDsX() As Integer = {}

        If rowCardX("Buildings").ToString.Length > 0 Then BuildingsIDsX = Array.ConvertAll(Split(rowCardX("Buildings").ToString, ","), New Converter(Of String, Integer)(Function(x) CInt(x)))

        For Each row As DataRow In dtBuildings.Rows
            row.Item("SelectedX") = BuildingsIDsX.Contains(CInt(row.Item("RedBr")))
        Next
    End Sub
    ''' <summary>
    ''' Registers the card on the reader for RowUser with default guest settings, saves it, and
    ''' selects the last row of dgvCards. It returns False if no card is read, the ID already
    ''' exists, the save fails, or an exception occurs.
    ''' </summary>
    Public Function AddNewCardToDB() As Boolean
        Try
            Dim tempCardID As CardIDDetails = GetCardID(False, True)
            If tempCardID.IsCard = False Then Return False
            If dtCards.Rows.Find(tempCardID.IDString) IsNot Nothing Then MsgBox(My.Resources.CardUsed) : Return False
            Dim rowX As DataRow = dtCards.NewRow
            rowX("RedBr") = tempCardID.IDString
            rowX("Owner") = CInt(RowUser("RedBr"))
            rowX("Detail1") = My.Resources.New1
            ' Validity runs from today at the start of the current hour to the same hour one year
            ' on. At 14:37, for example, both times fall at 14:00.
            rowX("ValidStart") = Now.Date.AddHours(Now.Hour)
            rowX("ValidEnd") = Now.AddYears(1).Date.AddHours(Now.Hour)
            rowX("Blacklisted") = False
            rowX("CardType") = SystemCardTypes.GuestCard
            rowX("AccessType") = AccessTypes.Rooms
            rowX("Credit") = 0
            rowX("Options1") = 0
            rowX("TZ") = 1
            rowX("DoorGroups") = ""
            rowX("GuestRooms") = ""
            rowX("Floors") = ""
            rowX("Buildings") = ""
            ' The card's UZID is whatever getNextUZID returns for dtCards.
            rowX("UZID") = getNextUZID(dtCards)
            rowX("Color") = Color.White.ToArgb
            rowX("UZGeneration") = 0
            rowX("UZCardFunction") = 0
            dtCards.Rows.Add(rowX)
            ' When the save fails, the method returns False without removing the row it added to
            ' dtCards.
            If fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards) = False Then Return False
            Dim index As Integer = dgvCards.RowCount - 1
            dgvCards.CurrentCell = dgvCards.Item(0, index)
            Return True
        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return False

        End Try

    End Function
End Class
