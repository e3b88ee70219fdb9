' Lets an operator manage service cards: it lists cards with Owner 2 from the cards table and
' shows the selected card's details. Using a card on the desktop reader, it adds, rewrites,
' replaces, blacklists or deletes cards. Entering a grid row, or finding a card on the reader,
' sets rowCard and copies its fields into the detail controls, including SelectedX flags on door
' group and guest door rows. Editing works by toggling those flags, and SaveCard reads them back
' into the card row. Changes reach the database through the global cards adapters, and the USB
' reader event enables or disables the add and write buttons.
Imports System.Data
Imports DesktopReader
Imports System.ComponentModel

Public Class frmServiceCards
    ''' <summary>
    ''' The card row shown in the detail controls, or Nothing when no grid row is entered; delete,
    ''' write, replace, restore and blacklist all act on it.
    ''' </summary>
    Private rowCard As DataRow
    Private dtTimeZones As DataTable
    Private dtDoors As DataTable
    Private dtDoorGroups As DataTable
    Private dtCards As DataTable
    ''' <summary>
    ''' Filtered view of dtCards bound to the cards grid; rows added to dtCards with Owner 2 appear
    ''' in it without rebinding.
    ''' </summary>
    Private dvUserCards As DataView

    ''' <summary>
    ''' Sets localized texts; in hotel mode the guest room label shows the 16-room limit that
    ''' dgvGuestDoorsUZOFF_CellMouseClick enforces, otherwise the access type selector is hidden.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Text = My.Resources.ServiceCards
        btnFindCards.Text = My.Resources.OpenCardDetails
        btnExit.Text = My.Resources.CloseX

        colRedBrCard.HeaderText = My.Resources.repCardID
        colUZFunction.HeaderText = My.Resources.FunctionX
        colDescription.HeaderText = My.Resources.Description
        ColEnd.HeaderText = My.Resources.repValidTo
        ColAccessType.HeaderText = My.Resources.AccessType
        ColBlacklisted.HeaderText = My.Resources.Blacklisted
        colReplacedBy.HeaderText = My.Resources.ReplacedBy
        colReplacing.HeaderText = My.Resources.Replacing

        btnDeleteCard.Text = My.Resources.DeleteX
        btnReplaceCard.Text = My.Resources.ReplaceCard
        btnAddCard.Text = My.Resources.AddCard

        tlpRooms.Dock = DockStyle.Fill
        PictureBoxSystem.Dock = DockStyle.Fill
        PictureBoxSystem.BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "/OEM/BackgroundLogo.png")

        lblIDHex.Text = My.Resources.repCardID
        lblDescription.Text = My.Resources.Description
        lblValidTo.Text = My.Resources.repValidTo
        CheckBlasklisted.Text = My.Resources.Blacklisted
        lblTimeZone.Text = My.Resources.TimeZone
        lblUZCardType.Text = My.Resources.FunctionX

        Dim GRANT = My.Resources.Allow
        Dim DENNY = My.Resources.Denied

        lblGroup.Text = My.Resources.CommonDoorGroups
        colNameGroup.HeaderText = GRANT
        colGroupNameOFF.HeaderText = DENNY

        If LoggedSite.HotelMode Then
            lblApartmentUZ.Text = String.Format("{0} {1} {2}", My.Resources.LimitWarning, 16, If(Alrevo, My.Resources.AlrevoRooms, My.Resources.Rooms))

            ColDoorNameUZ.HeaderText = GRANT
            ColDoorNameUZOFF.HeaderText = DENNY

            lblAccessType.Text = My.Resources.AccessType
        Else
            lblAccessType.Visible = False
            ComboAccessType.Visible = False
        End If

        btnWriteCard.Text = My.Resources.IssueCard
    End Sub

    Private Sub frmUsers_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' With an Access database the form uses the global tables themselves (the same
            ' DataTable objects, so SelectedX edits land in them); otherwise it queries fresh
            ' tables, with doors limited to device models 6, 7 and 8.
            If KeyManagerSettings.DBIsAccess Then
                dtDoors = gdtDoors
            Else
                dtDoors = fnSet_DA_Doors("SELECT * FROM Doors WHERE DeviceModel IN (6,7,8)")
            End If

            If KeyManagerSettings.DBIsAccess Then
                dtCards = gdtCards
                dtDoorGroups = gdtDoorGroups
                dtTimeZones = gdtTimeZones
            Else
                dtCards = fnSet_DA_Cards("SELECT * FROM Cards")
                dtDoorGroups = fnSet_DA_DoorGroups()
                dtTimeZones = fnSet_DA_TimeZones("SELECT * FROM TimeZones")
            End If

            ' Access type choices are limited to values 0 and 3; the grid column and
            ' ComboAccessType each get their own view with this filter.
            Dim WORKERS = New DataView(gdtAccessTypes, "RedBr IN (0, 3)", "", DataViewRowState.CurrentRows)

            ColAccessType.DisplayMember = "AccessType"
            ColAccessType.ValueMember = "RedBr"
            ColAccessType.DataSource = New BindingSource(WORKERS, Nothing)

            colUZFunction.DisplayMember = "UZCardFunction"
            colUZFunction.ValueMember = "RedBr"
            colUZFunction.DataSource = New BindingSource(gdtUZCardFunction, Nothing)

            dgvCards.AutoGenerateColumns = False
            dvUserCards = New DataView(dtCards, "Owner = 2", "", DataViewRowState.CurrentRows)
            dgvCards.DataSource = dvUserCards

            dgvGroups.AutoGenerateColumns = False
            ' The same door group table feeds two grids: SelectedX TRUE rows show as allowed and
            ' FALSE rows as denied, so flipping SelectedX moves a row from one grid to the other.
            ' Group 0 is shown in neither.
            dgvGroups.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = TRUE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

            dgvGroupsOFF.AutoGenerateColumns = False
            dgvGroupsOFF.DataSource = New BindingSource(New DataView(dtDoorGroups, "(RedBr > 0) AND (SelectedX = FALSE)", "Name ASC", DataViewRowState.CurrentRows), Nothing)

            If LoggedSite.HotelMode Then
                dgvGuestDoorsUZ.AutoGenerateColumns = False
                ' Guest doors split the same way into allowed and denied grids, limited to door
                ' type 1 and device models 6, 7 and 8.
                dgvGuestDoorsUZ.DataSource = New BindingSource(New DataView(dtDoors, "(DoorType = 1) AND (SelectedX = TRUE) AND (DeviceModel IN (6,7,8))", "Name ASC", DataViewRowState.CurrentRows), Nothing)

                dgvGuestDoorsUZOFF.AutoGenerateColumns = False
                dgvGuestDoorsUZOFF.DataSource = New BindingSource(New DataView(dtDoors, "(DoorType = 1) AND (SelectedX = FALSE) AND (DeviceModel IN (6,7,8))", "Name ASC", DataViewRowState.CurrentRows), Nothing)
            Else
                Panel1.Visible = False
            End If

            ComboAccessType.DataSource = New BindingSource(New DataView(gdtAccessTypes, "RedBr IN (0, 3)", "", DataViewRowState.CurrentRows), Nothing)

            ' Card functions 0 and 1 are not offered, matching FindCard, which rejects cards whose
            ' function is below 2.
            ComboUZCardType.DataSource = New BindingSource(New DataView(gdtUZCardFunction, "RedBr > 1", "", DataViewRowState.CurrentRows), Nothing)
            ComboUZCardType.DisplayMember = "UZCardFunction"
            ComboUZCardType.ValueMember = "RedBr"

            comboTimeZone.DataSource = New BindingSource(dtTimeZones, Nothing)

            ' Both handlers are detached again in frmUsers_Closing, so the reader event stops
            ' calling into this form after it closes.
            AddHandler dgvCards.RowEnter, AddressOf dgvCards_RowEnter
            AddHandler USBReader.USBEvent, AddressOf USBEventHandler

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmUsers_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        RemoveHandler USBReader.USBEvent, AddressOf USBEventHandler

        RemoveHandler dgvCards.RowEnter, AddressOf dgvCards_RowEnter
    End Sub

#Region "Card and Groups Tables"
    Private Sub btnFindCards_Click(sender As Object, e As EventArgs) Handles btnFindCards.Click
        Cursor = Cursors.WaitCursor

        btnFindCards.Enabled = False

        FindCard()

        btnFindCards.Enabled = True

        Cursor = Cursors.Default
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A negative row index clears rowCard; otherwise the bound DataRowView supplies the underlying
    ''' card row. fillCardDetails refreshes the detail controls in both cases.
    ''' </summary>
    Private Sub dgvCards_RowEnter(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then
            rowCard = Nothing
        Else
            rowCard = CType(dgvCards.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        End If

        fillCardDetails()
    End Sub

    Private Sub ComboAccessType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAccessType.SelectedIndexChanged
        ' Access type 0 brings the room selection panel to the front; any other value shows the
        ' logo picture instead.
        Dim accessN As Byte = CByte(ComboAccessType.SelectedValue)

        If accessN = 0 Then
            tlpRooms.BringToFront()
        Else
            PictureBoxSystem.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' The click has already toggled the check box, so undoing means toggling it back. With no card
    ''' selected the change is always undone; with a card, the new state is written to Blacklisted
    ''' and saved only after the user confirms.
    ''' </summary>
    Private Sub CheckBlasklisted_MouseClick(sender As Object, e As MouseEventArgs) Handles CheckBlasklisted.MouseClick
        If Me.rowCard Is Nothing Then
            CheckBlasklisted.Checked = Not CheckBlasklisted.Checked
        Else
            If MsgBox(If(CheckBlasklisted.Checked, My.Resources.AddToBlacklistQuestion, My.Resources.RemoveFromBlacklistQuestion), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                rowCard.Item("Blacklisted") = CheckBlasklisted.Checked

                fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)
            Else
                CheckBlasklisted.Checked = Not CheckBlasklisted.Checked
            End If
        End If
    End Sub

#End Region

#Region "Groups Grid Events"
    Private Sub dgvGroups_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroups.CellMouseClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) AndAlso
            (e.ColumnIndex = colGroupSelectOFF.Index) Then

            ' Rows.Find looks the group up by its primary key, read from the ID column of the
            ' clicked row; clearing SelectedX moves it to the denied grid.
            dtDoorGroups.Rows.Find(CInt(dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value)).Item("SelectedX") = False
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGroupsOFF.CellMouseClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) AndAlso
            (e.ColumnIndex = colGroupSelectON.Index) Then

            ' Setting SelectedX moves the clicked group from the denied grid to the allowed grid.
            dtDoorGroups.Rows.Find(CInt(dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
        End If
    End Sub

    Private Sub dgvGroups_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroups.CellDoubleClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) Then
            ' Builds a message listing the names of the doors in the double-clicked group, limited
            ' to device models 6, 7 and 8; the group ID is placed directly into the Select filter
            ' text.
            Dim strGroupDoors As String = String.Format("{0}{1}", vbNewLine, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
            For Each rowDoor As DataRow In dtDoors.Select($"DoorGroup = {dgvGroups.Item(ColRedBrGroup.Index, e.RowIndex).Value} AND DeviceModel IN (6,7,8)")
                strGroupDoors += String.Format("{0}{1}", vbNewLine, rowDoor.Item("Name"))
            Next

            MsgBox(strGroupDoors)
        End If
    End Sub

    Private Sub dgvGroupsOFF_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGroupsOFF.CellDoubleClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) Then
            Dim strGroupDoors As String = String.Format("{0}{1}", vbNewLine, If(Alrevo, My.Resources.AlrevoDoors, My.Resources.Doors))
            For Each rowDoor As DataRow In dtDoors.Select($"DoorGroup = {dgvGroupsOFF.Item(ColRedBrGroupOFF.Index, e.RowIndex).Value} AND DeviceModel IN (6,7,8)")
                strGroupDoors += String.Format("{0}{1}", vbNewLine, rowDoor.Item("Name"))
            Next

            MsgBox(strGroupDoors)
        End If
    End Sub

    ''' <summary>
    ''' Selects every group row, including any with ID 0, which the grids hide and fillDoorGroupRow
    ''' drops from the saved list.
    ''' </summary>
    Private Sub btnAllGroups_Click(sender As Object, e As EventArgs) Handles btnAllGroups.Click
        For Each rowGroup As DataRow In dtDoorGroups.Rows
            rowGroup.Item("SelectedX") = True
        Next
    End Sub

    Private Sub btnClearGroups_Click(sender As Object, e As EventArgs) Handles btnClearGroups.Click
        For Each rowGroup As DataRow In dtDoorGroups.Rows
            rowGroup.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnRestoreGroups_Click(sender As Object, e As EventArgs) Handles btnRestoreGroups.Click
        ' Restore reloads the group selection from the card's saved DoorGroups value and discards
        ' unsaved ticks.
        If rowCard Is Nothing Then Exit Sub

        fillDoorGroupsGrid(rowCard)
    End Sub

#End Region

#Region "Doors Grid Events"
    Private Sub dgvGuestDoorsUZ_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsUZ.CellMouseClick
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) AndAlso
            (e.ColumnIndex = ColSelectDoorUZ.Index) Then

            ' Moves a guest room from the allowed grid to the denied grid.
            dtDoors.Rows.Find(CInt(dgvGuestDoorsUZ.Item(colRedBrGuestsUZ.Index, e.RowIndex).Value)).Item("SelectedX") = False
        End If
    End Sub

    Private Sub dgvGuestDoorsUZOFF_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvGuestDoorsUZOFF.CellMouseClick
        ' A room moves to the allowed grid only while fewer than 16 rooms are allowed, so the
        ' allowed list stops growing at 16.
        If (e.RowIndex >= 0) AndAlso (e.RowIndex <= UInteger.MaxValue - 1) AndAlso
            (e.ColumnIndex = ColSelectDoorUZOff.Index) AndAlso (dgvGuestDoorsUZ.RowCount < 16) Then

            dtDoors.Rows.Find(CInt(dgvGuestDoorsUZOFF.Item(colRedBrGuestsUZOFF.Index, e.RowIndex).Value)).Item("SelectedX") = True
        End If
    End Sub

    Private Sub btnClearDoorsUZ_Click(sender As Object, e As EventArgs) Handles btnClearDoorsUZ.Click
        ' Clears only guest doors of the listed device models; other door rows keep their flags.
        For Each rowDoor As DataRow In dtDoors.Select("(DoorType = 1) AND (SelectedX = TRUE) AND (DeviceModel IN (6,7,8))")
            rowDoor.Item("SelectedX") = False
        Next
    End Sub

    Private Sub btnRestoreDoorsUZ_Click(sender As Object, e As EventArgs) Handles btnRestoreDoorsUZ.Click
        If rowCard Is Nothing Then Exit Sub

        ' Parses the card's comma-separated GuestRooms, e.g. "101,102" gives {101, 102}, and ticks
        ' exactly those guest doors; an empty value unticks all of them.
        Dim arrGuestRooms() As Integer = {}

        If rowCard.Item("GuestRooms").ToString.Length > 0 Then
            arrGuestRooms = Array.ConvertAll(Split(rowCard.Item("GuestRooms").ToString, ","), Function(x) CInt(x))
        End If

        For Each rowDoor As DataRow In dtDoors.Select("(DoorType = 1) AND (DeviceModel IN (6,7,8))")
            rowDoor.Item("SelectedX") = arrGuestRooms.Contains(CInt(rowDoor.Item("RedBr")))
        Next
    End Sub

    Private Sub btnDeleteCard_Click(sender As Object, e As EventArgs) Handles btnDeleteCard.Click
        If Me.rowCard Is Nothing Then Exit Sub

        Try
            ' Only expired cards can be deleted; a ValidEnd still in the future stops here with a
            ' warning.
            If CDate(rowCard.Item("ValidEnd")) > Now Then
                MessageBox.Show(My.Resources.CardNotExpiredToDelete, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim intUZID As Integer = CInt(rowCard.Item("UZID"))
            Dim intUZGeneration As Integer = CInt(rowCard.Item("UZGeneration"))

            ' For a card in a replacement chain (UZID and generation both above 0), deletion needs
            ' a later generation with the same UZID to exist. For example, generation 2 can go
            ' only if generation 3 or higher is present. Cards with UZID or generation 0 skip this
            ' check.
            If (intUZID > 0) AndAlso (intUZGeneration > 0) Then
                If dtCards.Select($"UZID = {intUZID} AND UZGeneration > {intUZGeneration}").FirstOrDefault Is Nothing Then
                    MessageBox.Show(My.Resources.CardGenerationLastToDelete, OEM.SoftwareName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            ' ID and description are read before Delete because a deleted row's current values can
            ' no longer be read. They feed the confirmation text and the log entry.
            Dim strRedBr As String = rowCard.Item("RedBr").ToString
            Dim strDetail1 As String = rowCard.Item("Detail1").ToString

            If MsgBox($"{My.Resources.DeleteKey}{vbNewLine}{rowCard.Item("RedBr")}?{vbNewLine}{vbNewLine}{strDetail1}",
                      MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            ' Delete only marks the row; the database update then removes it, and the view drops
            ' it from the grid.
            rowCard.Delete()

            fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)

            subWriteProgramLog(1004, strDetail1, strRedBr)
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception ," & ex.Message)
        End Try
    End Sub

    Private Sub btnAddCard_Click(sender As Object, e As EventArgs) Handles btnAddCard.Click
        ' The button panel stays disabled during the reader and database work, so no other card
        ' action can start meanwhile.
        flpButtons.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
            If AddNewCardToDB() Then
                ' lblCardIDHex holds the new card's ID here because AddNewCardToDB moves the
                ' grid's current cell to the new row, which refills the details.
                subWriteProgramLog(1001, "", lblCardIDHex.Text)

                MsgBox(My.Resources.CardCreated)
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception ," & ex.Message)
        End Try

        Me.Cursor = Cursors.Default
        flpButtons.Enabled = True
    End Sub

    Private Sub btnWriteCard_Click(sender As Object, e As EventArgs) Handles btnWriteCard.Click
        If Me.rowCard Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Try
            ' AndAlso makes the card write run only after SaveCard succeeds. The log entry records
            ' the new validity end formatted as year.month.day hour:minute.
            If SaveCard() AndAlso WriteUserCard(False, True, dtDoors, rowCard, "00000000000000") Then
                subWriteProgramLog(1002, dtpTo.Value.ToString("yyyy.MM.dd HH:mm"), lblCardIDHex.Text)

                MsgBox(My.Resources.CardCreated)
            End If
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnReplaceCard_Click(sender As Object, e As EventArgs) Handles btnReplaceCard.Click
        flpButtons.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ReplaceCard()

        flpButtons.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Issues a new card that carries the old card's data with the next generation number. The old
    ''' row is blacklisted and linked only if writing the new card succeeds, so a failed write
    ''' leaves the table unchanged.
    ''' </summary>
    Private Sub ReplaceCard()
        Try
            If MsgBox($"{My.Resources.ReplaceCardQuestion}{vbNewLine}{vbNewLine}{rowCard.Item("Detail1")}{vbNewLine}{rowCard.Item("RedBr")}",
                      MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then Exit Sub

            Dim bUZGeneration As Byte = CByte(rowCard.Item("UZGeneration"))

            ' Generation is a byte, so a card already at 255 cannot be replaced; otherwise it is
            ' incremented, e.g. 4 becomes 5.
            If bUZGeneration > 254 Then
                MsgBox(My.Resources.UZGenerationReached)
                Exit Sub
            End If

            bUZGeneration += 1

            Dim structCardID = GetCardID(False, True)

            If Not structCardID.IsCard Then
                MsgBox(My.Resources.NoReplaceCardOnReader)
                Exit Sub
            End If

            ' A card already registered as a user card cannot become the replacement.
            If CheckIsItUserCard(structCardID.IDString) Then
                MsgBox(My.Resources.CardUsed)
                Exit Sub
            End If

            ' The new row starts as a copy of every column of the old one. It then gets its own
            ' ID, a start time, a cleared blacklist flag and credit, the incremented generation,
            ' and a Replacing link back to the old ID.
            Dim rowNewCard As DataRow = dtCards.NewRow
            rowNewCard.ItemArray = rowCard.ItemArray.Clone

            rowNewCard.Item("RedBr") = structCardID.IDString
            rowNewCard.Item("ValidStart") = Now
            rowNewCard.Item("Blacklisted") = False
            rowNewCard.Item("Credit") = 0
            rowNewCard.Item("UZGeneration") = bUZGeneration
            rowNewCard.Item("ReplacedBy") = ""
            rowNewCard.Item("Replacing") = rowCard.Item("RedBr").ToString

            ' The old card's ID is passed to WriteUserCard alongside the new row.
            If WriteUserCard(False, True, dtDoors, rowNewCard, rowCard.Item("RedBr").ToString) Then
                rowCard.Item("Blacklisted") = True
                rowCard.Item("ReplacedBy") = structCardID.IDString

                ' The new row joins the table only after the write succeeds. The blacklist flag,
                ' the link and the new row are then saved in one update.
                dtCards.Rows.Add(rowNewCard)

                fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)

                MsgBox(My.Resources.CardCreated)
            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
#End Region

#Region "Shared OK/Cancel Functions"
    ''' <summary>
    ''' Reads the card on the reader and finds it by primary key. It rejects cards that are missing
    ''' from the table or whose function is below 2, then looks for the matching grid row, which
    ''' exists only for Owner 2 cards. Finally it scrolls to that row, selects it, and calls
    ''' dgvCards_RowEnter directly so the details fill as if the user had entered the row.
    ''' </summary>
    Public Sub FindCard()
        Try
            Dim row As DataRow
            Dim structCardID = GetCardID(True, True)

            If Not structCardID.IsCard Then
                Exit Sub
            End If

            row = dtCards.Rows.Find(structCardID.IDString)

            If (row Is Nothing) OrElse (CInt(row.Item("UZCardFunction")) < 2) Then
                MsgBox(My.Resources.CardIsNotFoundInDB)

                Exit Sub
            End If

            Dim rowGrid As DataGridViewRow = dgvCards.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells("colRedBrCard").Value.ToString.Equals(row.Item("RedBr").ToString)).FirstOrDefault

            If rowGrid Is Nothing Then
                MsgBox(My.Resources.CardIsNotFoundInDB)

                Exit Sub
            End If

            dgvCards.FirstDisplayedScrollingRowIndex = rowGrid.Index

            rowGrid.Selected = True

            dgvCards_RowEnter(dgvCards, New DataGridViewCellEventArgs(colRedBrCard.Index, rowGrid.Index))

            Exit Sub
        Catch ex As Exception
            MsgBox($"Error in {Reflection.MethodBase.GetCurrentMethod.Name}, Exception:  {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Ticks each door group whose ID appears in the card's comma-separated DoorGroups and unticks
    ''' the rest; e.g. "2,5" selects groups 2 and 5.
    ''' </summary>
    Public Sub fillDoorGroupsGrid(ByRef rowCardX As DataRow)
        Dim arrGroupsID() As Integer = {}

        ' An empty DoorGroups value clears every SelectedX flag.
        If rowCardX.Item("DoorGroups").ToString.Length > 0 Then
            arrGroupsID = Array.ConvertAll(Split(rowCardX.Item("DoorGroups").ToString, ","), Function(x) CInt(x))
        End If

        For Each rowGroup As DataRow In dtDoorGroups.Rows
            rowGroup.Item("SelectedX") = arrGroupsID.Contains(CInt(rowGroup.Item("RedBr")))
        Next
    End Sub

    ''' <summary>
    ''' Joins the IDs of the selected groups into a comma-separated list; e.g. groups 3 and 7
    ''' selected give "3,7". One entry equal to 0 is removed first, and if nothing is selected the
    ''' result is an empty string.
    ''' </summary>
    Public Sub fillDoorGroupRow(ByRef rowCardX As DataRow)
        Dim listGroups As New List(Of Integer)

        For Each rowDoorGroup As DataRow In dtDoorGroups.Rows
            If CBool(rowDoorGroup.Item("SelectedX")) Then
                listGroups.Add(CInt(rowDoorGroup.Item("RedBr")))
            End If
        Next

        listGroups.Remove(0)

        rowCardX.Item("DoorGroups") = Join(Array.ConvertAll(listGroups.ToArray, Function(x) x.ToString), ",")
    End Sub

    ''' <summary>
    ''' Creates a row with default values for the card on the reader, saves it, and makes it the
    ''' grid's current row. Returns False when no card is present, the ID already exists, the update
    ''' fails or an exception is caught.
    ''' </summary>
    Public Function AddNewCardToDB() As Boolean
        Try
            Dim row As DataRow
            Dim intNextRow As Integer
            Dim structCardID = GetCardID(False, True)

            If Not structCardID.IsCard Then
                Return False
            End If

            row = dtCards.Rows.Find(structCardID.IDString)
            If row IsNot Nothing Then
                MsgBox(My.Resources.CardUsed)

                Return False
            End If

            row = dtCards.NewRow()
            row.Item("RedBr") = structCardID.IDString
            row.Item("Owner") = 2
            row.Item("Detail1") = My.Resources.New1
            ' Validity runs from the current hour today to the same hour a year later; at 14:37 it
            ' becomes 14:00 today to 14:00 next year.
            row.Item("ValidStart") = Now.Date.AddHours(Now.Hour)
            row.Item("ValidEnd") = Now.AddYears(1).Date.AddHours(Now.Hour)
            row.Item("Blacklisted") = False
            row.Item("CardType") = SystemCardTypes.GuestCard
            row.Item("AccessType") = AccessTypes.Rooms
            row.Item("Credit") = 0
            row.Item("Options1") = 0
            row.Item("TZ") = 1
            row.Item("UZID") = 0
            row.Item("DoorGroups") = ""
            row.Item("GuestRooms") = ""
            row.Item("Floors") = ""
            row.Item("Buildings") = ""
            ' getNextUZID replaces the 0 assigned above before the row is added.
            row.Item("UZID") = getNextUZID(dtCards)
            row.Item("Color") = Color.White.ToArgb
            row.Item("UZGeneration") = 0
            ' Function 4 with Owner 2 keeps the card both in the grid view and findable by
            ' FindCard.
            row.Item("UZCardFunction") = 4

            dtCards.Rows.Add(row)

            If Not fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards) Then Return False

            ' Finds the grid row bound to the new DataRow by reference; setting CurrentCell enters
            ' that row, which fills the detail controls.
            intNextRow = dgvCards.Rows.Cast(Of DataGridViewRow).First(Function(r) TypeOf r.DataBoundItem Is DataRowView AndAlso CType(r.DataBoundItem, DataRowView).Row Is row).Index
            dgvCards.CurrentCell = dgvCards(0, intNextRow)

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)

            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Copies the detail controls into rowCard and saves it, and it needs a card on the reader. A
    ''' snapshot of the row's values is taken first. If the row still compares equal to it after the
    ''' copy, the database is not touched and True is returned.
    ''' </summary>
    Public Function SaveCard() As Boolean
        Try
            If Not GetCardID(False, True).IsCard Then
                Return False
            End If

            Dim rowClone As DataRow = dtCards.NewRow
            rowClone.ItemArray = rowCard.ItemArray

            rowCard.Item("RedBr") = lblCardIDHex.Text
            rowCard.Item("Owner") = 2

            rowCard.Item("Detail1") = txtDescription.Text

            rowCard.Item("ValidEnd") = dtpTo.Value

            rowCard.Item("CardType") = Key_Manager.SystemCardTypes.GuestCard

            rowCard.Item("AccessType") = CByte(ComboAccessType.SelectedValue)

            ' Options1 keeps the access type in its upper bits: shifting left by 5 turns 3 into 96
            ' and leaves 0 as 0.
            Dim bytOptions1 As Byte = CByte(CByte(ComboAccessType.SelectedValue) << 5)

            rowCard.Item("Options1") = bytOptions1

            rowCard.Item("TZ") = CInt(comboTimeZone.SelectedValue)

            fillDoorGroupRow(rowCard)

            ' Room, floor and building lists are cleared and rebuilt. Only access type 0 records
            ' guest rooms, taken from the ticked guest doors of device models 6, 7 and 8.
            rowCard.Item("GuestRooms") = ""
            rowCard.Item("Floors") = ""
            rowCard.Item("Buildings") = ""

            Dim listGuestRooms As New List(Of Integer)
            Select Case CByte(ComboAccessType.SelectedValue)
                Case 0
                    For Each rowDoor As DataRow In dtDoors.Select("(DoorType = 1) AND (SelectedX = TRUE) AND (DeviceModel IN (6,7,8))")
                        listGuestRooms.Add(CInt(rowDoor.Item("RedBr")))
                    Next

                    rowCard.Item("GuestRooms") = Join(Array.ConvertAll(listGuestRooms.ToArray, Function(x) x.ToString), ",")
            End Select

            rowCard.Item("Color") = Color.White.ToArgb
            rowCard.Item("UZCardFunction") = CByte(ComboUZCardType.SelectedValue)

            ' DataRowComparer compares all column values, so an unchanged card skips the adapter
            ' update.
            If DataRowComparer.Default.Equals(rowCard, rowClone) Then
                Return True
            End If

            If KeyManagerSettings.DBIsAccess Then
                gACC_DA_Cards.Update(dtCards)
            Else
                gSQL_DA_Cards.Update(dtCards)
            End If

        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Adds 150 seconds, then truncates to a 5-minute boundary, which rounds to the nearest 5
    ''' minutes and drops seconds. For example, 10:37:40 becomes 10:40:10 and then 10:40, while
    ''' 10:32:29 becomes 10:34:59 and then 10:30.
    ''' </summary>
    Private Sub dtpTo_Leave(sender As Object, e As EventArgs) Handles dtpTo.Leave
        Dim datDTValue As Date = CDate(dtpTo.Value.AddSeconds(150))
        dtpTo.Value = datDTValue.Date.AddHours(datDTValue.Hour).AddMinutes((datDTValue.Minute \ 5) * 5)
    End Sub

    ''' <summary>
    ''' Describes the selected time zone's two periods. Each TZ value packs weekday flags in bits 0
    ''' to 7, a start in bits 8 to 15 and an end in bits 16 to 23, both counted in 10-minute steps.
    ''' </summary>
    Private Sub btnTZInfo_Click(sender As Object, e As EventArgs) Handles btnTZInfo.Click
        If comboTimeZone.SelectedIndex < 0 Then Exit Sub

        Dim rowTimeZone As DataRow = dtTimeZones.Rows.Find(comboTimeZone.SelectedValue)

        If rowTimeZone Is Nothing Then Exit Sub

        Dim strText As String = $"{My.Resources.TimeZone} {rowTimeZone.Item("Name")}{vbNewLine}{vbNewLine}"

        'Tz 1
        strText += $"{My.Resources.ValidityDays} 1 - "

        Dim intTZ As Integer = CInt(rowTimeZone.Item("TZ1"))

        'Get start and end
        Dim start As Integer = (intTZ >> 8) And &HFF
        Dim [end] As Integer = (intTZ >> 16) And &HFF

        For i As Integer = 0 To 7
            If (intTZ And (CInt(1) << i)) > 0 Then
                strText += $", {WeekdaysList(i)}"
            End If
        Next

        ' A step count becomes a time by integer division by 6 for the hour and the remainder
        ' followed by 0 for the minutes; start 51 shows as 8:30 and end 105 as 17:30.
        strText += $"{vbNewLine}{My.Resources.ValidityHours} 1 - {start \ 6}:{start Mod 6}0 - {[end] \ 6}:{[end] Mod 6}0"

        strText += vbNewLine

        'Tz 2
        intTZ = CInt(rowTimeZone.Item("TZ2"))

        'Get start and end
        start = (intTZ >> 8) And &HFF
        [end] = (intTZ >> 16) And &HFF

        strText += $"{vbNewLine}{My.Resources.ValidityDays} 2 - "

        For i As Integer = 0 To 7
            If (intTZ And (CInt(1) << i)) > 0 Then
                strText += $", {WeekdaysList(i)}"
            End If
        Next

        strText += $"{vbNewLine}{My.Resources.ValidityHours} 2 - {start \ 6}:{start Mod 6}0 - {[end] \ 6}:{[end] Mod 6}0"

        MsgBox(strText)
    End Sub

    ''' <summary>
    ''' Clears the details when no card is selected or the row is detached from its table. Otherwise
    ''' it loads the ID, description, group ticks, access type, validity end, blacklist flag, card
    ''' function and time zone.
    ''' </summary>
    Public Sub fillCardDetails()
        If Me.rowCard Is Nothing Then
            clearCardDetails()
        ElseIf Me.rowCard.RowState = DataRowState.Detached Then
            clearCardDetails()
        Else
            lblCardIDHex.Text = Me.rowCard.Item("RedBr").ToString

            txtDescription.Text = Me.rowCard.Item("Detail1").ToString

            fillDoorGroupsGrid(Me.rowCard)

            Dim UserAccessType As Integer = CInt(Me.rowCard.Item("AccessType"))

            ComboAccessType.SelectedValue = UserAccessType

            ' Guest room ticks are reloaded only for access type 0 in hotel mode, and this loop
            ' covers every door row, not just guest doors.
            If (UserAccessType = 0) AndAlso LoggedSite.HotelMode Then
                Dim arrDoorRooms() As Integer = {}

                If Me.rowCard.Item("GuestRooms").ToString.Length > 0 Then
                    arrDoorRooms = Array.ConvertAll(Split(Me.rowCard.Item("GuestRooms").ToString, ","), Function(x) CInt(x))
                End If

                For Each rowDoor As DataRow In dtDoors.Rows
                    rowDoor.Item("SelectedX") = arrDoorRooms.Contains(CInt(rowDoor.Item("RedBr")))
                Next
            End If

            dtpTo.Value = CDate(Me.rowCard.Item("ValidEnd"))
            CheckBlasklisted.Checked = CBool(Me.rowCard.Item("Blacklisted"))

            ' Only the low four bits of UZCardFunction choose the card function shown.
            ComboUZCardType.SelectedValue = CInt(Me.rowCard.Item("UZCardFunction")) And &HF

            comboTimeZone.SelectedValue = CInt(Me.rowCard.Item("TZ"))
        End If
    End Sub

    ''' <summary>
    ''' Resets the controls and unticks every group and door, which empties both allowed grids.
    ''' </summary>
    Public Sub clearCardDetails()
        lblCardIDHex.Text = ""
        txtDescription.Text = ""

        comboTimeZone.SelectedIndex = 0

        dtpTo.Value = Now.AddYears(1)
        CheckBlasklisted.Checked = False

        For Each rowGroup As DataRow In dtDoorGroups.Rows
            rowGroup.Item("SelectedX") = False
        Next

        For Each rowDoor As DataRow In dtDoors.Rows
            rowDoor.Item("SelectedX") = False
        Next
    End Sub

    Public Sub USBEventHandler(sender As Object, e As USBEventArgs)
        EnableControl(e.device)
    End Sub

    ''' <summary>
    ''' Device values 255 and 30 disable the write and add buttons; any other value enables both.
    ''' </summary>
    Public Sub EnableControl(ByVal readertype As Integer)
        btnWriteCard.Enabled = (readertype <> 255) AndAlso (readertype <> 30)
        btnAddCard.Enabled = btnWriteCard.Enabled
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, If(Alrevo, "servicecardssud", "servicecards"))
    End Sub
#End Region
End Class
