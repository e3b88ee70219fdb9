Imports DesktopReader

Public Module modVarijabli

    ''' <summary>
    ''' Shared fields make this one global record; CloseSite clears the site name and project code.
    ''' </summary>
    Friend Structure LoggedSite
        Public Shared SiteName As String = ""

        Public Shared OperatorName As String = ""
        Public Shared OperatorLogin As String = ""
        Public Shared OperatorPermissions() As String
        Public Shared OperatorRedBr As Integer = 0

        Public Shared HotelMode As Boolean
        Public Shared ProjectCode As Byte()
        ''' <summary>
        ''' Must equal the first two card bytes, low byte first, for a classic XPR read to succeed.
        ''' </summary>
        Public Shared ProjectCodeUint As UInt16

    End Structure


    Friend USBReader As Reader

    Friend HEP As Byte()
    Friend Alrevo As Boolean

    Friend haveXPRDoors As Boolean
    Friend haveUZDoors As Boolean

    ''' <summary>
    ''' Classic cards keep XPR data from this sector and UZ data from three sectors later.
    ''' </summary>
    Friend CardSector As Byte


End Module
