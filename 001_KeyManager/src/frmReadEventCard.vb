' Reads an event log stored on a card through the USB reader and merges its entries into the
' Events table for one door. ReadEventCollectCard runs from the Read button and tries two card
' layouts. The first keeps a header in file 10 and records across files 11–13; the second, tried
' only when file 10 cannot be read, keeps everything in file 5. Each layout's parser finds the
' door, loads the stored events for the card's date range and adds only the records not already
' there. The lookup tables are filled on Load before any read, and dtEvents is replaced on each
' read and bound to the grid.
Imports System.ComponentModel
Imports System.Globalization
Imports DesktopReader

Public Class frmReadEventCard
    ''' <summary>
    ''' Sets every caption from resources; the door name and event count labels start empty and are
    ''' filled only by a successful read.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Text = My.Resources.ReadEventCard
        lblDoor.Text = My.Resources.repDoor
        lblDoorFromCard.Text = ""
        lblEvents.Text = My.Resources.EventsDownloaded
        lblEventsCount.Text = ""
        btnReadCard.Text = My.Resources.ReadCard
        btnExit.Text = My.Resources.CloseX
        colEventTime.HeaderText = My.Resources.repTime
        colEvent.HeaderText = My.Resources.Description
        colUser.HeaderText = My.Resources.CardHolder
        colDetail1.HeaderText = My.Resources.Detail
        colCardID.HeaderText = My.Resources.repCardID

    End Sub

    ''' <summary>
    ''' Shared by the parsers: dtDoors and dtCards are searched by key or UZID, dtUsers feeds the
    ''' user column, and dtEvents holds the Events rows for the door and dates of the most recent
    ''' read.
    ''' </summary>
    Private dtCards, dtUsers, dtDoors, dtEvents As DataTable

    Private Sub frmCreateEventCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim gsSQL As String
        ' With Access the globally loaded tables are reused as they are; otherwise each table is
        ' queried fresh for this form.
        If KeyManagerSettings.DBIsAccess Then
            dtDoors = gdtDoors
            dtUsers = gdtUsers
            dtCards = gdtCards
        Else
            gsSQL = "SELECT * FROM Doors" : dtDoors = fnSet_DA_Doors(gsSQL)
            dtUsers = fnSet_DA_Users("SELECT * FROM Users")
            dtCards = fnSet_DA_Cards("SELECT * FROM Cards")

        End If

        ' Only the columns defined on the form are shown when dtEvents is bound after a read.
        dgvEvents.AutoGenerateColumns = False

        ' The event and user columns are combo columns that turn the stored numbers into text by
        ' matching RedBr and showing Event or Name.
        colEvent.DataSource = gdtEventsTable
        colEvent.DisplayMember = "Event"
        colEvent.ValueMember = "RedBr"

        colUser.DataSource = dtUsers
        colUser.ValueMember = "RedBr"
        colUser.DisplayMember = "Name"

    End Sub

    Private Sub dgvEvents_DataError(sender As Object,
        e As DataGridViewDataErrorEventArgs) _
         Handles dgvEvents.DataError
        ' Cancelling marks the error handled, so cells whose value has no match in a combo
        ' column's list (for example owner 0 for an unknown card) do not bring up the grid's
        ' default error dialog.
        e.Cancel = True
    End Sub

    Private Sub btnReadCard_Click(sender As Object, e As EventArgs) Handles btnReadCard.Click
        ' The buttons stay disabled and the old result labels stay cleared while the blocking card
        ' read runs on the UI thread.
        flpButtons.Enabled = False
        Cursor = Cursors.WaitCursor
        lblDoorFromCard.Text = "" : lblEventsCount.Text = ""

        ReadEventCollectCard()

        Cursor = Cursors.Default
        flpButtons.Enabled = True
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every outcome ends in a message box. Results are shown by one of the two parsers. If a read
    ''' of file 10 succeeds but its header does not match, or the second layout does not match
    ''' either, the closing message lists the card's ID, type, size and version.
    ''' </summary>
    Public Sub ReadEventCollectCard()
        Try
            Dim NewCard = GetCardID(True, False)
            If Not NewCard.IsCard Then Exit Sub

            ' Reads the 16-byte header from file 10; here and below an ErrorCode of 255 is the
            ' only result treated as a successful read.
            Dim ResultEventCard = USBReader.DesfireReadFile(DesfireAPPID, 10, 0, 16, 1, modVarijabli.HEP)
            If ResultEventCard.ErrorCode = 255 Then
                ' Byte 2 must hold the marker value and bytes 0–1 the logged site's project code,
                ' otherwise control skips to the closing cannot-read message.
                If ResultEventCard.BlockData(2) = &HD5 AndAlso LoggedSite.ProjectCodeUint = BitConverter.ToUInt16(ResultEventCard.BlockData, 0) Then

                    ' The door ID is a 24-bit little-endian value in bytes 3–5, e.g. bytes 10 02
                    ' 00 give 0x0210 = 528.
                    Dim CardDoorID As Integer = ResultEventCard.BlockData(3) + ResultEventCard.BlockData(4) * &H100 + ResultEventCard.BlockData(5) * &H10000
                    If CardDoorID > 0 Then

                        ' Bytes 6–7 hold the record count little-endian, multiplied by 12 bytes
                        ' per record, e.g. 02 01 gives 258 records = 3096 bytes; the cap of 7776
                        ' is three files of 2592 bytes.
                        Dim EventCount As Integer = (ResultEventCard.BlockData(7) * &H100 + ResultEventCard.BlockData(6)) * 12
                        If EventCount = 0 Then
                            MsgBox(My.Resources.NoEventsWrittenInCard)
                            Exit Sub
                        ElseIf EventCount > 7776 Then
                            MsgBox(My.Resources.EventsNumberIncorrect & " (" & EventCount \ 12 & ")")
                            Exit Sub

                        End If

                        Dim ListEvents As New List(Of Byte)
                        ' The byte count is spread over files 11–13 at up to 2592 bytes each: with
                        ' 3096 bytes, file 11 gives 2592, 504 remain for file 12, and the count
                        ' then goes negative so file 13 is skipped. Any failed read aborts without
                        ' showing partial data.
                        ResultEventCard = USBReader.DesfireReadFile(DesfireAPPID, 11, 0, If(EventCount > 2592, 2592, EventCount), 1, modVarijabli.HEP)
                        If ResultEventCard.ErrorCode = 255 Then
                            ListEvents.AddRange(ResultEventCard.BlockData)
                        Else
                            MsgBox(My.Resources.ErrorReadingDesfireFile & " 11")
                            Exit Sub
                        End If

                        EventCount -= 2592
                        If EventCount > 0 Then
                            ResultEventCard = USBReader.DesfireReadFile(DesfireAPPID, 12, 0, If(EventCount > 2592, 2592, EventCount), 1, modVarijabli.HEP)
                            If ResultEventCard.ErrorCode = 255 Then
                                ListEvents.AddRange(ResultEventCard.BlockData)
                            Else
                                MsgBox(My.Resources.ErrorReadingDesfireFile & " 12")
                                Exit Sub
                            End If

                        End If

                        EventCount -= 2592
                        If EventCount > 0 Then
                            ResultEventCard = USBReader.DesfireReadFile(DesfireAPPID, 13, 0, If(EventCount > 2592, 2592, EventCount), 1, modVarijabli.HEP)
                            If ResultEventCard.ErrorCode = 255 Then
                                ListEvents.AddRange(ResultEventCard.BlockData)
                            Else
                                MsgBox(My.Resources.ErrorReadingDesfireFile & " 13")
                                Exit Sub
                            End If
                        End If
                        ' The concatenated bytes keep record order across files, so a record never
                        ' straddles files because 2592 is a multiple of 12.
                        ShowCardEventsXPR(ListEvents.ToArray, CardDoorID)
                    Else
                        MsgBox(My.Resources.NoEventsWrittenInCard)
                    End If
                    ' A matching header always ends here, so the closing cannot-read message is
                    ' never shown after it.
                    Exit Sub
                End If
            Else
                ' Second layout: a 16-byte header followed by 8-byte records; the 423-record limit
                ' below keeps the data within the 3408 bytes read (16 + 423 × 8 = 3400).
                ResultEventCard = USBReader.DesfireReadFile(DesfireAPPID, 5, 0, 3408, 1, modVarijabli.HEP)
                If ResultEventCard.ErrorCode = 255 AndAlso
                  UZDefaults.EventHeader(0) = ResultEventCard.BlockData(0) AndAlso UZDefaults.EventHeader(1) = ResultEventCard.BlockData(1) Then
                    ' The project code is stored big-endian, so bytes 2–3 are reversed in place
                    ' before BitConverter reads them.
                    Array.Reverse(ResultEventCard.BlockData, 2, 2)
                    If LoggedSite.ProjectCodeUint = BitConverter.ToUInt16(ResultEventCard.BlockData, 2) Then
                        ' The record count here is big-endian and is a plain record count, not a
                        ' byte count.
                        Dim EventCount As Integer = ResultEventCard.BlockData(6) * &H100 + ResultEventCard.BlockData(7)
                        If EventCount = 0 Then
                            MsgBox(My.Resources.NoEventsWrittenInCard)
                            Exit Sub
                        ElseIf EventCount > 423 Then
                            MsgBox(My.Resources.EventsNumberIncorrect & " (" & EventCount & ")")
                            Exit Sub
                        Else
                            ShowCardEventsUZ(ResultEventCard.BlockData)
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached only when neither layout matched.
            MsgBox(My.Resources.CannotReadCard & vbCrLf & My.Resources.ID_type_0 & ": " & NewCard.IDString & vbCrLf &
                                       My.Resources.CardType & ": " & [Enum].GetName(GetType(ConstantsUSB.MifareTypes), NewCard.MifareType) &
                                       vbCrLf & My.Resources.Size & ": " & NewCard.Size & vbCrLf & My.Resources.Version & ": " & NewCard.Version)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Parses 12-byte records: bytes 0–6 card ID, 7–10 event time in seconds since 1970, byte 11
    ''' event number.
    ''' </summary>
    Private Sub ShowCardEventsXPR(ByRef BlockData() As Byte, DoorID As Integer)
        Try
            ' Find requires dtDoors to have a primary key; the card's door ID is matched against
            ' it and then replaced by the row's RedBr, which is used for the query and the new
            ' rows.
            Dim rowDoor = dtDoors.Rows.Find(DoorID)
            If rowDoor Is Nothing Then
                MsgBox(My.Resources.DoorNotFound & " (ID = " & DoorID & ")")
                Exit Sub
            Else
                DoorID = rowDoor("RedBr")
                lblDoorFromCard.Text = rowDoor("Name").ToString
            End If

            ' The total counts every 12-byte slot, including empty ones skipped below, so New plus
            ' Old can be less than Total.
            Dim dtTotalCount As Integer = BlockData.Count \ 12, dtNeNew As Integer, dtNeOld As Integer
            Dim dtMin As UInteger = UInteger.MaxValue, dtMax As UInteger = UInteger.MinValue
            Dim dtCurrent As UInteger
            ' First pass only finds the earliest and latest times to limit the database query;
            ' slots holding 0 or all ones are treated as empty.
            For idx As Integer = 7 To BlockData.Count Step 12
                dtCurrent = BitConverter.ToUInt32(BlockData, idx)
                If dtCurrent = 0 OrElse dtCurrent = UInteger.MaxValue Then Continue For
                If dtCurrent < dtMin Then dtMin = dtCurrent
                If dtCurrent > dtMax Then dtMax = dtCurrent
            Next
            Dim EventsStartDate As Date = New DateTime(1970, 1, 1).AddSeconds(dtMin)
            Dim EventsEndDate As Date = New DateTime(1970, 1, 1).AddSeconds(dtMax)

            ' The upper bound is one day past the latest event because date-only bounds mean
            ' midnight: an event at 14:00 on the last day falls before the next day's midnight.
            ' Access takes #M/d/yyyy# literals; the other branch uses CONVERT on yyyyMMdd.
            If KeyManagerSettings.DBIsAccess Then dtEvents = fnSet_DA_Events("SELECT * FROM Events WHERE (Door = " _
                     & DoorID & ") AND (EventTime BETWEEN #" & EventsStartDate.ToString("M/d/yyyy", CultureInfo.InvariantCulture) &
                     "# AND #" & EventsEndDate.AddDays(1).ToString("M/d/yyyy", CultureInfo.InvariantCulture) & "#)") _
            Else dtEvents = fnSet_DA_Events("SELECT * FROM Events WHERE (Door = " _
                     & DoorID & ") AND (EventTime BETWEEN CONVERT(DATETIME,'" & EventsStartDate.ToString("yyyyMMdd", CultureInfo.InvariantCulture) &
                     "') AND CONVERT(DATETIME,'" & EventsEndDate.AddDays(1).ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'))")

            Dim dtTimeDate As Date, dtEventID As Integer
            Dim dtCardID As String = "", dtDetail1 As String = ""
            Dim dtCardIDByte(6) As Byte
            Dim dtOwner As Integer, dtCardRow As DataRow
            Dim detail1 As UInteger
            ' The bound stops at Length − 10 so the four time bytes at idx+7 always lie inside the
            ' array.
            For idx As Integer = 0 To BlockData.Length - 10 Step 12
                detail1 = BitConverter.ToUInt32(BlockData, idx + 7)
                If detail1 = 0 OrElse detail1 = UInteger.MaxValue Then Continue For

                dtTimeDate = New DateTime(1970, 1, 1).AddSeconds(detail1)
                dtEventID = BlockData(idx + 11)
                Buffer.BlockCopy(BlockData, idx, dtCardIDByte, 0, 7) 'count in bytes!!
                ' The seven ID bytes become an uppercase hex string without separators, e.g. 04 1A
                ' 2B … gives "041A2B…", matched against dtCards' key; an unknown card gets owner
                ' 0.
                dtCardID = Replace(BitConverter.ToString(dtCardIDByte), "-", "")
                dtCardRow = dtCards.Rows.Find(dtCardID)
                dtOwner = If(dtCardRow Is Nothing, 0, dtCardRow("Owner"))

                ' An event counts as already stored when owner, event number and exact time all
                ' match a loaded row; the time is formatted with the invariant culture so the
                ' filter parses it the same way on any machine.
                If dtEvents.Select("(UserX = " & dtOwner &
                                   ") AND (Event = " & dtEventID &
                                   ") AND (EventTime = #" & dtTimeDate.ToString("MM/dd/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "#)").FirstOrDefault _
                    Is Nothing Then

                    Dim rowNew = dtEvents.NewRow

                    rowNew.Item("RedBr") = 0
                    rowNew.Item("Door") = DoorID
                    rowNew.Item("UserX") = dtOwner
                    rowNew.Item("EventTime") = dtTimeDate
                    rowNew.Item("Event") = dtEventID
                    rowNew.Item("Detail1") = dtDetail1
                    rowNew.Item("CardID") = dtCardID
                    dtEvents.Rows.Add(rowNew)

                    ' Each new row is saved as soon as it is added, so rows added before an
                    ' exception stay in the database.
                    fnDatabaseUpdateWithAutoincrement(dtEvents, gACC_DA_Events, gsql_DA_Events)

                    dtNeNew += 1
                Else
                    dtNeOld += 1
                End If

            Next
            lblEventsCount.Text = My.Resources.repTotal & ": " & dtTotalCount & ", " _
                 & My.Resources.New1 & ": " & dtNeNew & ", " _
                 & My.Resources.Old & ": " & dtNeOld

            ' Binding shows every loaded event for the door and date range, not only the records
            ' from this card.
            dgvEvents.DataSource = dtEvents
            MsgBox(My.Resources.EventsDownloaded)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Second-layout parser; header bytes 4–5 give the door's UZID and 6–7 the record count, both
    ''' big-endian.
    ''' </summary>
    Private Sub ShowCardEventsUZ(ByRef BlockData() As Byte)
        Try
            Dim DoorUZID As Integer = BlockData(4) * &H100 + BlockData(5)
            ' Doors here are matched on the UZID column rather than the primary key, and the ID is
            ' then replaced by RedBr.
            Dim rowDoor = dtDoors.Select("UZID = " & DoorUZID).FirstOrDefault
            If rowDoor Is Nothing Then
                MsgBox(My.Resources.DoorNotFound & " (ID = " & DoorUZID & ")")
                Exit Sub
            Else
                DoorUZID = rowDoor("RedBr")
                lblDoorFromCard.Text = rowDoor("Name").ToString
            End If

            Dim dtTotalCount As Integer = BlockData(6) * &H100 + BlockData(7), dtNeNew As Integer, dtNeOld As Integer
            Dim dtMin As UInteger = UInteger.MaxValue, dtMax As UInteger = UInteger.MinValue
            Dim dtCurrent As UInteger
            ' Each record's 4-byte big-endian time is reversed in place; the second loop reads the
            ' same bytes with BitConverter and depends on this pass having run exactly once.
            For idx As Integer = 16 To 16 + ((dtTotalCount - 1) * 8) Step 8
                Array.Reverse(BlockData, idx, 4)
                dtCurrent = BitConverter.ToUInt32(BlockData, idx)
                If dtCurrent < dtMin Then dtMin = dtCurrent
                If dtCurrent > dtMax Then dtMax = dtCurrent
            Next
            Dim EventsStartDate As Date = New DateTime(1970, 1, 1).AddSeconds(dtMin)
            Dim EventsEndDate As Date = New DateTime(1970, 1, 1).AddSeconds(dtMax)

            If KeyManagerSettings.DBIsAccess Then dtEvents = fnSet_DA_Events("SELECT * FROM Events WHERE (Door = " _
                     & DoorUZID & ") AND (EventTime BETWEEN #" & EventsStartDate.ToString("M/d/yyyy", CultureInfo.InvariantCulture) &
                     "# AND #" & EventsEndDate.AddDays(1).ToString("M/d/yyyy", CultureInfo.InvariantCulture) & "#)") _
            Else dtEvents = fnSet_DA_Events("SELECT * FROM Events WHERE (Door = " _
                     & DoorUZID & ") AND (EventTime BETWEEN CONVERT(DATETIME,'" & EventsStartDate.ToString("yyyyMMdd", CultureInfo.InvariantCulture) &
                     "') AND CONVERT(DATETIME,'" & EventsEndDate.AddDays(1).ToString("yyyyMMdd", CultureInfo.InvariantCulture) & "'))")

            Dim dtCardDateTime As Date, dtEventID As Integer
            Dim dtCardID As String = "", dtDetail1 As String = ""
            Dim dtOwner As Integer, dtCardRow As DataRow
            For idx As Integer = 16 To 16 + ((dtTotalCount - 1) * 8) Step 8
                dtCardID = "" : dtDetail1 = ""
                dtCardDateTime = New DateTime(1970, 1, 1).AddSeconds(BitConverter.ToUInt32(BlockData, idx))
                dtEventID = BlockData(idx + 4)
                ' Only these event numbers carry a card UZID in bytes 5–6; for the rest byte 5 is
                ' kept as Detail1 and the owner is 0.
                If dtEventID = 11 OrElse dtEventID = 14 _
                        OrElse dtEventID = 15 OrElse dtEventID = 18 Then
                    ' If several cards share a UZID, the last matching row decides the card and
                    ' owner.
                    dtCardRow = dtCards.Select("UZID = " & (BlockData(idx + 5) * &H100 + BlockData(idx + 6))).LastOrDefault
                    If dtCardRow IsNot Nothing Then dtCardID = dtCardRow("RedBr").ToString : dtOwner = dtCardRow("Owner") _
                        Else dtCardID = "" : dtOwner = 0
                Else
                    dtOwner = 0
                    dtDetail1 = BlockData(idx + 5).ToString
                End If

                If dtEvents.Select("(UserX = " & dtOwner &
                                   ") AND (Event = " & dtEventID &
                                   ") AND (EventTime = #" & dtCardDateTime.ToString("MM/dd/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture) & "#)").FirstOrDefault _
                    Is Nothing Then

                    Dim rowNew = dtEvents.NewRow

                    rowNew.Item("RedBr") = 0
                    rowNew.Item("Door") = DoorUZID
                    rowNew.Item("UserX") = dtOwner
                    rowNew.Item("EventTime") = dtCardDateTime
                    rowNew.Item("Event") = dtEventID
                    rowNew.Item("Detail1") = dtDetail1
                    rowNew.Item("CardID") = dtCardID
                    dtEvents.Rows.Add(rowNew)

                    fnDatabaseUpdateWithAutoincrement(dtEvents, gACC_DA_Events, gsql_DA_Events)

                    dtNeNew += 1
                Else
                    dtNeOld += 1
                End If
            Next
            ' Here the total is the header's record count, and each record is either new or old.
            lblEventsCount.Text = My.Resources.repTotal & ": " & dtTotalCount & ", " _
                 & My.Resources.New1 & ": " & dtNeNew & ", " _
                 & My.Resources.Old & ": " & dtNeOld

            dgvEvents.DataSource = dtEvents
            MsgBox(My.Resources.EventsDownloaded)
        Catch ex As Exception
            MsgBox("Error in " & System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception:  ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "gettingtheeventlogfromdevices")
    End Sub
End Class
