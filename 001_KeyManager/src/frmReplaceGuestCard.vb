' This form lists the cards whose Owner is 1 and lets the operator move a chosen card's validity
' dates, rooms and Detail1 onto another card placed on the USB reader. On load it either reuses
' the shared global tables or queries fresh ones, builds a room lookup from doors of type 1 and
' binds an Owner = 1 view to the grid. It also subscribes to reader events that enable or disable
' the replace button, and unsubscribes on closing. ReplaceCard checks the selection and the
' presented card, then copies the fields and calls WriteUserCard. Only after a successful write
' does it blacklist the old card and save the table; a failed write restores the new card's
' earlier values.
Imports System.ComponentModel

Imports DesktopReader
Imports USBDevice
Imports USBDevice.clsUSBDevice
Public Class frmReplaceGuestCard

  Private dtDoors As DataTable
  ''' <summary>
  ''' Rows.Find on this table looks cards up by ID string, so the table needs a primary key or Find
  ''' throws.
  ''' </summary>
  Private dtCards As DataTable
  Private dvUserCards As DataView

  Sub New()
    InitializeComponent()
    Me.Text = My.Resources.ReplaceCard

    Me.btnExit.Text = My.Resources.CloseX

    colRoom.HeaderText = If(Alrevo, My.Resources.AlrevoRoom, My.Resources.Room)
    colRedBrCard.HeaderText = $"{My.Resources.repCardID}"
    colDescription.HeaderText = My.Resources.Description
    ColEnd.HeaderText = My.Resources.repValidTo
    ColBlacklisted.HeaderText = My.Resources.Blacklisted
    colReplacedBy.HeaderText = My.Resources.ReplacedBy
    colReplacing.HeaderText = My.Resources.Replacing


    lblHelp.Text = My.Resources.ReplaceGuestCardHelp1 & vbLf & My.Resources.ReplaceGuestCardHelp2 & vbLf & My.Resources.ReplaceGuestCardHelp3
    ' The literal word "Offline" in the restriction text is swapped for the name of the first
    ' reader group.
    lblOfflineOnly.Text = Replace(My.Resources.ReplaceGuestCardRestriction, "Offline", OEM.ReaderGroups(0))
    btnReplaceCard.Text = My.Resources.ReplaceCard

    Dim strAllow = My.Resources.Allow
    Dim strDenied = My.Resources.Denied


  End Sub

  Private Sub frmUsers_Load(sender As Object, e As System.EventArgs) Handles Me.Load
    Try
      If KeyManagerSettings.DBIsAccess Then
        ' Both branches assign references, so with Access the edits below change the shared tables
        ' themselves.
        dtCards = gdtCards
        dtDoors = gdtDoors
      Else
        dtCards = fnSet_DA_Cards(String.Format("SELECT * FROM Cards WHERE Owner = {0}", 1))
        dtDoors = fnSet_DA_Doors("SELECT * FROM Doors")
      End If

      Dim dtTempRooms As New DataTable
      dtTempRooms.Columns.Add(New DataColumn() With {.ColumnName = "RedBr", .DataType = Type.GetType("System.String")})
      dtTempRooms.Columns.Add(New DataColumn() With {.ColumnName = "Name", .DataType = Type.GetType("System.String")})

      ' RedBr is the key, so two doors with the same RedBr make Rows.Add throw, and the outer
      ' Catch leaves the grid unbound.
      dtTempRooms.PrimaryKey = New DataColumn() {dtTempRooms.Columns("RedBr")}
      For Each drRow As DataRow In dtDoors.Select($"DoorType = {1}")
        Dim drTempRoomRow = dtTempRooms.NewRow
        drTempRoomRow("RedBr") = drRow("RedBr")
        drTempRoomRow("Name") = drRow("Name")
        dtTempRooms.Rows.Add(drTempRoomRow)
      Next

      colRoom.DisplayMember = "Name"
      colRoom.ValueMember = "RedBr"
      colRoom.DataSource = New BindingSource(dtTempRooms, Nothing)

      dgvCards.AutoGenerateColumns = False
      ' CurrentRows leaves deleted rows out of the grid.
      dvUserCards = New DataView(dtCards, $"Owner = {1}", "", DataViewRowState.CurrentRows)
      dgvCards.DataSource = dvUserCards

      AddHandler USBReader.USBEvent, New Reader.USBEventEventHandler(AddressOf USBEventHandler)
      ' This sets the button from the device already attached, before any reader event arrives.
      EnableControl(USBReader.AttachedDevice)
    Catch ex As Exception
      MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
    End Try
  End Sub

  Private Sub frmUsers_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
    ' A new delegate for the same method and instance equals the one added on load, so it is
    ' removed.
    RemoveHandler USBReader.USBEvent, New Reader.USBEventEventHandler(AddressOf USBEventHandler)
  End Sub

  Private Sub dgvCards_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvCards.DataError
    ' Handling the event at all stops the grid's default error dialog, for example for room values
    ' missing from the lookup.
    e.Cancel = False
  End Sub

  Private Sub btnReplaceCard_Click(sender As Object, e As EventArgs) Handles btnReplaceCard.Click
    btnReplaceCard.Enabled = False
    Me.Cursor = Cursors.WaitCursor
    ' ReplaceCard catches its own exceptions, so the button and cursor are always restored.
    ReplaceCard()
    Me.Cursor = Cursors.Default
    btnReplaceCard.Enabled = True
  End Sub

  Sub ReplaceCard()
    Try
      If dgvCards.CurrentRow Is Nothing OrElse Not (dgvCards.CurrentRow.Index >= 0) Then Return
      Dim drCurrentCard As DataRow = TryCast(dgvCards.CurrentRow.DataBoundItem, DataRowView).Row
      If drCurrentCard Is Nothing Then Return

      ' The comparison is by date, so a card ending today can still be replaced, while one that
      ' ended yesterday cannot.
      If CDate(drCurrentCard("ValidEnd")) < Now.Date Then
        MsgBox(My.Resources.CardAlreadyExpired)
        Return
      End If

      ' Only Yes goes on; No and Cancel both abort.
      If MsgBox($"{My.Resources.ReplaceCardQuestion}{vbCrLf}{vbCrLf}{drCurrentCard("Detail1")}{vbCrLf}{drCurrentCard("RedBr")}", vbYesNoCancel) <> MsgBoxResult.Yes Then
        Return
      End If

      Dim cardId = GetCardID(False, True)
      If Not cardId.IsCard Then
        MsgBox(My.Resources.NoReplaceCardOnReader)
        Return
      End If
      If cardId.IDString = drCurrentCard("RedBr").ToString Then
        MsgBox(My.Resources.SameCards)
        Return
      End If

      ' The new card must already exist in the table and have Owner 1.
      Dim drNewCard = dtCards.Rows.Find(cardId.IDString)
      If drNewCard Is Nothing OrElse CInt(drNewCard("Owner")) <> 1 Then
        MsgBox(My.Resources.CardIsNotGuestCard)
        Return
      End If

      ' This snapshot lets a failed write roll the in-memory row back.
      Dim oldValues As Object() = drNewCard.ItemArray

      drNewCard("Options1") = 9
      drNewCard("ValidEnd") = drCurrentCard("ValidEnd")
      drNewCard("ValidStart") = drCurrentCard("ValidStart")
      ' Replacing on the new card and ReplacedBy on the old card link the pair both ways.
      drNewCard("Replacing") = drCurrentCard("RedBr").ToString
      drNewCard("Detail1") = drCurrentCard("Detail1").ToString
      drNewCard("GuestRooms") = drCurrentCard("GuestRooms").ToString

      Dim written = False
      Try
        written = WriteUserCard(True, True, dtDoors, drNewCard, drCurrentCard("RedBr").ToString)
      Finally
        ' The rollback also runs if WriteUserCard throws; the exception then reaches the outer
        ' Catch.
        If Not written Then drNewCard.ItemArray = oldValues
      End Try
      If written Then
        drCurrentCard("Blacklisted") = True
        drCurrentCard("ReplacedBy") = cardId.IDString
        ' One update saves the new card's changes and the old card's blacklisting together.
        fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards)
        MsgBox(My.Resources.CardCreated)
      End If
    Catch ex As Exception
      MsgBox(System.Reflection.MethodInfo.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
    End Try
  End Sub

  Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
    ShowHelp(Me, "replacelostguestcard")
  End Sub


  Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
    Me.Close()
  End Sub


  Sub USBEventHandler(sender As Object, e As USBEventArgs)
    EnableControl(e.device)
  End Sub

  Sub EnableControl(ByVal readertype As Integer)
    ' A device value of 255 disables the button, and any other value enables it.
    btnReplaceCard.Enabled = readertype <> 255
  End Sub

End Class
