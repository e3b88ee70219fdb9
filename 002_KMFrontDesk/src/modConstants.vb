''' <summary>
''' Shared constants, enums and lookup lists for the front desk program. Device model numbers feed
''' two filter strings that split the models into two device groups. Card and file byte values, the
''' language list and two localized weekday lists sit here so that other code reads one copy.
''' </summary>
Module modConstants
  Friend Const UZSectorOffset As Byte = 3
  Friend Const DesfireFileID As Byte = 10
  Friend ReadOnly FFPasswordBytes As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
  Friend ReadOnly DevicesListQueryXPR As String = "DeviceModel IN (" & DeviceModels.MTPX_MF_SA & "," & DeviceModels.DINMTPX_MF_SA & "," & DeviceModels.HL1000_MF & ")"
  Friend ReadOnly DevicesListQueryUZ As String = "DeviceModel IN (" & DeviceModels.UZ_Cylinder & "," & DeviceModels.UZ_Handle & "," & DeviceModels.UZ_Locker & ")"
  ''' <summary>
  ''' The path is built from the folder the application runs from.
  ''' </summary>
  Friend ReadOnly SettingsFile As String = String.Format("{0}\KMFD.bmp", My.Application.Info.DirectoryPath)
  ''' <summary>
  ''' Each pair holds a display name and its two-letter culture code.
  ''' </summary>
  Friend Languages As New List(Of KeyValuePair(Of String, String))(New KeyValuePair(Of String, String)() _
     {New KeyValuePair(Of String, String)("English", "en"),
      New KeyValuePair(Of String, String)("Italiano", "it"),
      New KeyValuePair(Of String, String)("Español", "es"),
      New KeyValuePair(Of String, String)("Nederlands", "nl"),
      New KeyValuePair(Of String, String)("Français", "fr"),
      New KeyValuePair(Of String, String)("Deutsch", "de"),
      New KeyValuePair(Of String, String)("Português", "pt"),
      New KeyValuePair(Of String, String)("Český", "cs")}
  )
  Friend WeekdaysList As List(Of String) = New List(Of String) From
    {My.Resources.Sunday, My.Resources.Monday, My.Resources.Tuesday, My.Resources.Wednesday,
             My.Resources.Thursday, My.Resources.Friday, My.Resources.Saturday, My.Resources.Holiday}
  Friend WeekdaysListUZ As List(Of String) = New List(Of String) From
    {My.Resources.Monday, My.Resources.Tuesday, My.Resources.Wednesday,
             My.Resources.Thursday, My.Resources.Friday, My.Resources.Saturday, My.Resources.Sunday, My.Resources.Holiday}

  Friend Enum DoorTypes As Byte
    Door
    Room
  End Enum

  'I need to be able to reference the block in the UZ configuration file by the data type itself
  Friend Enum AccessTypes As Byte
    ''' <summary>
    ''' No values are assigned, so these run from Rooms = 0 to EntireSystem = 3 and match the block
    ''' order the comment above refers to.
    ''' </summary>
    Rooms
    Floors
    Buildings
    EntireSystem
  End Enum

  Friend Enum ProgramEvents As Integer
    GuestCardIssued = 1006
  End Enum

  Friend Structure OperatorPermissions
    Friend Const full As String = "full"
    Friend Const issueguestcard As String = "issueguestcard"
  End Structure


  Friend ReadOnly AESIV(15) As Byte

  Friend Structure FixUsers
    Friend Const Guests As Integer = 1
    Friend Const Service As Integer = 2
    ''' <summary>
    ''' FirstUser comes after the two fixed ids, Guests (1) and Service (2).
    ''' </summary>
    Friend Const FirstUser As Integer = 3
  End Structure

  Friend Enum SQLSecurityOptions
    None
    IntegratedSecurity
    IntegratedSecuritySSPI
    TrustedConnection
  End Enum
  Friend Enum SQLServerTypes
    SQL_Express_Local
    SQL_Network_Server
  End Enum
  Friend Structure UZDefaults
    Friend Const FileAUTHORIZATION_SEGMENT As Byte = 0
    Friend Const AUTHORIZATION_SEGMENT_SIZE As Byte = 96
    Public Shared AuthorisationHeader As Byte() = {&H84, &H1C}
    Public Shared ApplicationID As Byte() = New Byte() {&H73, &H17, &HF5}
  End Structure
  Friend Enum DatabaseTypes
    Access
    SQL
  End Enum

  Friend Enum DeviceModels As Byte
    MTPX_MF_SA = 1
    DINMTPX_MF_SA = 2
    HL1000_MF = 4
    UZ_Cylinder = 6
    UZ_Handle = 7
    UZ_Locker = 8
  End Enum

  Friend Enum SystemCardTypes As Byte
    GuestCard = &HC0
  End Enum

  Friend ReadOnly AllFFBytes As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
  Friend Const DesfireConfigFileSize As UInt16 = 160
  ''' <summary>
  ''' These are the same three bytes as UZDefaults.ApplicationID.
  ''' </summary>
  Friend ReadOnly DesfireAPPID As Byte() = {&H73, &H17, &HF5}
End Module
