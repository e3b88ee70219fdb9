''' <summary>
''' A card face: a panel with rounded corners (radius Edge) and a border drawn in BorderColor, which
''' frmCardDesign sets to black while the face is selected and to white otherwise.
''' </summary>
Public Class ShapedPanel
    Inherits Panel

    Private _BorderColor As Color = Color.White
    <System.ComponentModel.Browsable(True)> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property

    Private _Edge As Integer
    <System.ComponentModel.Browsable(True)> _
    Public Property Edge() As Integer
        Get
            Return _Edge
        End Get
        Set(ByVal value As Integer)
            _Edge = value
            SetShape()
        End Set
    End Property

    Private Function ShapePath(ByVal w As Integer, ByVal h As Integer) As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath
        ' A radius of 0 (or a face smaller than two radii) gives a plain rectangle.
        Dim d As Integer = Math.Min(_Edge * 2, Math.Min(w, h))
        If d <= 0 Then
            path.AddRectangle(New Rectangle(0, 0, w, h))
        Else
            path.AddArc(0, 0, d, d, 180, 90)
            path.AddArc(w - d, 0, d, d, 270, 90)
            path.AddArc(w - d, h - d, d, d, 0, 90)
            path.AddArc(0, h - d, d, d, 90, 90)
            path.CloseFigure()
        End If
        Return path
    End Function

    Private Sub SetShape()
        If Width > 0 AndAlso Height > 0 Then
            Region = New Region(ShapePath(Width, Height))
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        SetShape()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using pen As New Pen(_BorderColor, 2), path As Drawing2D.GraphicsPath = ShapePath(Width - 1, Height - 1)
            e.Graphics.DrawPath(pen, path)
        End Using
    End Sub
End Class

''' <summary>
''' A card item that prints a value of the user or the card; DataItem names the column. The other
''' properties only store their values.
''' </summary>
Public Class DataLabel
    Inherits Label
    <System.ComponentModel.Browsable(True)> Public Property DisplayText As String
    <System.ComponentModel.Browsable(True)> Public Property DataItem As String
    <System.ComponentModel.Browsable(True)> Public Property FrontSide As Boolean
    <System.ComponentModel.Browsable(True)> Public Property Expand As Boolean
End Class

''' <summary>
''' A card item that prints a date of the card (DataItem) in the format built from DateFormat1-3,
''' DateSeparator and DateTimeFormat (0 date, 1 date and time, 2 time and date).
''' </summary>
Public Class DateTimeLabel
    Inherits Label
    <System.ComponentModel.Browsable(True)> Public Property DisplayText As String
    <System.ComponentModel.Browsable(True)> Public Property DataItem As String
    <System.ComponentModel.Browsable(True)> Public Property FrontSide As Boolean
    <System.ComponentModel.Browsable(True)> Public Property Expand As Boolean
    <System.ComponentModel.Browsable(True)> Public Property DateFormat1 As String
    <System.ComponentModel.Browsable(True)> Public Property DateFormat2 As String
    <System.ComponentModel.Browsable(True)> Public Property DateFormat3 As String
    <System.ComponentModel.Browsable(True)> Public Property DateSeparator As String
    <System.ComponentModel.Browsable(True)> Public Property DateTimeFormat As Integer
End Class

''' <summary>
''' The place of the user's photo on the card.
''' </summary>
Public Class DataPictureBox
    Inherits PictureBox
    <System.ComponentModel.Browsable(True)> Public Property DisplayText As String
    <System.ComponentModel.Browsable(True)> Public Property FrontSide As Boolean
End Class

''' <summary>
''' A picture of the design itself (its BackgroundImage is saved with the design).
''' </summary>
Public Class FreePictureBox
    Inherits PictureBox
    <System.ComponentModel.Browsable(True)> Public Property DisplayText As String
    <System.ComponentModel.Browsable(True)> Public Property FrontSide As Boolean
End Class

''' <summary>
''' Lets the mouse move a control inside its parent (drag) and resize it (drag from the bottom
''' right corner). The instance lives on through the handlers it hooks to the control's events.
''' </summary>
Public Class ControlMoveRersize
    Private Const GripSize As Integer = 8
    Protected ReadOnly Target As Control
    Protected StartSize As Size
    Private StartPoint As Point
    Private Resizing As Boolean

    Public Sub New(ByVal ctrl As Control)
        Target = ctrl
        AddHandler ctrl.MouseDown, AddressOf Control_MouseDown
        AddHandler ctrl.MouseMove, AddressOf Control_MouseMove
    End Sub

    Private Function InGrip(ByVal p As Point) As Boolean
        Return p.X >= Target.Width - GripSize AndAlso p.Y >= Target.Height - GripSize
    End Function

    Private Sub Control_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then Exit Sub
        StartPoint = e.Location
        StartSize = Target.Size
        Resizing = InGrip(e.Location)
    End Sub

    Private Sub Control_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left Then
            Target.Cursor = If(InGrip(e.Location), Cursors.SizeNWSE, Cursors.SizeAll)
            Exit Sub
        End If
        If Resizing Then
            ' The control does not move while it is resized, so the offset from the press point
            ' is the change in size.
            Target.Size = NewSize(Math.Max(GripSize * 2, StartSize.Width + e.X - StartPoint.X),
                                  Math.Max(GripSize * 2, StartSize.Height + e.Y - StartPoint.Y))
        Else
            ' The press point stays under the mouse; the item is kept inside the card face.
            Dim x As Integer = Target.Left + e.X - StartPoint.X
            Dim y As Integer = Target.Top + e.Y - StartPoint.Y
            If Target.Parent IsNot Nothing Then
                x = Math.Max(0, Math.Min(x, Target.Parent.ClientSize.Width - Target.Width))
                y = Math.Max(0, Math.Min(y, Target.Parent.ClientSize.Height - Target.Height))
            End If
            Target.Location = New Point(x, y)
        End If
    End Sub

    Protected Overridable Function NewSize(ByVal w As Integer, ByVal h As Integer) As Size
        Return New Size(w, h)
    End Function
End Class

''' <summary>
''' Moves and resizes the photo place like ControlMoveRersize, keeping the width to height ratio
''' it had when the mouse was pressed, so the photo is not distorted.
''' </summary>
Public Class DataPictureMoveResize
    Inherits ControlMoveRersize

    Public Sub New(ByVal pic As DataPictureBox)
        MyBase.New(pic)
    End Sub

    Protected Overrides Function NewSize(ByVal w As Integer, ByVal h As Integer) As Size
        If StartSize.Width <= 0 Then Return New Size(w, h)
        Return New Size(w, CInt(w * StartSize.Height / StartSize.Width))
    End Function
End Class
