''' <summary>
''' Holds program-wide state as module fields and Shared structure members. The login form writes
''' the site and operator details into LoggedSite, and other code reads them from there.
''' </summary>
Public Module modVarijabli

    ''' <summary>
    ''' Every member is Shared, so each value exists once per process and needs no instance.
    ''' </summary>
    Friend Structure LoggedSite
        Public Shared SiteName As String = ""

        Public Shared OperatorName As String = ""
        Public Shared OperatorLogin As String = ""
        ''' <summary>
        ''' Stays Nothing until a login succeeds; then it holds the Permissions column split on
        ''' commas.
        ''' </summary>
        Public Shared OperatorPermissions() As String
        Public Shared OperatorRedBr As Integer = 0

        Public Shared HotelMode As Boolean
        Public Shared ProjectCode As Byte()
        Public Shared ProjectCodeUint As UInt16
        ''' <summary>
        ''' Captions of Users.Detail1..Detail6, from the Sistem parameters Detail1..Detail6.
        ''' </summary>
        Public Shared UserDetails(5) As String

    End Structure

    Friend Structure CardCreditInfo
        Public Success As Boolean
        Public IDString As String
        Public Credit As Integer
    End Structure

    Friend USBReader As DesktopReader.Reader

    Friend HEP As Byte()
    Friend Alrevo As Boolean

    Friend haveXPRDoors As Boolean
    Friend haveUZDoors As Boolean

    Friend RepositoryFolder As String = ""
    Friend ZIPPassword As String = ""

End Module
