Module modConstants
  ''' <summary>
  ''' Six bytes, the length of a MIFARE Classic sector key.
  ''' </summary>
  Friend ReadOnly FFPasswordBytes As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
  Friend ReadOnly SettingsFile As String = String.Format("{0}\KM.bmp", My.Application.Info.DirectoryPath)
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
  ''' <summary>
  ''' Sunday is index 0 here but 6 in WeekdaysListUZ. Holiday is 7 in both, so the same index can
  ''' mean a different day in each list.
  ''' </summary>
  Friend WeekdaysList As List(Of String) = New List(Of String) From
    {My.Resources.Sunday, My.Resources.Monday, My.Resources.Tuesday, My.Resources.Wednesday,
             My.Resources.Thursday, My.Resources.Friday, My.Resources.Saturday, My.Resources.Holiday}
  Friend WeekdaysListUZ As List(Of String) = New List(Of String) From
    {My.Resources.Monday, My.Resources.Tuesday, My.Resources.Wednesday,
             My.Resources.Thursday, My.Resources.Friday, My.Resources.Saturday, My.Resources.Sunday, My.Resources.Holiday}

  ''' <summary>
  ''' Hours of the day in 10-minute steps for the hour combos: Key "HH:mm", Value 0 (00:00) to
  ''' 144 (24:00), the unit the time zones and AutoAction store.
  ''' </summary>
  Friend TZHours As List(Of KeyValuePair(Of String, Integer)) = Enumerable.Range(0, 145).Select(Function(x) New KeyValuePair(Of String, Integer)($"{x \ 6:00}:{(x Mod 6) * 10:00}", x)).ToList

  Friend Enum DoorTypeE As Byte
    SingleDoor
  End Enum

  'I need to be able to reference the block in the UZ configuration file by the data type itself
  Friend Enum AccessTypes As Byte
    Rooms
    Floors
    Buildings
    EntireSystem
    Building = Buildings
    Complex = EntireSystem
    Unlimited = EntireSystem
    ' frmCardTemplates shows the logo for Unlimited and Credit, frmCardTemplate for types 0 and 3.
    Credit = Rooms
  End Enum

  Friend Enum AccessType As Byte
    Rooms
    Floors
    Buildings
  End Enum

  ''' <summary>
  ''' Card kinds as the reader reports them (ReadIDResault.MifareType). This type hides
  ''' DesktopReader.ConstantsUSB.MifareTypes in the files that import ConstantsUSB, so it repeats
  ''' those names with the reader's values.
  ''' </summary>
  Friend Enum MifareTypes
    Mifare1k = DesktopReader.ConstantsUSB.MifareTypes.One_1k
    Mifare4kEV1 = DesktopReader.ConstantsUSB.MifareTypes.One_4k
    DESFire = DesktopReader.ConstantsUSB.MifareTypes.DesFire_EV1
    One_1k = DesktopReader.ConstantsUSB.MifareTypes.One_1k
    One_4k = DesktopReader.ConstantsUSB.MifareTypes.One_4k
    DesFire_EV1 = DesktopReader.ConstantsUSB.MifareTypes.DesFire_EV1
    classic1k = DesktopReader.ConstantsUSB.MifareTypes.classic1k
    classic4k = DesktopReader.ConstantsUSB.MifareTypes.classic4k
    UltraLight_EV1 = DesktopReader.ConstantsUSB.MifareTypes.UltraLight_EV1
  End Enum

  ''' <summary>
  ''' Sixteen bytes, one AES block. ReadOnly fixes the array reference, not its contents.
  ''' </summary>
  Friend ReadOnly AESIV(15) As Byte

  ''' <summary>
  ''' Card numbers for UZ devices run below this value; guest cards use &amp;H3FFF.
  ''' </summary>
  Friend Const ReaderCapacity As Integer = &H3FFF

  ''' <summary>
  ''' The DESFire file key of the lock programming cards that frmDoors writes (clock, clear, config
  ''' and factory-default cards): the site key, with which Read card reads them back.
  ''' </summary>
  Friend ReadOnly Property VELLANEX As Byte()
    Get
      Return HEP
    End Get
  End Property

  Friend Structure UZDefaults
    Public Shared AuthorisationHeader As Byte() = {&H84, &H1C}
    ''' <summary>
    ''' Same three bytes as DesfireAPPID; keep both in step.
    ''' </summary>
    Public Shared ApplicationID As Byte() = New Byte() {&H73, &H17, &HF5}
    ' Placeholder values: the repository gives only their lengths.
    Public Shared KEY1 As Byte() = New Byte(15) {}
    Public Shared Key0 As Byte() = New Byte(5) {}
    Public Shared RFHeader As Byte() = {&H0, &H1}
    Public Shared ProjectHeader As Byte() = {&H0, &H2}
    Public Shared Stamp As Byte() = New Byte(11) {}
    Public Shared EventHeader As Byte() = {&H0, &H3}
    Public Shared BlacklistHeader As Byte() = {&H0, &H4}
  End Structure

  Friend Enum SystemCardTypes As Byte
    GuestCard = &HC0
  End Enum

  ''' <summary>
  ''' Sixteen bytes, one MIFARE Classic block.
  ''' </summary>
  Friend ReadOnly AllFFBytes As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
  Friend ReadOnly DesfireAPPID As Byte() = {&H73, &H17, &HF5}
End Module
