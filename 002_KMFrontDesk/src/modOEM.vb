''' <summary>
''' Global branding record: SoftwareName titles message boxes, ReaderGroups(1) labels all-room
''' access in card details, and HelpFile feeds ShowHelp.
''' </summary>
Module modOEM

    Friend OEM As myOEM
    Friend HelpFile As String

    Structure myOEM

        Public SoftwareName As String
        Public Company As String
        Public CompanyWeb As String
        Public USBReaders As List(Of KeyValuePair(Of Byte, String))
        Public ReaderGroups As List(Of String)


    End Structure

End Module
