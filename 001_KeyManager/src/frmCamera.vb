''' <summary>
''' Lets the user pick a DirectShow video device and resolution, watch a live preview in
''' cameraControl, drag a frame over it, take a snapshot cropped to that frame, and hand a scaled
''' copy to the PictureBox given to the constructor. On Load the camera list is filled and the first
''' entry is selected, which raises comboBoxCameraList_SelectedIndexChanged, opens the device
''' through SetCamera and refills the resolution list. Mouse down, move and up edit
''' _MouseSelectionRect in normalized coordinates, and each change redraws the overlay from
''' GenerateColorKeyBitmap. An accepted mouse-up sets _bZoomed and takes the snapshot at once, and
''' "Use image" scales the snapshot into Picture and closes the form. Most handlers swallow
''' exceptions, so a failure leaves the form as it was.
''' </summary>
Public Class frmCamera

    ''' <summary>
    ''' Selection in coordinates from 0 to 1 of the video: left and top are set on mouse down, and
    ''' right and bottom follow the drag.
    ''' </summary>
    Private _MouseSelectionRect As New DirectShowLib.NormalizedRect(0, 0, 0, 0)
    ''' <summary>
    ''' When False, the overlay is drawn without the frame. UnzoomCamera clears it for one redraw
    ''' only.
    ''' </summary>
    Private _bDrawMouseSelection As Boolean = True
    ''' <summary>
    ''' Set when a mouse-up accepts the selection. While set, dragging is ignored and snapshots are
    ''' cropped. Mouse down and unzoom clear it.
    ''' </summary>
    Private _bZoomed As Boolean = False
    Private ReadOnly _fZoomValue As Double = 1
    ''' <summary>
    ''' The camera combo box index is used directly as an index into Devices.
    ''' </summary>
    Private ReadOnly _CameraChoice As New Camera_NET.CameraChoice()
    ''' <summary>
    ''' Receives the final image and is kept only as a reference.
    ''' </summary>
    Private ReadOnly Picture As PictureBox

    Public Sub New(ByRef _Picture As PictureBox)
        InitializeComponent()
        Picture = _Picture
        Me.Text = My.Resources.Captureuserimage
        Me.labelCameraTitle.Text = My.Resources.Camera
        Me.labelResolutionTitle.Text = My.Resources.CameraResolution
        Me.buttonCameraSettings.Text = My.Resources.Settings
        Me.buttonUnZoom.Text = My.Resources.ResetZoom
        Me.buttonSnapshotOutputFrame.Text = My.Resources.TakeSnapshoot
        Me.buttonClearSnapshotFrame.Text = My.Resources.UseImage
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 raises SelectedIndexChanged, so the camera opens there before the
    ''' second FillResolutionList call lists its resolutions.
    ''' </summary>
    Private Sub FormCameraControlTool_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            FillCameraList()
            If Me.comboBoxCameraList.Items.Count > 0 Then
                If Me.comboBoxCameraList.Text = "" Then
                    Me.comboBoxCameraList.SelectedIndex = 0
                End If
            End If
            FillResolutionList()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shuts down the camera graph before the control is disposed. The Finally disposes the form
    ''' even if the camera teardown throws.
    ''' </summary>
    Private Sub FormMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not (IsNothing(cameraControl)) Then
                If Not (IsNothing(cameraControl.Camera)) Then
                    cameraControl.Camera.CloseAll()
                End If
                cameraControl.CloseCamera()
                cameraControl.Dispose()
            End If
        Catch
        Finally
            MyBase.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Called when the camera or the resolution changes. The handler is removed before it is added
    ''' so repeated calls leave exactly one subscription.
    ''' </summary>
    Private Sub SetCamera(ByVal camera_moniker As System.Runtime.InteropServices.ComTypes.IMoniker, ByVal resolution As Camera_NET.Resolution)
        Try
            cameraControl.SetCamera(camera_moniker, resolution)
            If (cameraControl.CameraCreated) Then
                ' The mixer has to be enabled for the overlay bitmap from UpdateCameraBitmap to be
                ' shown over the video.
                cameraControl.MixerEnabled = True
                RemoveHandler cameraControl.OutputVideoSizeChanged, AddressOf Camera_OutputVideoSizeChanged
                AddHandler cameraControl.OutputVideoSizeChanged, AddressOf Camera_OutputVideoSizeChanged
                UpdateCameraBitmap()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Also called directly from cameraControl_MouseUp with Nothing arguments once a selection is
    ''' accepted.
    ''' </summary>
    Private Sub buttonSnapshotOutputFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonSnapshotOutputFrame.Click
        Try
            If (cameraControl.CameraCreated) Then
                Dim _snapshot_bitmap As Bitmap = cameraControl.SnapshotSourceImage()
                If Not (_snapshot_bitmap Is Nothing) Then
                    If (_bZoomed) Then
                        Dim _w As Integer = cameraControl.Resolution.Width
                        Dim _h As Integer = cameraControl.Resolution.Height
                        ' A resolution that is not yet known gives no usable scale, so no snapshot
                        ' is shown.
                        If (_w <= 0 OrElse _h <= 0) Then Return
                        ' Crop height comes from the width times 148/124, so the crop keeps the
                        ' passport frame's aspect ratio and the dragged bottom edge is ignored.
                        ' A frame that would run past the bottom of the image is narrowed, keeping the ratio.
                        ' Example: left 0.25 to right 0.5 at 640 wide gives 160 px wide and
                        ' 160*148/124 = 190.97, which Fix cuts to 190 high.
                        Dim _top As Integer = CInt(Fix(_MouseSelectionRect.top * _h))
                        Dim _width As Integer = CInt(Fix((_MouseSelectionRect.right - _MouseSelectionRect.left) * _w))
                        ' Example of the narrowing: with top 300 in a 480-high image and width
                        ' 160, 300+190 exceeds 480, so the width becomes Fix(180*124/148) = 150
                        ' and the height Fix(150*148/124) = 179, which ends at row 479.
                        If _top + CInt(Fix(_width * 148 / 124)) > _snapshot_bitmap.Height Then _width = CInt(Fix((_snapshot_bitmap.Height - _top) * 124 / 148))
                        Dim _rect As New Rectangle(CInt(Fix(_MouseSelectionRect.left * _w)), _top, _width, CInt(Fix(_width * 148 / 124)))
                        Dim bmpCrop As Bitmap
                        ' If the rectangle still falls outside the bitmap, Clone throws and the
                        ' catch leaves the previous screenshot in place.
                        bmpCrop = _snapshot_bitmap.Clone(_rect, _snapshot_bitmap.PixelFormat)
                        pictureBoxScreenshot.Image = bmpCrop
                    Else
                        pictureBoxScreenshot.Image = _snapshot_bitmap
                    End If
                    Me.pictureBoxScreenshot.Update()
                End If
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Scales the snapshot into at most 124 by 148, writes it to Picture and closes the form, which
    ''' runs the camera cleanup in FormMain_FormClosed.
    ''' </summary>
    Private Sub buttonClearSnapshotFrame_Click(sender As Object, e As EventArgs) Handles buttonClearSnapshotFrame.Click
        If pictureBoxScreenshot.Image IsNot Nothing Then
            Try
                Dim image As Image = pictureBoxScreenshot.Image
                Dim newWidth As Double
                Dim newHeight As Double
                ' The unzoom button is visible exactly when _bZoomed is set (see
                ' UpdateUnzoomButton). In that case the image is a crop that already has the
                ' 124:148 ratio, so it is set to exactly that size.
                If buttonUnZoom.Visible Then
                    newWidth = 124
                    newHeight = 148
                Else
                    ' Fits the image inside 124 by 148 and keeps its aspect ratio. Example:
                    ' 640x480 first gives 197.3x148, then the width test gives 124 by
                    ' 480/(640/124) = 93.
                    If image.Height > 148 Then
                        newHeight = image.Height / 148
                        newWidth = image.Width / newHeight
                        newHeight = 148
                        If image.Width > 124 Then
                            newWidth = image.Width / 124
                            newHeight = image.Height / newWidth
                            newWidth = 124
                        End If
                    ElseIf image.Width > 124 Then
                        newWidth = image.Width / 124
                        newHeight = image.Height / newWidth
                        newWidth = 124
                        If image.Height > 148 Then
                            newHeight = image.Height / 148
                            newWidth = image.Width / newHeight
                            newHeight = 148
                        End If
                    Else
                        newWidth = image.Width
                        newHeight = image.Height
                    End If
                End If
                ' CInt rounds the Double sizes to the nearest integer.
                Dim bmp As New Bitmap(CInt(newWidth), CInt(newHeight))
                Dim graph As Graphics = Graphics.FromImage(bmp)

                graph.DrawImage(image, 0, 0, bmp.Width, bmp.Height)
                graph.Dispose()
                Picture.Image = bmp
                Me.Close()
            Catch ex As Exception
                MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name + ", Exception: ," + ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the driver's own property page for the current device, owned by this form.
    ''' </summary>
    Private Sub buttonCameraSettings_Click(sender As Object, e As EventArgs) Handles buttonCameraSettings.Click
        Try
            If (cameraControl.CameraCreated) Then
                Camera_NET.Camera.DisplayPropertyPage_Device(cameraControl.Moniker, Me.Handle)
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The overlay must match the new output size, and the zoom state is shown again.
    ''' </summary>
    Private Sub Camera_OutputVideoSizeChanged(sender As Object, e As EventArgs)
        UpdateCameraBitmap()
        UpdateUnzoomButton()
    End Sub

    ''' <summary>
    ''' Without the mixer there is nothing to draw the overlay on.
    ''' </summary>
    Private Sub UpdateCameraBitmap()
        Try
            If Not (cameraControl.MixerEnabled) Then Return
            cameraControl.OverlayBitmap = GenerateColorKeyBitmap(False)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns a bitmap the size of the output video, filled with the control's color key, so that
    ''' only the drawn frame lines differ from the key. It returns Nothing for an unknown size or on
    ''' any error.
    ''' </summary>
    Private Function GenerateColorKeyBitmap(ByVal useAntiAlias As Boolean) As Bitmap
        Try
            Dim _w As Integer = cameraControl.OutputVideoSize.Width
            Dim _h As Integer = cameraControl.OutputVideoSize.Height
            If (_w <= 0 OrElse _h <= 0) Then
                Return Nothing
            End If
            Dim ret_bmp As New Bitmap(_w, _h, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim g As Graphics = Graphics.FromImage(ret_bmp)
            If (useAntiAlias) Then
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
                g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            Else
                g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
                g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            End If
            g.Clear(cameraControl.GDIColorKey)

            ' The frame is gray while the selection is valid but smaller than a tenth of the view
            ' on a side, and green once it is large enough to be accepted on mouse-up.
            If (_bDrawMouseSelection AndAlso IsMouseSelectionRectCorrect()) Then
                Dim c As Color = Color.Gray
                If (IsMouseSelectionRectCorrectAndGood()) Then
                    c = Color.Green
                End If
                Dim p As New Pen(c, 2)
                ' The height comes from the width times 148/124, as in the crop, so the dragged
                ' bottom edge only matters for validation. CType rounds where the crop uses Fix,
                ' so a 160-wide frame is drawn 191 high and cropped 190 high.
                Dim rect As Rectangle = New Rectangle(CInt(Fix(_MouseSelectionRect.left * _w)), CInt(Fix(_MouseSelectionRect.top * _h)), CInt(Fix((_MouseSelectionRect.right - _MouseSelectionRect.left) * _w)), CType(Math.Truncate((_MouseSelectionRect.right - _MouseSelectionRect.left) * _w) * 148 / 124, Integer))
                ' Each edge extends 5 pixels past the corners, so the frame is drawn as crossing
                ' lines.
                g.DrawLine(p, rect.Left - 5, rect.Top, rect.Right + 5, rect.Top)
                g.DrawLine(p, rect.Left - 5, rect.Bottom, rect.Right + 5, rect.Bottom)
                g.DrawLine(p, rect.Left, rect.Top - 5, rect.Left, rect.Bottom + 5)
                g.DrawLine(p, rect.Right, rect.Top - 5, rect.Right, rect.Bottom + 5)
                p.Dispose()

            End If
            g.Dispose()
            Return ret_bmp
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A left press starts a new zero-size selection at the cursor and cancels any zoom, so the
    ''' frame can be redrawn.
    ''' </summary>
    Private Sub cameraControl_MouseDown(sender As Object, e As MouseEventArgs) Handles cameraControl.MouseDown
        Try
            If Not (e.Button = MouseButtons.Left) Then Return
            If (cameraControl.CameraCreated) Then
                _bZoomed = False
                ' Converts window pixels into the normalized space the selection uses.
                Dim ptf As PointF = cameraControl.ConvertWinToNorm(New PointF(e.X, e.Y))
                _MouseSelectionRect = New DirectShowLib.NormalizedRect(ptf.X, ptf.Y, ptf.X, ptf.Y)
                _bDrawMouseSelection = True
                UpdateCameraBitmap()
                UpdateUnzoomButton()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A selection that is too small or inverted is left drawn and not accepted. The next mouse
    ''' down starts a new one.
    ''' </summary>
    Private Sub cameraControl_MouseUp(sender As Object, e As MouseEventArgs) Handles cameraControl.MouseUp
        Try
            If (_bZoomed) Then Return
            If Not (_bDrawMouseSelection) Then Return
            If Not (IsMouseSelectionRectCorrectAndGood()) Then
                _bDrawMouseSelection = True
                UpdateCameraBitmap()
                Return
            End If
            Dim w As Integer = cameraControl.Resolution.Width
            Dim h As Integer = cameraControl.Resolution.Height
            Dim rect As New Rectangle(CInt(Fix(_MouseSelectionRect.left * w)), CInt(Fix(_MouseSelectionRect.top * h)), CInt(Fix((_MouseSelectionRect.right - _MouseSelectionRect.left) * w)), CType(Math.Truncate((_MouseSelectionRect.right - _MouseSelectionRect.left) * w) * 148 / 124, Integer))
            ' Accepting the selection freezes it, shows the unzoom button and takes the cropped
            ' snapshot.
            _bZoomed = True
            _bDrawMouseSelection = True
            UpdateCameraBitmap()
            UpdateUnzoomButton()

            buttonSnapshotOutputFrame_Click(Nothing, Nothing)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Only the right and bottom edges follow the cursor, so the press point stays the top-left
    ''' corner.
    ''' </summary>
    Private Sub cameraControl_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cameraControl.MouseMove
        Try
            If Not (e.Button = MouseButtons.Left) Then Return
            If (cameraControl.CameraCreated) Then
                If (_bZoomed) Then Return
                If Not (_bDrawMouseSelection) Then Return
                Dim ptf As PointF = cameraControl.ConvertWinToNorm(New PointF(e.X, e.Y))
                _MouseSelectionRect.right = ptf.X
                _MouseSelectionRect.bottom = ptf.Y
                UpdateCameraBitmap()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Valid only when both sides are nonzero, left is less than right and top is less than bottom
    ''' (a drag up or left fails here), and all edges lie within 0 to 1.
    ''' </summary>
    Private Function IsMouseSelectionRectCorrect() As Boolean
        Try
            If (Math.Abs(_MouseSelectionRect.right - _MouseSelectionRect.left) < Single.Epsilon * 10 OrElse Math.Abs(_MouseSelectionRect.bottom - _MouseSelectionRect.top) < Single.Epsilon * 10) Then Return False
            If (_MouseSelectionRect.left >= _MouseSelectionRect.right OrElse _MouseSelectionRect.top >= _MouseSelectionRect.bottom) Then Return False
            If (_MouseSelectionRect.left < 0 OrElse _MouseSelectionRect.top < 0 OrElse _MouseSelectionRect.right > 1 OrElse _MouseSelectionRect.bottom > 1) Then Return False
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Also requires each side to be at least 0.1, a tenth of the view. The height here is the
    ''' dragged bottom minus top, not the width-derived height that is drawn.
    ''' </summary>
    Private Function IsMouseSelectionRectCorrectAndGood() As Boolean
        Try
            If Not (IsMouseSelectionRectCorrect()) Then Return False
            If (Math.Abs(_MouseSelectionRect.right - _MouseSelectionRect.left) < 0.1F OrElse Math.Abs(_MouseSelectionRect.bottom - _MouseSelectionRect.top) < 0.1F) Then Return False
            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub cameraControl_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cameraControl.MouseDoubleClick
        UnzoomCamera()
    End Sub

    Private Sub buttonUnZoom_Click(sender As Object, e As System.EventArgs) Handles buttonUnZoom.Click
        UnzoomCamera()
    End Sub

    ''' <summary>
    ''' Resets the zoom to the full resolution. The frame is hidden for this one overlay redraw,
    ''' then re-enabled so the next drag is drawn again.
    ''' </summary>
    Private Sub UnzoomCamera()
        Try
            cameraControl.ZoomToRect(New Rectangle(0, 0, cameraControl.Resolution.Width, cameraControl.Resolution.Height))
            _bZoomed = False
            _bDrawMouseSelection = False
            UpdateCameraBitmap()
            UpdateUnzoomButton()
            _bDrawMouseSelection = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' buttonClearSnapshotFrame_Click reads this visibility as the zoom state.
    ''' </summary>
    Private Sub UpdateUnzoomButton()
        Try
            If Not (_bZoomed) Then
                Me.buttonUnZoom.Visible = False
            Else
                Me.buttonUnZoom.Visible = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A negative index (nothing selected) closes the camera. Otherwise the chosen device is opened
    ''' with Nothing as its resolution, and the resolution list is rebuilt either way.
    ''' </summary>
    Private Sub comboBoxCameraList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBoxCameraList.SelectedIndexChanged
        Try
            If Me.comboBoxCameraList.SelectedIndex < 0 Then
                cameraControl.CloseCamera()
            Else
                SetCamera(_CameraChoice.Devices(Me.comboBoxCameraList.SelectedIndex).Mon, Nothing)
            End If
            FillResolutionList()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the same list again, so the combo index matches the order in FillResolutionList.
    ''' The same resolution is skipped, so the camera is not reopened.
    ''' </summary>
    Private Sub comboBoxResolutionList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBoxResolutionList.SelectedIndexChanged
        Try
            If Not (cameraControl.CameraCreated) Then Return
            Dim _idx As Integer = Me.comboBoxResolutionList.SelectedIndex
            If (_idx < 0) Then Return
            Dim _res_list As Camera_NET.ResolutionList = Camera_NET.Camera.GetResolutionList(cameraControl.Moniker)
            If (_res_list Is Nothing) Then Return
            If (_idx >= _res_list.Count) Then Return
            If (_res_list(_idx).CompareTo(cameraControl.Resolution) = 0) Then Return
            SetCamera(cameraControl.Moniker, _res_list(_idx))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The list is cleared first, so with no camera or no list it stays empty. Selecting the
    ''' current resolution raises comboBoxResolutionList_SelectedIndexChanged, which returns at the
    ''' equality check.
    ''' </summary>
    Private Sub FillResolutionList()
        Try
            Me.comboBoxResolutionList.Items.Clear()
            If Not (cameraControl.CameraCreated) Then Return
            Dim _res_list As Camera_NET.ResolutionList = Camera_NET.Camera.GetResolutionList(cameraControl.Moniker)
            If (_res_list Is Nothing) Then Return
            Dim _cur_index As Integer = -1
            For i As Integer = 0 To _res_list.Count - 1
                Me.comboBoxResolutionList.Items.Add(_res_list(i).ToString())
                If (_res_list(i).CompareTo(cameraControl.Resolution) = 0) Then
                    _cur_index = i
                End If
            Next
            If (_cur_index >= 0) Then
                Me.comboBoxResolutionList.SelectedIndex = _cur_index
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Devices are re-enumerated, and their names are added in device order, so combo indices line
    ''' up with Devices.
    ''' </summary>
    Private Sub FillCameraList()
        Try
            Me.comboBoxCameraList.Items.Clear()
            _CameraChoice.UpdateDeviceList()
            For Each device As DirectShowLib.DsDevice In _CameraChoice.Devices
                Try
                    Me.comboBoxCameraList.Items.Add(device.Name)
                Catch
                End Try
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens help with the "adduser" topic key.
    ''' </summary>
    Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click
        ShowHelp(Me, "adduser")
    End Sub
End Class
