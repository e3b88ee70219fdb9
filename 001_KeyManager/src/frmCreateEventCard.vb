' Writes an event-collection card onto a DESFire card placed on the USB reader, using one of two
' layouts chosen by reader family. On load the form looks in the Doors data for device models 6–8
' (UZ) and 1, 2, 9 (XPR), and shows only the buttons for families that are present. Each button
' locks the layout, shows a wait cursor and calls CreateEventCollectCard with a family flag. That
' method reads the card, checks that it is not a user card and has enough memory, then creates the
' DESFire files and writes a short header. Any failure shows a message box and ends the method.
Imports DesktopReader

Public Class frmCreateEventCard

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = My.Resources.CreateEventCard
        ' Index 1 is the UZ group name and index 0 is the XPR one; the button suffixes in Load use
        ' the same indices.
        lblUZGroup.Text = OEM.ReaderGroups(1)
        lblXPRGroup.Text = OEM.ReaderGroups(0)
        ' Rows.Contains looks up the table's primary key, so these pictures depend on
        ' gdtDeviceModels having a key with rows 1 and 4.
        picReader1.Visible = gdtDeviceModels.Rows.Contains(1)
        picReader4.Visible = gdtDeviceModels.Rows.Contains(4)

        btnEventCollectCardXPR.Text = My.Resources.CreateEventCard
        btnEventCollectCardUZ.Text = My.Resources.CreateEventCard
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmCreateEventCard_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim dtDevices As DataTable
        Const strXPRIDSInQuery As String = "(1,2,9)"
        ' Access installs reuse the cached gdtDoors table, while other databases re-query the
        ' Doors table each time the form loads.
        If KeyManagerSettings.DBIsAccess Then
            dtDevices = gdtDoors
        Else
            Dim sSelect As String = "SELECT * FROM Doors"
            dtDevices = fnSet_DA_Doors(sSelect)
        End If

        'UZ Readers
        If dtDevices.Select(String.Format("DeviceModel IN {0}", "(6,7,8)")).FirstOrDefault IsNot Nothing Then
            ' FirstOrDefault returns Nothing when no door row matches, so the button is shown only
            ' if at least one door has model 6, 7 or 8.
            btnEventCollectCardUZ.Visible = True
        Else
            btnEventCollectCardUZ.Visible = False
        End If

        'XPR ReadersPlus
        If dtDevices.Select(String.Format("DeviceModel IN {0}", strXPRIDSInQuery)).FirstOrDefault IsNot Nothing Then
            btnEventCollectCardXPR.Visible = True
        Else
            btnEventCollectCardXPR.Visible = False
        End If

        ' A suffix is added only when both buttons are visible, so a single visible button keeps
        ' the plain caption. Load runs once per form instance, so the suffix is not appended
        ' twice.
        If btnEventCollectCardUZ.Visible Then
            btnEventCollectCardXPR.Text = btnEventCollectCardXPR.Text &
            String.Format(" ({0})", OEM.ReaderGroups(0))
        End If

        If btnEventCollectCardXPR.Visible Then
            btnEventCollectCardUZ.Text = btnEventCollectCardUZ.Text &
            String.Format(" ({0})", OEM.ReaderGroups(1))
        End If
    End Sub

    Private Sub btnEventCollectCardXPR_Click(sender As Object, e As EventArgs) Handles btnEventCollectCardXPR.Click
        ' CreateEventCollectCard catches its own exceptions, so the two restoring lines after the
        ' call always run.
        Me.tlpMain.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        CreateEventCollectCard(True)
        Me.Cursor = Cursors.Default
        Me.tlpMain.Enabled = True
    End Sub

    Private Sub btnEventCollectCardUZ_Click(sender As Object, e As EventArgs) Handles btnEventCollectCardUZ.Click
        Me.tlpMain.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        CreateEventCollectCard(False)
        Me.Cursor = Cursors.Default
        Me.tlpMain.Enabled = True
    End Sub

    Sub CreateEventCollectCard(forXPR As Boolean)
        Try
            '
            '  First, determine the card type. We have to make sure that the user has correctly
            '  placed a card on the RF field of the reader.
            '
            Dim sCardID As CardIDDetails = GetCardID(True, False)
            ' If no card is detected, the method ends with no message.
            If sCardID.IsCard Then
                '
                '  Query the Cards table for the passed sCardID value. If the card is added as a User card,
                '  we do not issue this type of card, and we exit.

                If CheckIsItUserCard(sCardID.IDString) Then
                    MsgBox(My.Resources.ThisIsUserCardDeny)
                    Exit Sub
                End If

                Dim CardByteArray() As Byte
                If forXPR Then
                    ' XPR needs at least 8000 bytes of card memory. The 4K message is reused, and
                    ' Replace swaps every "4" in its text for "8".
                    If sCardID.Size < 8000 Then
                        MsgBox(Replace(My.Resources.NoCardMemoory4K, "4", "8"))
                        Exit Sub
                    End If
                    ' This gives 12 bytes: bytes 0–1 hold the project code, byte 2 holds 213, and
                    ' bytes 3–11 stay zero.
                    ReDim CardByteArray(11)
                    Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, CardByteArray, 0, 2)
                    CardByteArray(2) = 213

                    ' If file 10 already exists, this counts as success, so running it again on
                    ' the same card goes on to rewrite the header.
                    Dim ret As Integer = USBReader.DesfireCreateFile(DesfireAPPID, 10, 160, 1, HEP)
                    Select Case ret
                        Case ConstantsUSB.ErrorCodes.OK, ConstantsUSB.ErrorCodes.LIB_ERR_DESFIRE_FILE_WITH_ID_ALREADY_EXISTS
                            Dim iVal As Byte
                            ' Files 11, 12 and 13 are each created with 2592 bytes. An error on
                            ' one of them aborts, and any files created before it stay on the
                            ' card.
                            For iVal = 11 To 13
                                ret = USBReader.DesfireCreateFile(DesfireAPPID, iVal, 2592, 1, HEP)
                                Select Case ret
                                    Case ConstantsUSB.ErrorCodes.OK, ConstantsUSB.ErrorCodes.LIB_ERR_DESFIRE_FILE_WITH_ID_ALREADY_EXISTS
                                    Case Else
                                        MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                                        Exit Sub
                                End Select
                            Next

                            ' The 12-byte header is written at offset 0 of file 10.
                            ret = USBReader.DesfireWriteFile(DesfireAPPID, 10, 0, CardByteArray, 1, HEP)
                            Select Case ret
                                Case ConstantsUSB.ErrorCodes.OK
                                Case Else
                                    MsgBox(String.Format("{0}: {1}", My.Resources.ErrorWritingToDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                                    Exit Sub
                            End Select
                        Case Else
                            MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                            Exit Sub
                    End Select


                Else 'for UZ
                    If sCardID.Size < 4000 Then
                        MsgBox(My.Resources.NoCardMemoory4K)
                        Exit Sub
                    End If
                    ' This gives 8 bytes: bytes 0–1 hold the event header, bytes 2–3 hold the
                    ' project code, and bytes 4–7 stay zero.
                    ReDim CardByteArray(7)

                    Array.ConstrainedCopy(UZDefaults.EventHeader, 0, CardByteArray, 0, 2)
                    Array.ConstrainedCopy(LoggedSite.ProjectCode, 0, CardByteArray, 2, 2)
                    ' The two project-code bytes are swapped, so a ProjectCode of {A, B} is stored
                    ' as B, A.
                    Array.Reverse(CardByteArray, 2, 2)
                    Dim ret As Integer = USBReader.DesfireCreateFile(DesfireAPPID, 5, 3408, 1, HEP)
                    Select Case ret
                        ' Only this "already exists" code triggers the format prompt. Answering No
                        ' exits with no message, and after a successful format the 3408-byte file
                        ' 5 is created once more.
                        Case ConstantsUSB.ErrorCodes.ERR_FILE_ID_ALREADY_EXISTS
                            If MsgBox(My.Resources.FormatCardWarning, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                ret = USBReader.FormatDesfireCard()
                                If ret = ConstantsUSB.ErrorCodes.OK Then
                                    ret = USBReader.DesfireCreateFile(DesfireAPPID, 5, 3408, 1, HEP)
                                    Select Case ret
                                        Case ConstantsUSB.ErrorCodes.OK
                                        Case Else
                                            MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                                            Exit Sub
                                    End Select
                                Else
                                    MsgBox(String.Format("{0}: {1}", My.Resources.EraseCard, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                                    Exit Sub
                                End If
                            Else
                                Exit Sub
                            End If
                        ' These results go straight on to the write without formatting the card.
                        Case ConstantsUSB.ErrorCodes.OK, ConstantsUSB.ErrorCodes.LIB_ERR_DESFIRE_FILE_WITH_ID_ALREADY_EXISTS
                        Case Else
                            MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)))
                            Exit Sub
                    End Select

                    ret = USBReader.DesfireWriteFile(DesfireAPPID, 5, 0, CardByteArray, 1, HEP)
                    If ret <> ConstantsUSB.ErrorCodes.OK Then
                        MsgBox(String.Format("{0}: {1}", My.Resources.ErrorWritingToDesfireFile, [Enum].GetName(GetType(ConstantsUSB.ErrorCodes), ret)), MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If

                ' This line is reached only after every create and write step has succeeded.
                MsgBox(String.Format("{0}", My.Resources.CardCreated))

            End If

        Catch ex As Exception
            ' The message shows the method name and the exception text, and control then returns
            ' normally to the button handler.
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & _
                    ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "gettingtheeventlogfromdevices")
    End Sub

End Class
