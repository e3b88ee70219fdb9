' Stand-in for the ADOX.Catalog COM class (Microsoft ADO Ext.) that creates an empty Access
' database: CreateObject("ADOX.Catalog") finds this class by its ProgId (Mono's CreateObject
' looks for the ProgId in the program's assemblies), and Create makes the empty SQLite file
' that the connection string's Data Source names.
Namespace Global.ADOX

    <Runtime.InteropServices.ProgId("ADOX.Catalog")>
    Public Class Catalog
        Public Function Create(ByVal ConnectString As String) As Object
            Dim Keys As New Data.Common.DbConnectionStringBuilder With {.ConnectionString = ConnectString}
            DatabaseEngine.EngineConnection.CreateDatabaseFile(DatabaseEngine.EngineConnection.LocalPath(Keys("Data Source").ToString))
            Return Nothing
        End Function
    End Class

End Namespace
