''' <summary>
''' Registers a card presented to the reader as an unissued guest card and formats it for the
''' system. Load fills dtCards, which the click handler then searches by card ID, so Load must
''' succeed before the button is used. Each click reads the card and either builds a new row or
''' checks the existing one. It then formats the card according to its chip type. Only new rows are
''' saved to the database and written to the program log.
''' </summary>
Public Class frmCreateGuestCards
    Private dtCards As New DataTable

    Public Sub New()
        InitializeComponent()
        Me.Text = My.Resources.CreateGuestCards
        btnCreateCard.Text = My.Resources.CreateGuestCards
        btnExit.Text = My.Resources.CloseX
    End Sub

    Private Sub frmCreateGuestCards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'CREATE TABLES ---------------------------------------
            If KeyManagerSettings.DBIsAccess Then
                ' In Access mode the global table gdtCards is used rather than a fresh query, so
                ' rows added later go into that shared table.
                dtCards = gdtCards
            Else
                dtCards = fnSet_DA_Cards("SELECT * FROM Cards")
            End If
        Catch ex As Exception
            ' Errors are inserted at the top of the log, so the newest entry appears first.
            txtLog.Text = txtLog.Text.Insert(0, String.Format("{0}, Exception: {1}", System.Reflection.MethodBase.GetCurrentMethod().Name, ex.Message))
        End Try
    End Sub

    Private Sub btnCreateCard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCreateCard.Click
        Try
            Dim SystemCardID As CardIDDetails = GetCardID(False, True)
            ' If no card could be read, the click does nothing.
            If SystemCardID.IsCard = False Then Exit Sub

            ' A result of Nothing means this card ID is not in the table yet, so a new row is
            ' built below.
            Dim rw As DataRow = dtCards.Rows.Find(SystemCardID.IDString)

            If rw Is Nothing Then
                rw = dtCards.NewRow

                rw("RedBr") = SystemCardID.IDString
                rw("Owner") = 1
                rw("Detail1") = My.Resources.UnissuedGuestCard
                rw("ValidStart") = Now()
                rw("ValidEnd") = Now()
                rw("CardType") = SystemCardTypes.GuestCard
                rw("AccessType") = AccessTypes.Rooms
                rw("Options1") = 9
                rw("GuestRooms") = ""
                rw("DoorGroups") = ""
                rw("Floors") = ""
                rw("Buildings") = ""
                rw("Color") = 0
                rw("Credit") = 0

                rw("Blacklisted") = False

                rw("TZ") = 1

                rw("UZID") = &H3FFF
                rw("UZGeneration") = 0
                rw("UZCardFunction") = 0
                rw("ReplacedBy") = ""
                rw("Replacing") = ""
            Else
                If CInt(rw("Owner")) <> 1 Then
                    MsgBox(My.Resources.ThisIsUserCardDeny)
                    Exit Sub
                End If

                ' An existing guest card is only reformatted after the user answers Yes; its row
                ' is left unchanged.
                If MsgBox(My.Resources.CardIsAlreadyCreated & vbNewLine & vbNewLine & My.Resources.RewriteGuestCardQuestion, MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
            End If


            Select Case SystemCardID.MifareType
                Case Key_Manager.MifareTypes.Mifare1k, Key_Manager.MifareTypes.Mifare4kEV1
                    Const ReservedSectors As Byte = 3

                    Dim CardSector As Byte = CByte(getSiteParameter("Card Sector"))
                    Dim AuthenticationKey(5) As Byte
                    ' Only the first six bytes of the key derived from the card ID are used to
                    ' authenticate the sectors.
                    Array.ConstrainedCopy(GetEncryptionKey(SystemCardID.IDBytes), 0, AuthenticationKey, 0, 6)
                    ' The loop covers CardSector through CardSector + 4, which is five sectors;
                    ' for example, a Card Sector of 10 formats sectors 10 to 14. It stops at the
                    ' first failure, before anything is saved.
                    For ii = CardSector To (CardSector + ReservedSectors + 1)
                        If Not FormatClassicCard(ii, AuthenticationKey) Then Exit Sub
                    Next

                Case Key_Manager.MifareTypes.DESFire
                    Dim FN As Integer = USBReader.DesfireCreateFile(DesfireAppID, 10, 160, 1, HEP)

                    Select Case FN
                        ' Codes 255 and 477 count as success, after which the second file is
                        ' created in the UZ application.
                        Case 255, 477
                            FN = USBReader.DesfireCreateFile(UZDefaults.ApplicationID, 0, 96, 1, HEP)

                            Select Case FN
                                Case 255, 477
                                    '_____________WE SHALL NOT DO ANYTHING
                                    '_____________THE FILE WAS CREATED.
                                Case Else
                                    MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), FN)))
                                    Exit Sub
                            End Select
                        Case Else
                            MsgBox(String.Format("{0}: {1}", My.Resources.ErrorCreatingDesfireFile, [Enum].GetName(GetType(DesktopReader.ConstantsUSB.ErrorCodes), FN)))
                            Exit Sub
                    End Select
            End Select

            ' Only a row created in this click is still detached, so a rewritten card causes no
            ' database write or log entry.
            If rw.RowState = DataRowState.Detached Then
                dtCards.Rows.Add(rw)

                ' If saving fails, the program log entry and the success message are both skipped.
                If Not fnDatabaseUpdate(dtCards, gACC_DA_Cards, gSQL_DA_Cards) Then Exit Sub
                subWriteProgramLog(1007, "", SystemCardID.IDString)
            End If

            txtLog.Text = txtLog.Text.Insert(0, String.Format("{0} {1}: {2}{3}", Now().ToShortTimeString, My.Resources.CardCreated, SystemCardID.IDString, vbNewLine))
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub ButtonHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "createguestcards")
    End Sub
End Class
