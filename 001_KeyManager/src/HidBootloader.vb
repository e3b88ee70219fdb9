''' <summary>
''' Holds shared state and fixed codes for a HID bootloader: the device's memory regions, address
''' and packet sizes and family, the command codes sent to the firmware, the Intel HEX record types,
''' and the status codes for each operation. The mutable fields start empty or zero and are only
''' meaningful once filled in from a device. Every status group uses 255 for idle and 0 for running,
''' so those two can be tested the same way across groups.
''' </summary>
Module HidBootloader

    Public Enum DeviceFamilyType As Byte
        PIC18 = 1
        PIC24 = 2
        PIC32 = 3
    End Enum

    ''' <summary>
    ''' Unallocated until assigned; each entry gives a region's kind, start address and size.
    ''' </summary>
    Public memoryRegions() As MemoryRegionStruct
    ''' <summary>
    ''' Both sizes are 0 until set, so any division or loop step that uses them must wait until they
    ''' have been filled in.
    ''' </summary>
    Public bytesPerAddress As Byte = 0
    Public bytesPerPacket As Byte = 0
    Public deviceFamily As DeviceFamilyType

    Public Structure MemoryRegionStruct
        Dim Type As MemoryRegionType
        Dim Address As UInteger
        Dim Size As UInteger
    End Structure

    Public Enum MemoryRegionType As Byte
        PROGRAM_MEM = 1
        EEDATA = 2
        CONFIG = 3
        ENDX = 255
    End Enum

    'Global Constants
    Public Const PIC24_RESET_REMAP_OFFSET As Integer = 5120
    Public Const MAX_DATA_REGIONS As Integer = 6

    Const COMMAND_PACKET_SIZE As Integer = 65
    Const ERROR_SUCCESS As UInteger = 0
    Const INVALID_HANDLE_VALUE As UInteger = &HFFFFFFFEUI

    'Const values for HEX file
    Public Const HEX_FILE_EXTENDED_LINEAR_ADDRESS As Integer = 4
    ''' <summary>
    ''' Record type values from the Intel HEX format: 0 is data, 1 is end of file, 4 is extended
    ''' linear address.
    ''' </summary>
    Public Const HEX_FILE_EOF As Integer = 1
    Public Const HEX_FILE_DATA As Integer = 0
    Public Const HEX_FILE_BYTES_PER_LINE As Integer = 16

    'Bootloader Command Constants (do not change values, as these are set by the bootloader firmware also)
    Public Const QUERY_DEVICE As Integer = &H2
    Public Const UNLOCK_CONFIG As Integer = &H3
    Public Const ERASE_DEVICE As Integer = &H4
    Public Const PROGRAM_DEVICE As Integer = &H5
    Public Const PROGRAM_COMPLETE As Integer = &H6
    Public Const GET_DATA As Integer = &H7
    Public Const RESET_DEVICE As Integer = &H8
    Public Const GET_ENCRYPTED_FF As Integer = 255 '(no longer used / no longer included in boot or application code. Kept constant here as historical reference.)

    'State constants, used for the main state machine in main() and for reporting status back to the GUI thread
    Public Const PROGRAM_IDLE As Integer = 255
    ''' <summary>
    ''' Values from 1 upward are outcomes, but the running sub-phases 5 and 6 share that range with
    ''' the failure codes, so test for specific constants rather than ranges.
    ''' </summary>
    Public Const PROGRAM_RUNNING As Integer = 0
    Public Const PROGRAM_SUCCESS As Integer = 1
    Public Const PROGRAM_WRITE_FILE_FAILED As Integer = 2
    Public Const PROGRAM_READ_FILE_FAILED As Integer = 3
    Public Const PROGRAM_RUNNING_ERASE As Integer = 5
    Public Const PROGRAM_RUNNING_PROGRAM As Integer = 6

    Public Const ERASE_IDLE As Integer = 255
    Public Const ERASE_RUNNING As Integer = 0
    Public Const ERASE_SUCCESS As Integer = 1
    Public Const ERASE_WRITE_FILE_FAILED As Integer = 2
    Public Const ERASE_READ_FILE_FAILED As Integer = 3
    Public Const ERASE_VERIFY_FAILURE As Integer = 4
    Public Const ERASE_POST_QUERY_FAILURE As Integer = 5
    Public Const ERASE_POST_QUERY_RUNNING As Integer = 6
    Public Const ERASE_POST_QUERY_SUCCESS As Integer = 7

    Public Const VERIFY_IDLE As Integer = 255
    Public Const VERIFY_RUNNING As Integer = 0
    Public Const VERIFY_SUCCESS As Integer = 1
    Public Const VERIFY_WRITE_FILE_FAILED As Integer = 2
    Public Const VERIFY_READ_FILE_FAILED As Integer = 3
    Public Const VERIFY_MISMATCH_FAILURE As Integer = 4

    ''' <summary>
    ''' Here the read-file and write-file failure codes are 2 and 3, the reverse of the program,
    ''' erase and verify groups, so always compare by name.
    ''' </summary>
    Public Const READ_IDLE As Integer = 255
    Public Const READ_RUNNING As Integer = 0
    Public Const READ_SUCCESS As Integer = 1
    Public Const READ_READ_FILE_FAILED As Integer = 2
    Public Const READ_WRITE_FILE_FAILED As Integer = 3

    Public Const UNLOCK_CONFIG_IDLE As Integer = 255
    Public Const UNLOCK_CONFIG_RUNNING As Integer = 0
    Public Const UNLOCK_CONFIG_SUCCESS As Integer = 1
    Public Const UNLOCK_CONFIG_FAILURE As Integer = 2

    ''' <summary>
    ''' Names the operation in progress rather than its result; 255 means none.
    ''' </summary>
    Public Const BOOTLOADER_IDLE As Integer = 255
    Public Const BOOTLOADER_QUERY As Integer = 0
    Public Const BOOTLOADER_PROGRAM As Integer = 1
    Public Const BOOTLOADER_ERASE As Integer = 2
    Public Const BOOTLOADER_VERIFY As Integer = 3
    Public Const BOOTLOADER_READ As Integer = 4
    Public Const BOOTLOADER_UNLOCK_CONFIG As Integer = 5
    Public Const BOOTLOADER_RESET As Integer = 6

    Public Const RESET_IDLE As Integer = 255
    Public Const RESET_RUNNING As Integer = 0
    Public Const RESET_SUCCESS As Integer = 1
    Public Const RESET_WRITE_FILE_FAILED As Integer = 2

End Module
