' Defines the numeric constants used to talk to the reader module: command opcodes, status and
' fault codes, configuration keys, regions, protocols and metadata selectors. Each value is the
' raw number that goes into or comes out of a command frame, so the underlying type (Byte, UShort,
' UInteger, Integer) fixes how wide the field is. CmdCodes takes each of its values from the
' grouped opcode enums (cmdBootLoader, cmdApplicationTag, cmdGetApplication, cmdSetApplication),
' so changing an opcode there also changes its CmdCodes name. The C1G2 namespace holds the Gen2
' air-protocol settings and results. There are no types with behaviour and no shared state.
#Region "Public Enums "

''' <summary>
''' Values 0 to 3 pick the antenna order and fit in the low two bits, and each value from 4 upward
''' is a single separate bit. An Or of one mode with any of those bits keeps them apart, for example
''' ANTENNA_1_THEN_2 Or READ_MULTIPLE_SEARCH_FLAGS_TAG_STREAMING gives 9.
''' </summary>
Public Enum AntennaSelection As UShort
    CONFIGURED_ANTENNA = 0
    ''' <summary>
    ''' Single is a Visual Basic type keyword, so the member name needs brackets. As an alias of 0,
    ''' ToString on a value of 0 may give either name.
    ''' </summary>
    [Single] = CONFIGURED_ANTENNA
    ANTENNA_1_THEN_2 = 1
    ANTENNA_2_THEN_1 = 2
    CONFIGURED_LIST = 3
    READ_MULTIPLE_SEARCH_FLAGS_EMBEDDED_OP = 4
    ''' <summary>
    ''' Aliases share a number, so Enum.GetName and ToString may return either name for 4. Compare
    ''' values, not names.
    ''' </summary>
    OptionalTagData = READ_MULTIPLE_SEARCH_FLAGS_EMBEDDED_OP
    READ_MULTIPLE_SEARCH_FLAGS_TAG_STREAMING = 8
    LARGE_TAG_POPULATION_SUPPORT = 16
    READ_MULTIPLE_SEARCH_FLAGS_STATUS_REPORT_STREAMING = 32
    READ_MULTIPLE_SEARCH_FLAGS_FAST_SEARCH = 128
    READ_MULTIPLE_SEARCH_FLAGS_STATS_REPORT_STREAMING = 256
    READ_MULTIPLE_RETURN_ON_N_TAGS = 64
    READ_MULTIPLE_SEARCH_FLAG_GPI_TRIGGER_READ = 512
    READ_MULTIPLE_SEARCH_DUTY_CYCLE_CONTROL = 1024
    READ_MULTIPLE_SEARCH_DYNAMIC_PROTOCOL_SWITCHING = 2048
End Enum

''' <summary>
''' There is no member for 0, so a default or uninitialised Antennas value has no name.
''' </summary>
Public Enum Antennas As Byte
    Antenna1 = 1
    Antenna2 = 2
    Antenna3 = 3
    Antenna4 = 4
    Antenna5 = 5
    Antenna6 = 6
    Antenna7 = 7
    Antenna8 = 8
End Enum

''' <summary>
''' Its members match ProtocolValue for 0 to 6 but are stored as UShort rather than Byte. Converting
''' between the two goes through the number.
''' </summary>
Public Enum ApplicationProtocol As UShort
    None = 0
    EPC0_EPC0Plus_Matrics = 1
    EPC1 = 2
    ISO18000_6B = 3
    EPC0_Plus_Impinj = 4
    GEN2 = 5
    UCODE = 6
End Enum

''' <summary>
''' Each value is the literal bit rate, so CInt(BaudRates.Baud_115200) is 115200 and can be used as
''' the port speed with no lookup.
''' </summary>
Public Enum BaudRates As Integer
    Baud_9600 = 9600
    Baud_19200 = 19200
    Baud_38400 = 38400
    Baud_57600 = 57600
    Baud_115200 = 115200
    Baud_230400 = 230400
    Baud_460800 = 460800
End Enum

''' <summary>
''' Numbering starts at 1, so the default 0 is not a valid sector here.
''' </summary>
Public Enum FlashMemorySector As Byte
    BootLoader = 1
    Application = 2
    UserMemory = 3
    HardwareInfo = 4
End Enum

Public Enum GPOutput As Byte
    GPO_1 = 1
    GPO_2 = 2
End Enum

''' <summary>
''' Values 0, 1, 16, 17 and 18 match C1G2.Parameter. At 2, however, this enum has TagEncoding where
''' C1G2.Parameter has Gen2MValue.
''' </summary>
Public Enum Gen2ProtocolParameter As Byte
    Session = 0
    Target = 1
    TagEncoding = 2
    LinkFrequency = 16
    Tari = 17
    QAlgorithm = 18
    ''' <summary>
    ''' Aliases here and on the next member share numbers with Target and QAlgorithm, so ToString
    ''' may report either name.
    ''' </summary>
    ToggleTarget = Target
    InitialQValue = QAlgorithm
    BAP = 19
End Enum

''' <summary>
''' UInteger is needed because the values reach beyond the Integer range.
''' </summary>
Public Enum HardwareVersions As UInteger
    ''' <summary>
    ''' 4294967295 is UInteger.MaxValue, with all 32 bits set.
    ''' </summary>
    M4e_HW_VERID_O_5W = 4294967295UI
    M4e_HW_VERID_1_0W_NON_ROHS = 16842752UI
    M4e_HW_VERID_1_0W_ROHS_EXT = 50462720UI
    M4e_HW_VERID_1_0W_NON_ROHS_EXT = 50397184UI
    M5e_HW_VERID_1_0W = 1UI
    M5e_HW_VERID_1_0W_2 = 2UI
    M5e_HW_VERID_1_0W_3 = 3UI
    M5e_EU_HW_VERSION_M5E_EU_REV_1 = 33554433UI
    M5e_PRC_HW_VERSION = 33554436UI
    M5eC_HW_VERID_0_2W_COMPACT = 16777217UI
    M5eC_HW_VERID_3_2W_COMPACT = 16777219UI
    M6e_old = 402653184UI
    M6e = 402653188UI
    M6e_I_PRC = 419430402UI
    M6e_I_JIC = 419430403UI
    M6e_Micro = 536870913UI
    M6e_Micro_USB = 536870914UI
    M6e_Micro_USB_Pro = 536870915UI
    M6e_Nano = 805306370UI
    M7e_PICO = 939524097UI
    M7e_DEKA = 939524353UI
    M7e_HECTO = 939524609UI
    M7e_MEGA = 939524865UI
    M7e_TERA = 939525121UI
End Enum

''' <summary>
''' Flags lets callers Or the bits together to request several metadata fields. ToString then lists
''' the set names separated by commas.
''' </summary>
<Flags>
Public Enum MetaDataFlags As UShort
    NONE = 0
    ReadCount = 1
    RSSI = 2
    AntennaID = 4
    Frequency = 8
    TimeStamp = 16
    PHASE = 32
    PROTOCOL = 64
    TagData = 128
    GPIO = 256
    GEN2_Q = 512
    GEN2_LF = 1024
    GEN2_TARGET = 2048
    BRAND_IDENTIFIER = 4096
    TAGTYPE = 8192
    ''' <summary>
    ''' The value 12287 is the sum of every bit from 1 through 2048 (4095) plus 8192 for TAGTYPE.
    ''' Bit 4096, BRAND_IDENTIFIER, is not part of it.
    ''' </summary>
    ALL = 12287
    AllData = ALL
    UserData = TagData
End Enum

''' <summary>
''' Values repeat across members. For example, 1 is MODEL_M6E_MICRO, MODEL_M3E_I_REV1,
''' MODEL_M6E_I_REV1 and MODEL_M7E_DEKA at once. A byte therefore only means one model when the code
''' already knows which family it is reading, and Enum.GetName cannot tell them apart.
''' </summary>
Public Enum ModelNumbers As Byte
    MODEL_M6E = 24
    MODEL_M6E_I = 25
    MODEL_MICRO = 32
    MODEL_M6E_MICRO = 1
    MODEL_M6E_MICRO_USB = 2
    MODEL_M6E_MICRO_USB_PRO = 3
    MODEL_M6E_NANO = 48
    MODEL_M7E = 56
    MODEL_M3E = 128
    MODEL_M3E_I_REV1 = 1
    MODEL_M6E_I_REV1 = 1
    MODEL_M6E_I_PRC = 2
    MODEL_M6E_I_JIC = 3
    MODEL_M7E_PICO = 0
    MODEL_M7E_DEKA = 1
    MODEL_M7E_HECTO = 2
    MODEL_M7E_MEGA = 3
    MODEL_M7E_TERA = 4
End Enum

Public Enum PowerMode As Byte
    FullPower = 0
    MinimalSavingMode = 1
    MediumSavingMode = 2
    MaximumSavingMode = 3
End Enum

''' <summary>
''' Each high nibble is shared by a bootloader and application pair. The low nibble is 1 for the
''' bootloader and 2 for the application, as in 49 and 50 for M6e.
''' </summary>
Public Enum ProgramCodes As Byte
    Bootloader_M5e = 17
    Application_M5e = 18
    Bootloader_M6e = 49
    Application_M6e = 50
    Bootloader_M6eMicro = 65
    Application_M6eMicro = 66
    Bootloader_M6eNano = 81
    Application_M6eNano = 82
End Enum

''' <summary>
''' This enum has the same 0 to 6 as ApplicationProtocol and adds 7, 8 and 29, all in one byte.
''' </summary>
Public Enum ProtocolValue As Byte
    None = 0
    EPC0_EPC0Plus_Matrics = 1
    EPC1 = 2
    ISO18000_6B = 3
    EPC0_Plus_Impinj = 4
    Gen2 = 5
    UCODE = 6
    IPX64 = 7
    IPX256 = 8
    ATA = 29
End Enum

''' <summary>
''' The members are not listed in numeric order (11, 12 and 13 appear after 19). Check the number,
''' not the position, before adding one.
''' </summary>
Public Enum ReaderConfigCode As Byte
    Unique_By_Antenna = 0
    N = Unique_By_Antenna
    Transmit_Power_Save = 1
    ''' <summary>
    ''' This member shares its name with the PowerMode enum type. Inside this enum the bare name
    ''' means this member, so qualify the type where both are in scope.
    ''' </summary>
    PowerMode = Transmit_Power_Save
    Extended_EPC = 2
    Antenna_Control_GPIO = 3
    Safety_Antenna_Check = 4
    Safety_Temperature_Check = 5
    Record_Highest_RSSI = 6
    Unique_By_Data = 8
    M = Unique_By_Data
    RSSI_In_dBm = 9
    Self_Jammer_Cancellation = 10
    Product_Group_Id = 18
    PRODUCT_ID = 19
    Enable_Filtering = 12
    Tag_Buffer_Entry_Timeout = 13
    Unique_By_Protocol = 11
    CURRENT_MESSAGE_TRANSPORT = 14
    SEND_CRC = 27
    CONFIGURATION_TRIGGER_READ_GPIO = 30
    CONFIGURATION_KEEP_RF_ON = 33
End Enum

''' <summary>
''' Codes 0 to 33 are consecutive, and OPEN_EXTENDED and Open sit at the top of the byte range.
''' </summary>
Public Enum RegionCodes As Byte
    UNSPEC = 0
    NA = 1
    EU = 2
    KR = 3
    ''' <summary>
    ''' In and Is are Visual Basic keywords, hence the brackets here and on [IS].
    ''' </summary>
    [IN] = 4
    JP = 5
    PRC = 6
    EU2 = 7
    EU3 = 8
    KR2 = 9
    PRC2 = 10
    AU = 11
    NZ = 12
    NA2 = 13
    NA3 = 14
    [IS] = 15
    MY = 16
    ID = 17
    PH = 18
    TW = 19
    MO = 20
    RU = 21
    SG = 22
    JP2 = 23
    JP3 = 24
    VN = 25
    TH = 26
    AR = 27
    HK = 28
    BD = 29
    EU4 = 30
    UNIVERSAL = 31
    IS2 = 32
    NA4 = 33
    OPEN_EXTENDED = 254
    Open = 255
End Enum

Public Enum SelectContents As Byte
    Disabled = 0
    SelectOnEPC = 1
    SelectOnTID = 2
    SelectOnUser = 3
    SelectOnEPCMemory = 4
    AccessPassword = 5
End Enum

Public Enum SetAntennaPortOptions As Byte
    SetTxRxAntennas = 0
    SetMultiChannelSearch = 2
    SetAntennaPower = 3
    SetAntennaPowerSettling = 4
End Enum

''' <summary>
''' Each member is its own bit, so an Or of several asks for several statistics in one byte.
''' </summary>
<Flags>
Public Enum StatisticsFlag As Byte
    RFOnTime = 1
    NoiseFloor = 2
    NoiseFloorWithTxOn = 8
End Enum

''' <summary>
''' The high byte groups the faults: 0x01xx for message and parameter faults from 256, 0x02xx for
''' bootloader, 0x03xx for flash, 0x04xx for tag protocol, 0x05xx for the analog and RF section, and
''' 0x06xx for the tag ID buffer.
''' </summary>
Public Enum StatusCode As UShort
    Successful = 0
    Success = Successful
    ''' <summary>
    ''' 65535 is UShort.MaxValue, placed well outside every fault group.
    ''' </summary>
    UnknownError = 65535
    FAULT_MSG_WRONG_NUMBER_OF_DATA = 256
    FAULT_INVALID_OPCODE = 257
    FAULT_UNIMPLEMENTED_OPCODE = 258
    FAULT_MSG_POWER_TOO_HIGH = 259
    FAULT_MSG_INVALID_FREQ_RECEIVED = 260
    FAULT_MSG_INVALID_PARAMETER_VALUE = 261
    FAULT_MSG_POWER_TOO_LOW = 262
    FAULT_UNIMPLEMENTED_FEATURE = 265
    FAULT_INVALID_BAUD_RATE = 266
    FAULT_INVALID_REGION = 267
    FAULT_BL_INVALID_IMAGE_CRC = 512
    FAULT_BL_INVALID_APP_END_ADDR = 513
    FAULT_FLASH_BAD_ERASE_PASSWORD = 768
    FAULT_FLASH_BAD_WRITE_PASSWORD = 769
    FAULT_FLASH_UNDEFINED_ERROR = 770
    FAULT_FLASH_ILLEGAL_SECTOR = 771
    FAULT_FLASH_WRITE_TO_NON_ERASED_AREA = 772
    FAULT_FLASH_WRITE_TO_ILLEGAL_SECTOR = 773
    FAULT_FLASH_VERIFY_FAILED = 774
    FAULT_NO_TAGS_FOUND = 1024
    NoTagToRead = FAULT_NO_TAGS_FOUND
    FAULT_NO_PROTOCOL_DEFINED = 1025
    FAULT_INVALID_PROTOCOL_SPECIFIED = 1026
    FAULT_WRITE_PASSED_LOCK_FAILED = 1027
    FAULT_PROTOCOL_NO_DATA_READ = 1028
    FAULT_AFE_NOT_ON = 1029
    FAULT_PROTOCOL_WRITE_FAILED = 1030
    FAULT_NOT_IMPLEMENTED_FOR_THIS_PROTOCOL = 1031
    FAULT_PROTOCOL_INVALID_WRITE_DATA = 1032
    FAULT_PROTOCOL_INVALID_ADDRESS = 1033
    FAULT_GENERAL_TAG_ERROR = 1034
    FAULT_DATA_TOO_LARGE = 1035
    FAULT_PROTOCOL_INVALID_KILL_PASSWORD = 1036
    FAULT_PROTOCOL_KILL_FAILED = 1038
    FAULT_PROTOCOL_BIT_DECODING_FAILED = 1039
    FAULT_PROTOCOL_INVALID_EPC = 1040
    FAULT_PROTOCOL_INVALID_NUM_DATA = 1041
    ''' <summary>
    ''' The Gen2 faults are 1056 plus a C1G2.ErrorCodes value. For example, 1056 + 3 (MemOverrun) =
    ''' 1059 and 1056 + 11 (InsufficientPower) = 1067.
    ''' </summary>
    FAULT_GEN2_PROTOCOL_OTHER_ERROR = 1056
    FAULT_GEN2_PROTOCOL_MEMORY_OVERRUN_BAD_PC = 1059
    FAULT_GEN2_PROTOCOL_MEMORY_LOCKED = 1060
    FAULT_GEN2_PROTOCOL_INSUFFICIENT_POWER = 1067
    FAULT_GEN2_PROTOCOL_NON_SPECIFIC_ERROR = 1071
    FAULT_GEN2_PROTOCOL_UNKNOWN_ERROR = 1072
    FAULT_AHAL_INVALID_FREQ = 1280
    FAULT_AHAL_CHANNEL_OCCUPIED = 1281
    FAULT_AHAL_TRANSMITTER_ON = 1282
    FAULT_ANTENNA_NOT_CONNECTED = 1283
    FAULT_TEMPERATURE_EXCEED_LIMITS = 1284
    FAULT_HIGH_RETURN_LOSS = 1285
    FAULT_AHAL_INVALID_ANTENA_CONFIG = 1287
    FAULT_TAG_ID_BUFFER_NOT_ENOUGH_TAGS_AVAILABLE = 1536
    FAULT_TAG_ID_BUFFER_FULL = 1537
    TagIdBufferFull = FAULT_TAG_ID_BUFFER_FULL
    FAULT_TAG_ID_BUFFER_REPEATED_TAG_ID = 1538
    FAULT_TAG_ID_BUFFER_NUM_TAG_TOO_LARGE = 1539
End Enum

Public Enum TransmitMode As Byte
    HighPerformanceMode = 0
    LowPowerMode = 1
End Enum

Public Enum UserMode As Byte
    None = 0
    Printer = 1
    CONVEYOR = 2
    PORTAL = 3
    MEDICAL_CABINET = 4
    OPEN = 255
End Enum

''' <summary>
''' The opcodes under the names MercuryComm sends them by; each is the member of the
''' cmdBootLoader, cmdApplicationTag, cmdGetApplication or cmdSetApplication group below.
''' Get_Number_Tags_In_Buffer is the tag buffer opcode sent without data, which answers the
''' buffer's read and write indexes.
''' </summary>
Public Enum CmdCodes As Byte
    ''' <summary>
    ''' Each member is set from a constant of another enum declared further down. Visual Basic
    ''' resolves these at compile time, so the order of declaration does not matter. Both sides are
    ''' Byte, so no conversion happens.
    ''' </summary>
    MFGBL_cmd_read_flash_block = cmdBootLoader.ReadFlash
    MFGBL_cmd_fw_version = cmdBootLoader.GetBootLoaderVersion
    MFGBL_cmd_boot_firmware = cmdBootLoader.BootFirmware
    MFGBL_cmd_set_uart_baudrate = cmdBootLoader.SetBaudRate
    MFGBL_cmd_erase_flash_sector = cmdBootLoader.EraseFlashSector
    MFGBL_cmd_verify_image_crc = cmdBootLoader.VerifyImageCRC
    MFGBL_cmd_start_bootloader = cmdBootLoader.StartBootLoader
    MFGBL_cmd_get_current_program = cmdBootLoader.GetCurrentProgram
    MFGBL_cmd_write_flash_sector = cmdBootLoader.WriteFlashSector
    MFGBL_cmd_get_sector_size = cmdBootLoader.GetSectorSize
    Write_Flash_Sector = cmdBootLoader.ModifyFlashSector
    Get_HW_Version = cmdGetApplication.GetHardwareVersion
    Single_Read_Tag_Id = cmdApplicationTag.ReadTagSingle
    Multi_Read_Tag_Id = cmdApplicationTag.ReadTagMultiple
    Gen2_Write_Tag = cmdApplicationTag.WriteTagEPC
    Gen2_Write_Tag_Data = cmdApplicationTag.WriteTagData
    Gen2_Lock_Tag = cmdApplicationTag.LockTag
    Gen2_Kill_Tag = cmdApplicationTag.KillTag
    Read_Tag_Data = cmdApplicationTag.ReadTagData
    Get_Tag_ID_Buffer = cmdApplicationTag.GetTagBuffer
    Get_Number_Tags_In_Buffer = cmdApplicationTag.GetTagBuffer
    Clear_Tag_ID_Buffer = cmdApplicationTag.ClearTagBuffer
    Get_Antenna_Port = cmdGetApplication.GetAntennaConfiguration
    Get_Read_Tx_Power = cmdGetApplication.GetReadTxPower
    Get_Tag_Protocol = cmdGetApplication.GetCurrentTagProtocol
    Get_Write_Tx_Power = cmdGetApplication.GetWriteTxPower
    Get_Frequency_Hop_Table = cmdGetApplication.GetFrequencyHopTable
    Get_User_GPI = cmdGetApplication.GetUserGPIOInputs
    Get_Region = cmdGetApplication.GetCurrentRegion
    Get_Power_Mode = cmdGetApplication.GetPowerMode
    Get_User_Mode = cmdGetApplication.GetUserMode
    Get_Reader_Configuration = cmdGetApplication.GetReaderConfiguration
    Get_Protocol_Configuration = cmdGetApplication.GetProtocolConfiguration
    Get_Protocol_Statistics = cmdGetApplication.GetReaderStatistics
    Get_Protocol_List = cmdGetApplication.GetAvailableProtocols
    Get_Available_Regions = cmdGetApplication.GetAvailableRegions
    Get_Reader_Temperature = cmdGetApplication.GetCurrentTemperature
    Set_Antenna_Port = cmdSetApplication.SetAntennaPort
    Set_Read_Tx_Power = cmdSetApplication.SetReadTxPower
    Set_Tag_Protocol = cmdSetApplication.SetCurrentTagProtocol
    Set_Write_Tx_Power = cmdSetApplication.SetWriteTxPower
    Set_Frequency_Hop_Table = cmdSetApplication.SetFrequencyHopTable
    Set_User_GPO = cmdSetApplication.SetUserGPIOOutPuts
    Set_Region = cmdSetApplication.SetCurrentRegion
    Set_Power_Mode = cmdSetApplication.SetPowerMode
    Set_User_Mode = cmdSetApplication.SetUserMode
    Set_Reader_Configuration = cmdSetApplication.SetReaderConfiguration
    Set_Protocol_Configuration = cmdSetApplication.SetProtocolConfiguration
End Enum

''' <summary>
''' Tag operation opcodes occupy 33 to 46, separate from the get range (97 to 114) and the set range
''' (145 to 155).
''' </summary>
Public Enum cmdApplicationTag As Byte
    ReadTagSingle = 33
    ReadTagMultiple = 34
    WriteTagEPC = 35
    WriteTagData = 36
    LockTag = 37
    KillTag = 38
    ReadTagData = 40
    GetTagBuffer = 41
    ClearTagBuffer = 42
    Gen2TagSpecific = 45
    EraseBlockTagSpecific = 46
End Enum

''' <summary>
''' The bootloader opcodes are small numbers from 2 to 15. None of them overlap the application
''' opcode ranges.
''' </summary>
Public Enum cmdBootLoader As Byte
    ReadFlash = 2
    GetBootLoaderVersion = 3
    BootFirmware = 4
    SetBaudRate = 6
    EraseFlashSector = 7
    VerifyImageCRC = 8
    StartBootLoader = 9
    GetCurrentProgram = 12
    WriteFlashSector = 13
    GetSectorSize = 14
    ModifyFlashSector = 15
End Enum

''' <summary>
''' These two opcodes, 193 and 195, lie above every other opcode range in this document.
''' </summary>
Public Enum cmdFCCTest As Byte
    SetOperatingFrequency = 193
    TransmitCWSignal = 195
End Enum

''' <summary>
''' Each get opcode from 97 to 107 has a set opcode 48 higher. For example, GetAntennaConfiguration
''' 97 pairs with SetAntennaPort 145, and GetProtocolConfiguration 107 pairs with
''' SetProtocolConfiguration 155.
''' </summary>
Public Enum cmdGetApplication As Byte
    GetHardwareVersion = 16
    GetAntennaConfiguration = 97
    GetReadTxPower = 98
    GetCurrentTagProtocol = 99
    GetWriteTxPower = 100
    GetFrequencyHopTable = 101
    GetUserGPIOInputs = 102
    GetCurrentRegion = 103
    GetPowerMode = 104
    GetUserMode = 105
    GetReaderConfiguration = 106
    GetProtocolConfiguration = 107
    GetReaderStatistics = 108
    GetAvailableProtocols = 112
    GetAvailableRegions = 113
    GetCurrentTemperature = 114
End Enum

Public Enum cmdSetApplication As Byte
    SetAntennaPort = 145
    SetReadTxPower = 146
    SetCurrentTagProtocol = 147
    SetWriteTxPower = 148
    SetFrequencyHopTable = 149
    SetUserGPIOOutPuts = 150
    SetCurrentRegion = 151
    SetPowerMode = 152
    SetUserMode = 153
    SetReaderConfiguration = 154
    SetProtocolConfiguration = 155
End Enum

#End Region

#Region "Contracts / Interface "

#End Region

#Region "Other Classes "

#End Region

Namespace C1G2

#Region "Public Enums "

    Public Enum AccessStatus As Byte
        OK = 0
        TagLost = 1
        ResponseCRCError = 2
        TagError = 3
    End Enum

    ''' <summary>
    ''' These numbers are the low byte of the StatusCode Gen2 faults, which equal 1056 plus the
    ''' value here.
    ''' </summary>
    Public Enum ErrorCodes As Byte
        Other = 0
        MemOverrun = 3
        MemLocked = 4
        InsufficientPower = 11
        NonSpecific = 15
    End Enum

    ''' <summary>
    ''' The values are indexes, not rates. LINK640KHZ is 3, so arithmetic on the number does not
    ''' give a frequency.
    ''' </summary>
    Public Enum LinkFrequency As Byte
        LINK40KHZ = 0
        LINK250KHZ = 1
        LINK400KHZ = 2
        LINK640KHZ = 3
    End Enum

    ''' <summary>
    ''' Bank 2's four bits are bank 1's four bits shifted left by 4. For example,
    ''' PERMA_LOCK_MEMORY_BANK_2 is 16 = 1 &lt;&lt; 4, so one byte carries both banks.
    ''' </summary>
    <Flags>
    Public Enum LockOptions As Byte
        NONE = 0
        PERMA_LOCK_MEMORY_BANK_1 = 1
        USE_PERMA_LOCK_BIT_1 = 2
        PWD_WRITE_MEMORY_BANK_1 = 4
        USE_PWD_WRITE_BIT_1 = 8
        PERMA_LOCK_MEMORY_BANK_2 = 16
        USE_PERMA_LOCK_BIT_2 = 32
        PWD_WRITE_MEMORY_BANK_2 = 64
        USE_PWD_WRITE_BIT_2 = 128
    End Enum

    ''' <summary>
    ''' The numbers 0 to 3 are the Gen2 memory bank numbers, placed directly into read and write
    ''' commands.
    ''' </summary>
    Public Enum MemoryBank As Byte
        RESERVED = 0
        EPC = 1
        TID = 2
        USER = 3
    End Enum

    ''' <summary>
    ''' Gen2RFMode, at 24, has no counterpart in Gen2ProtocolParameter.
    ''' </summary>
    Public Enum Parameter As Byte
        Gen2Session = 0
        Gen2Target = 1
        Gen2MValue = 2
        Gen2LinkFrequency = 16
        Gen2Tari = 17
        Gen2QValue = 18
        Gen2RFMode = 24
    End Enum

    Public Enum RFMode As UShort
        RFMODE_160_M8_20 = 285
        RFMODE_250_M4_20 = 244
        RFMODE_320_M2_15 = 223
        RFMODE_320_M2_20 = 222
        RFMODE_320_M4_20 = 241
        RFMODE_640_FM0_7_5 = 302
        RFMODE_640_M2_7_5 = 323
        RFMODE_640_M4_7_5 = 344
    End Enum

    Public Enum SL As Byte
        AllTags = 0
        SLNOTSET = 2
        SLSET = 3
    End Enum

    ''' <summary>
    ''' Each member's value equals its session number, so S2 is 2.
    ''' </summary>
    Public Enum Session As Byte
        S0 = 0
        S1 = 1
        S2 = 2
        S3 = 3
    End Enum

    Public Enum TagEncoding As Byte
        FM0 = 0
        M2 = 1
        M4 = 2
        M8 = 3
    End Enum

    Public Enum Target As Byte
        A = 0
        B = 1
    End Enum

    ''' <summary>
    ''' As with LinkFrequency, these are indexes. Smaller values stand for longer Tari, so TARI_25US
    ''' is 0 and TARI_6_25US is 2.
    ''' </summary>
    Public Enum Tari As Byte
        TARI_25US = 0
        TARI_12_5US = 1
        TARI_6_25US = 2
    End Enum

    ''' <summary>
    ''' Both options are separate bits and may be combined, and NONE is 0.
    ''' </summary>
    <Flags>
    Public Enum WriteOptions As Byte
        NONE = 0
        USE_BLOCK_WRITE = 1
        BLOCK_ERASE_FIRST = 2
    End Enum

    ''' <summary>
    ''' Both WriteResult and AccessStatus use 0 for OK, so a zero byte reads as success under either
    ''' enum.
    ''' </summary>
    Public Enum WriteResult As Byte
        OK = 0
        NotVerified = 1
        EraseError = 2
        LockError = 3
    End Enum

#End Region

End Namespace
