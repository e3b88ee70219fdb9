''' <summary>
''' Lets the operator mark cards as blacklisted in a grid and writes that list to a card held in the
''' desktop USB reader, in one of two layouts for two reader groups. Load fills the grid and counts
''' the rows already marked. Each checkbox click updates that running count. Both write buttons save
''' pending grid edits to the database first. WriteBlacklistXPRinDLL then builds a list of card-ID
''' bytes, and CreateUZBlacklistCard builds a list of 16-bit IDs; each hands its bytes to the
''' reader. The two clear buttons write a list that holds no cards.
''' </summary>
Public Class frmBlacklist
    Private dtCards As DataTable
    Private dtUsers As DataTable
    ''' <summary>
    ''' Running count of checked Blacklisted cells shown in lblCount. Load sets it and
    ''' CellContentClick keeps it current.
    ''' </summary>
    Private selectedcards As Integer

    ''' <summary>
    ''' Record for one UZ entry. Only UZID goes into the written bytes; the other fields are filled
    ''' but not used after that.
    ''' </summary>
    Structure BlacklistedCard
        Dim IDString As String
        Dim Blacklisted As Boolean
        Dim Expiry As Date
        Dim UZID As UInt16
    End Structure
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = My.Resources.Resources.Blacklist
        colOwner.HeaderText = My.Resources.Resources.Owner
        colRedBr.HeaderText = My.Resources.Resources.repCardID
        ColBlacklisted.HeaderText = My.Resources.Resources.Blacklisted
        ColDetail.HeaderText = My.Resources.Resources.Description
        colReplacedBy.HeaderText = My.Resources.Resources.ReplacedBy
        colReplacing.HeaderText = My.Resources.Resources.Replacing
        ColAccessType.HeaderText = My.Resources.Resources.AccessType
        colValidTo.HeaderText = My.Resources.Resources.repValidTo

        ' The maximum shown in each group title is fixed label text. The limits enforced later,
        ' 1696 and 1110, are separate literals in the write methods.
        lblUZGroup.Text = String.Format("{0} (1695 max)", OEM.ReaderGroups(1))
        ' Each reader picture shows only when the device model table has a row with that key.
        picReader1.Visible = gdtDeviceModels.Rows.Contains(1)
        picReader4.Visible = gdtDeviceModels.Rows.Contains(4)

        lblXPRGroup.Text = String.Format("{0} (1100 max)", OEM.ReaderGroups(0))

        btnClearBlacklist.Text = My.Resources.Resources.ClearReaderBlacklistCard
        btnWriteCard.Text = My.Resources.Resources.IssueCard

        btnWriteCardUZ.Text = btnWriteCard.Text
        btnClearBlacklistUZ.Text = My.Resources.Resources.ClearReaderBlacklistCard

        lblSelected.Text = String.Format("{0}: ", My.Resources.Resources.Blacklisted)
        btnSave.Text = My.Resources.Resources.SaveX
        btnExit.Text = My.Resources.Resources.CloseX
    End Sub
    Private Sub frmBlacklist_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dtDoors As DataTable
        ' With Access the form works on the shared global tables, so edits here are in the same
        ' DataTable used elsewhere. Otherwise it queries fresh copies.
        If KeyManagerSettings.DBIsAccess Then
            dtUsers = gdtUsers
            dtCards = gdtCards
            dtDoors = gdtDoors
        Else
            dtCards = fnSet_DA_Cards("SELECT * FROM Cards")
            dtUsers = fnSet_DA_Users("SELECT RedBr, Name FROM Users")
            dtDoors = fnSet_DA_Doors("SELECT RedBr, DoorType, DeviceModel FROM Doors")
        End If
        ' Clears any pending row states, so GetChanges in btnSave_Click only reports edits made in
        ' this form.
        dtCards.AcceptChanges()
        ' Each group's buttons and title show only if at least one door uses one of that group's
        ' device models.
        flpUZButtons.Visible = dtDoors.Select(String.Format("DeviceModel IN {0}", "(6,7,8)")).FirstOrDefault IsNot Nothing
        flpUZTitle.Visible = flpUZButtons.Visible
        flpXPRButtons.Visible = dtDoors.Select(String.Format("DeviceModel IN {0}", "(1,2,9)")).FirstOrDefault IsNot Nothing
        flpXPRTitle.Visible = flpXPRButtons.Visible

        colOwner.ValueMember = "RedBr"
        colOwner.DisplayMember = "Name"
        colOwner.DataSource = New BindingSource(dtUsers, Nothing)

        ColAccessType.ValueMember = "RedBr"
        ColAccessType.DisplayMember = "AccessType"
        ColAccessType.DataSource = New BindingSource(gdtAccessTypes, Nothing)

        dgvCards.AutoGenerateColumns = False
        ' The grid shows and counts only current rows whose Owner is greater than 1.
        dgvCards.DataSource = New BindingSource(New DataView(dtCards, "Owner > 1", "", DataViewRowState.CurrentRows), Nothing)
        If dgvCards.Rows.Count > 0 Then
            For i As Integer = 0 To dgvCards.Rows.Count - 1
                If CBool(dgvCards(ColBlacklisted.Index, i).Value) Then selectedcards += 1
            Next
        End If
        lblCount.Text = selectedcards.ToString

    End Sub
    Private Sub dgvCards_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCards.CellContentClick
        If (e.RowIndex >= 0) AndAlso (e.ColumnIndex = ColBlacklisted.Index) Then
            ' Commits the checkbox edit so Value holds the new state. The count then moves by +1
            ' when the box is now checked and -1 when it is now cleared.
            dgvCards.EndEdit()
            selectedcards = selectedcards + If(CBool(dgvCards(e.ColumnIndex, e.RowIndex).Value), 1, -1)
            lblCount.Text = selectedcards.ToString

        End If
    End Sub
    ''' <summary>
    ''' Disables the layout and shows a wait cursor while the reader works. ClearBlacklist catches
    ''' its own exceptions, so both are always restored.
    ''' </summary>
    Private Sub btnClearBlacklist_Click(sender As Object, e As EventArgs) Handles btnClearBlacklist.Click
        tlpBlacklist.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ClearBlacklist()
        tlpBlacklist.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes a five-byte record to the presented card in the XPR layout with a card count of zero.
    ''' Bytes 3 and 4 are never set here, unlike in WriteBlacklistXPRinDLL.
    ''' </summary>
    Private Sub ClearBlacklist()
        Try
            Dim lastID As CardIDDetails = GetCardID(True, False)
            ' Stops without a message when no card is read. A card recognised as a user card is
            ' refused.
            If Not lastID.IsCard Then Exit Sub
            If CheckIsItUserCard(lastID.IDString) Then
                MsgBox(My.Resources.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If

            Dim Result As Integer = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, HEP)
            ' A duplicate result is accepted like success, so a card that already has the file is
            ' written again. Any other result stops with the error name.
            Select Case Result
                Case DesktopReader.ConstantsUSB.ErrorCodes.NO_ERROR
                Case DesktopReader.ConstantsUSB.ErrorCodes.CRYPTO_ERROR_DUPLICATE
                Case Else
                    MsgBox(String.Format("{0}: {1}", My.Resources.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), Result)))
                    Exit Sub
            End Select
            ' Record layout: bytes 0–1 are the project code, byte 2 is the fixed marker 211, and
            ' bytes 3–4 stay zero.
            Dim result1(4) As Byte
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, result1, 0, 2)
            result1(2) = 211
            Result = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, result1, 1, HEP)
            If Result <> DesktopReader.ConstantsUSB.ErrorCodes.NO_ERROR Then
                MsgBox(String.Format("{0}: {1}", My.Resources.Resources.ErrorWritingToDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), Result)))
                Exit Sub
            End If
            MsgBox(My.Resources.Resources.ClearBlacklistCardCreated)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub
    Private Sub WriteBlacklistXPRinDLL()
        Try
            ' An AttachedDevice value of 255 leads to the reader-not-found message, and nothing is
            ' built.
            If USBReader.AttachedDevice = 255 Then
                MsgBox(My.Resources.Resources.DesktopReaderNotFound)
                Exit Sub
            End If

            Dim blacklist As New List(Of Byte)
            For Each Row As DataGridViewRow In dgvCards.Rows
                If CBool(Row.Cells(ColBlacklisted.Index).Value) Then
                    ' Only checked rows whose ValidTo is later than this time yesterday are
                    ' included. Each row adds the bytes parsed from its hex card ID.
                    If CDate(Row.Cells(colValidTo.Index).Value) > Now.AddDays(-1) Then
                        blacklist.AddRange(HexStringToByteArray(Row.Cells(colRedBr.Index).Value.ToString))
                    End If
                End If
            Next
            ' The count assumes 7 bytes per ID. It is taken before padding, so the filler bytes
            ' never add cards.
            Dim count As Integer = blacklist.Count \ 7
            ' Pads to a multiple of 16 with zeros, and adds a full 16 when the length is already a
            ' multiple. Example: 3 cards give 21 bytes; 21 mod 16 = 5, so 11 zeros are added,
            ' giving 32.
            For i As Integer = 1 To 16 - (blacklist.Count Mod 16)
                blacklist.Add(0)
            Next

            If count = 0 Then
                MsgBox(My.Resources.Resources.SelectAtLeastOneCard)
                Exit Sub
            End If
            ' The limit text has its "00000" placeholder replaced with the limit, and the actual
            ' count is appended.
            If count > 1110 Then
                MsgBox(
                    Replace(My.Resources.Resources.BlacklistUZLimitReached, "00000",
                            1110.ToString) & vbCrLf & My.Resources.Resources.Blacklisted & ":" & count)
                Exit Sub
            End If
            Dim result1(4) As Byte
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, result1, 0, 2)
            result1(2) = 211
            ' Bytes 3–4 of the record take the first two bytes that BitConverter gives for the
            ' count.
            Array.ConstrainedCopy(BitConverter.GetBytes(count), 0, result1, 3, 2)
            Dim gglist As New List(Of Byte())
            Dim bytelist = blacklist.ToArray
            ' Splits the padded bytes into up to three chunks of at most 2592 bytes. Example: 1110
            ' cards give 7770 bytes, padded to 7776, which is exactly three full chunks. So at the
            ' allowed maximum the third chunk never exceeds 2592.
            If bytelist.Count <= 2592 Then
                Dim result2(bytelist.Length - 1) As Byte
                Buffer.BlockCopy(bytelist, 0, result2, 0, result2.Length)
                gglist.Add(result2)
            Else
                Dim result2(2591) As Byte
                Buffer.BlockCopy(bytelist, 0, result2, 0, 2592)
                gglist.Add(result2)
                If bytelist.Count <= 5184 Then
                    Dim result5(bytelist.Length - 2592 - 1) As Byte
                    Buffer.BlockCopy(bytelist, 2592, result5, 0, result5.Length)
                    gglist.Add(result5)
                Else
                    Dim result3(2591) As Byte
                    Buffer.BlockCopy(bytelist, 2592, result3, 0, 2592)
                    gglist.Add(result3)
                    Dim result4(bytelist.Length - 2592 - 2592 - 1) As Byte
                    Buffer.BlockCopy(bytelist, 5184, result4, 0, result4.Length)
                    gglist.Add(result4)
                End If
            End If
            ' The chunks and the five-byte record are passed with dtCards to the reader call,
            ' whose result picks the message.
            Dim result = USBReader.CreateXPRBlacklist(dtCards, DesfireAPPID, HEP, gglist, result1)
            If result = DesktopReader.ConstantsUSB.ErrorCodes.NO_ERROR Then
                MsgBox(My.Resources.Resources.BlacklistCardCreated & "." & vbCrLf & vbCrLf & My.Resources.Resources.Cards & ": " & count)
            Else
                MsgBox(String.Format("{0}: {1}",
                                     My.Resources.Resources.ErrorWritingToDesfireFile,
                                     [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), result)))
            End If
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnWriteCard_Click(sender As Object, e As EventArgs) Handles btnWriteCard.Click
        ' Saves grid edits first. The list itself is still built from the grid's current cell
        ' values.
        btnSave_Click(Nothing, Nothing)
        Me.Cursor = Cursors.WaitCursor
        tlpBlacklist.Enabled = False
        WriteBlacklistXPRinDLL()
        Me.Cursor = Cursors.Default
        tlpBlacklist.Enabled = True

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Returns silently when nothing changed. Otherwise it reports whether the database update
        ' succeeded.
        If dtCards.GetChanges Is Nothing Then Exit Sub
        If fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards) Then
            MsgBox(My.Resources.Resources.ChangesSaved)
        Else
            MsgBox(My.Resources.Resources.UpdateError)
        End If

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub btnWriteCardUZ_Click(sender As Object, e As EventArgs) Handles btnWriteCardUZ.Click
        ' Saves edits before writing. The clear button below skips the save because its list uses
        ' no grid data.
        btnSave_Click(Nothing, Nothing)
        tlpBlacklist.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        CreateUZBlacklistCard(False)
        tlpBlacklist.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnClearBlacklistUZ_Click(sender As Object, e As EventArgs) Handles btnClearBlacklistUZ.Click
        tlpBlacklist.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        CreateUZBlacklistCard(True)
        tlpBlacklist.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds the UZ byte image: a 16-byte header followed by one 2-byte ID per card, with each
    ''' 16-bit value stored high byte first. With ClearList it fills every ID slot with 0xFF
    ''' instead.
    ''' </summary>
    Public Sub CreateUZBlacklistCard(ClearList As Boolean)

        Try
            Dim UsersList As New List(Of BlacklistedCard)
            Dim lenght As Integer
            If ClearList Then
                ' Clearing reports 1696 entries, the same number as the upper limit enforced on a
                ' real list.
                lenght = 1696
            Else
                For Each Row As DataGridViewRow In dgvCards.Rows
                    If CBool(Row.Cells(ColBlacklisted.Index).Value) Then
                        ' A row needs a checked box, a ValidTo later than this time yesterday, and
                        ' a non-null UZID. Rows failing any of these are skipped without notice.
                        If CDate(Row.Cells(colValidTo.Index).Value) > Now.AddDays(-1) AndAlso Row.Cells(colUZID.Index).Value IsNot Nothing AndAlso Not IsDBNull(Row.Cells(colUZID.Index).Value) Then
                            Dim UZID As UInt32 = CUInt(Row.Cells(colUZID.Index).Value)
                            ' IDs above 16383 and repeated IDs are dropped silently, so the count
                            ' can be lower than the number of checked rows.
                            If UZID <= 16383 AndAlso Not UsersList.Exists(Function(x) x.UZID = UZID) Then
                                UsersList.Add(New BlacklistedCard With {.IDString = Row.Cells(colRedBr.Index).Value.ToString, .UZID = CUShort(UZID), .Blacklisted = CBool(Row.Cells(ColBlacklisted.Index).Value), .Expiry = CDate(Row.Cells(colValidTo.Index).Value)})
                            End If
                        End If
                    End If
                Next
                lenght = UsersList.Count

                If lenght = 0 Then
                    MsgBox(My.Resources.Resources.SelectAtLeastOneCard)
                    Exit Sub
                End If
                If lenght > 1696 Then
                    MsgBox(
                        Replace(My.Resources.Resources.BlacklistUZLimitReached, "00000",
                                1696.ToString) & vbCrLf & My.Resources.Resources.Blacklisted & ":" & lenght)
                    Exit Sub
                End If

            End If


            ' Header: bytes 0–1 are BlacklistHeader, 2–3 the project code, 4–5 the entry count,
            ' and the rest are zero. The two reversals swap the byte order of the project code and
            ' the count. Example: a count of 300 is stored as 01 2C, not 2C 01.
            Dim hdr(15) As Byte
            Array.ConstrainedCopy(UZDefaults.BlacklistHeader, 0, hdr, 0, 2)
            Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, hdr, 2, 2)
            Array.ConstrainedCopy(BitConverter.GetBytes(CUShort(lenght)), 0, hdr, 4, 2)
            Array.Reverse(hdr, 2, 2)
            Array.Reverse(hdr, 4, 2)
            Dim bytelist() As Byte
            If ClearList Then
                ' The clear image is 3408 bytes: the 16-byte header plus 1696 two-byte slots (3392
                ' bytes), all set to 0xFF.
                ReDim bytelist(3407)
                Buffer.BlockCopy(hdr, 0, bytelist, 0, 16)
                For i As Integer = 16 To bytelist.Length - 1
                    bytelist(i) = &HFF
                Next
            Else
                Dim blacklist As New List(Of Byte)
                blacklist.AddRange(hdr)
                For i As Integer = 0 To UsersList.Count - 1
                    ' BitConverter gives each UInt16 low byte first. The pair swap below turns it
                    ' around, so UZID 5 ends up stored as 00 05.
                    blacklist.AddRange(BitConverter.GetBytes(UsersList(i).UZID))
                Next
                ' Uses the same padding rule as the XPR list. Example: 10 IDs give 16 + 20 = 36
                ' bytes, and 12 zeros bring it to 48.
                For i As Integer = 1 To 16 - (blacklist.Count Mod 16)
                    blacklist.Add(0)
                Next
                bytelist = blacklist.ToArray

                ' Starts at 16 so the header, already ordered above, is not swapped again. The
                ' padding zeros are unchanged by the swap.
                For i As Integer = 16 To bytelist.Count - 1 Step 2
                    Array.Reverse(bytelist, i, 2)
                Next

            End If

            Dim result = USBReader.CreateUZBlacklist(dtCards, DesfireAPPID, HEP, bytelist)
            If result = DesktopReader.ConstantsUSB.ErrorCodes.NO_ERROR Then
                MsgBox(My.Resources.Resources.BlacklistCardCreated & "." & vbCrLf & vbCrLf & My.Resources.Resources.Cards & ": " & lenght)
            Else
                MsgBox(String.Format("{0}: {1}",
                                     My.Resources.Resources.ErrorWritingToDesfireFile,
                                     [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), result)))
            End If

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try


    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "blacklist")
    End Sub

    ''' <summary>
    ''' Setting ThrowException to False stops grid cell errors from being raised, such as a combo
    ''' value missing from its list.
    ''' </summary>
    Private Sub dgvCards_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvCards.DataError
        e.ThrowException = False
    End Sub

End Class
