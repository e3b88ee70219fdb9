' Stand-in for the Windows device queries (WMI, namespace System.Management) that the firmware
' tool uses to find the lock's serial port; Mono has the types but not their workings. It answers
' "SELECT * FROM Win32_SerialPort" with the serial ports SerialPort.GetPortNames lists, each named
' "Serial port (<port>)" and with a PNPDeviceID read from Linux sysfs: USB\VID_xxxx&PID_yyyy for a
' USB serial device (from /sys/class/tty/<tty>/device/uevent), SERIAL\<tty> otherwise.
' Device arrival and removal events are not watched: the list is read when the form asks.

Imports System.IO

Namespace System.Management

    Public Class WqlEventQuery
        Public ReadOnly Property QueryString As String

        Public Sub New(ByVal query As String)
            QueryString = query
        End Sub
    End Class

    Public Class EventArrivedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub EventArrivedEventHandler(ByVal sender As Object, ByVal e As EventArrivedEventArgs)

    ''' <summary>
    ''' Watches for a WMI event; no device event is raised here.
    ''' </summary>
    Public Class ManagementEventWatcher
        Public Event EventArrived As EventArrivedEventHandler

        Public Sub New(ByVal query As WqlEventQuery)
        End Sub

        Public Sub Start()
        End Sub

        Public Sub [Stop]()
        End Sub
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As PropertyData
            Get
                Return New PropertyData(If(Values.ContainsKey(name), Values(name), Nothing))
            End Get
        End Property

        Friend Sub Add(ByVal name As String, ByVal value As Object)
            Values(name) = value
        End Sub
    End Class

    Public Class ManagementObject
        Public ReadOnly Property Properties As New PropertyDataCollection
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(ByVal scope As String, ByVal query As String)
            Me.Query = query
        End Sub

        ''' <summary>
        ''' The serial ports, for a query on Win32_SerialPort; nothing for any other class.
        ''' </summary>
        Public Function [Get]() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            If Query.IndexOf("Win32_SerialPort", StringComparison.OrdinalIgnoreCase) < 0 Then Return list
            For Each port In IO.Ports.SerialPort.GetPortNames()
                Dim tty = Path.GetFileName(port)
                Dim pnp = "SERIAL\" & tty
                Dim uevent = String.Format("/sys/class/tty/{0}/device/uevent", tty)
                If File.Exists(uevent) Then
                    ' A USB interface reports PRODUCT=vendor/product/release in hex.
                    Dim product = File.ReadAllLines(uevent).FirstOrDefault(Function(x) x.StartsWith("PRODUCT="))
                    If product IsNot Nothing Then
                        Dim ids = product.Substring(8).Split("/"c)
                        pnp = String.Format("USB\VID_{0:X4}&PID_{1:X4}", Convert.ToInt32(ids(0), 16), Convert.ToInt32(ids(1), 16))
                    End If
                End If
                Dim o As New ManagementObject
                o.Properties.Add("Name", String.Format("Serial port ({0})", port))
                o.Properties.Add("PNPDeviceID", pnp)
                list.Add(o)
            Next
            Return list
        End Function
    End Class

End Namespace
