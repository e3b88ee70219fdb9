' Stand-in for the webcam libraries Camera_NET (CameraControl, CameraChoice, Camera, Resolution,
' ResolutionList) and DirectShowLib (DsDevice, NormalizedRect). It replaces DirectShow and the
' cameras with simulated cameras that deliver generated frames.
'
' Setting (environment variable KM_SIM_CAMERA):
'   not set or empty                       no camera: the device list is empty
'   <name>:<W>x<H>[,<W>x<H>...][;<name>:...] cameras with their resolutions, e.g.
'                                          "Desk camera:640x480,1280x720;Door camera:320x240"

Imports System.Runtime.InteropServices.ComTypes

Namespace DirectShowLib

    ''' <summary>
    ''' A capture device found on the system.
    ''' </summary>
    Public Class DsDevice
        Public ReadOnly Property Name As String
        Public ReadOnly Property Mon As IMoniker

        Friend Sub New(ByVal name As String, ByVal mon As IMoniker)
            Me.Name = name
            Me.Mon = mon
        End Sub
    End Class

    ''' <summary>
    ''' A rectangle in video coordinates normalized to 0..1.
    ''' </summary>
    Public Class NormalizedRect
        Public left As Single
        Public top As Single
        Public right As Single
        Public bottom As Single

        Public Sub New(ByVal l As Single, ByVal t As Single, ByVal r As Single, ByVal b As Single)
            left = l
            top = t
            right = r
            bottom = b
        End Sub
    End Class

End Namespace

Namespace Camera_NET

    Public Class Resolution
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Me.Width = width
            Me.Height = height
        End Sub

        ''' <summary>
        ''' Orders by width, then height; Nothing comes first.
        ''' </summary>
        Public Function CompareTo(ByVal other As Resolution) As Integer
            If other Is Nothing Then Return 1
            If Width <> other.Width Then Return Width.CompareTo(other.Width)
            Return Height.CompareTo(other.Height)
        End Function

        Public Overrides Function ToString() As String
            Return String.Format("{0}x{1}", Width, Height)
        End Function
    End Class

    Public Class ResolutionList
        Inherits List(Of Resolution)
    End Class

    ''' <summary>
    ''' Lists the capture devices.
    ''' </summary>
    Public Class CameraChoice
        Public ReadOnly Property Devices As New List(Of DirectShowLib.DsDevice)

        Public Sub UpdateDeviceList()
            Devices.Clear()
            For Each c In SimulatedCamera.All()
                Devices.Add(New DirectShowLib.DsDevice(c.Name, c))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' An opened camera.
    ''' </summary>
    Public Class Camera
        Friend ReadOnly Device As SimulatedCamera
        Friend Closed As Boolean

        Friend Sub New(ByVal device As SimulatedCamera)
            Me.Device = device
        End Sub

        Public Sub CloseAll()
            Closed = True
        End Sub

        Public Shared Function GetResolutionList(ByVal moniker As IMoniker) As ResolutionList
            Dim c = TryCast(moniker, SimulatedCamera)
            If c Is Nothing Then Return Nothing
            Dim list As New ResolutionList
            list.AddRange(c.Resolutions)
            Return list
        End Function

        ''' <summary>
        ''' The device's settings page: the simulated camera has no settings, so it shows what it is.
        ''' </summary>
        Public Shared Sub DisplayPropertyPage_Device(ByVal moniker As IMoniker, ByVal parentHandle As IntPtr)
            Dim c = TryCast(moniker, SimulatedCamera)
            If c Is Nothing Then Exit Sub
            ' parentHandle is ignored, so the box is not owned by the caller's window. Camera_NET
            ' uses that handle as the owner of the device's property frame.
            MessageBox.Show(String.Format("{0}{1}{2}", c.Name, vbCrLf, String.Join(", ", c.Resolutions)), c.Name)
        End Sub
    End Class

    ''' <summary>
    ''' Shows the live video of one camera, an overlay bitmap over it and takes snapshots.
    ''' </summary>
    Public Class CameraControl
        Inherits UserControl

        Public Event OutputVideoSizeChanged As EventHandler

        Public Property DirectShowLogFilepath As String = ""
        Public Property MixerEnabled As Boolean
        Public ReadOnly Property GDIColorKey As Color = Color.Magenta

        Private _Camera As Camera
        Private _Resolution As Resolution
        Private _Overlay As Bitmap
        Private Frame As Bitmap
        Private FrameNumber As Integer
        Private Zoom As Rectangle
        Private LastOutputSize As Size
        Private WithEvents FrameTimer As New Timer With {.Interval = 100}

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.Black
        End Sub

        Public ReadOnly Property Camera As Camera
            Get
                Return _Camera
            End Get
        End Property

        Public ReadOnly Property CameraCreated As Boolean
            Get
                Return _Camera IsNot Nothing AndAlso Not _Camera.Closed
            End Get
        End Property

        Public ReadOnly Property Moniker As IMoniker
            Get
                Return If(_Camera Is Nothing, Nothing, _Camera.Device)
            End Get
        End Property

        Public ReadOnly Property Resolution As Resolution
            Get
                Return _Resolution
            End Get
        End Property

        Public WriteOnly Property OverlayBitmap As Bitmap
            Set(value As Bitmap)
                ' Pixels in the colour key become transparent, so only the drawn lines show over
                ' the video.
                _Overlay = If(value Is Nothing, Nothing, New Bitmap(value))
                If _Overlay IsNot Nothing Then _Overlay.MakeTransparent(GDIColorKey)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Opens the camera at the given resolution (its first one when Nothing).
        ''' </summary>
        Public Sub SetCamera(ByVal moniker As IMoniker, ByVal resolution As Resolution)
            CloseCamera()
            Dim c = TryCast(moniker, SimulatedCamera)
            If c Is Nothing OrElse c.Resolutions.Count = 0 Then Exit Sub
            _Resolution = If(resolution, c.Resolutions(0))
            _Camera = New Camera(c)
            Zoom = New Rectangle(0, 0, _Resolution.Width, _Resolution.Height)
            NextFrame()
            FrameTimer.Start()
            CheckOutputSize()
        End Sub

        Public Sub CloseCamera()
            FrameTimer.Stop()
            If _Camera IsNot Nothing Then _Camera.CloseAll()
            _Camera = Nothing
            _Resolution = Nothing
            Invalidate()
        End Sub

        ''' <summary>
        ''' Size of the video as drawn: the zoomed part scaled to fit the control, keeping its ratio.
        ''' </summary>
        Public ReadOnly Property OutputVideoSize As Size
            Get
                Return VideoRect().Size
            End Get
        End Property

        Private Function VideoRect() As Rectangle
            If Not CameraCreated OrElse Zoom.Width <= 0 OrElse Zoom.Height <= 0 Then Return Rectangle.Empty
            Dim scale = Math.Min(ClientSize.Width / Zoom.Width, ClientSize.Height / Zoom.Height)
            Dim w = CInt(Zoom.Width * scale)
            Dim h = CInt(Zoom.Height * scale)
            Return New Rectangle((ClientSize.Width - w) \ 2, (ClientSize.Height - h) \ 2, w, h)
        End Function

        ''' <summary>
        ''' A point of the control in 0..1 coordinates of the drawn video.
        ''' </summary>
        Public Function ConvertWinToNorm(ByVal p As PointF) As PointF
            Dim r = VideoRect()
            If r.Width = 0 OrElse r.Height = 0 Then Return PointF.Empty
            Return New PointF((p.X - r.X) / r.Width, (p.Y - r.Y) / r.Height)
        End Function

        ''' <summary>
        ''' Shows only the given part of the source frame (source pixels).
        ''' </summary>
        Public Sub ZoomToRect(ByVal rect As Rectangle)
            If Not CameraCreated Then Exit Sub
            Zoom = Rectangle.Intersect(rect, New Rectangle(0, 0, _Resolution.Width, _Resolution.Height))
            CheckOutputSize()
            Invalidate()
        End Sub

        ''' <summary>
        ''' A copy of the latest frame at source resolution.
        ''' </summary>
        Public Function SnapshotSourceImage() As Bitmap
            If Not CameraCreated OrElse Frame Is Nothing Then Return Nothing
            Return New Bitmap(Frame)
        End Function

        Private Sub FrameTimer_Tick(sender As Object, e As EventArgs) Handles FrameTimer.Tick
            NextFrame()
            Invalidate()
        End Sub

        ''' <summary>
        ''' Draws the next generated frame: colour bars, a figure moving across and the camera's name
        ''' with frame number and time.
        ''' </summary>
        Private Sub NextFrame()
            FrameNumber += 1
            Dim w = _Resolution.Width, h = _Resolution.Height
            Dim bmp As New Bitmap(w, h, Imaging.PixelFormat.Format24bppRgb)
            Using g = Graphics.FromImage(bmp)
                Dim bars = {Color.White, Color.Yellow, Color.Cyan, Color.Lime, Color.Magenta, Color.Red, Color.Blue}
                For i = 0 To bars.Length - 1
                    Using b As New SolidBrush(bars(i))
                        g.FillRectangle(b, i * w \ bars.Length, 0, w \ bars.Length + 1, h)
                    End Using
                Next
                Dim x = (FrameNumber * 4) Mod w
                g.FillEllipse(Brushes.PeachPuff, x - h \ 8, h \ 4, h \ 4, h \ 3)
                g.FillRectangle(Brushes.DimGray, x - h \ 6, h * 7 \ 12, h \ 3, h \ 3)
                Using f As New Font(FontFamily.GenericSansSerif, Math.Max(8, h \ 24))
                    g.DrawString(String.Format("{0}  {1}  #{2}  {3:HH:mm:ss}", _Camera.Device.Name, _Resolution, FrameNumber, Now), f, Brushes.Black, 4, h - f.Height - 4)
                End Using
            End Using
            Dim old = Frame
            Frame = bmp
            If old IsNot Nothing Then old.Dispose()
        End Sub

        Private Sub CheckOutputSize()
            Dim s = OutputVideoSize
            If s <> LastOutputSize Then
                LastOutputSize = s
                RaiseEvent OutputVideoSizeChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            CheckOutputSize()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not CameraCreated OrElse Frame Is Nothing Then Exit Sub
            Dim r = VideoRect()
            e.Graphics.DrawImage(Frame, r, Zoom, GraphicsUnit.Pixel)
            If MixerEnabled AndAlso _Overlay IsNot Nothing Then e.Graphics.DrawImage(_Overlay, r)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                FrameTimer.Stop()
                FrameTimer.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' One simulated camera; it is also the moniker by which the callers name it.
    ''' </summary>
    Friend Class SimulatedCamera
        Implements IMoniker

        Friend ReadOnly Name As String
        Friend ReadOnly Resolutions As New List(Of Resolution)

        Private Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        ''' <summary>
        ''' The cameras the setting describes.
        ''' </summary>
        Friend Shared Function All() As List(Of SimulatedCamera)
            Dim list As New List(Of SimulatedCamera)
            Dim setting = If(Environment.GetEnvironmentVariable("KM_SIM_CAMERA"), "")
            For Each entry In setting.Split(";"c)
                Dim parts = entry.Split(":"c)
                If parts(0).Trim = "" Then Continue For
                Dim c As New SimulatedCamera(parts(0).Trim)
                If parts.Length > 1 Then
                    For Each r In parts(1).Split(","c)
                        Dim wh = r.Trim.ToLower.Split("x"c)
                        If wh.Length = 2 Then c.Resolutions.Add(New Resolution(CInt(wh(0)), CInt(wh(1))))
                    Next
                End If
                If c.Resolutions.Count = 0 Then c.Resolutions.Add(New Resolution(640, 480))
                list.Add(c)
            Next
            Return list
        End Function

        Public Sub GetDisplayName(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef ppszDisplayName As String) Implements IMoniker.GetDisplayName
            ppszDisplayName = Name
        End Sub

        Public Function IsEqual(pmkOtherMoniker As IMoniker) As Integer Implements IMoniker.IsEqual
            ' Monikers are compared by reference only, with 0 meaning equal and 1 meaning not
            ' equal. UpdateDeviceList builds new SimulatedCamera objects on each call, so a
            ' moniker kept from an earlier list is never equal to the one for the same camera in a
            ' later list. The IMoniker contract asks whether both monikers name the same object.
            Return If(pmkOtherMoniker Is Me, 0, 1)
        End Function

        ' The members below are not used on a simulated camera.
        Public Sub GetClassID(ByRef pClassID As Guid) Implements IMoniker.GetClassID
            Throw New NotSupportedException()
        End Sub
        Public Function IsDirty() As Integer Implements IMoniker.IsDirty
            Return 1
        End Function
        Public Sub Load(pStm As IStream) Implements IMoniker.Load
            Throw New NotSupportedException()
        End Sub
        Public Sub Save(pStm As IStream, fClearDirty As Boolean) Implements IMoniker.Save
            Throw New NotSupportedException()
        End Sub
        Public Sub GetSizeMax(ByRef pcbSize As Long) Implements IMoniker.GetSizeMax
            Throw New NotSupportedException()
        End Sub
        Public Sub BindToObject(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef riidResult As Guid, ByRef ppvResult As Object) Implements IMoniker.BindToObject
            Throw New NotSupportedException()
        End Sub
        Public Sub BindToStorage(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef riid As Guid, ByRef ppvObj As Object) Implements IMoniker.BindToStorage
            Throw New NotSupportedException()
        End Sub
        Public Sub Reduce(pbc As IBindCtx, dwReduceHowFar As Integer, ByRef ppmkToLeft As IMoniker, ByRef ppmkReduced As IMoniker) Implements IMoniker.Reduce
            Throw New NotSupportedException()
        End Sub
        Public Sub ComposeWith(pmkRight As IMoniker, fOnlyIfNotGeneric As Boolean, ByRef ppmkComposite As IMoniker) Implements IMoniker.ComposeWith
            Throw New NotSupportedException()
        End Sub
        Public Sub [Enum](fForward As Boolean, ByRef ppenumMoniker As IEnumMoniker) Implements IMoniker.Enum
            Throw New NotSupportedException()
        End Sub
        Public Sub Hash(ByRef pdwHash As Integer) Implements IMoniker.Hash
            pdwHash = Name.GetHashCode
        End Sub
        Public Function IsRunning(pbc As IBindCtx, pmkToLeft As IMoniker, pmkNewlyRunning As IMoniker) As Integer Implements IMoniker.IsRunning
            Return 0
        End Function
        Public Sub GetTimeOfLastChange(pbc As IBindCtx, pmkToLeft As IMoniker, ByRef pFileTime As FILETIME) Implements IMoniker.GetTimeOfLastChange
            Throw New NotSupportedException()
        End Sub
        Public Sub Inverse(ByRef ppmk As IMoniker) Implements IMoniker.Inverse
            Throw New NotSupportedException()
        End Sub
        Public Sub CommonPrefixWith(pmkOther As IMoniker, ByRef ppmkPrefix As IMoniker) Implements IMoniker.CommonPrefixWith
            Throw New NotSupportedException()
        End Sub
        Public Sub RelativePathTo(pmkOther As IMoniker, ByRef ppmkRelPath As IMoniker) Implements IMoniker.RelativePathTo
            Throw New NotSupportedException()
        End Sub
        Public Sub ParseDisplayName(pbc As IBindCtx, pmkToLeft As IMoniker, pszDisplayName As String, ByRef pchEaten As Integer, ByRef ppmkOut As IMoniker) Implements IMoniker.ParseDisplayName
            Throw New NotSupportedException()
        End Sub
        Public Function IsSystemMoniker(ByRef pdwMksys As Integer) As Integer Implements IMoniker.IsSystemMoniker
            Return 1
        End Function
    End Class

End Namespace
