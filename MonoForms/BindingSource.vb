''' <summary>
''' Mono's BindingSource drops the RowFilter and Sort of a DataView it is given (it applies its own
''' empty Filter and Sort to the view). The program's code, written for the .NET Framework, binds
''' filtered views throughout, so this BindingSource keeps them, as the framework does.
''' </summary>
Friend Class BindingSource
    Inherits System.Windows.Forms.BindingSource

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal dataSource As Object, ByVal dataMember As String)
        MyBase.New()
        Me.DataSource = dataSource
        MyBase.DataMember = dataMember
    End Sub

    Public Shadows Property DataSource As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            Dim view As DataView = TryCast(value, DataView)
            Dim rowFilter As String = If(view Is Nothing, Nothing, view.RowFilter)
            ' Mono writes a view's sort back with its column names in brackets ("[RedBr]"), which it
            ' then refuses when the view is bound again.
            Dim sortOrder As String = If(view Is Nothing, Nothing, view.Sort.Replace("[", "").Replace("]", ""))
            MyBase.DataSource = value
            If view IsNot Nothing Then
                MyBase.Filter = rowFilter
                MyBase.Sort = sortOrder
            End If
        End Set
    End Property

End Class
