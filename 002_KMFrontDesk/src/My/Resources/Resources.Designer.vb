Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("KM_Front_Desk.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property About() As String
            Get
                Return ResourceManager.GetString("About", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Access() As String
            Get
                Return ResourceManager.GetString("Access", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessControl() As String
            Get
                Return ResourceManager.GetString("AccessControl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessType() As String
            Get
                Return ResourceManager.GetString("AccessType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessType0() As String
            Get
                Return ResourceManager.GetString("AccessType0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessType1() As String
            Get
                Return ResourceManager.GetString("AccessType1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessType2() As String
            Get
                Return ResourceManager.GetString("AccessType2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AccessType3() As String
            Get
                Return ResourceManager.GetString("AccessType3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Action() As String
            Get
                Return ResourceManager.GetString("Action", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Add() As String
            Get
                Return ResourceManager.GetString("Add", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddCard() As String
            Get
                Return ResourceManager.GetString("AddCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AddInCard() As String
            Get
                Return ResourceManager.GetString("AddInCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Allow() As String
            Get
                Return ResourceManager.GetString("Allow", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Always() As String
            Get
                Return ResourceManager.GetString("Always", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Application() As String
            Get
                Return ResourceManager.GetString("Application", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AreYouSure() As String
            Get
                Return ResourceManager.GetString("AreYouSure", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BackgroundColor() As String
            Get
                Return ResourceManager.GetString("BackgroundColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Blacklisted() As String
            Get
                Return ResourceManager.GetString("Blacklisted", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CancelX() As String
            Get
                Return ResourceManager.GetString("CancelX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CannotFormatSector() As String
            Get
                Return ResourceManager.GetString("CannotFormatSector", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CannotReadCard() As String
            Get
                Return ResourceManager.GetString("CannotReadCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Captureuserimage() As String
            Get
                Return ResourceManager.GetString("Captureuserimage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardAlreadyExpired() As String
            Get
                Return ResourceManager.GetString("CardAlreadyExpired", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardCreated() As String
            Get
                Return ResourceManager.GetString("CardCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardDesign() As String
            Get
                Return ResourceManager.GetString("CardDesign", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardDetail() As String
            Get
                Return ResourceManager.GetString("CardDetail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardErased() As String
            Get
                Return ResourceManager.GetString("CardErased", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardGenerationLastToDelete() As String
            Get
                Return ResourceManager.GetString("CardGenerationLastToDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardHolder() As String
            Get
                Return ResourceManager.GetString("CardHolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardIsAlreadyCreated() As String
            Get
                Return ResourceManager.GetString("CardIsAlreadyCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardIsNotFoundInDB() As String
            Get
                Return ResourceManager.GetString("CardIsNotFoundInDB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardIsNotFoundInTable() As String
            Get
                Return ResourceManager.GetString("CardIsNotFoundInTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardIsNotGuestCard() As String
            Get
                Return ResourceManager.GetString("CardIsNotGuestCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardNoMatch() As String
            Get
                Return ResourceManager.GetString("CardNoMatch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardNotExpiredToDelete() As String
            Get
                Return ResourceManager.GetString("CardNotExpiredToDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cards() As String
            Get
                Return ResourceManager.GetString("Cards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardType() As String
            Get
                Return ResourceManager.GetString("CardType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardTypeWrong() As String
            Get
                Return ResourceManager.GetString("CardTypeWrong", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CardUsed() As String
            Get
                Return ResourceManager.GetString("CardUsed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChangePassword() As String
            Get
                Return ResourceManager.GetString("ChangePassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ChangesSaved() As String
            Get
                Return ResourceManager.GetString("ChangesSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CloseSite() As String
            Get
                Return ResourceManager.GetString("CloseSite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CloseX() As String
            Get
                Return ResourceManager.GetString("CloseX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CollectEventsAfter() As String
            Get
                Return ResourceManager.GetString("CollectEventsAfter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Color() As String
            Get
                Return ResourceManager.GetString("Color", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CommonDoorGroups() As String
            Get
                Return ResourceManager.GetString("CommonDoorGroups", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CommonDoorsGroup() As String
            Get
                Return ResourceManager.GetString("CommonDoorsGroup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Company() As String
            Get
                Return ResourceManager.GetString("Company", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CompanyWeb() As String
            Get
                Return ResourceManager.GetString("CompanyWeb", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ComPort() As String
            Get
                Return ResourceManager.GetString("ComPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConfirmPassword() As String
            Get
                Return ResourceManager.GetString("ConfirmPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connect() As String
            Get
                Return ResourceManager.GetString("Connect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connected() As String
            Get
                Return ResourceManager.GetString("Connected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Connection() As String
            Get
                Return ResourceManager.GetString("Connection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectionIsLost() As String
            Get
                Return ResourceManager.GetString("ConnectionIsLost", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectionOK() As String
            Get
                Return ResourceManager.GetString("ConnectionOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectTimeout() As String
            Get
                Return ResourceManager.GetString("ConnectTimeout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ConnectToDevice() As String
            Get
                Return ResourceManager.GetString("ConnectToDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContinueQuestion() As String
            Get
                Return ResourceManager.GetString("ContinueQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ContinueWithNewProject() As String
            Get
                Return ResourceManager.GetString("ContinueWithNewProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CRCError() As String
            Get
                Return ResourceManager.GetString("CRCError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CurrentTime() As String
            Get
                Return ResourceManager.GetString("CurrentTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CurrentWorkNotSaved() As String
            Get
                Return ResourceManager.GetString("CurrentWorkNotSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomDBInfo() As String
            Get
                Return ResourceManager.GetString("CustomDBInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomImage() As String
            Get
                Return ResourceManager.GetString("CustomImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CustomText() As String
            Get
                Return ResourceManager.GetString("CustomText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Database() As String
            Get
                Return ResourceManager.GetString("Database", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseCreatedInfo() As String
            Get
                Return ResourceManager.GetString("DatabaseCreatedInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseOptions() As String
            Get
                Return ResourceManager.GetString("DatabaseOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseUpdatedText() As String
            Get
                Return ResourceManager.GetString("DatabaseUpdatedText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DatabaseUploadedText() As String
            Get
                Return ResourceManager.GetString("DatabaseUploadedText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DateFormat() As String
            Get
                Return ResourceManager.GetString("DateFormat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DaysFromToday() As String
            Get
                Return ResourceManager.GetString("DaysFromToday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DefaultX() As String
            Get
                Return ResourceManager.GetString("DefaultX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteDesfireApplicationFromCard() As String
            Get
                Return ResourceManager.GetString("DeleteDesfireApplicationFromCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteDesfireApplicationFromCardWarning() As String
            Get
                Return ResourceManager.GetString("DeleteDesfireApplicationFromCardWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteKey() As String
            Get
                Return ResourceManager.GetString("DeleteKey", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeleteX() As String
            Get
                Return ResourceManager.GetString("DeleteX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Denied() As String
            Get
                Return ResourceManager.GetString("Denied", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Departments() As String
            Get
                Return ResourceManager.GetString("Departments", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Description() As String
            Get
                Return ResourceManager.GetString("Description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DesktopReaderNotFound() As String
            Get
                Return ResourceManager.GetString("DesktopReaderNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Detail() As String
            Get
                Return ResourceManager.GetString("Detail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Device() As String
            Get
                Return ResourceManager.GetString("Device", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DeviceIsConnected() As String
            Get
                Return ResourceManager.GetString("DeviceIsConnected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Devices() As String
            Get
                Return ResourceManager.GetString("Devices", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DisableX() As String
            Get
                Return ResourceManager.GetString("DisableX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Disconnect() As String
            Get
                Return ResourceManager.GetString("Disconnect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DoorNotFound() As String
            Get
                Return ResourceManager.GetString("DoorNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Doors() As String
            Get
                Return ResourceManager.GetString("Doors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DoorType() As String
            Get
                Return ResourceManager.GetString("DoorType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Download() As String
            Get
                Return ResourceManager.GetString("Download", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DST() As String
            Get
                Return ResourceManager.GetString("DST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Edit() As String
            Get
                Return ResourceManager.GetString("Edit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnabledX() As String
            Get
                Return ResourceManager.GetString("EnabledX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnablePrivacy() As String
            Get
                Return ResourceManager.GetString("EnablePrivacy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnablePrivacyOverrideCards() As String
            Get
                Return ResourceManager.GetString("EnablePrivacyOverrideCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnterAGName() As String
            Get
                Return ResourceManager.GetString("EnterAGName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnterCredit() As String
            Get
                Return ResourceManager.GetString("EnterCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnterDepartmentName() As String
            Get
                Return ResourceManager.GetString("EnterDepartmentName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnterSiteName() As String
            Get
                Return ResourceManager.GetString("EnterSiteName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EnterTextHere() As String
            Get
                Return ResourceManager.GetString("EnterTextHere", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EraseCard() As String
            Get
                Return ResourceManager.GetString("EraseCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorAddingFloor() As String
            Get
                Return ResourceManager.GetString("ErrorAddingFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorCreatingDesfireFile() As String
            Get
                Return ResourceManager.GetString("ErrorCreatingDesfireFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorInPrrintTable() As String
            Get
                Return ResourceManager.GetString("ErrorInPrrintTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorReadingCardProperties() As String
            Get
                Return ResourceManager.GetString("ErrorReadingCardProperties", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorReadingDesfireFile() As String
            Get
                Return ResourceManager.GetString("ErrorReadingDesfireFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorReadingFileProperties() As String
            Get
                Return ResourceManager.GetString("ErrorReadingFileProperties", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorSavingProject() As String
            Get
                Return ResourceManager.GetString("ErrorSavingProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorWritingBlock() As String
            Get
                Return ResourceManager.GetString("ErrorWritingBlock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ErrorWritingToDesfireFile() As String
            Get
                Return ResourceManager.GetString("ErrorWritingToDesfireFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventCardManual() As String
            Get
                Return ResourceManager.GetString("EventCardManual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventCollectCard() As String
            Get
                Return ResourceManager.GetString("EventCollectCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventCollectCardCreated() As String
            Get
                Return ResourceManager.GetString("EventCollectCardCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventPeriod() As String
            Get
                Return ResourceManager.GetString("EventPeriod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Events() As String
            Get
                Return ResourceManager.GetString("Events", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventsDownloaded() As String
            Get
                Return ResourceManager.GetString("EventsDownloaded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventsNumberIncorrect() As String
            Get
                Return ResourceManager.GetString("EventsNumberIncorrect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventsReport() As String
            Get
                Return ResourceManager.GetString("EventsReport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EventX50001() As String
            Get
                Return ResourceManager.GetString("EventX50001", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExitServiceMode() As String
            Get
                Return ResourceManager.GetString("ExitServiceMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExportExcel() As String
            Get
                Return ResourceManager.GetString("ExportExcel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExportPDF() As String
            Get
                Return ResourceManager.GetString("ExportPDF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExportWord() As String
            Get
                Return ResourceManager.GetString("ExportWord", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FactoryDefault() As String
            Get
                Return ResourceManager.GetString("FactoryDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property fail() As String
            Get
                Return ResourceManager.GetString("fail", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FailToCreateDatabase() As String
            Get
                Return ResourceManager.GetString("FailToCreateDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FailToGetUpdate() As String
            Get
                Return ResourceManager.GetString("FailToGetUpdate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FailToUpdateDatabase() As String
            Get
                Return ResourceManager.GetString("FailToUpdateDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property File() As String
            Get
                Return ResourceManager.GetString("File", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FillGuestDescription() As String
            Get
                Return ResourceManager.GetString("FillGuestDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FillWithCardTemplate() As String
            Get
                Return ResourceManager.GetString("FillWithCardTemplate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Firmware() As String
            Get
                Return ResourceManager.GetString("Firmware", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareUpdateProgress() As String
            Get
                Return ResourceManager.GetString("FirmwareUpdateProgress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareUpgrade() As String
            Get
                Return ResourceManager.GetString("FirmwareUpgrade", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareUpgradeFailed() As String
            Get
                Return ResourceManager.GetString("FirmwareUpgradeFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareUpgradeQuestionDesktop() As String
            Get
                Return ResourceManager.GetString("FirmwareUpgradeQuestionDesktop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareUpgradeWarning() As String
            Get
                Return ResourceManager.GetString("FirmwareUpgradeWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FirmwareVersionWarning() As String
            Get
                Return ResourceManager.GetString("FirmwareVersionWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Floors() As String
            Get
                Return ResourceManager.GetString("Floors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FormatCardWarning() As String
            Get
                Return ResourceManager.GetString("FormatCardWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FreeAccessPeriod() As String
            Get
                Return ResourceManager.GetString("FreeAccessPeriod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fri() As String
            Get
                Return ResourceManager.GetString("Fri", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Friday() As String
            Get
                Return ResourceManager.GetString("Friday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property From() As String
            Get
                Return ResourceManager.GetString("From", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FromFile() As String
            Get
                Return ResourceManager.GetString("FromFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FromWebcam() As String
            Get
                Return ResourceManager.GetString("FromWebcam", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrontImage() As String
            Get
                Return ResourceManager.GetString("FrontImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrontSide() As String
            Get
                Return ResourceManager.GetString("FrontSide", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrontTextField() As String
            Get
                Return ResourceManager.GetString("FrontTextField", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FunctionX() As String
            Get
                Return ResourceManager.GetString("FunctionX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Generation() As String
            Get
                Return ResourceManager.GetString("Generation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GetCardID() As String
            Get
                Return ResourceManager.GetString("GetCardID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GetDeviceInfo() As String
            Get
                Return ResourceManager.GetString("GetDeviceInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GetEventLog() As String
            Get
                Return ResourceManager.GetString("GetEventLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestAccess247() As String
            Get
                Return ResourceManager.GetString("GuestAccess247", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestCard() As String
            Get
                Return ResourceManager.GetString("GuestCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestDefaultDays() As String
            Get
                Return ResourceManager.GetString("GuestDefaultDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestEndHour() As String
            Get
                Return ResourceManager.GetString("GuestEndHour", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestMaxDays() As String
            Get
                Return ResourceManager.GetString("GuestMaxDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GuestOptionalAccess() As String
            Get
                Return ResourceManager.GetString("GuestOptionalAccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Guests() As String
            Get
                Return ResourceManager.GetString("Guests", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Hardware() As String
            Get
                Return ResourceManager.GetString("Hardware", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HardwareConfiguration() As String
            Get
                Return ResourceManager.GetString("HardwareConfiguration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Help() As String
            Get
                Return ResourceManager.GetString("Help", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Hol() As String
            Get
                Return ResourceManager.GetString("Hol", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Holiday() As String
            Get
                Return ResourceManager.GetString("Holiday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Holidays() As String
            Get
                Return ResourceManager.GetString("Holidays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HolidaysInfo() As String
            Get
                Return ResourceManager.GetString("HolidaysInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HolidayTemplates() As String
            Get
                Return ResourceManager.GetString("HolidayTemplates", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HotelMode() As String
            Get
                Return ResourceManager.GetString("HotelMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property HotelModeHelp() As String
            Get
                Return ResourceManager.GetString("HotelModeHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ID_type_0() As String
            Get
                Return ResourceManager.GetString("ID_type_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IgnoreTimeTestriction() As String
            Get
                Return ResourceManager.GetString("IgnoreTimeTestriction", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Image() As String
            Get
                Return ResourceManager.GetString("Image", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property imgAbout() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgAbout", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgChecked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgChecked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgcs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgcs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDatabaseCheck() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDatabaseCheck", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDatabaseSetup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDatabaseSetup", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDesktopReader_30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDesktopReader_30", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDesktopReader_40() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDesktopReader_40", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDesktopReader_41() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDesktopReader_41", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgDesktopReader_42() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgDesktopReader_42", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgen", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imges() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imges", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgExit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgExit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgfr() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgfr", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgHelp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgHelp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgIssueGuestCard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgIssueGuestCard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgit", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgLoginToSite() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgLoginToSite", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgnl() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgnl", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgOK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgpt() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgpt", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgReadCardData() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgReadCardData", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgReplaceCard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgReplaceCard", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imgUnchecked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgUnchecked", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property InitCard() As String
            Get
                Return ResourceManager.GetString("InitCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InitCardCreated() As String
            Get
                Return ResourceManager.GetString("InitCardCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InitCardManual() As String
            Get
                Return ResourceManager.GetString("InitCardManual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InitCardManualUZ() As String
            Get
                Return ResourceManager.GetString("InitCardManualUZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InitialConfiguration() As String
            Get
                Return ResourceManager.GetString("InitialConfiguration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IntegratedSecurity() As String
            Get
                Return ResourceManager.GetString("IntegratedSecurity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IntegratedSecuritySSPI() As String
            Get
                Return ResourceManager.GetString("IntegratedSecuritySSPI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InvalidCredit() As String
            Get
                Return ResourceManager.GetString("InvalidCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InvalidCreditDecriment() As String
            Get
                Return ResourceManager.GetString("InvalidCreditDecriment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property InvalidOperatorNamePassword() As String
            Get
                Return ResourceManager.GetString("InvalidOperatorNamePassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IssueCard() As String
            Get
                Return ResourceManager.GetString("IssueCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property IssueGuestCard() As String
            Get
                Return ResourceManager.GetString("IssueGuestCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Item() As String
            Get
                Return ResourceManager.GetString("Item", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ItemAlreadyExists() As String
            Get
                Return ResourceManager.GetString("ItemAlreadyExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Keep3SecOpen() As String
            Get
                Return ResourceManager.GetString("Keep3SecOpen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LastUpdateDate() As String
            Get
                Return ResourceManager.GetString("LastUpdateDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Limit10Images() As String
            Get
                Return ResourceManager.GetString("Limit10Images", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LimitFields() As String
            Get
                Return ResourceManager.GetString("LimitFields", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LimitWarning() As String
            Get
                Return ResourceManager.GetString("LimitWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LimitWarning2() As String
            Get
                Return ResourceManager.GetString("LimitWarning2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoadFromFile() As String
            Get
                Return ResourceManager.GetString("LoadFromFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoadX() As String
            Get
                Return ResourceManager.GetString("LoadX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalDBDate() As String
            Get
                Return ResourceManager.GetString("LocalDBDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalDBInfo() As String
            Get
                Return ResourceManager.GetString("LocalDBInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LockTime() As String
            Get
                Return ResourceManager.GetString("LockTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginExists() As String
            Get
                Return ResourceManager.GetString("LoginExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoginX() As String
            Get
                Return ResourceManager.GetString("LoginX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LongTimewarning() As String
            Get
                Return ResourceManager.GetString("LongTimewarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MailBoxMode() As String
            Get
                Return ResourceManager.GetString("MailBoxMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ManageCredit() As String
            Get
                Return ResourceManager.GetString("ManageCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MandatoryGuestDescription() As String
            Get
                Return ResourceManager.GetString("MandatoryGuestDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Manual() As String
            Get
                Return ResourceManager.GetString("Manual", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MaxCylindersMessage() As String
            Get
                Return ResourceManager.GetString("MaxCylindersMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MaxGroupsMessage() As String
            Get
                Return ResourceManager.GetString("MaxGroupsMessage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MaxPublicRoom() As String
            Get
                Return ResourceManager.GetString("MaxPublicRoom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MinSQLVersion() As String
            Get
                Return ResourceManager.GetString("MinSQLVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Mon() As String
            Get
                Return ResourceManager.GetString("Mon", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Monday() As String
            Get
                Return ResourceManager.GetString("Monday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month1() As String
            Get
                Return ResourceManager.GetString("Month1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month10() As String
            Get
                Return ResourceManager.GetString("Month10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month11() As String
            Get
                Return ResourceManager.GetString("Month11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month12() As String
            Get
                Return ResourceManager.GetString("Month12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month2() As String
            Get
                Return ResourceManager.GetString("Month2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month3() As String
            Get
                Return ResourceManager.GetString("Month3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month4() As String
            Get
                Return ResourceManager.GetString("Month4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month5() As String
            Get
                Return ResourceManager.GetString("Month5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month6() As String
            Get
                Return ResourceManager.GetString("Month6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month7() As String
            Get
                Return ResourceManager.GetString("Month7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month8() As String
            Get
                Return ResourceManager.GetString("Month8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Month9() As String
            Get
                Return ResourceManager.GetString("Month9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MoreEventsInReader() As String
            Get
                Return ResourceManager.GetString("MoreEventsInReader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgCreditValue() As String
            Get
                Return ResourceManager.GetString("msgCreditValue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgDeleteFloor() As String
            Get
                Return ResourceManager.GetString("msgDeleteFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgDeleteRoomFirstF() As String
            Get
                Return ResourceManager.GetString("msgDeleteRoomFirstF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgDepartmentExist() As String
            Get
                Return ResourceManager.GetString("msgDepartmentExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgEventCardPeriod() As String
            Get
                Return ResourceManager.GetString("msgEventCardPeriod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgFloorExist() As String
            Get
                Return ResourceManager.GetString("msgFloorExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgMaximumbuildings() As String
            Get
                Return ResourceManager.GetString("msgMaximumbuildings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgMaximumDoors() As String
            Get
                Return ResourceManager.GetString("msgMaximumDoors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgMaximumFloors() As String
            Get
                Return ResourceManager.GetString("msgMaximumFloors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgOpenTimesValue() As String
            Get
                Return ResourceManager.GetString("msgOpenTimesValue", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NameExists() As String
            Get
                Return ResourceManager.GetString("NameExists", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NeverRepositoryFileWarning() As String
            Get
                Return ResourceManager.GetString("NeverRepositoryFileWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property New1() As String
            Get
                Return ResourceManager.GetString("New1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewPassword() As String
            Get
                Return ResourceManager.GetString("NewPassword", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewPasswordNoMatch() As String
            Get
                Return ResourceManager.GetString("NewPasswordNoMatch", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewVersionAvailable() As String
            Get
                Return ResourceManager.GetString("NewVersionAvailable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoCardIDForCredit() As String
            Get
                Return ResourceManager.GetString("NoCardIDForCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoCardMemoory4K() As String
            Get
                Return ResourceManager.GetString("NoCardMemoory4K", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoCardPermission() As String
            Get
                Return ResourceManager.GetString("NoCardPermission", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoEventsWrittenInCard() As String
            Get
                Return ResourceManager.GetString("NoEventsWrittenInCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoReplaceCardOnReader() As String
            Get
                Return ResourceManager.GetString("NoReplaceCardOnReader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoRepositoryFolder() As String
            Get
                Return ResourceManager.GetString("NoRepositoryFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoSites() As String
            Get
                Return ResourceManager.GetString("NoSites", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NotSet() As String
            Get
                Return ResourceManager.GetString("NotSet", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NoUpdateAvailable() As String
            Get
                Return ResourceManager.GetString("NoUpdateAvailable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Old() As String
            Get
                Return ResourceManager.GetString("Old", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OldLoginQuestion() As String
            Get
                Return ResourceManager.GetString("OldLoginQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Open() As String
            Get
                Return ResourceManager.GetString("Open", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenBackupFolder() As String
            Get
                Return ResourceManager.GetString("OpenBackupFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenCardDetails() As String
            Get
                Return ResourceManager.GetString("OpenCardDetails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenLocalDBFolder() As String
            Get
                Return ResourceManager.GetString("OpenLocalDBFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenOnBadClock() As String
            Get
                Return ResourceManager.GetString("OpenOnBadClock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenPDFQuestion() As String
            Get
                Return ResourceManager.GetString("OpenPDFQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenRepositoryFolder() As String
            Get
                Return ResourceManager.GetString("OpenRepositoryFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenSite() As String
            Get
                Return ResourceManager.GetString("OpenSite", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenWordQuestion() As String
            Get
                Return ResourceManager.GetString("OpenWordQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OpenWorkbookQuestion() As String
            Get
                Return ResourceManager.GetString("OpenWorkbookQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Operators() As String
            Get
                Return ResourceManager.GetString("Operators", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OperatorX() As String
            Get
                Return ResourceManager.GetString("OperatorX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OptionalX() As String
            Get
                Return ResourceManager.GetString("OptionalX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OverridePrivacy() As String
            Get
                Return ResourceManager.GetString("OverridePrivacy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Owner() As String
            Get
                Return ResourceManager.GetString("Owner", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PageOrientation() As String
            Get
                Return ResourceManager.GetString("PageOrientation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PageSetup() As String
            Get
                Return ResourceManager.GetString("PageSetup", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Passwordchanged() As String
            Get
                Return ResourceManager.GetString("Passwordchanged", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PasswordString() As String
            Get
                Return ResourceManager.GetString("PasswordString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PDFCreated() As String
            Get
                Return ResourceManager.GetString("PDFCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Period() As String
            Get
                Return ResourceManager.GetString("Period", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Phone() As String
            Get
                Return ResourceManager.GetString("Phone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Phonesseparated() As String
            Get
                Return ResourceManager.GetString("Phonesseparated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PortIP() As String
            Get
                Return ResourceManager.GetString("PortIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Print() As String
            Get
                Return ResourceManager.GetString("Print", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintCardQuestion() As String
            Get
                Return ResourceManager.GetString("PrintCardQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Printed() As String
            Get
                Return ResourceManager.GetString("Printed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Printer() As String
            Get
                Return ResourceManager.GetString("Printer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Printing() As String
            Get
                Return ResourceManager.GetString("Printing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PrintPreview() As String
            Get
                Return ResourceManager.GetString("PrintPreview", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Privacy() As String
            Get
                Return ResourceManager.GetString("Privacy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramLog() As String
            Get
                Return ResourceManager.GetString("ProgramLog", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgrammingCards() As String
            Get
                Return ResourceManager.GetString("ProgrammingCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramSettings() As String
            Get
                Return ResourceManager.GetString("ProgramSettings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProgramWillRestart() As String
            Get
                Return ResourceManager.GetString("ProgramWillRestart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ProjectNotFound() As String
            Get
                Return ResourceManager.GetString("ProjectNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PublicAccess247() As String
            Get
                Return ResourceManager.GetString("PublicAccess247", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadCard() As String
            Get
                Return ResourceManager.GetString("ReadCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadCards() As String
            Get
                Return ResourceManager.GetString("ReadCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadClockFromLock() As String
            Get
                Return ResourceManager.GetString("ReadClockFromLock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadEventCard() As String
            Get
                Return ResourceManager.GetString("ReadEventCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReadInitCard() As String
            Get
                Return ResourceManager.GetString("ReadInitCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repBuilding() As String
            Get
                Return ResourceManager.GetString("repBuilding", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repCardID() As String
            Get
                Return ResourceManager.GetString("repCardID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repDays() As String
            Get
                Return ResourceManager.GetString("repDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repDepartment() As String
            Get
                Return ResourceManager.GetString("repDepartment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repDoor() As String
            Get
                Return ResourceManager.GetString("repDoor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repEmployeeID() As String
            Get
                Return ResourceManager.GetString("repEmployeeID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repFloor() As String
            Get
                Return ResourceManager.GetString("repFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repImage() As String
            Get
                Return ResourceManager.GetString("repImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceCard() As String
            Get
                Return ResourceManager.GetString("ReplaceCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceCardQuestion() As String
            Get
                Return ResourceManager.GetString("ReplaceCardQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplacedBy() As String
            Get
                Return ResourceManager.GetString("ReplacedBy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceGuestCardHelp1() As String
            Get
                Return ResourceManager.GetString("ReplaceGuestCardHelp1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceGuestCardHelp2() As String
            Get
                Return ResourceManager.GetString("ReplaceGuestCardHelp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceGuestCardHelp3() As String
            Get
                Return ResourceManager.GetString("ReplaceGuestCardHelp3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ReplaceGuestCardRestriction() As String
            Get
                Return ResourceManager.GetString("ReplaceGuestCardRestriction", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Replacing() As String
            Get
                Return ResourceManager.GetString("Replacing", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repName() As String
            Get
                Return ResourceManager.GetString("repName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Reports() As String
            Get
                Return ResourceManager.GetString("Reports", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Repository1() As String
            Get
                Return ResourceManager.GetString("Repository1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RepositoryConfiguration() As String
            Get
                Return ResourceManager.GetString("RepositoryConfiguration", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RepositoryDate() As String
            Get
                Return ResourceManager.GetString("RepositoryDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RepositoryFolder() As String
            Get
                Return ResourceManager.GetString("RepositoryFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repTime() As String
            Get
                Return ResourceManager.GetString("repTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repTotal() As String
            Get
                Return ResourceManager.GetString("repTotal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repValidFrom() As String
            Get
                Return ResourceManager.GetString("repValidFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property repValidTo() As String
            Get
                Return ResourceManager.GetString("repValidTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ResetKeyCounters() As String
            Get
                Return ResourceManager.GetString("ResetKeyCounters", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ResetZoom() As String
            Get
                Return ResourceManager.GetString("ResetZoom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestartApp() As String
            Get
                Return ResourceManager.GetString("RestartApp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestoreDatabase() As String
            Get
                Return ResourceManager.GetString("RestoreDatabase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestoreDoneText() As String
            Get
                Return ResourceManager.GetString("RestoreDoneText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestorePreviousVersion() As String
            Get
                Return ResourceManager.GetString("RestorePreviousVersion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RestoreQuestion() As String
            Get
                Return ResourceManager.GetString("RestoreQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RewriteGuestCardQuestion() As String
            Get
                Return ResourceManager.GetString("RewriteGuestCardQuestion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RFCardDescription() As String
            Get
                Return ResourceManager.GetString("RFCardDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Room() As String
            Get
                Return ResourceManager.GetString("Room", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rooms() As String
            Get
                Return ResourceManager.GetString("Rooms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SameCards() As String
            Get
                Return ResourceManager.GetString("SameCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sat() As String
            Get
                Return ResourceManager.GetString("Sat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Saturday() As String
            Get
                Return ResourceManager.GetString("Saturday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveAs() As String
            Get
                Return ResourceManager.GetString("SaveAs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveAsNewTemplate() As String
            Get
                Return ResourceManager.GetString("SaveAsNewTemplate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveExistingProject() As String
            Get
                Return ResourceManager.GetString("SaveExistingProject", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveUserEvents() As String
            Get
                Return ResourceManager.GetString("SaveUserEvents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SaveX() As String
            Get
                Return ResourceManager.GetString("SaveX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property seconds() As String
            Get
                Return ResourceManager.GetString("seconds", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SectorChangeWarning() As String
            Get
                Return ResourceManager.GetString("SectorChangeWarning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SecurityX() As String
            Get
                Return ResourceManager.GetString("SecurityX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectAtLeastOneCard() As String
            Get
                Return ResourceManager.GetString("SelectAtLeastOneCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectBackupLocation() As String
            Get
                Return ResourceManager.GetString("SelectBackupLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectDatabaseType() As String
            Get
                Return ResourceManager.GetString("SelectDatabaseType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Selected() As String
            Get
                Return ResourceManager.GetString("Selected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectedItem() As String
            Get
                Return ResourceManager.GetString("SelectedItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectFloor() As String
            Get
                Return ResourceManager.GetString("SelectFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectFolder() As String
            Get
                Return ResourceManager.GetString("SelectFolder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectPort() As String
            Get
                Return ResourceManager.GetString("SelectPort", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectSystemMode() As String
            Get
                Return ResourceManager.GetString("SelectSystemMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SelectUser() As String
            Get
                Return ResourceManager.GetString("SelectUser", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SendToBack() As String
            Get
                Return ResourceManager.GetString("SendToBack", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SerialNumber() As String
            Get
                Return ResourceManager.GetString("SerialNumber", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ServerNameMust() As String
            Get
                Return ResourceManager.GetString("ServerNameMust", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ServiceCards() As String
            Get
                Return ResourceManager.GetString("ServiceCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SetBackgroundColor() As String
            Get
                Return ResourceManager.GetString("SetBackgroundColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SetClock() As String
            Get
                Return ResourceManager.GetString("SetClock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SetColor() As String
            Get
                Return ResourceManager.GetString("SetColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Settings() As String
            Get
                Return ResourceManager.GetString("Settings", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SettingsTransferFailed() As String
            Get
                Return ResourceManager.GetString("SettingsTransferFailed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SignalBadClock() As String
            Get
                Return ResourceManager.GetString("SignalBadClock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Site() As String
            Get
                Return ResourceManager.GetString("Site", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SiteExistsEx() As String
            Get
                Return ResourceManager.GetString("SiteExistsEx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SiteFile() As String
            Get
                Return ResourceManager.GetString("SiteFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SiteName() As String
            Get
                Return ResourceManager.GetString("SiteName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SiteOptions() As String
            Get
                Return ResourceManager.GetString("SiteOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sites() As String
            Get
                Return ResourceManager.GetString("Sites", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Size() As String
            Get
                Return ResourceManager.GetString("Size", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLConnectionString() As String
            Get
                Return ResourceManager.GetString("SQLConnectionString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLDBFileExist() As String
            Get
                Return ResourceManager.GetString("SQLDBFileExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLDBRestored() As String
            Get
                Return ResourceManager.GetString("SQLDBRestored", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLEngine() As String
            Get
                Return ResourceManager.GetString("SQLEngine", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLExpress() As String
            Get
                Return ResourceManager.GetString("SQLExpress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLIPAddress() As String
            Get
                Return ResourceManager.GetString("SQLIPAddress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLServer() As String
            Get
                Return ResourceManager.GetString("SQLServer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLUserInstance() As String
            Get
                Return ResourceManager.GetString("SQLUserInstance", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StartIsAfterEnd() As String
            Get
                Return ResourceManager.GetString("StartIsAfterEnd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNone() As String
            Get
                Return ResourceManager.GetString("strNone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Su() As String
            Get
                Return ResourceManager.GetString("Su", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoAccessControl() As String
            Get
                Return ResourceManager.GetString("AlrevoAccessControl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoDoor() As String
            Get
                Return ResourceManager.GetString("AlrevoDoor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoDoors() As String
            Get
                Return ResourceManager.GetString("AlrevoDoors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoHotelMode() As String
            Get
                Return ResourceManager.GetString("AlrevoHotelMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoOffline() As String
            Get
                Return ResourceManager.GetString("AlrevoOffline", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoPXP() As String
            Get
                Return ResourceManager.GetString("AlrevoPXP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoRoom() As String
            Get
                Return ResourceManager.GetString("AlrevoRoom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlrevoRooms() As String
            Get
                Return ResourceManager.GetString("AlrevoRooms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sunday() As String
            Get
                Return ResourceManager.GetString("Sunday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SupportedCards() As String
            Get
                Return ResourceManager.GetString("SupportedCards", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SystemMode() As String
            Get
                Return ResourceManager.GetString("SystemMode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TakePictureFromWebcamera() As String
            Get
                Return ResourceManager.GetString("TakePictureFromWebcamera", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TakeSnapshoot() As String
            Get
                Return ResourceManager.GetString("TakeSnapshoot", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TestConnection() As String
            Get
                Return ResourceManager.GetString("TestConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TextX() As String
            Get
                Return ResourceManager.GetString("TextX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ThisIsSystemAccount() As String
            Get
                Return ResourceManager.GetString("ThisIsSystemAccount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ThisIsUserCardDeny() As String
            Get
                Return ResourceManager.GetString("ThisIsUserCardDeny", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Thu() As String
            Get
                Return ResourceManager.GetString("Thu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Thursday() As String
            Get
                Return ResourceManager.GetString("Thursday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeZone() As String
            Get
                Return ResourceManager.GetString("TimeZone", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeZoneForOptionalAccess() As String
            Get
                Return ResourceManager.GetString("TimeZoneForOptionalAccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeZoneHelp() As String
            Get
                Return ResourceManager.GetString("TimeZoneHelp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeZones() As String
            Get
                Return ResourceManager.GetString("TimeZones", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TimeZoneUsed() As String
            Get
                Return ResourceManager.GetString("TimeZoneUsed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Toggle() As String
            Get
                Return ResourceManager.GetString("Toggle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tools() As String
            Get
                Return ResourceManager.GetString("Tools", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ToX() As String
            Get
                Return ResourceManager.GetString("ToX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TrustedConnection() As String
            Get
                Return ResourceManager.GetString("TrustedConnection", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tu() As String
            Get
                Return ResourceManager.GetString("Tu", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Tuesday() As String
            Get
                Return ResourceManager.GetString("Tuesday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnissuedGuestCard() As String
            Get
                Return ResourceManager.GetString("UnissuedGuestCard", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Unknown() As String
            Get
                Return ResourceManager.GetString("Unknown", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Unlimited() As String
            Get
                Return ResourceManager.GetString("Unlimited", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnlimitedCredit() As String
            Get
                Return ResourceManager.GetString("UnlimitedCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpdateClock() As String
            Get
                Return ResourceManager.GetString("UpdateClock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpdateError() As String
            Get
                Return ResourceManager.GetString("UpdateError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpdateFirmware() As String
            Get
                Return ResourceManager.GetString("UpdateFirmware", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UpgradeAvailable() As String
            Get
                Return ResourceManager.GetString("UpgradeAvailable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Upload() As String
            Get
                Return ResourceManager.GetString("Upload", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UploadToRepository() As String
            Get
                Return ResourceManager.GetString("UploadToRepository", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError0() As String
            Get
                Return ResourceManager.GetString("USBError0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError1() As String
            Get
                Return ResourceManager.GetString("USBError1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError100() As String
            Get
                Return ResourceManager.GetString("USBError100", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError181() As String
            Get
                Return ResourceManager.GetString("USBError181", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError182() As String
            Get
                Return ResourceManager.GetString("USBError182", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError183() As String
            Get
                Return ResourceManager.GetString("USBError183", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError184() As String
            Get
                Return ResourceManager.GetString("USBError184", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError185() As String
            Get
                Return ResourceManager.GetString("USBError185", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError186() As String
            Get
                Return ResourceManager.GetString("USBError186", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError187() As String
            Get
                Return ResourceManager.GetString("USBError187", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError188() As String
            Get
                Return ResourceManager.GetString("USBError188", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError189() As String
            Get
                Return ResourceManager.GetString("USBError189", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError190() As String
            Get
                Return ResourceManager.GetString("USBError190", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError191() As String
            Get
                Return ResourceManager.GetString("USBError191", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError192() As String
            Get
                Return ResourceManager.GetString("USBError192", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError193() As String
            Get
                Return ResourceManager.GetString("USBError193", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError194() As String
            Get
                Return ResourceManager.GetString("USBError194", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError195() As String
            Get
                Return ResourceManager.GetString("USBError195", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError196() As String
            Get
                Return ResourceManager.GetString("USBError196", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError197() As String
            Get
                Return ResourceManager.GetString("USBError197", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError198() As String
            Get
                Return ResourceManager.GetString("USBError198", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError199() As String
            Get
                Return ResourceManager.GetString("USBError199", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError2() As String
            Get
                Return ResourceManager.GetString("USBError2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError200() As String
            Get
                Return ResourceManager.GetString("USBError200", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError201() As String
            Get
                Return ResourceManager.GetString("USBError201", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError202() As String
            Get
                Return ResourceManager.GetString("USBError202", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError203() As String
            Get
                Return ResourceManager.GetString("USBError203", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError204() As String
            Get
                Return ResourceManager.GetString("USBError204", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError205() As String
            Get
                Return ResourceManager.GetString("USBError205", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError206() As String
            Get
                Return ResourceManager.GetString("USBError206", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError207() As String
            Get
                Return ResourceManager.GetString("USBError207", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError208() As String
            Get
                Return ResourceManager.GetString("USBError208", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError209() As String
            Get
                Return ResourceManager.GetString("USBError209", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError210() As String
            Get
                Return ResourceManager.GetString("USBError210", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError211() As String
            Get
                Return ResourceManager.GetString("USBError211", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError212() As String
            Get
                Return ResourceManager.GetString("USBError212", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError213() As String
            Get
                Return ResourceManager.GetString("USBError213", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError214() As String
            Get
                Return ResourceManager.GetString("USBError214", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError215() As String
            Get
                Return ResourceManager.GetString("USBError215", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError216() As String
            Get
                Return ResourceManager.GetString("USBError216", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError217() As String
            Get
                Return ResourceManager.GetString("USBError217", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError218() As String
            Get
                Return ResourceManager.GetString("USBError218", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError219() As String
            Get
                Return ResourceManager.GetString("USBError219", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError220() As String
            Get
                Return ResourceManager.GetString("USBError220", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError221() As String
            Get
                Return ResourceManager.GetString("USBError221", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError222() As String
            Get
                Return ResourceManager.GetString("USBError222", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError223() As String
            Get
                Return ResourceManager.GetString("USBError223", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError224() As String
            Get
                Return ResourceManager.GetString("USBError224", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError225() As String
            Get
                Return ResourceManager.GetString("USBError225", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError226() As String
            Get
                Return ResourceManager.GetString("USBError226", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError227() As String
            Get
                Return ResourceManager.GetString("USBError227", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError228() As String
            Get
                Return ResourceManager.GetString("USBError228", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError229() As String
            Get
                Return ResourceManager.GetString("USBError229", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError230() As String
            Get
                Return ResourceManager.GetString("USBError230", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError231() As String
            Get
                Return ResourceManager.GetString("USBError231", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError232() As String
            Get
                Return ResourceManager.GetString("USBError232", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError233() As String
            Get
                Return ResourceManager.GetString("USBError233", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError234() As String
            Get
                Return ResourceManager.GetString("USBError234", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError235() As String
            Get
                Return ResourceManager.GetString("USBError235", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError236() As String
            Get
                Return ResourceManager.GetString("USBError236", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError237() As String
            Get
                Return ResourceManager.GetString("USBError237", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError238() As String
            Get
                Return ResourceManager.GetString("USBError238", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError239() As String
            Get
                Return ResourceManager.GetString("USBError239", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError240() As String
            Get
                Return ResourceManager.GetString("USBError240", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError241() As String
            Get
                Return ResourceManager.GetString("USBError241", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError242() As String
            Get
                Return ResourceManager.GetString("USBError242", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError243() As String
            Get
                Return ResourceManager.GetString("USBError243", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError244() As String
            Get
                Return ResourceManager.GetString("USBError244", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError245() As String
            Get
                Return ResourceManager.GetString("USBError245", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError246() As String
            Get
                Return ResourceManager.GetString("USBError246", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError247() As String
            Get
                Return ResourceManager.GetString("USBError247", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError248() As String
            Get
                Return ResourceManager.GetString("USBError248", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError249() As String
            Get
                Return ResourceManager.GetString("USBError249", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError250() As String
            Get
                Return ResourceManager.GetString("USBError250", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError251() As String
            Get
                Return ResourceManager.GetString("USBError251", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError252() As String
            Get
                Return ResourceManager.GetString("USBError252", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError253() As String
            Get
                Return ResourceManager.GetString("USBError253", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError254() As String
            Get
                Return ResourceManager.GetString("USBError254", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property USBError255() As String
            Get
                Return ResourceManager.GetString("USBError255", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UseCredit() As String
            Get
                Return ResourceManager.GetString("UseCredit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UseImage() As String
            Get
                Return ResourceManager.GetString("UseImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserDetails() As String
            Get
                Return ResourceManager.GetString("UserDetails", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserHaveCardsDelete() As String
            Get
                Return ResourceManager.GetString("UserHaveCardsDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserID() As String
            Get
                Return ResourceManager.GetString("UserID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserImage() As String
            Get
                Return ResourceManager.GetString("UserImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserInfo() As String
            Get
                Return ResourceManager.GetString("UserInfo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserIsNotFoundInTable() As String
            Get
                Return ResourceManager.GetString("UserIsNotFoundInTable", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserIsSystemCannotDelete() As String
            Get
                Return ResourceManager.GetString("UserIsSystemCannotDelete", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserList() As String
            Get
                Return ResourceManager.GetString("UserList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserName() As String
            Get
                Return ResourceManager.GetString("UserName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UsersX() As String
            Get
                Return ResourceManager.GetString("UsersX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UserX() As String
            Get
                Return ResourceManager.GetString("UserX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UseSectors() As String
            Get
                Return ResourceManager.GetString("UseSectors", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZAccess247() As String
            Get
                Return ResourceManager.GetString("UZAccess247", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZCardFunction0() As String
            Get
                Return ResourceManager.GetString("UZCardFunction0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZCardFunction1() As String
            Get
                Return ResourceManager.GetString("UZCardFunction1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZCardFunction2() As String
            Get
                Return ResourceManager.GetString("UZCardFunction2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZCardFunction3() As String
            Get
                Return ResourceManager.GetString("UZCardFunction3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZCardFunction4() As String
            Get
                Return ResourceManager.GetString("UZCardFunction4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UZGenerationReached() As String
            Get
                Return ResourceManager.GetString("UZGenerationReached", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValidForAllLocks() As String
            Get
                Return ResourceManager.GetString("ValidForAllLocks", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValidityDays() As String
            Get
                Return ResourceManager.GetString("ValidityDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValidityHours() As String
            Get
                Return ResourceManager.GetString("ValidityHours", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ValidityOverMaxDays() As String
            Get
                Return ResourceManager.GetString("ValidityOverMaxDays", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Wed() As String
            Get
                Return ResourceManager.GetString("Wed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Wednesday() As String
            Get
                Return ResourceManager.GetString("Wednesday", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WordCreated() As String
            Get
                Return ResourceManager.GetString("WordCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WorkbookCreated() As String
            Get
                Return ResourceManager.GetString("WorkbookCreated", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WrongHeader() As String
            Get
                Return ResourceManager.GetString("WrongHeader", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
