''' <summary>
''' Keeps OEM branding, help file and reader settings in module-level fields, and builds an empty
''' device-model table keyed by RedBr. CreateReaderTypesTable must run before gdtDeviceModels is
''' filled or queried, and calling it again replaces the table with a new empty one.
''' </summary>
Module modOEM

    Friend Structure myOEM
        Dim SoftwareName As String
        Dim Company As String
        Dim CompanyWeb As String
        Dim UpdateURL As String
        Dim DownloadFolder As String
        Dim USBReaders As List(Of KeyValuePair(Of Byte, String))
        Dim ReaderGroups As List(Of String)
    End Structure
    Friend OEM As myOEM
    Friend gdtDeviceModels As DataTable
    Friend HelpFile As String

    ''' <summary>
    ''' Defines the columns RedBr (Int32), ProductID (Byte), Name and WebPage. It adds no rows.
    ''' </summary>
    Friend Sub CreateReaderTypesTable()

        Dim colID As DataColumn
        Dim colModels As DataColumn

        gdtDeviceModels = New DataTable

        colID = New DataColumn
        colID.ColumnName = "RedBr"
        colID.DataType = Type.GetType("System.Int32")
        gdtDeviceModels.Columns.Add(colID)

        colModels = New DataColumn
        colModels.ColumnName = "ProductID"
        colModels.DataType = Type.GetType("System.Byte")
        gdtDeviceModels.Columns.Add(colModels)

        colModels = New DataColumn
        colModels.ColumnName = "Name"
        colModels.DataType = Type.GetType("System.String")
        gdtDeviceModels.Columns.Add(colModels)

        colModels = New DataColumn
        colModels.ColumnName = "WebPage"
        colModels.DataType = Type.GetType("System.String")
        gdtDeviceModels.Columns.Add(colModels)

        ' With RedBr as the primary key, rows can be looked up with Rows.Find, and adding a
        ' duplicate RedBr throws a ConstraintException.
        gdtDeviceModels.PrimaryKey = {gdtDeviceModels.Columns("RedBr")}

    End Sub

End Module
