Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Module modFunkcii

    ''' <summary>
    ''' ECB with zero padding: the output is the input rounded up to whole 16-byte blocks (20 bytes
    ''' give 32, 16 stay 16), and ECB ignores AESIV. The key must be 16 bytes to match KeySize 128.
    ''' </summary>
    Friend Function fnEncrypt(ByVal data() As Byte, ByRef key() As Byte) As Byte()
        Dim ms As New System.IO.MemoryStream()

        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.ECB
        AES.KeySize = 128
        AES.BlockSize = 128
        AES.FeedbackSize = 128
        AES.Padding = PaddingMode.Zeros

        Dim cs As CryptoStream = New CryptoStream(ms, AES.CreateEncryptor(key, AESIV), CryptoStreamMode.Write)
        cs.Write(data, 0, data.Length)
        ' Pads and writes the last block; without it the trailing bytes would be missing from ms.
        cs.FlushFinalBlock()

        Dim encrypted() As Byte = ms.ToArray
        cs.Close()
        ms.Close()

        Return encrypted
    End Function
    ''' <summary>
    ''' Uses the same settings as fnEncrypt but returns at most the first 16 decrypted bytes, one
    ''' block per call as ReadCardData uses it. Padding zeros are not removed.
    ''' </summary>
    Friend Function fnDecrypt(ByVal data() As Byte, ByRef key() As Byte) As Byte()

        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.ECB
        AES.KeySize = 128
        AES.BlockSize = 128
        AES.FeedbackSize = 128
        AES.Padding = PaddingMode.Zeros

        Using MS As New MemoryStream(data)
            Using cs As CryptoStream = New CryptoStream(MS, AES.CreateDecryptor(key, AESIV), CryptoStreamMode.Read)
                Using br As BinaryReader = New BinaryReader(cs)
                    data = br.ReadBytes(16)
                End Using
                cs.Close()
            End Using
            MS.Close()
        End Using

        Return data
    End Function


    ''' <summary>
    ''' The per-card key is the first 16 HEP bytes with indexes 6 to 9 replaced by the first four ID
    ''' bytes. HEP needs at least 16 bytes and IDBytes at least four, or the copies throw.
    ''' </summary>
    Friend Function GetEncryptionKey(ByVal IDBytes() As Byte) As Byte()

        Dim KeyBytes(15) As Byte
        Array.Copy(HEP, KeyBytes, 16)

        Array.ConstrainedCopy(IDBytes, 0, KeyBytes, 6, 4)

        Return KeyBytes
    End Function
    ''' <summary>
    ''' Odd length gets a leading zero, so "ABC" becomes "0ABC" and gives 0A BC. A non-hex pair
    ''' makes Convert.ToByte throw, and an empty string gives an empty array.
    ''' </summary>
    Friend Function HexStringToByteArray(ByVal ID As String) As Byte()
        Dim MyArr As New List(Of Byte)

        If ID.Length Mod 2 <> 0 Then
            ID = String.Format("0{0}", ID)
        End If
        For I As Integer = 0 To ID.Length - 1 Step 2
            MyArr.Add(Convert.ToByte(ID.Substring(I, 2), 16))
        Next

        Return MyArr.ToArray
    End Function
    ''' <summary>
    ''' Only the three listed models return False; every other value, including unknown ones, counts
    ''' as an XPR device.
    ''' </summary>
    Friend Function IsXPRDevice(ByVal DeviceModel As Byte) As Boolean

        Select Case DeviceModel
            Case DeviceModelsEnum.AELSStandardReader, DeviceModelsEnum.K50N, DeviceModelsEnum.StandardReader
                Return False
            Case Else
                Return True
        End Select

    End Function
    ''' <summary>
    ''' Whole 5-minute units since the Unix epoch, as a 4-byte UInteger in machine byte order; 600
    ''' seconds after the epoch gives 2. A date before the epoch makes CUInt throw.
    ''' </summary>
    Friend Function DateTo5MinutesArray(ByVal dateX As Date) As Byte()
        Return BitConverter.GetBytes(CUInt(DateDiff(DateInterval.Second, #1/1/1970#, dateX) \ 300))
    End Function

    Friend Sub CloseSite(ByVal dbisaccess As Boolean)
        ' An error on any step is skipped so the remaining cleanup still runs.
        On Error Resume Next

        'close geust datatable
        gdtSistem = Nothing
        gdtDoors = Nothing
        gdtDoorGroups = Nothing
        gdtCards = Nothing

        'close source datatable
        If dbisaccess = True Then
            ' Only the set chosen by dbisaccess is released; the other backend's objects stay as
            ' they are.
            gACC_DA_Doors = Nothing
            gACC_DA_DoorGroups = Nothing
            gACC_DA_Cards = Nothing
            gACC_DA_ProgramLog = Nothing

            If gACC_Connection IsNot Nothing Then
                If gACC_Connection.State <> ConnectionState.Closed Then gACC_Connection.Close()
                gACC_Connection = Nothing
            End If

        Else
            gSQL_DA_Doors = Nothing
            gSQL_DA_DoorGroups = Nothing
            gSQL_DA_Cards = Nothing
            gsql_DA_ProgramLog = Nothing

            If gSQL_Connection IsNot Nothing Then
                If gSQL_Connection.State <> ConnectionState.Closed Then gSQL_Connection.Close()
                gSQL_Connection = Nothing
            End If
        End If

        LoggedSite.SiteName = ""
        ' GetEncryptionKey and card reads need HEP, so they fail until a site sets it again.
        HEP = Nothing
        LoggedSite.ProjectCode = Nothing
        LoggedSite.ProjectCodeUint = 0

        frmMain.lblSiteOpened.Text = ""
        frmMain.btnIssueCard.Enabled = False
        frmMain.btnReadCard.Enabled = False
        frmMain.BtnReplaceGuestCard.Enabled = False
        frmMain.BtnDatabaseSetup.Visible = True

    End Sub

    Public Sub ShowHelp(ByVal frm As Form, ByVal topic As String)
        Try
            ' Opens the page named topic plus .html inside HelpFile; any failure, such as a
            ' missing help file, is swallowed.
            Help.ShowHelp(frm, HelpFile, HelpNavigator.Topic, String.Format("{0}.html", topic))
        Catch
        End Try
    End Sub

End Module
