' Stand-in for the lock programming libraries (namespaces UZ.Lib: DeviceConnection; CpbLib: Cpb;
' ClexSerWin.ProtoLib: ClexPublic). It replaces the radio/BLE link and the lock behind it with one
' simulated lock.
'
' Setting (environment variable KM_SIM_LOCK):
'   not set or empty                 no lock answers on any port
'   <port>[,<serial hex>[,<fw>]]     a lock answers on <port>: a name from the COM-port list
'                                    (SerialPort.GetPortNames, e.g. /dev/ttyS0) or BLE for the
'                                    Bluetooth entry; serial number and firmware version
'                                    major.minor.build (1 and 1.0.0 if left out)
' The lock keeps a clock (unset, it starts at 1 January 2000 when the program starts), an event
' log stamped with that clock and its firmware version; settings segments it is sent are logged.

Imports System.IO
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace UZ.Lib

    ''' <summary>
    ''' Link to a lock over a serial port or Bluetooth.
    ''' </summary>
    Public Class DeviceConnection

        ''' <summary>
        ''' Port name under which the Bluetooth link is opened (the form takes only names of four
        ''' characters or more).
        ''' </summary>
        Public Const BLE_PORT_NAME As String = "BLE0"

        Public Delegate Sub Connect(ByVal connected As Boolean)

        ''' <summary>
        ''' Raised from a worker thread once the device on an opened port has answered (True) or
        ''' not (False).
        ''' </summary>
        Public Event Connected As Connect

        Private _Open As Boolean
        Private ReadOnly _cpb As New CpbLib.Cpb(Me)

        Public Property PortName As String = ""

        Public Property Open As Boolean
            Get
                Return _Open
            End Get
            Set(value As Boolean)
                If Not value Then
                    _Open = False
                    Exit Property
                End If
                ' A port opens when it exists; the lock on it answers a little later.
                _Open = (PortName = BLE_PORT_NAME OrElse SerialPort.GetPortNames().Contains(PortName))
                If _Open Then
                    Dim found = LockPresent
                    If found Then SimulatedLock.Log(String.Format("Link opened on {0}", PortName))
                    Dim t As New Thread(Sub()
                                            Thread.Sleep(200)
                                            RaiseEvent Connected(found)
                                        End Sub) With {.IsBackground = True}
                    t.Start()
                End If
            End Set
        End Property

        ''' <summary>
        ''' True when the port is open and the simulated lock sits on it.
        ''' </summary>
        Friend ReadOnly Property LockPresent As Boolean
            Get
                Return _Open AndAlso SimulatedLock.Port <> "" AndAlso String.Equals(SimulatedLock.Port, PortName, StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property cpb As CpbLib.Cpb
            Get
                Return _cpb
            End Get
        End Property

        Public Sub Close()
            _Open = False
        End Sub

        ''' <summary>
        ''' Takes the lock out of its service (programming) mode.
        ''' </summary>
        Public Sub endProgMode()
            If LockPresent Then SimulatedLock.Log("Service mode ended")
        End Sub

        Public Function ping(ByRef deviceNumber As UInteger, ByRef deviceType As Byte, ByRef hardware As Integer, ByRef major As Integer, ByRef build As Integer, ByRef firmware As Version) As Boolean
            If Not LockPresent Then Return False
            deviceNumber = SimulatedLock.SerialNumber
            deviceType = 1
            hardware = 1
            major = SimulatedLock.Firmware.Major
            build = SimulatedLock.Firmware.Build
            firmware = New Version(SimulatedLock.Firmware.Major, SimulatedLock.Firmware.Minor)
            SimulatedLock.Log("Ping")
            Return True
        End Function

        ''' <summary>
        ''' Sends a firmware image (.z00) block by block. The lock takes its new version from the
        ''' file name (…_v2.5.3.z00 or …2.5.3.z00) and refuses an image whose name carries none.
        ''' </summary>
        Public Function fwUpdate(ByVal fileName As String, ByVal progress As ProgressBar) As Boolean
            If Not LockPresent Then Return False
            Dim image = File.ReadAllBytes(fileName)
            Dim m = Regex.Match(Path.GetFileNameWithoutExtension(fileName), "(\d+)\.(\d+)\.(\d+)")
            If image.Length = 0 OrElse Not m.Success Then
                SimulatedLock.Log(String.Format("Firmware image refused: {0}", Path.GetFileName(fileName)))
                Return False
            End If
            Const BlockSize As Integer = 256
            Dim blocks = (image.Length + BlockSize - 1) \ BlockSize
            progress.Maximum = blocks
            For i = 1 To blocks
                progress.Value = i
                Application.DoEvents()
            Next
            SimulatedLock.Firmware = New Version(m.Value)
            SimulatedLock.Log(String.Format("Firmware {0} installed ({1} bytes)", SimulatedLock.Firmware, image.Length))
            Return True
        End Function

    End Class

    ''' <summary>
    ''' The one simulated lock of the process.
    ''' </summary>
    Friend Module SimulatedLock

        Friend Port As String = ""
        Friend SerialNumber As UInteger = 1
        Friend Firmware As New Version(1, 0, 0)
        ''' <summary>
        ''' Lock time minus computer time.
        ''' </summary>
        Friend ClockOffset As TimeSpan = New Date(2000, 1, 1) - Now
        Friend ReadOnly Events As New List(Of String)

        Sub New()
            Dim setting = If(Environment.GetEnvironmentVariable("KM_SIM_LOCK"), "").Split(","c)
            Port = setting(0).Trim
            If Port.ToUpper = "BLE" Then Port = DeviceConnection.BLE_PORT_NAME
            If setting.Length > 1 Then SerialNumber = Convert.ToUInt32(setting(1).Trim, 16)
            If setting.Length > 2 Then Firmware = New Version(setting(2).Trim)
        End Sub

        Friend ReadOnly Property Clock As Date
            Get
                Return Now + ClockOffset
            End Get
        End Property

        Friend Sub Log(ByVal text As String)
            Events.Add(String.Format("{0:yyyy-MM-dd HH:mm:ss}  {1}", Clock, text))
        End Sub

    End Module

End Namespace

Namespace CpbLib

    ''' <summary>
    ''' Lock commands sent over an open DeviceConnection.
    ''' </summary>
    Public Class Cpb

        Private ReadOnly Link As UZ.Lib.DeviceConnection

        Friend Sub New(ByVal link As UZ.Lib.DeviceConnection)
            Me.Link = link
        End Sub

        ''' <summary>
        ''' The lock's event log, oldest first, or Nothing when the lock does not answer.
        ''' </summary>
        Public Function ReadEvents() As List(Of String)
            If Not Link.LockPresent Then Return Nothing
            Return New List(Of String)(UZ.Lib.SimulatedLock.Events)
        End Function

        Public Function SetDateTime(ByVal value As Date) As Boolean
            If Not Link.LockPresent Then Return False
            UZ.Lib.SimulatedLock.ClockOffset = value - Now
            UZ.Lib.SimulatedLock.Log("Clock set")
            Return True
        End Function

        ''' <summary>
        ''' Sends a settings file as one segment. The project segment (MDM) resets the lock to
        ''' those settings and clears its event log; the radio segment (MDMRF) sets its radio.
        ''' </summary>
        Public Function RadioTransferSegmentFile(ByVal fileName As String, ByVal segment As ClexSerWin.ProtoLib.ClexPublic.cpb_mdm_segm_t) As ClexSerWin.ProtoLib.ClexPublic.CpbError
            Dim result As New ClexSerWin.ProtoLib.ClexPublic.CpbError
            If Not Link.LockPresent Then
                result.ErrorCode = ClexSerWin.ProtoLib.ClexPublic.CpbError.enErr.enNoResponse
            ElseIf Not IO.File.Exists(fileName) OrElse New IO.FileInfo(fileName).Length = 0 Then
                result.ErrorCode = ClexSerWin.ProtoLib.ClexPublic.CpbError.enErr.enFileError
            Else
                Dim data = IO.File.ReadAllBytes(fileName)
                If segment = ClexSerWin.ProtoLib.ClexPublic.cpb_mdm_segm_t.CPB_SEGM_MDM Then UZ.Lib.SimulatedLock.Events.Clear()
                UZ.Lib.SimulatedLock.Log(String.Format("Segment {0} loaded ({1} bytes)", segment, data.Length))
                result.ErrorCode = ClexSerWin.ProtoLib.ClexPublic.CpbError.enErr.enOK
            End If
            Return result
        End Function

    End Class

End Namespace

Namespace ClexSerWin.ProtoLib

    Public Class ClexPublic

        ''' <summary>
        ''' Settings segments of a lock: project settings and radio settings.
        ''' </summary>
        Public Enum cpb_mdm_segm_t
            CPB_SEGM_MDM
            CPB_SEGM_MDMRF
        End Enum

        ''' <summary>
        ''' Result of a lock command.
        ''' </summary>
        Public Class CpbError
            Public Enum enErr
                enOK
                enNoResponse
                enFileError
            End Enum

            Public ErrorCode As enErr
        End Class

    End Class

End Namespace
