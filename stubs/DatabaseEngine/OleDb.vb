' Stand-in for System.Data.OleDb with the Access database engine (Provider=Microsoft.ACE.OLEDB.12.0):
' the classes and members the programs call, working on SQLite through Engine.vb. A site
' database is the SQLite file that Data Source names; with Extended Properties=Excel 12.0 the
' Data Source is an .xlsx workbook read through DocumentFormat.OpenXml (ExcelWorkbook.vb).
' The framework's OleDbType is used as it is; sizes and types of parameters are not needed by
' SQLite and are ignored.
Imports System.Data.Common
Imports DatabaseEngine

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits EngineConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Friend Overrides ReadOnly Property BindsByName As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Function DatabaseFile(Keys As DbConnectionStringBuilder) As String
            Return LocalPath(Keys("Data Source").ToString)
        End Function

        ''' <summary>
        ''' "Tables" of a workbook: one row per sheet, TABLE_NAME as the provider gives it
        ''' (Sheet1$, or 'My sheet$' when the name holds a space).
        ''' </summary>
        Public Overrides Function GetSchema(collectionName As String) As DataTable
            If Workbook Is Nothing OrElse collectionName <> "Tables" Then Return MyBase.GetSchema(collectionName)
            Dim Tables As New DataTable("Tables")
            Tables.Columns.Add("TABLE_NAME", GetType(String))
            For Each Sheet As DataTable In Workbook.Tables
                Tables.Rows.Add(If(Sheet.TableName.Contains(" "), $"'{Sheet.TableName}'", Sheet.TableName))
            Next
            Return Tables
        End Function
    End Class

    Public Class OleDbCommand
        Inherits EngineCommand

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            MyBase.New(New OleDbParameterCollection, cmdText, connection)
        End Sub

        Public Shadows Property Connection As OleDbConnection
            Get
                Return CType(MyBase.Connection, OleDbConnection)
            End Get
            Set(value As OleDbConnection)
                MyBase.Connection = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return CType(MyBase.Parameters, OleDbParameterCollection)
            End Get
        End Property
    End Class

    Public Class OleDbParameter
        Inherits EngineParameter
    End Class

    Public Class OleDbParameterCollection
        Inherits EngineParameterCollection

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Return AddParameter(New OleDbParameter With {.ParameterName = parameterName, .Size = size, .SourceColumn = sourceColumn})
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Return AddParameter(New OleDbParameter With {.ParameterName = parameterName})
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return AddParameter(New OleDbParameter With {.ParameterName = parameterName, .Value = value})
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits EngineDataAdapter(Of OleDbCommand)

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub
    End Class

End Namespace
