''' <summary>
''' Lets the operator replace a guest card by copying the selected card's validity, rooms and
''' details onto a card presented at the desktop reader. On load, the room column gets its choices
''' from door rows of DoorType 1, the grid is bound to gdtCards, and a USB reader handler is
''' attached; that handler is detached on closing. Reader events and the initial attached device
''' decide whether the replace button is enabled. ReplaceCard edits the new card's row, writes the
''' card, then marks the old row blacklisted and saves gdtCards to the database.
''' </summary>
Public Class frmReplaceGuestCard
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.ReplaceCard
        btnExit.Text = My.Resources.CloseX

        colRoom.HeaderText = If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room)
        colRedBrCard.HeaderText = String.Format("{0}", My.Resources.repCardID)
        colDescription.HeaderText = My.Resources.Description
        ColEnd.HeaderText = My.Resources.repValidTo
        ColBlacklisted.HeaderText = My.Resources.Blacklisted
        colReplacedBy.HeaderText = My.Resources.ReplacedBy
        colReplacing.HeaderText = My.Resources.Replacing
        lblHelp.Text = String.Format("{0}{1}{2}{3}{4}", My.Resources.ReplaceGuestCardHelp1, vbLf, My.Resources.ReplaceGuestCardHelp2, vbLf, My.Resources.ReplaceGuestCardHelp3)
        ' The word "Offline" in the restriction text is swapped for the first entry of
        ' OEM.ReaderGroups.
        lblOfflineOnly.Text = Replace(My.Resources.ReplaceGuestCardRestriction, "Offline", OEM.ReaderGroups(0))
        btnReplaceCard.Text = My.Resources.ReplaceCard
    End Sub

    Private Sub frmUsers_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Dim dt As New DataTable
            Dim col As DataColumn
            col = New DataColumn
            col.ColumnName = "RedBr"
            col.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(col)

            col = New DataColumn
            col.ColumnName = "Name"
            col.DataType = System.Type.GetType("System.String")
            dt.Columns.Add(col)

            ' Keying the lookup on RedBr means two doors with the same RedBr make Rows.Add throw;
            ' the Catch then reports it, and the grid binding and reader handler below are
            ' skipped.
            dt.PrimaryKey = New DataColumn() {dt.Columns("RedBr")}
            ' Only doors whose DoorType is 1 become room choices.
            For Each dtrow As DataRow In gdtDoors.Select(String.Format("DoorType = {0}", 1))
                Dim r As DataRow = dt.NewRow
                r("RedBr") = dtrow("RedBr")
                r("Name") = dtrow("Name")
                dt.Rows.Add(r)
            Next

            colRoom.DisplayMember = "Name"
            colRoom.ValueMember = "RedBr"
            colRoom.DataSource = New BindingSource(dt, Nothing)

            dgvCards.AutoGenerateColumns = False
            dgvCards.DataSource = New BindingSource(gdtCards, Nothing)

            ' Must be paired with the RemoveHandler in Closing, or reader events would keep
            ' reaching this form after it closes.
            AddHandler USBReader.USBEvent, AddressOf USBEventHandler
            EnableControl(USBReader.AttachedDevice)
        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub frmUsers_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RemoveHandler USBReader.USBEvent, AddressOf USBEventHandler
    End Sub

    Private Sub dgvCards_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvCards.DataError
        ' Handling this event at all suppresses the grid's default error dialog, for example when
        ' a card's room is not among the lookup values.
        e.Cancel = False
    End Sub

    Private Sub btnReplaceCard_Click(sender As Object, e As EventArgs) Handles btnReplaceCard.Click
        ' Disabling the button blocks a second click while the synchronous replacement runs;
        ' ReplaceCard catches its own exceptions, so the button is always re-enabled.
        btnReplaceCard.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ReplaceCard()
        Me.Cursor = Cursors.Default
        btnReplaceCard.Enabled = True
    End Sub

    Public Sub ReplaceCard()
        Try
            If dgvCards.CurrentRow Is Nothing OrElse dgvCards.CurrentRow.Index < 0 Then Exit Sub
            Dim ReplaceCardRow As DataRow = CType(dgvCards.CurrentRow.DataBoundItem, DataRowView).Row
            If ReplaceCardRow Is Nothing Then Exit Sub
            ' A card whose ValidEnd is before today is refused; one ending today can still be
            ' replaced.
            If CDate(ReplaceCardRow("ValidEnd")) < Now.Date Then
                MsgBox(My.Resources.CardAlreadyExpired)
                Exit Sub
            End If
            ' Only Yes proceeds; No and Cancel leave everything unchanged.
            If MsgBox(String.Format("{0}{1}{2}{3}{4}{5}", My.Resources.ReplaceCardQuestion, vbCrLf, vbCrLf, ReplaceCardRow("Detail1"), vbCrLf, ReplaceCardRow("RedBr")), MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                Dim CardID As CardIDDetails = GetCardID(False, True)
                If Not CardID.IsCard Then
                    MsgBox(My.Resources.NoReplaceCardOnReader)
                    Exit Sub
                End If
                If CardID.IDString = ReplaceCardRow("RedBr").ToString Then
                    MsgBox(My.Resources.SameCards)
                    Exit Sub
                End If

                ' Find uses gdtCards' primary key, so the presented card must already exist as a
                ' card row.
                Dim CardRow As DataRow = gdtCards.Rows.Find(CardID.IDString)
                If CardRow Is Nothing Then
                    MsgBox(My.Resources.CardIsNotGuestCard)
                    Exit Sub
                End If

                Dim OldValues As Object() = CardRow.ItemArray
                'copy from replace row
                CardRow.Item("Options1") = 9
                CardRow.Item("ValidEnd") = ReplaceCardRow("ValidEnd")
                CardRow.Item("ValidStart") = ReplaceCardRow("ValidStart")
                CardRow.Item("Replacing") = ReplaceCardRow("RedBr").ToString
                CardRow.Item("Detail1") = ReplaceCardRow("Detail1").ToString
                CardRow.Item("GuestRooms") = ReplaceCardRow("GuestRooms").ToString

                Dim Written As Boolean = False
                Try
                    ' If WriteUserCard throws, the Finally still restores the row, and the
                    ' exception then reaches the outer Catch.
                    Written = WriteUserCard(CardRow, ReplaceCardRow("RedBr").ToString)
                Finally
                    If Not Written Then CardRow.ItemArray = OldValues
                End Try
                ' The old card is blacklisted and linked to its replacement only after a
                ' successful write, and the database is saved only then.
                If Written Then
                    ReplaceCardRow("Blacklisted") = True
                    ReplaceCardRow("ReplacedBy") = CardID.IDString

                    'update gdtCards and db
                    fnDatabaseUpdate(gdtCards, gACC_DA_Cards, gSQL_DA_Cards)
                    MsgBox(My.Resources.CardCreated)
                End If
            End If


        Catch ex As Exception
            MsgBox(Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "issueguestcard")
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Public Sub USBEventHandler(ByVal sender As Object, ByVal e As DesktopReader.USBEventArgs)
        EnableControl(e.device)
    End Sub

    Public Sub EnableControl(ByVal readertype As Integer)
        ' A reader type of 255 disables replacing; any other value enables it.
        btnReplaceCard.Enabled = Not (readertype = 255)
    End Sub

End Class
