''' <summary>
''' Lets a card design file (.idcard) give back only what the designer saves in it: a DataTable, with
''' the format and version values it is stored with. Any other type named in the file is refused
''' before it is made.
''' </summary>
Friend Class CardDesignBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        If typeName = GetType(DataTable).FullName Then Return GetType(DataTable)
        If typeName = GetType(SerializationFormat).FullName Then Return GetType(SerializationFormat)
        If typeName = GetType(Version).FullName Then Return GetType(Version)
        Throw New System.Runtime.Serialization.SerializationException(typeName)
    End Function

End Class
