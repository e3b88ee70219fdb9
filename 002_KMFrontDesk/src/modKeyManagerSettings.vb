Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Serialization

Public Module modKeyManagerSettings

    '/---------------------------------------------------------------------
    ' PURPOSE: holds the global settings for KM
    '---------------------------------------------------------------------/
    Friend KMFrontDeskSettings As KMFrontDeskSettingsXy = New KMFrontDeskSettingsXy With {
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
        .AutoLogin = False,
        .AutoLoginName = "",
        .AutoLoginPassword = ""}

    ''' <summary>
    ''' Each public field becomes one XML element named after it when SaveSettings serializes, and
    ''' ReadSettings matches those same names. A renamed or added field therefore also needs a Case
    ''' in ReadSettings, or its value is not read back.
    ''' </summary>
    Public Structure KMFrontDeskSettingsXy
        Public DBIsAccess As Boolean

        'sqlsettings
        Public SQLSecurity As Integer
        Public SQLUserInstance As Boolean
        Public SQLEngine As Integer
        Public SQLServerIPAddress As String 'put here your IP address, not just a computer name. This is needed for the better performance
        ''' <summary>
        ''' Port and timeout are kept as text; nothing here converts or checks them.
        ''' </summary>
        Public SQLServerPort As String
        Public SQLUserID As String
        Public SQLUserPassword As String
        Public SQLTimeout As String

        'jezik proizvoda
        Public Language As String

        Public AutoLogin As Boolean
        Public AutoLoginName As String
        Public AutoLoginPassword As String
    End Structure


    '/---------------------------------------------------------------------
    ' PURPOSE: saves the global settings into SettingsFile
    Friend Sub SaveSettings()
        '/---------------------------------------------------------------------/
        Dim filestream As FileStream = New FileStream(SettingsFile, FileMode.Create, FileAccess.Write)
        ' FileMode.Create replaces any existing file, so the file holds only the latest save.
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(KMFrontDeskSettingsXy))

        ' The root element is named after the structure and holds one child element per field.
        MySerializer.Serialize(filestream, KMFrontDeskSettings)
        filestream.Close()

    End Sub


    '/---------------------------------------------------------------------
    ' PURPOSE: ReadSettings reads the settings data saved in the
    '   SettingsFile into the KMFrontDeskSettings variable
    '/---------------------------------------------------------------------
    Friend Sub ReadSettings()
        ' Any failure, such as malformed XML or text that CBool or CInt cannot convert, shows a
        ' message and stops. Fields already read keep their new values and the rest keep their
        ' defaults.
        Try
            ' A missing file keeps the built-in defaults.
            If Not File.Exists(SettingsFile) Then Exit Sub
            Dim myDoc As New XmlDocument
            myDoc.Load(SettingsFile)

            Dim myString As String

            ' With works on the module variable itself, so each assignment updates the global
            ' settings in place rather than a copy of the structure.
            With KMFrontDeskSettings
                ' ChildNodes(1) is taken as the root element, after the XML declaration the
                ' serializer writes first; its child elements may come in any order.
                For Each X As XmlElement In myDoc.ChildNodes(1)
                    myString = X.InnerText

                    ' Unknown element names are ignored, and a repeated element overwrites the
                    ' earlier value.
                    Select Case X.Name

                        Case "DBIsAccess"
                            ' CBool accepts the true/false text the serializer writes.
                            .DBIsAccess = CBool(myString)
                        Case "SQLSecurity"
                            .SQLSecurity = CInt(myString)
                        Case "SQLUserInstance"
                            .SQLUserInstance = CBool(myString)
                        Case "SQLEngine"
                            .SQLEngine = CInt(myString)

                        Case "SQLServerIPAddress"
                            .SQLServerIPAddress = myString
                        Case "SQLServerPort"
                            .SQLServerPort = myString

                        Case "SQLUserID"
                            .SQLUserID = myString
                        Case "SQLUserPassword"
                            .SQLUserPassword = myString

                        Case "SQLTimeout"
                            .SQLTimeout = myString
                        Case "Language"
                            .Language = myString

                        Case "AutoLogin"
                            .AutoLogin = CBool(myString)
                        Case "AutoLoginName"
                            .AutoLoginName = myString
                        Case "AutoLoginPassword"
                            .AutoLoginPassword = myString

                    End Select
                Next
            End With

        Catch ex As Exception
            MsgBox(MethodBase.GetCurrentMethod.Name & ", Exception: ," & ex.Message)
        End Try

    End Sub

End Module
