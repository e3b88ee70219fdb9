' Stand-in for the USB desktop card reader's library (namespace DesktopReader). This file holds
' its constants and result records. The callers spell one constant in several ways; each
' spelling has the same value here.
Namespace DesktopReader

    ''' <summary>
    ''' A class, so that it can be imported (Imports DesktopReader.ConstantsUSB) and reached as
    ''' ConstantsUSB.X.
    ''' </summary>
    Public NotInheritable Class ConstantsUSB

        Private Sub New()
        End Sub

        ''' <summary>
        ''' 255 is done and 477 is "the file already exists"; the failures are numbers the programs
        ''' have USBError texts for.
        ''' </summary>
        Public Enum ErrorCodes As Integer
            NO_CARD = 0
            NO_READER = 1
            WRONG_CARD_TYPE = 2
            PARAMETER_ERROR = 100
            AUTHENTICATION_ERROR = 181
            ACCESS_DENIED = 182
            APPLICATION_NOT_FOUND = 183
            FILE_NOT_FOUND = 184
            BOUNDARY_ERROR = 185
            OK = 255
            NO_ERROR = 255
            E_SUCCESS = 255
            E_DESFIRE_SUCCESS = 255
            ERR_FILE_ID_ALREADY_EXISTS = 477
            LIB_ERR_DESFIRE_FILE_WITH_ID_ALREADY_EXISTS = 477
            E_DESFIRE_FILE_ALREADY_EXISTS = 477
            CRYPTO_ERROR_DUPLICATE = 477
        End Enum

        ''' <summary>
        ''' FunctionDiasbled is the answer to a Classic sector that does not open with the key,
        ''' IllegalCombination to a DESFire file that is not there.
        ''' </summary>
        Public Enum GeneralErrorCodes As Integer
            Ok = ErrorCodes.OK
            FunctionDiasbled = ErrorCodes.AUTHENTICATION_ERROR
            IllegalCombination = ErrorCodes.FILE_NOT_FOUND
        End Enum

        ''' <summary>
        ''' The card kind that ReadCardID reports. UltraLight_EV1 is the spelling one caller uses for
        ''' the DESFire card.
        ''' </summary>
        Public Enum MifareTypes As Integer
            One_1k = 8
            classic1k = 8
            MifareClassic1K = 8
            One_4k = 24
            classic4k = 24
            MifareClassic4K = 24
            DesFire_EV1 = 32
            MifareDESFire = 32
            UltraLight_EV1 = 32
        End Enum

        ''' <summary>The same card kinds as the credit form spells them: two Classic, one DESFire.</summary>
        Public Enum MifareCards As Integer
            Mifare4K = MifareTypes.One_4k
            Mifare4K_IDOnly = MifareTypes.One_1k
            Plus = MifareTypes.DesFire_EV1
        End Enum

        Public Enum MifareKeyTypes As Byte
            KEY_A = &H60
            KEY_B = &H61
        End Enum

        Public Enum KeyTypes As Byte
            KEYA = &H60
        End Enum

        ''' <summary>ErrorCode 255 is done; BlockData is Nothing on a failure.</summary>
        Public Structure ReadBlockResault
            Public ErrorCode As Integer
            Public BlockData As Byte()
        End Structure

        Public Structure ReadIDResault
            Public ErrorCode As Integer
            Public MifareType As Integer
            Public ID As Byte()
        End Structure

    End Class

    ''' <summary>The card kinds as the front desk spells them (same values as ConstantsUSB.MifareTypes).</summary>
    Public Enum CardType As Integer
        MifareClassic1K_4BK = ConstantsUSB.MifareTypes.One_1k
        MifareClassic4K_32BK = ConstantsUSB.MifareTypes.One_4k
        DesFireEV1_8K_2K1 = ConstantsUSB.MifareTypes.DesFire_EV1
    End Enum

End Namespace
