''' <summary>
''' A Label subclass with two designer-visible properties, a display string and a front-side flag,
''' each held in a plain backing field with no validation or side effects.
''' </summary>
Public Class TextLabel
    Inherits Label
    Private _DisplayText As String
    <System.ComponentModel.Browsable(True)> _
    Public Property DisplayText() As String
        Get
            Return _DisplayText
        End Get
        Set(ByVal value As String)
            _DisplayText = value
        End Set
    End Property

    Private _FrontSide As Boolean
    <System.ComponentModel.Browsable(True)> _
    Public Property FrontSide() As Boolean
        Get
            Return _FrontSide
        End Get
        Set(ByVal value As Boolean)
            _FrontSide = value
        End Set
    End Property
End Class
