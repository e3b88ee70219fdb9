' Builds ten 16-byte blocks of configuration data and writes them to a MIFARE Classic card. It
' also picks the help topic for this form. The card is read first and rejected if it is a user
' card. Next, four sectors starting at the site's card sector plus 3 are formatted with a key
' derived from the card ID. The blocks are then written in list order, three per sector, and any
' failure ends with a message.
Imports System.IO
Imports System.Reflection
Imports DocumentFormat.OpenXml.Math
Imports DocumentFormat.OpenXml.Spreadsheet
Imports Key_Manager.frmDoors

Partial Public Class frmDoors
    Inherits Form

    Private LANNEZOSector As Byte

    Enum CardStateUZ
        Config = 0
        Init
        ResetToFactoryDefault
    End Enum

    Public Sub CreateConfigCardUZSoClassic()

        Try
            Dim CardID = modDesktopReaderFunctions.GetCardID(False, True)
            ' Leaves silently when no card is present, so nothing is formatted or written.
            If Not CardID.IsCard Then Exit Sub

            If CheckIsItUserCard(CardID.IDString) Then
                MsgBox(My.Resources.ThisIsUserCardDeny)
                Exit Sub
            End If

            Dim BlocksProjectSector = CByte(LANNEZOSector + 3)

            ''' Key for Encrypt
            Dim KeyA = New Byte(5) {}
            ' These six bytes are replaced by the card-derived key before any format or write, so
            ' that key is the one the card receives.
            Array.ConstrainedCopy(HEP, 0, KeyA, 0, 6)

            ''' Project Header
            Dim ProjectHeaderArrold As Byte() = New Byte(15) {}
            Array.ConstrainedCopy(UZDefaults.ProjectHeader, 0, ProjectHeaderArrold, 0, 2)
            ProjectHeaderArrold(10) = 5

            Dim opt = CInt(rowDoor("Options1"))

            Array.Reverse(ProjectHeaderArrold, 2, 2)
            Array.Reverse(ProjectHeaderArrold, 4, 2)
            Array.Reverse(ProjectHeaderArrold, 6, 4)

            Dim EmptyBlock = New Byte(15) {}

            Dim DefaultBufferBlock30 = New Integer(16) {}
            Dim _7F7R6 = New Byte(15) {}
            Dim _7F8R0 = New Byte(15) {}
            Dim _7F8R5 = New Byte(15) {}
            Dim _7F8R6 = New Byte(15) {}
            ' Only these two blocks are filled from AllFFBytes; the other blank blocks stay all
            ' zeros.
            Buffer.BlockCopy(AllFFBytes, 0, _7F8R5, 0, 16)
            Buffer.BlockCopy(AllFFBytes, 0, _7F8R6, 0, 16)

            Dim RFHeaderBlock = New Byte(15) {}
            Array.ConstrainedCopy(UZDefaults.RFHeader, 0, RFHeaderBlock, 0, 2)
            Array.ConstrainedCopy(UZDefaults.Key0, 0, RFHeaderBlock, 4, 6)
            Array.Reverse(RFHeaderBlock, 2, 2)

            ''' Applications Directory
            Dim AppBlock = New Byte(15) {}

            AppBlock(0) = 1                 ''' 2 Bytes Number Of Applications
            AppBlock(1) = 3
            AppBlock(2) = 1                 ''' 2 Bytes Number Of Keys
            AppBlock(3) = 3
            AppBlock(4) = 1
            AppBlock(5) = 1
            Array.ConstrainedCopy(UZDefaults.ApplicationID, 0, AppBlock, 8, 3)
            AppBlock(11) = 0
            AppBlock(12) = 16                  ''' Number of Sectors
            AppBlock(15) = 3               '''Key Length
            ' Stores the three-byte application ID in reversed byte order, for example bytes A,B,C
            ' become C,B,A.
            Array.Reverse(AppBlock, 8, 3)

            Dim Key1 = New Byte(15) {}
            Array.ConstrainedCopy(UZDefaults.KEY1, 0, Key1, 0, 16)

            Dim UpdateTimeStamp = New Byte(15) {}
            Array.ConstrainedCopy(UZDefaults.Stamp, 0, UpdateTimeStamp, 0, 12)
            UpdateTimeStamp(12) = 7

            ' List position fixes where each block lands: entry i goes to sector offset i\3, block
            ' i mod 3.
            Dim DataToWrite As New List(Of Byte()) From {ProjectHeaderArrold, EmptyBlock, _7F7R6, _7F8R0, _7F8R5, _7F8R6, RFHeaderBlock, AppBlock, Key1, UpdateTimeStamp}

            ''' WE HAVE BLOCKS to write, time to format and write them
            Dim SecNuD = CByte(getSiteParameter("Card Sector"))
            ''' KEY A
            Array.ConstrainedCopy(GetEncryptionKey(CardID.IDBytes), 0, KeyA, 0, 6)

            ' Formats sectors SecNuD+3 through SecNuD+6, exactly the four sectors the ten blocks
            ' occupy. If the sum exceeds 255, CByte throws and the catch reports it.
            For i As Byte = CByte(SecNuD + 3) To CByte(CByte(SecNuD + 3) + 3)
                ''' Not Eficient but good for debugging
                If FormatClassicCard(i, KeyA) = False Then
                    MsgBox("Format failed")
                    Exit Sub
                End If
            Next

            Dim WriteResult As Integer
            For i = 0 To DataToWrite.Count - 1

                ''' Let go ...
                Dim sector = CByte(CByte(SecNuD + 3) + CByte(i \ 3))
                ' Block index within the sector, i mod 3, so only data blocks 0–2 are used. For
                ' example, i=7 gives sector offset 2 and block 1.
                Dim block = CByte(i - (3 * (i \ 3)))

                WriteResult = USBReader.WriteMifareClassicBlock(96, KeyA, sector, block, DataToWrite(i))

                ' Only 255 counts as success; any other code is looked up as the resource
                ' "USBError" plus the code, and the remaining blocks are skipped.
                If WriteResult <> 255 Then
                    MsgBox(My.Resources.ErrorWritingBlock + " " + sector.ToString + "/" + block.ToString + vbNewLine + My.Resources.ResourceManager.GetString("USBError" & WriteResult.ToString))
                    Exit Sub
                End If
            Next

            MsgBox(My.Resources.ClearCardCreated)

        Catch ex As Exception
            ' Any exception, including a byte overflow, is reported with this method's name
            ' instead of propagating.
            MsgBox("Error in " & MethodBase.GetCurrentMethod.Name & ", Exception:  ," & ex.Message)
        End Try

    End Sub

    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ' Picks the door or room help topic, using its "sud" variant when Alrevo is set.
        If DoorType = DoorTypeE.SingleDoor Then
            ShowHelp(Me, If(Alrevo, "doorssud", "doors"))
        Else
            ShowHelp(Me, If(Alrevo, "roomssud", "rooms"))
        End If
    End Sub

End Class
