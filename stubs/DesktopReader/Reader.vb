' Stand-in for the USB desktop card reader's library (namespace DesktopReader), which is not part
' of the project and drives a device that is not here. It is a plain reader with one card on it:
'   DESKTOPREADER_MODEL     the reader type it reports (255 = no reader; default 40)
'   DESKTOPREADER_FIRMWARE  its firmware version (default 2.0)
'   DESKTOPREADER_CARD      the card on it, as kind:UID, kind classic1k, classic4k or desfire and
'                           the UID in 8 or 14 hex digits (empty = no card)
'   DESKTOPREADER_CARDS     the folder where each card's memory is kept (default: ReaderCards
'                           beside the program)
' The settings are read at each call. The answers come from the card's memory with the key
' checks of the card: Classic sectors open with key A or key B of their trailer and obey its
' access bits; a DESFire application opens with its key.
Imports System.IO
Imports DesktopReader.ConstantsUSB

Namespace DesktopReader

    Public Class USBEventArgs
        Inherits EventArgs

        ''' <summary>The reader type, 255 when no reader is attached.</summary>
        Public ReadOnly Property device As Integer

        Public Sub New(device As Integer)
            Me.device = device
        End Sub
    End Class

    Public Class Reader
        Implements IDisposable

        ''' <summary>
        ''' A reader plugged in or out. The stand-in's reader is set before the program starts and
        ''' stays as it is, so the event is not raised.
        ''' </summary>
        Public Event USBEvent(sender As Object, e As USBEventArgs)

        Private disposed As Boolean

        ' Rights of the Classic access conditions (C1 C2 C3 as a number 0 to 7): "A", "B", "AB" or
        ' "" for never. Data blocks: read and write. Sector trailer: write key A, read and write
        ' the access bits, read and write key B.
        Private Shared ReadOnly DataRead As String() = {"AB", "AB", "AB", "B", "AB", "B", "AB", ""}
        Private Shared ReadOnly DataWrite As String() = {"AB", "", "", "B", "B", "", "B", ""}
        Private Shared ReadOnly KeyAWrite As String() = {"A", "A", "", "B", "B", "", "", ""}
        Private Shared ReadOnly BitsRead As String() = {"A", "A", "A", "AB", "AB", "AB", "AB", "AB"}
        Private Shared ReadOnly BitsWrite As String() = {"", "A", "", "B", "", "B", "", ""}
        Private Shared ReadOnly KeyBRead As String() = {"A", "A", "A", "", "", "", "", ""}
        Private Shared ReadOnly KeyBWrite As String() = KeyAWrite

        Private Shared Function Setting(name As String, defaultValue As String) As String
            Dim value = Environment.GetEnvironmentVariable(name)
            Return If(String.IsNullOrWhiteSpace(value), defaultValue, value.Trim)
        End Function

        Public ReadOnly Property AttachedDevice As Integer
            Get
                Dim model As Integer
                If disposed OrElse Not Integer.TryParse(Setting("DESKTOPREADER_MODEL", "40"), model) OrElse model < 0 OrElse model > 255 Then Return 255
                Return model
            End Get
        End Property

        Public ReadOnly Property AttachedDeviceVersion As String
            Get
                Return Setting("DESKTOPREADER_FIRMWARE", "2.0")
            End Get
        End Property

        ''' <summary>Gives the card on the reader, read from its folder, or the code that stops the call.</summary>
        Private Function CardOnReader(ByRef card As CardMemory) As Integer
            If AttachedDevice = 255 Then Return ErrorCodes.NO_READER
            Dim placed = Setting("DESKTOPREADER_CARD", "")
            If placed = "" Then Return ErrorCodes.NO_CARD
            Dim parts = placed.Split(":"c)
            Dim kinds = {CardMemory.Classic1K, CardMemory.Classic4K, CardMemory.DESFire}
            If parts.Length <> 2 OrElse Not kinds.Contains(parts(0).ToLowerInvariant) OrElse
                Not Text.RegularExpressions.Regex.IsMatch(parts(1), "^([0-9A-Fa-f]{8}|[0-9A-Fa-f]{14})$") Then
                Throw New ArgumentException($"DESKTOPREADER_CARD is ""{placed}"", not kind:UID (classic1k, classic4k or desfire, 8 or 14 hex digits)")
            End If
            Dim folder = Setting("DESKTOPREADER_CARDS", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ReaderCards"))
            card = New CardMemory(folder, parts(0).ToLowerInvariant, CardMemory.FromHex(parts(1)))
            Return ErrorCodes.OK
        End Function

        ''' <summary>The callers always ask with mode 2; the stand-in has one way to read the ID.</summary>
        Public Function ReadCardID(mode As Integer) As ReadIDResault
            Dim card As CardMemory = Nothing
            ReadCardID = Nothing
            ReadCardID.ErrorCode = CardOnReader(card)
            If ReadCardID.ErrorCode <> ErrorCodes.OK Then Return ReadCardID
            ReadCardID.MifareType = card.CardType
            ReadCardID.ID = CType(card.UID.Clone, Byte())
        End Function

        ''' <summary>
        ''' The DESFire version record: byte 5 the storage size (&amp;H1A = 8 KB), byte 10 the
        ''' software major version (1 = EV1), bytes 14 to 20 the UID.
        ''' </summary>
        Public Function GetCardProperties() As ReadBlockResault
            Dim card As CardMemory = Nothing
            GetCardProperties = Nothing
            GetCardProperties.ErrorCode = CardOnReader(card)
            If GetCardProperties.ErrorCode <> ErrorCodes.OK Then Return GetCardProperties
            If card.Kind <> CardMemory.DESFire Then
                GetCardProperties.ErrorCode = ErrorCodes.WRONG_CARD_TYPE
                Return GetCardProperties
            End If
            Dim version(27) As Byte
            Dim hardware As Byte() = {&H4, &H1, &H1, &H1, &H0, &H1A, &H5}
            hardware.CopyTo(version, 0)
            hardware.CopyTo(version, 7)
            Array.Copy(card.UID, 0, version, 14, card.UID.Length)
            GetCardProperties.BlockData = version
        End Function

#Region "Classic"

        ''' <summary>
        ''' Opens a Classic sector with key A (&amp;H60) or key B (&amp;H61) of its trailer. Key B
        ''' does not open a sector whose access bits let it be read.
        ''' </summary>
        Private Function OpenSector(ByRef card As CardMemory, keyType As Byte, key As Byte(), sector As Integer) As Integer
            Dim code = CardOnReader(card)
            If code <> ErrorCodes.OK Then Return code
            If card.Kind = CardMemory.DESFire Then Return ErrorCodes.WRONG_CARD_TYPE
            If sector < 0 OrElse sector >= card.SectorCount OrElse key Is Nothing OrElse key.Length <> 6 Then Return ErrorCodes.PARAMETER_ERROR
            Dim trailer = card.Blocks(card.TrailerIndex(sector))
            Select Case keyType
                Case MifareKeyTypes.KEY_A
                    If key.SequenceEqual(trailer.Take(6)) Then Return ErrorCodes.OK
                Case MifareKeyTypes.KEY_B
                    If key.SequenceEqual(trailer.Skip(10)) AndAlso KeyBRead(Condition(trailer, 3)) = "" Then Return ErrorCodes.OK
                Case Else
                    Return ErrorCodes.PARAMETER_ERROR
            End Select
            Return ErrorCodes.AUTHENTICATION_ERROR
        End Function

        ''' <summary>C1 C2 C3 of one group of the sector (0 to 2 data, 3 the trailer), as a number.</summary>
        Private Shared Function Condition(trailer As Byte(), group As Integer) As Integer
            Return (((trailer(7) >> (4 + group)) And 1) << 2) Or (((trailer(8) >> group) And 1) << 1) Or ((trailer(8) >> (4 + group)) And 1)
        End Function

        ''' <summary>The access group of a block: in a 16-block sector five blocks share one.</summary>
        Private Shared Function Group(card As CardMemory, sector As Integer, block As Integer) As Integer
            If block = card.BlockCount(sector) - 1 Then Return 3
            Return If(card.BlockCount(sector) = 4, block, block \ 5)
        End Function

        Private Shared Function Allowed(rights As String, keyType As Byte) As Boolean
            Return rights.Contains(If(keyType = MifareKeyTypes.KEY_A, "A", "B"))
        End Function

        Public Function ReadMifareClassicBlock(keyType As Byte, key As Byte(), sector As Byte, block As Byte) As ReadBlockResault
            Dim card As CardMemory = Nothing
            ReadMifareClassicBlock = Nothing
            ReadMifareClassicBlock.ErrorCode = OpenSector(card, keyType, key, sector)
            If ReadMifareClassicBlock.ErrorCode <> ErrorCodes.OK Then Return ReadMifareClassicBlock
            If block >= card.BlockCount(sector) Then
                ReadMifareClassicBlock.ErrorCode = ErrorCodes.PARAMETER_ERROR
                Return ReadMifareClassicBlock
            End If
            Dim trailer = card.Blocks(card.TrailerIndex(sector))
            Dim data = CType(card.Blocks(card.FirstBlock(sector) + block).Clone, Byte())
            If Group(card, sector, block) = 3 Then
                ' Key A never reads back; key B only where the access bits let this key read it.
                Array.Clear(data, 0, 6)
                If Not Allowed(BitsRead(Condition(trailer, 3)), keyType) Then Array.Clear(data, 6, 4)
                If Not Allowed(KeyBRead(Condition(trailer, 3)), keyType) Then Array.Clear(data, 10, 6)
            ElseIf Not Allowed(DataRead(Condition(trailer, Group(card, sector, block))), keyType) Then
                ReadMifareClassicBlock.ErrorCode = ErrorCodes.ACCESS_DENIED
                Return ReadMifareClassicBlock
            End If
            ReadMifareClassicBlock.BlockData = data
        End Function

        Public Function WriteMifareClassicBlock(keyType As Byte, key As Byte(), sector As Byte, block As Byte, data As Byte()) As Integer
            Dim card As CardMemory = Nothing
            Dim code = OpenSector(card, keyType, key, sector)
            If code <> ErrorCodes.OK Then Return code
            If block >= card.BlockCount(sector) OrElse data Is Nothing OrElse data.Length <> 16 Then Return ErrorCodes.PARAMETER_ERROR
            ' The maker's block (sector 0, block 0) is read-only.
            If sector = 0 AndAlso block = 0 Then Return ErrorCodes.ACCESS_DENIED
            If Group(card, sector, block) = 3 Then Return WriteTrailer(card, keyType, sector, data)
            If Not Allowed(DataWrite(Condition(card.Blocks(card.TrailerIndex(sector)), Group(card, sector, block))), keyType) Then Return ErrorCodes.ACCESS_DENIED
            card.Blocks(card.FirstBlock(sector) + block) = CType(data.Clone, Byte())
            card.Save()
            Return ErrorCodes.OK
        End Function

        ''' <summary>Writes the sector trailer: key A, the access bytes ac1 to ac3, the spare byte ac4, key B.</summary>
        Public Function WriteMifareClassicPassword(keyType As Byte, key As Byte(), sector As Byte, keyA As Byte(), keyB As Byte(), ac1 As Byte, ac2 As Byte, ac3 As Byte, ac4 As Byte) As Integer
            Dim card As CardMemory = Nothing
            Dim code = OpenSector(card, keyType, key, sector)
            If code <> ErrorCodes.OK Then Return code
            If keyA Is Nothing OrElse keyA.Length <> 6 OrElse keyB Is Nothing OrElse keyB.Length <> 6 Then Return ErrorCodes.PARAMETER_ERROR
            Return WriteTrailer(card, keyType, sector, keyA.Concat({ac1, ac2, ac3, ac4}).Concat(keyB).ToArray)
        End Function

        ''' <summary>
        ''' The key used must be allowed to write key A, the access bits and key B. Access bytes
        ''' whose inverted copies do not match are refused, as they would lock the sector for good.
        ''' </summary>
        Private Function WriteTrailer(card As CardMemory, keyType As Byte, sector As Integer, trailer As Byte()) As Integer
            If (trailer(6) And &HF) <> ((Not trailer(7) >> 4) And &HF) OrElse (trailer(6) >> 4) <> (Not trailer(8) And &HF) OrElse
                (trailer(7) And &HF) <> ((Not trailer(8) >> 4) And &HF) Then Return ErrorCodes.PARAMETER_ERROR
            Dim cond = Condition(card.Blocks(card.TrailerIndex(sector)), 3)
            If Not (Allowed(KeyAWrite(cond), keyType) AndAlso Allowed(BitsWrite(cond), keyType) AndAlso Allowed(KeyBWrite(cond), keyType)) Then Return ErrorCodes.ACCESS_DENIED
            card.Blocks(card.TrailerIndex(sector)) = trailer
            card.Save()
            Return ErrorCodes.OK
        End Function

#End Region

#Region "DESFire"

        ''' <summary>
        ''' Opens a DESFire application with key number keyNo and its key. Where create is set, a
        ''' missing application is made with that key, as the first file of an application is made.
        ''' </summary>
        Private Function OpenApplication(ByRef card As CardMemory, ByRef app As CardMemory.DesfireApplication, appID As Byte(), keyNo As Byte, key As Byte(), create As Boolean) As Integer
            Dim code = CardOnReader(card)
            If code <> ErrorCodes.OK Then Return code
            If card.Kind <> CardMemory.DESFire Then Return ErrorCodes.WRONG_CARD_TYPE
            If appID Is Nothing OrElse appID.Length <> 3 OrElse key Is Nothing OrElse key.Length = 0 Then Return ErrorCodes.PARAMETER_ERROR
            Dim name = CardMemory.ToHex(appID)
            If Not card.Apps.TryGetValue(name, app) Then
                If Not create Then Return ErrorCodes.APPLICATION_NOT_FOUND
                app = New CardMemory.DesfireApplication With {.KeyNo = keyNo, .Key = CType(key.Clone, Byte())}
                card.Apps(name) = app
            End If
            If app.KeyNo <> keyNo OrElse Not app.Key.SequenceEqual(key) Then Return ErrorCodes.AUTHENTICATION_ERROR
            Return ErrorCodes.OK
        End Function

        Public Function DesfireCreateFile(appID As Byte(), fileNo As Byte, size As Integer, keyNo As Byte, key As Byte()) As Integer
            Dim card As CardMemory = Nothing
            Dim app As CardMemory.DesfireApplication = Nothing
            Dim code = OpenApplication(card, app, appID, keyNo, key, True)
            If code <> ErrorCodes.OK Then Return code
            If app.Files.ContainsKey(fileNo) Then Return ErrorCodes.ERR_FILE_ID_ALREADY_EXISTS
            If size <= 0 Then Return ErrorCodes.PARAMETER_ERROR
            app.Files(fileNo) = New Byte(size - 1) {}
            card.Save()
            Return ErrorCodes.OK
        End Function

        Public Function DesfireWriteFile(appID As Byte(), fileNo As Byte, offset As Integer, data As Byte(), keyNo As Byte, key As Byte()) As Integer
            Dim card As CardMemory = Nothing
            Dim app As CardMemory.DesfireApplication = Nothing
            Dim code = OpenApplication(card, app, appID, keyNo, key, False)
            If code <> ErrorCodes.OK Then Return code
            Dim content As Byte() = Nothing
            If Not app.Files.TryGetValue(fileNo, content) Then Return ErrorCodes.FILE_NOT_FOUND
            If data Is Nothing OrElse offset < 0 OrElse offset + data.Length > content.Length Then Return ErrorCodes.BOUNDARY_ERROR
            data.CopyTo(content, offset)
            card.Save()
            Return ErrorCodes.OK
        End Function

        ''' <summary>A length of 0 reads to the end of the file.</summary>
        Public Function DesfireReadFile(appID As Byte(), fileNo As Byte, offset As Integer, length As Integer, keyNo As Byte, key As Byte()) As ReadBlockResault
            Dim card As CardMemory = Nothing
            DesfireReadFile = Nothing
            Dim app As CardMemory.DesfireApplication = Nothing
            Dim content As Byte() = Nothing
            DesfireReadFile.ErrorCode = OpenApplication(card, app, appID, keyNo, key, False)
            If DesfireReadFile.ErrorCode <> ErrorCodes.OK Then Return DesfireReadFile
            If Not app.Files.TryGetValue(fileNo, content) Then
                DesfireReadFile.ErrorCode = ErrorCodes.FILE_NOT_FOUND
            ElseIf offset < 0 OrElse length < 0 OrElse offset + length > content.Length Then
                DesfireReadFile.ErrorCode = ErrorCodes.BOUNDARY_ERROR
            Else
                DesfireReadFile.BlockData = content.Skip(offset).Take(If(length = 0, content.Length - offset, length)).ToArray
            End If
            Return DesfireReadFile
        End Function

        Public Function DesfireDeleteApplication(appID As Byte(), keyNo As Byte, key As Byte()) As Integer
            Dim card As CardMemory = Nothing
            Dim app As CardMemory.DesfireApplication = Nothing
            Dim code = OpenApplication(card, app, appID, keyNo, key, False)
            If code <> ErrorCodes.OK Then Return code
            card.Apps.Remove(CardMemory.ToHex(appID))
            card.Save()
            Return ErrorCodes.OK
        End Function

        ''' <summary>Removes every application from the card (its master key is the blank card's).</summary>
        Public Function FormatDesfireCard() As Integer
            Dim card As CardMemory = Nothing
            Dim code = CardOnReader(card)
            If code <> ErrorCodes.OK Then Return code
            If card.Kind <> CardMemory.DESFire Then Return ErrorCodes.WRONG_CARD_TYPE
            card.Apps.Clear()
            card.Save()
            Return ErrorCodes.OK
        End Function

        ''' <summary>
        ''' A blacklist card: the 5-byte header (site code, type, card count) at the start of file
        ''' 10 and the lists of card IDs in files 11, 12 and 13, each of 2592 bytes. The card table
        ''' is the one the lists were made from; they are written as given.
        ''' </summary>
        Public Function CreateXPRBlacklist(cards As System.Data.DataTable, appID As Byte(), key As Byte(), lists As List(Of Byte()), header As Byte()) As Integer
            Dim code = WriteNewFile(appID, 10, 160, header, key)
            For i = 0 To lists.Count - 1
                If code <> ErrorCodes.OK Then Exit For
                code = WriteNewFile(appID, CByte(11 + i), 2592, lists(i), key)
            Next
            Return code
        End Function

        ''' <summary>The other lock family's blacklist card: the data in file 4, of 3408 bytes.</summary>
        Public Function CreateUZBlacklist(cards As System.Data.DataTable, appID As Byte(), key As Byte(), data As Byte()) As Integer
            Return WriteNewFile(appID, 4, 3408, data, key)
        End Function

        ''' <summary>Makes the file if it is not there and writes data at its start, with key number 1.</summary>
        Private Function WriteNewFile(appID As Byte(), fileNo As Byte, size As Integer, data As Byte(), key As Byte()) As Integer
            Dim code = DesfireCreateFile(appID, fileNo, size, 1, key)
            If code <> ErrorCodes.OK AndAlso code <> ErrorCodes.ERR_FILE_ID_ALREADY_EXISTS Then Return code
            Return DesfireWriteFile(appID, fileNo, 0, data, 1, key)
        End Function

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            disposed = True
        End Sub

    End Class

End Namespace
