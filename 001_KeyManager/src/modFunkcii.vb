Imports System.Drawing.Imaging
Imports System.IO
Imports System.Linq
Imports System.Security.Cryptography

Module modFunkcii

    ''' <summary>
    ''' Encrypts data with AES-128 (Rijndael with a 128-bit block) in ECB mode, using key and the
    ''' module-level AESIV. ECB does not use the IV. Zero padding rounds the output up to a multiple
    ''' of 16 bytes, so 10 bytes give 16 and exactly 16 bytes stay 16. A key whose length AES does
    ''' not accept makes CreateEncryptor throw.
    ''' </summary>
    Friend Function FnEncrypt(ByVal data As Byte(), ByRef key As Byte()) As Byte()

        Dim MS As New MemoryStream
        Dim myRijndael As New RijndaelManaged With {
            .Mode = CipherMode.ECB,
            .KeySize = 128,
            .BlockSize = 128,
            .FeedbackSize = 128,
            .Padding = PaddingMode.Zeros
        }
        Dim encStream As New CryptoStream(MS, myRijndael.CreateEncryptor(key, AESIV), CryptoStreamMode.Write)

        encStream.Write(data, 0, data.Length)
        ' The last padded block is written only here, so MS.ToArray must come after this call or
        ' the final block would be missing.
        encStream.FlushFinalBlock()
        FnEncrypt = MS.ToArray()

        encStream.Close()
        MS.Close()

    End Function

    ''' <summary>
    ''' Reverses FnEncrypt with the same cipher settings but returns at most the first 16 plaintext
    ''' bytes, which is one block. Longer ciphertext is cut to that block. Zero padding is not
    ''' stripped, so trailing zero bytes stay in the result.
    ''' </summary>
    Friend Function FnDecrypt(ByVal data As Byte(), ByRef key As Byte()) As Byte()

        Dim myRijndael As New RijndaelManaged With {
            .Mode = CipherMode.ECB,
            .KeySize = 128,
            .BlockSize = 128,
            .FeedbackSize = 128,
            .Padding = PaddingMode.Zeros
        }

        Using msDecrypt As New MemoryStream(data)
            Using csDecrypt As New CryptoStream(msDecrypt, myRijndael.CreateDecryptor(key, AESIV), CryptoStreamMode.Read)
                Using brDecrypt As New BinaryReader(csDecrypt)
                    ' ReadBytes returns fewer than 16 bytes if the stream ends early. The data
                    ' parameter is reused to hold the result.
                    data = brDecrypt.ReadBytes(16)
                End Using
                csDecrypt.Close()
            End Using
            msDecrypt.Close()
        End Using

        Return data

    End Function


    ''' <summary>
    ''' Re-encodes the image as JPEG whatever its source format, and returns Nothing on any
    ''' exception, such as a null image.
    ''' </summary>
    Friend Function FnImageToBytes(ByVal img As Image) As Byte()

        Try
            Using ms = New MemoryStream()
                img.Save(ms, ImageFormat.Jpeg)
                Return ms.ToArray
            End Using
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a 16-byte key from the first 16 bytes of HEP, with bytes 6 to 9 replaced by the first
    ''' four bytes of IDBytes. For IDBytes {A,B,C,D} the key is HEP[0..5], A, B, C, D, HEP[10..15].
    ''' HEP must hold at least 16 bytes and IDBytes at least 4, or the copy throws. CloseSite sets
    ''' HEP to Nothing, so this needs an open site.
    ''' </summary>
    Friend Function GetEncryptionKey(ByVal IDBytes() As Byte) As Byte()

        Dim CodeHEP(15) As Byte

        Array.Copy(HEP, CodeHEP, 16)
        Array.ConstrainedCopy(IDBytes, 0, CodeHEP, 6, 4)

        Return CodeHEP

    End Function

    ''' <summary>
    ''' An odd-length string is left-padded with "0", so "ABC" becomes "0ABC" and gives {&amp;H0A,
    ''' &amp;HBC}. An empty string gives an empty array, and a non-hex pair throws a
    ''' FormatException.
    ''' </summary>
    Friend Function HexStringToByteArray(ByVal ID As String) As Byte()

        Dim ByteList As New List(Of Byte)
        Dim I As Integer

        If ID.Length Mod 2 <> 0 Then ID = String.Format("0{0}", ID)
        For I = 0 To ID.Length - 1 Step 2
            ByteList.Add(Convert.ToByte(ID.Substring(I, 2), 16))
        Next
        Return ByteList.ToArray

    End Function

    ''' <summary>
    ''' Packs 16 bytes into the four Int32 values that the Decimal constructor takes (low, mid,
    ''' high, flags). ReDim gives this method a new local array, so the caller's array is not
    ''' changed. Shorter input is zero-filled and longer input is cut to 16 bytes. On a
    ''' little-endian machine, byte 0 = 5 with the rest zero gives {5,0,0,0}, which is 5D. A flags
    ''' word with an invalid scale or reserved bits makes the constructor throw.
    ''' </summary>
    Friend Function ByteToDecimal(ByVal bytes As Byte()) As Decimal

        If bytes.Count <> 16 Then ReDim Preserve bytes(15)

        Dim int32s(3) As Int32

        For i As Integer = 0 To 15 Step 4
            int32s(i \ 4) = BitConverter.ToInt32(bytes, i)
        Next

        Return New Decimal(int32s)

    End Function

    ''' <summary>
    ''' Returns True for every model except 6, 7 and 8. IsUZDevice is its exact complement, so each
    ''' model byte falls in exactly one group.
    ''' </summary>
    Friend Function IsXPRDevice(ByVal DeviceModel As Byte) As Boolean

        Dim rv As Boolean

        Select Case DeviceModel
            Case 6, 7, 8
                rv = False
            Case Else
                rv = True
        End Select

        Return rv

    End Function

    Friend Function IsUZDevice(ByVal DeviceModel As Byte) As Boolean

        Dim rv As Boolean

        Select Case DeviceModel
            Case 6, 7, 8
                rv = True
            Case Else
                rv = False
        End Select

        Return rv

    End Function

    ''' <summary>
    ''' Counts whole seconds from 1970-01-01 to dateX and returns them as four UInt32 bytes in
    ''' machine byte order. A date before 1970, or a count beyond the UInt32 range, makes CUInt
    ''' throw an OverflowException.
    ''' </summary>
    Friend Function DateToSecondsArray(ByVal dateX As Date) As Byte()

        Return BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, New Date(1970, 1, 1), dateX)))

    End Function

    ''' <summary>
    ''' Integer division by 300 counts whole five-minute periods and rounds down. For example,
    ''' 00:14:59 on 1970-01-01 is 899 s, which gives 2.
    ''' </summary>
    Friend Function DateTo5MinutesArray(ByVal dateX As Date) As Byte()

        Return BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, New Date(1970, 1, 1), dateX) \ 300))

    End Function

    ''' <summary>
    ''' Inverse of DateToSecondsArray's count. A five-minute count must be multiplied by 300 before
    ''' it is passed here.
    ''' </summary>
    Friend Function SecondsToDate(ByVal seconds As UInteger) As Date

        SecondsToDate = New Date(1970, 1, 1).AddSeconds(seconds)

    End Function

    ''' <summary>
    ''' Decrypts the stored repository folder and ZIP password with Simple3DES. An empty stored
    ''' value stays empty and DecryptData is not called for it. Called before ReadSettings, it sees
    ''' only the empty defaults.
    ''' </summary>
    Friend Sub GetRepositorySettings()

        With New Simple3DES
            RepositoryFolder = If(KeyManagerSettings.RepositoryFolder.Length = 0, "", .DecryptData(KeyManagerSettings.RepositoryFolder))
            ZIPPassword = If(KeyManagerSettings.RepositoryPassword.Length = 0, "", .DecryptData(KeyManagerSettings.RepositoryPassword))
        End With

    End Sub

    ''' <summary>
    ''' Releases the cached tables and the adapters of one backend, closes that backend's
    ''' connection, clears the site identity and HEP, and resets the main toolbar to its no-site
    ''' state. On Error Resume Next lets every later step run even when one fails.
    ''' </summary>
    Friend Sub CloseSite(ByVal dbisaccess As Boolean)

        On Error Resume Next

        'Close Database and recordsets

        gdtSistem = Nothing
        gdtBuildings = Nothing
        gdtFloors = Nothing
        gdtDoors = Nothing
        gdtDoorGroups = Nothing
        gdtDepartments = Nothing
        gdtUsers = Nothing
        gdtCards = Nothing
        gdtTimeZones = Nothing
        gdtHolidays = Nothing
        gdtOperators = Nothing
        gdtCardTemplates = Nothing

        ' Only the adapters and connection of the chosen backend are cleared, so pass the same
        ' flag the site was opened with.
        If dbisaccess Then

            gACC_DA_Sistem = Nothing
            gACC_DA_Buildings = Nothing
            gACC_DA_Floors = Nothing
            gACC_DA_Doors = Nothing
            gACC_DA_DoorGroups = Nothing
            gACC_DA_Departments = Nothing
            gACC_DA_Users = Nothing
            gACC_DA_Cards = Nothing
            gACC_DA_TimeZones = Nothing
            gACC_DA_Holidays = Nothing
            gACC_DA_Operators = Nothing
            gACC_DA_Events = Nothing
            gACC_DA_ProgramLog = Nothing
            gACC_DA_CardTemplates = Nothing

            If gACC_Connection IsNot Nothing Then
                If gACC_Connection.State <> ConnectionState.Closed Then gACC_Connection.Close()
                gACC_Connection = Nothing
            End If

        Else

            gSQL_DA_Sistem = Nothing
            gSQL_DA_Buildings = Nothing
            gSQL_DA_Floors = Nothing
            gSQL_DA_Doors = Nothing
            gSQL_DA_DoorGroups = Nothing
            gSQL_DA_Departments = Nothing
            gSQL_DA_Users = Nothing
            gSQL_DA_Cards = Nothing
            gSQL_DA_TimeZones = Nothing
            gSQL_DA_Holidays = Nothing
            gSQL_DA_Operators = Nothing
            gsql_DA_Events = Nothing
            gsql_DA_ProgramLog = Nothing
            gsql_DA_CardTemplates = Nothing

            If gSQL_Connection IsNot Nothing Then
                If gSQL_Connection.State <> ConnectionState.Closed Then gSQL_Connection.Close()
                gSQL_Connection = Nothing
            End If

        End If

        LoggedSite.SiteName = ""
        HEP = Nothing
        LoggedSite.ProjectCode = Nothing
        LoggedSite.ProjectCodeUint = 0

        ' With no site open, only the site management buttons and database setup stay enabled.
        With My.Forms.MDI_Main
            .lblSiteOpened.Text = ""
            .BtnOpenSite.Enabled = True
            .BtnCloseSite.Enabled = False
            .btnNewSite.Enabled = True
            .BtnDeleteSite.Enabled = True
            .btnHardware.Enabled = False
            .btnAccessAdmin.Enabled = False
            .btnUsersToolbar.Enabled = False
            .btnGuests.Enabled = False
            .btnTools.Enabled = False
            .btnReports.Enabled = False
            .btnSite.Enabled = False
            .BtnDatabaseSetup.Enabled = True
            .btnRepository.Enabled = False
        End With

    End Sub

    ''' <summary>
    ''' A "full" entry in the permissions grants every card type. Otherwise each of the four
    ''' resource access-type strings maps to its own permission token, and an unknown type gives
    ''' False.
    ''' </summary>
    Friend Function CheckCardsRights(ByVal Type As String) As Boolean

        Select Case True
            Case LoggedSite.OperatorPermissions.Contains("full")
                Return True
            Case Else
                Select Case Type
                    Case My.Resources.AccessType0 : Return LoggedSite.OperatorPermissions.Contains("usercard")
                    Case My.Resources.AccessType1 : Return LoggedSite.OperatorPermissions.Contains("floorcard")
                    Case My.Resources.AccessType2 : Return LoggedSite.OperatorPermissions.Contains("buildingcard")
                    Case My.Resources.AccessType3 : Return LoggedSite.OperatorPermissions.Contains("sitecard")
                    Case Else : Return False
                End Select
        End Select

    End Function

    Friend Function fnImageFromBytes(imgData() As Byte) As Image

        Try
            If IsNothing(imgData) OrElse imgData.Length = 0 Then Return Nothing
            ' The MemoryStream is left undisposed because Image.FromStream needs its stream to
            ' stay open while the image is used. Data that is not a valid image gives Nothing
            ' through the Catch.
            Return Image.FromStream(New MemoryStream(imgData))
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Scales the image to fit 124x148, keeps the aspect ratio and never enlarges it. 300x600 gives
    ''' 74x148. 400x200 gives 124x62. 600x300 goes first to 296x148 and then to 124x62. On error it
    ''' shows a message box and returns Nothing.
    ''' </summary>
    Friend Function formatUserImage(ByVal bm As Image) As Bitmap

        Try 'all scaling here is used to avoid image distortion using bmp.setresolution(float,float)
            Dim w As Double
            Dim h As Double
            If bm.Height > 148 Then 'if height is to big
                h = bm.Height / 148
                w = bm.Width / h
                h = 148
                If w > 124 Then 'and width is over boundaries
                    w = w / 124
                    h = h / w
                    w = 124
                End If
            ElseIf bm.Width > 124 Then 'if width is to big
                w = bm.Width / 124
                h = bm.Height / w
                w = 124
                If bm.Height > 148 Then 'and height is over boundaries
                    h = bm.Height / 148
                    w = bm.Width / h
                    h = 148
                End If
            Else
                w = bm.Width
                h = bm.Height
            End If

            Dim bmp = New Bitmap(CInt(w), CInt(h))
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.DrawImage(bm, 0, 0, bmp.Width, bmp.Height)
            g.Dispose()
            Return bmp
        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Picks a free UZID below ReaderCapacity. Normally it takes the highest existing ID plus one,
    ''' for example IDs 1, 2, 5 give 6, and an empty table gives 1. When that would reach
    ''' ReaderCapacity-1, it scans from 1 upward for the first unused ID. It returns
    ''' Integer.MaxValue when every ID is taken and Integer.MaxValue-1 on an exception.
    ''' </summary>
    Function getNextUZID(ByRef dtCards As DataTable) As Integer

        Dim nextUZID As Integer
        Dim maxUZID As Object

        Try

            maxUZID = dtCards.Compute("MAX(UZID)", $"UZID < {ReaderCapacity}")
            ' Integer.MaxValue here only forces the gap scan below when the top ID is already in
            ' use.
            nextUZID = If(IsDBNull(maxUZID), 1, If(CInt(maxUZID) = ReaderCapacity - 1, Integer.MaxValue, CInt(maxUZID) + 1))

            If nextUZID >= ReaderCapacity - 1 Then

                nextUZID = 1
                Do
                    If dtCards.Select($"UZID = {nextUZID}").FirstOrDefault Is Nothing Then Return nextUZID
                    nextUZID += 1
                Loop Until nextUZID > ReaderCapacity - 1

                nextUZID = Integer.MaxValue

            End If

        Catch ex As Exception

            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
            nextUZID = Integer.MaxValue - 1

        End Try

        Return nextUZID

    End Function

    Sub ShowHelp(ByVal frm As Form, ByVal topic As String)

        Try
            ' Opens "<topic>.html" in HelpFile. Any failure is ignored, so a missing help file
            ' shows nothing.
            Help.ShowHelp(frm, HelpFile, HelpNavigator.Topic, $"{topic}.html")
        Catch ex As Exception
        End Try

    End Sub

End Module
