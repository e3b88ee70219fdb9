' Stand-in for System.Data.SqlClient with SQL Server: the classes and members the programs call,
' working on SQLite through Engine.vb. The catalog of Initial Catalog=X is the file
' Database\X.mdf beside the program; the server, port and login keys are ignored, and a
' connection without a catalog (or to master) reaches the server only: CREATE DATABASE there
' makes a catalog file. The framework's SqlDbType is used as it is; sizes and types of
' parameters are not needed by SQLite and are ignored.
Imports System.Data.Common
Imports DatabaseEngine

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Inherits EngineConnection

        Friend Overrides ReadOnly Property BindsByName As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Function DatabaseFile(Keys As DbConnectionStringBuilder) As String
            Dim Catalog As String = ""
            For Each Key As String In {"Initial Catalog", "Database"}
                If Keys.ContainsKey(Key) Then Catalog = Keys(Key).ToString
            Next
            If Catalog = "" OrElse Catalog.Equals("master", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return $"{ProgramFolder}/Database/{Catalog}.mdf"
        End Function
    End Class

    Public Class SqlCommand
        Inherits EngineCommand

        Public Sub New()
            MyBase.New(New SqlParameterCollection, "", Nothing)
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As SqlConnection)
            MyBase.New(New SqlParameterCollection, cmdText, connection)
        End Sub

        Public Shadows Property Connection As SqlConnection
            Get
                Return CType(MyBase.Connection, SqlConnection)
            End Get
            Set(value As SqlConnection)
                MyBase.Connection = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
            Get
                Return CType(MyBase.Parameters, SqlParameterCollection)
            End Get
        End Property
    End Class

    Public Class SqlParameter
        Inherits EngineParameter
    End Class

    Public Class SqlParameterCollection
        Inherits EngineParameterCollection

        Public Overloads Function Add(ByVal parameterName As String, ByVal sqlDbType As SqlDbType, ByVal size As Integer, ByVal sourceColumn As String) As SqlParameter
            Return AddParameter(New SqlParameter With {.ParameterName = parameterName, .Size = size, .SourceColumn = sourceColumn})
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal sqlDbType As SqlDbType) As SqlParameter
            Return AddParameter(New SqlParameter With {.ParameterName = parameterName})
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlParameter
            Return AddParameter(New SqlParameter With {.ParameterName = parameterName, .Value = value})
        End Function
    End Class

    Public Class SqlDataAdapter
        Inherits EngineDataAdapter(Of SqlCommand)

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlConnection)
            SelectCommand = New SqlCommand(selectCommandText, selectConnection)
        End Sub
    End Class

End Namespace
