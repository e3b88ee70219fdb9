' Stand-in for the USB HID library of the desktop readers' firmware tool (namespaces USBDevice and
' CpbLib: USBConnection, HexFile). It replaces the real USB device with one simulated reader.
'
' Setting (environment variable KM_SIM_USBREADER):
'   not set or empty   no reader on USB
'   boot               a reader waiting in its bootloader (product ID 60)
'   <code>:<fw>[:<bl>] a reader running firmware <fw> as product code <code> (product ID 63),
'                      e.g. 102:3.1 or 102:3.1:1.4 (<bl> = bootloader version, 1.0 if left out)
' The reader answers the version request (04 A1 A5) from that setting and leaves for its
' bootloader on the reset request (15 12), which it reports through USBEvent on every connection.

Namespace USBDevice

    ''' <summary>
    ''' One connection to a USB HID device, chosen by product and vendor ID.
    ''' </summary>
    Public Class USBConnection
        Implements IDisposable

        Public Event USBEvent(ByVal sender As Object, ByVal connected As Boolean)

        Private ReadOnly ProductId As Integer
        Private ReadOnly VendorId As Integer

        Public Sub New(ByVal productId As Integer, ByVal vendorId As Integer)
            Me.ProductId = productId
            Me.VendorId = vendorId
            SimulatedReader.Connections.Add(Me)
        End Sub

        ''' <summary>
        ''' True while the simulated reader shows this product and vendor ID on the bus.
        ''' </summary>
        Public ReadOnly Property DeviceAttached As Boolean
            Get
                Return VendorId = SimulatedReader.VendorId AndAlso ProductId = SimulatedReader.CurrentProductId
            End Get
        End Property

        ''' <summary>
        ''' Sends one 65-byte report (byte 0 is the report ID) and returns the device's 65-byte
        ''' reply, or Nothing when the device is not attached or does not know the command.
        ''' </summary>
        Public Function SendData(ByVal data() As Byte, ByVal waitReply As Boolean, ByVal checkReply As Boolean, ByVal timeout As Integer) As Byte()
            If Not DeviceAttached OrElse data Is Nothing OrElse data.Length < 4 Then Return Nothing
            Return SimulatedReader.Answer(data)
        End Function

        Friend Sub RaiseUSBEvent()
            RaiseEvent USBEvent(Me, DeviceAttached)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            SimulatedReader.Connections.Remove(Me)
        End Sub

    End Class

    ''' <summary>
    ''' Intel HEX firmware image of the bootloader tool; the callers only declare a field of it.
    ''' </summary>
    Public Class HexFile
    End Class

    ''' <summary>
    ''' The one simulated reader, shared by all connections of the process.
    ''' </summary>
    Friend Module SimulatedReader

        Friend Const VendorId As Integer = &H4D8
        Friend Const ApplicationProductId As Integer = 63
        Friend Const BootloaderProductId As Integer = 60

        Friend ReadOnly Connections As New List(Of USBConnection)

        Private Loaded As Boolean
        Private InBootloader As Boolean
        Private Present As Boolean
        Private ProductCode As Byte
        Private Firmware As Version
        Private Bootloader As Version

        Private Sub Load()
            If Loaded Then Exit Sub
            Loaded = True
            Dim setting = If(Environment.GetEnvironmentVariable("KM_SIM_USBREADER"), "").Trim
            If setting = "" Then Exit Sub
            Present = True
            If setting.ToLower = "boot" Then
                InBootloader = True
                Exit Sub
            End If
            Dim parts = setting.Split(":"c)
            ProductCode = CByte(parts(0))
            Firmware = New Version(If(parts.Length > 1, parts(1), "1.0"))
            Bootloader = New Version(If(parts.Length > 2, parts(2), "1.0"))
        End Sub

        Friend ReadOnly Property CurrentProductId As Integer
            Get
                Load()
                If Not Present Then Return -1
                Return If(InBootloader, BootloaderProductId, ApplicationProductId)
            End Get
        End Property

        Friend Function Answer(ByVal data() As Byte) As Byte()
            Dim reply(64) As Byte
            Array.Copy(data, reply, 4)

            If data(2) = &H4 AndAlso data(3) = &HA1 AndAlso data(4) = &HA5 Then
                ' Version request: product code, firmware major and minor, bootloader major and minor.
                reply(4) = ProductCode
                reply(5) = CByte(Firmware.Major)
                reply(6) = CByte(Firmware.Minor)
                reply(7) = CByte(Bootloader.Major)
                reply(8) = CByte(Bootloader.Minor)
                Return reply
            End If

            If data(2) = &H15 AndAlso data(3) = &H12 Then
                ' Reset: the reader restarts in its bootloader, so it leaves the application ID.
                InBootloader = True
                For Each c In Connections.ToArray
                    c.RaiseUSBEvent()
                Next
                Return reply
            End If

            Return Nothing
        End Function

    End Module

End Namespace
