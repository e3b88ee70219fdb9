Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Module modKeyManagerSettings

    ''' <summary>
    ''' XmlSerializer writes each public field as an element with the field's name, and ReadSettings
    ''' matches those names as strings. A renamed field must be renamed in both places.
    ''' </summary>
    Public Structure KeyManagerSettingsXy

        Public DBIsAccess As Boolean
        Public SQLSecurity As Integer
        Public SQLUserInstance As Boolean
        Public SQLEngine As Integer
        Public SQLServerIPAddress As String
        Public SQLServerPort As String
        Public SQLUserID As String
        Public SQLUserPassword As String
        Public SQLTimeout As String
        Public Language As String
        Public RepositoryFolder As String
        Public RepositoryPassword As String
        Public AutoCheckNewSoftwareVersion As Boolean
        Public AutoCheckLastDate As Date
        Public AutoCheckPeriod As String
        Public AutoLogin As Boolean
        Public AutoLoginName As String
        Public AutoLoginPassword As String
        Public AutoLoginSite As String
        Public Printer As String
        Public CardPrintProject As String

    End Structure
    ''' <summary>
    ''' These defaults stay in effect when the settings file is missing, when it lacks an element,
    ''' or when reading stops early on a bad value.
    ''' </summary>
    Friend KeyManagerSettings As New KeyManagerSettingsXy With {
        .DBIsAccess = True,
        .SQLSecurity = 0,
        .SQLUserInstance = False,
        .SQLEngine = 0,
        .SQLServerIPAddress = "",
        .SQLServerPort = "1433",
        .SQLUserID = "",
        .SQLUserPassword = "",
        .SQLTimeout = "10",
        .Language = "en",
        .RepositoryFolder = "",
        .RepositoryPassword = "",
        .AutoCheckNewSoftwareVersion = True,
        .AutoCheckLastDate = New Date(2020, 1, 1),
        .AutoCheckPeriod = "1",
        .AutoLogin = False,
        .AutoLoginName = "",
        .AutoLoginPassword = "",
        .AutoLoginSite = "",
        .Printer = "",
        .CardPrintProject = ""
    }

    ''' <summary>
    ''' Writes the whole structure as XML and replaces any existing file. Values are stored as held
    ''' in memory, so the repository fields stay in the encrypted form that GetRepositorySettings
    ''' decrypts.
    ''' </summary>
    Friend Sub SaveSettings()

        Dim fs As New FileStream(SettingsFile, FileMode.Create, FileAccess.Write)
        Dim xs As New XmlSerializer(GetType(KeyManagerSettingsXy))

        xs.Serialize(fs, KeyManagerSettings)
        fs.Close()

    End Sub

    ''' <summary>
    ''' Reads elements one by one instead of deserializing, so unknown elements are ignored and
    ''' missing ones keep their defaults. A value that CBool, CInt or CDate cannot convert throws,
    ''' shows a message box and stops the loop. Fields already assigned keep their new values.
    ''' </summary>
    Friend Sub ReadSettings()

        Try

            Dim propertyValue As String

            If Not File.Exists(SettingsFile) Then Exit Sub

            Dim xmlDoc As New XmlDocument

            xmlDoc.Load(SettingsFile)

            ' KeyManagerSettings is a module field of structure type, so With on it changes the
            ' stored value in place rather than a copy.
            With KeyManagerSettings
                ' ChildNodes(1) expects node 0 to be the XML declaration that XmlSerializer writes
                ' and node 1 the root. A non-element child, such as a comment, fails the
                ' XmlElement cast.
                For Each n As XmlElement In xmlDoc.ChildNodes(1)
                    propertyValue = n.InnerText
                    Select Case n.Name
                        Case "DBIsAccess" : .DBIsAccess = CBool(propertyValue)
                        Case "SQLSecurity" : .SQLSecurity = CInt(propertyValue)
                        Case "SQLUserInstance" : .SQLUserInstance = CBool(propertyValue)
                        Case "SQLEngine" : .SQLEngine = CInt(propertyValue)
                        Case "SQLServerIPAddress" : .SQLServerIPAddress = propertyValue
                        Case "SQLServerPort" : .SQLServerPort = propertyValue
                        Case "SQLUserID" : .SQLUserID = propertyValue
                        Case "SQLUserPassword" : .SQLUserPassword = propertyValue
                        Case "SQLTimeout" : .SQLTimeout = propertyValue
                        Case "Language" : .Language = propertyValue
                        Case "RepositoryFolder" : .RepositoryFolder = propertyValue
                        Case "RepositoryPassword" : .RepositoryPassword = propertyValue
                        Case "AutoCheckNewSoftwareVersion" : .AutoCheckNewSoftwareVersion = CBool(propertyValue)
                        Case "AutoCheckLastDate" : .AutoCheckLastDate = CDate(propertyValue)
                        Case "AutoCheckPeriod" : .AutoCheckPeriod = propertyValue
                        Case "AutoLogin" : .AutoLogin = CBool(propertyValue)
                        Case "AutoLoginName" : .AutoLoginName = propertyValue
                        Case "AutoLoginPassword" : .AutoLoginPassword = propertyValue
                        Case "AutoLoginSite" : .AutoLoginSite = propertyValue
                        Case "Printer" : .Printer = propertyValue
                        Case "CardPrintProject" : .CardPrintProject = propertyValue
                    End Select
                Next
            End With

        Catch ex As Exception
            MsgBox(System.Reflection.MethodBase.GetCurrentMethod().Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

End Module
