' Shows the credit stored on a card placed on the desktop reader, together with its owner and
' description from the database, and lets the operator overwrite that credit. If the form is
' opened for one card ID, only that card is displayed. The ID in lblID is the form's shared state:
' the read button and the load handler set it, and the change button accepts only a card whose ID
' matches it. After a successful write, the change is logged and the read handler runs again, so
' the labels show what the card now holds.
Imports DesktopReader

Public Class frmCredit
    Private ReadOnly CardRequested As String

    Public Sub New(_CardRequested As String)

        ' This call is required by the designer.
        InitializeComponent()

        CardRequested = _CardRequested

        Text = My.Resources.ManageCredit
        lblCardNumber.Text = My.Resources.repCardID
        lblOwner.Text = My.Resources.CardHolder
        lblDescription.Text = My.Resources.Description
        lblCreditOnCard.Text = My.Resources.CreditInCard
        btnReadCard.Text = My.Resources.ReadCard
        btnChangeCredit.Text = My.Resources.ChangeCredit
        btnCancel.Text = My.Resources.CloseX

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmCredit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty requested ID skips the first read, so the operator must press the read button.
        If CardRequested.Length > 0 Then
            Dim cci As modVarijabli.CardCreditInfo = modDesktopReaderFunctions.ReadCardCredit()
            If cci.Success Then
                ' A different card on the reader leaves the labels blank.
                If cci.IDString = CardRequested Then
                    lblID.Text = cci.IDString
                    Dim ui As modDatabase.UserFromCardInfo = modDatabase.getUserFromCard(cci.IDString)
                    lblOwnerName.Text = ui.UserName
                    lblCardDescription.Text = ui.CardDescription
                    lblCardCredit.Text = cci.Credit.ToString
                End If
            End If
        End If
    End Sub

    Private Sub btnChangeCredit_Click(sender As Object, e As EventArgs) Handles btnChangeCredit.Click
        Try
            ' A card ID shown here is exactly 14 characters, so any other length means no card has
            ' been read yet.
            If lblID.Text.Length <> 14 Then
                MsgBox(My.Resources.NoCardIDForCredit)
                Exit Sub
            End If
            Dim s As String = InputBox($"{My.Resources.EnterCredit} (0 - 65534)")
            ' OrElse stops at the first failed test, so CInt only runs on text that IsNumeric has
            ' accepted.
            If IsNumeric(s) = False OrElse CInt(s) < 0 OrElse CInt(s) > 65534 Then
                MsgBox(My.Resources.InvalidCredit)
                Exit Sub
            End If
            ' After the range check the value fits in UInt16, which gives two bytes, low byte
            ' first on a little-endian machine, so 300 becomes {44, 1}.
            Dim bNewCredit() As Byte = BitConverter.GetBytes(CType(s, UInt16))
            Dim cid As modDesktopReaderFunctions.CardIDDetails = modDesktopReaderFunctions.GetCardID(False, True)
            If cid.IsCard = False Then Exit Sub
            ' The card is read again, so a card swapped after it was displayed is refused.
            If cid.IDString <> lblID.Text Then
                MsgBox(My.Resources.CardNoMatch)
                Exit Sub
            End If
            Select Case cid.MifareType
                Case ConstantsUSB.MifareCards.Mifare4K, ConstantsUSB.MifareCards.Mifare4K_IDOnly
                    Dim RecKey() As Byte = modFunkcii.GetEncryptionKey(cid.IDBytes)
                    Dim RecKeyCard(5) As Byte
                    ' The reader is given only the first six bytes of the derived key, while the
                    ' whole key decrypts and encrypts the block data.
                    Array.ConstrainedCopy(RecKey, 0, RecKeyCard, 0, 6)
                    Dim BlockToWork As Byte = modDatabase.getSiteParameter("Card Sector")
                    Dim rdRez As ConstantsUSB.ReadBlockResault = USBReader.ReadMifareClassicBlock(96, RecKeyCard, BlockToWork, 1)
                    ' An ErrorCode of 255 is treated as a successful read, and 255 is handled the
                    ' same way for the writes below.
                    If rdRez.ErrorCode = 255 Then
                        Dim NewBlockData() As Byte = modFunkcii.FnDecrypt(rdRez.BlockData, RecKey)
                        ' Only the first two bytes of the decrypted block are replaced by the new
                        ' credit, and the rest of the block is written back unchanged.
                        Array.Copy(bNewCredit, NewBlockData, 2)
                        NewBlockData = modFunkcii.FnEncrypt(NewBlockData, RecKey)
                        Dim rt As Integer = USBReader.WriteMifareClassicBlock(96, RecKeyCard, BlockToWork, 1, NewBlockData)
                        If rt <> 255 Then
                            MsgBox($"{My.Resources.ErrorWritingBlock} {BlockToWork}/1{vbCrLf}{My.Resources.ResourceManager.GetString("USBError" & rt.ToString)}")
                            Exit Sub
                        End If
                    Else
                        MsgBox($"{My.Resources.CannotReadCard} {BlockToWork}/1{vbCrLf}{My.Resources.ResourceManager.GetString("USBError" & rdRez.ErrorCode.ToString)}")
                        Exit Sub
                    End If
                Case ConstantsUSB.MifareCards.Plus
                    Dim WriteRez As Integer = USBReader.DesfireWriteFile(modConstants.DesfireAPPID, 10, 16, bNewCredit, 1, HEP)
                    If WriteRez <> 255 Then
                        MsgBox($"{My.Resources.ErrorWritingToDesfireFile}: {WriteRez} - {System.Enum.GetName(GetType(ConstantsUSB.ErrorCodes), WriteRez)}")
                        Exit Sub
                    End If
            End Select
            ' The log keeps the credit shown before the change and the text entered, because the
            ' refresh on the next line replaces the label.
            modDatabase.subWriteProgramLog(1005, $"{lblCardCredit.Text} > {s}", lblID.Text)
            btnReadCard_Click(Me, Nothing)
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try
    End Sub

    Private Sub btnReadCard_Click(sender As Object, e As EventArgs) Handles btnReadCard.Click
        lblID.Text = ""
        lblOwnerName.Text = ""
        lblCardDescription.Text = ""
        lblCardCredit.Text = ""

        Dim cci As modVarijabli.CardCreditInfo = modDesktopReaderFunctions.ReadCardCredit()
        If cci.Success Then
            ' With a requested ID, only that card is shown; with none, whatever card is read is
            ' shown.
            If CardRequested.Length = 14 Then
                If cci.IDString = CardRequested Then
                    lblID.Text = cci.IDString
                    Dim ui As modDatabase.UserFromCardInfo = modDatabase.getUserFromCard(cci.IDString)
                    lblOwnerName.Text = ui.UserName
                    lblCardDescription.Text = ui.CardDescription
                    lblCardCredit.Text = cci.Credit.ToString
                End If
            Else
                lblID.Text = cci.IDString
                Dim ui As modDatabase.UserFromCardInfo = modDatabase.getUserFromCard(cci.IDString)
                lblOwnerName.Text = ui.UserName
                lblCardDescription.Text = ui.CardDescription
                lblCardCredit.Text = cci.Credit.ToString
            End If
        End If
    End Sub
End Class
