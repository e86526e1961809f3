' Drives an RFID reader module over a serial, byte-stream or network link by exchanging request
' and response frames. Each public command builds a MercuryCmdFrame payload with ByteWriter, sends
' it through TxCmdRxRsp, and unpacks the reply with ByteReader. All traffic goes through the
' shared mMe protocol object, and TxCmd and RxRsp update mConnectionStatus and mLastStatus after
' every exchange. A Connect or ConnectEthernet call must come first: it runs
' ComAndReadIntoVariables, which checks the running program, reads version data through the
' bootloader, boots the firmware, and caches the regions, power limits, serial number and the
' isM6eFamily flag. Several properties and the antenna-port commands use those cached values, so
' they reflect the reader only after a connection.
Imports System.IO.Ports
Imports RenleTro.Utility
Imports RenleTro.RFID.EPCglobal.TDS
Imports System.Text
Imports RenleTro.Logger
Imports RenleTro.Communications
Imports RenleTro.RFID.ThingMagic.C1G2

Public Class MercuryComm : Implements IDisposable
    Public Const FTDIUSB_PID As UInt32 = &H403A629

    ''' <summary>
    ''' TxCmdRxRsp waits this long for a reply when the caller gives no timeout. Boot-time queries
    ''' shorten the wait to 500 ms, and flash erase extends it to 30000 ms.
    ''' </summary>
    Private Const ACP_MAX_TIMEOUT As Integer = 2500 'The Maximum time to timeout of Any command Currently acp.
    ''' <summary>
    ''' Bits per byte. ReadTagSingle divides by it to turn a tag-data length in bits into 16-bit
    ''' words.
    ''' </summary>
    Private Const BYTE_SIZE As Integer = 8

    ''' <summary>
    ''' Every frame goes through this transport object, and its IsConnected state gates every
    ''' exchange. Disconnect and Dispose both dispose it.
    ''' </summary>
    Protected mMe As New MercuryProtocol
    Protected mPortName As String
    Protected mBaudRate As Int32
    Protected mParity As Parity
    Protected mStopBits As StopBits
    Protected mDataBits As Int32
    Protected mHandShake As Handshake
    ''' <summary>
    ''' Set to True only in ComAndReadIntoVariables, when the cached hardware family matches one of
    ''' the listed codes, and nothing here sets it back to False. It chooses the first byte and the
    ''' Rx-port layout of every Set_Antenna_Port frame.
    ''' </summary>
    Public isM6eFamily As Boolean = False

    ''' <summary>
    ''' Holds this default until GetCurrentProgram overwrites it during connection.
    ''' ComAndReadIntoVariables compares it with Application_M5e to decide whether to enter the
    ''' bootloader.
    ''' </summary>
    Protected mCurrentRunningProgram As ProgramCodes = ProgramCodes.Bootloader_M5e
    Protected mAddress As Byte
    ''' <summary>
    ''' Set to False by a failed send or an empty receive, and to True by any parsed response, so
    ''' IsConnected reflects the most recent exchange.
    ''' </summary>
    Protected mConnectionStatus As Boolean = False
    Protected mReaderInformation As ReaderInformation
    Protected mReaderSerialNumber As String
    ''' <summary>
    ''' Stays Nothing until GetAvailableRegions runs during connection; after that it is always a
    ''' list, possibly empty.
    ''' </summary>
    Protected mAvailableRegions As List(Of RegionCodes)
    ''' <summary>
    ''' While this is UNSPEC, MinTxPower_dBm and MaxTxPower_dBm fall back to fixed per-hardware
    ''' tables instead of the limits read from the reader.
    ''' </summary>
    Protected mCurrentRegion As RegionCodes = RegionCodes.UNSPEC
    ''' <summary>
    ''' Power limits in hundredths of a dBm, as GetReadTxPower returns them. They are refreshed on
    ''' connect and after every successful SetCurrentRegion.
    ''' </summary>
    Protected mMaxTxPower_cdBm As Int16
    Protected mMinTxPower_cdBm As Int16
    ''' <summary>
    ''' RxRsp resets this to UnknownError before each receive, so after a timeout it never shows the
    ''' status of an earlier reply.
    ''' </summary>
    Protected mLastStatus As StatusCode
    Protected mLastErrorCode As Byte

    Public ReadOnly Property ReaderSerialNumber() As String
        Get
            Return mReaderSerialNumber
        End Get
    End Property

    Public ReadOnly Property ReaderInfo() As ReaderInformation
        Get
            Return mReaderInformation
        End Get
    End Property

    ''' <summary>
    ''' This property and the ones below return an empty string until GetBootLoaderVersion has
    ''' filled mReaderInformation.
    ''' </summary>
    Public ReadOnly Property BootLoaderVersion() As String
        Get
            If mReaderInformation Is Nothing Then
                Return ""
            End If

            Return mReaderInformation.BootloaderVersion
        End Get
    End Property

    Public ReadOnly Property HardwareVersion() As String
        Get
            If mReaderInformation Is Nothing Then
                Return ""
            End If

            ' Formats the 32-bit hardware code as uppercase hex without leading zeros; for
            ' example, 0x3020000 becomes "3020000".
            Return mReaderInformation.HardwareVersion.ToString("X")
        End Get
    End Property

    Public ReadOnly Property ApplicationFWDate() As String
        Get
            If mReaderInformation Is Nothing Then
                Return ""
            End If

            Return mReaderInformation.ApplicationFWDate.ToString("X")
        End Get
    End Property

    Public ReadOnly Property ApplicationFWVersion() As String
        Get
            If mReaderInformation Is Nothing Then
                Return ""
            End If

            Return mReaderInformation.ApplicationFWVersionString
        End Get
    End Property

    Public ReadOnly Property SupportedProtocols() As String
        Get
            If mReaderInformation Is Nothing Then
                Return ""
            End If

            Return mReaderInformation.SupportedProtocols.ToString("X")
        End Get
    End Property

    ''' <summary>
    ''' Lower transmit power limit in dBm. With a known region, it comes from the reader's reported
    ''' limits. With no region, it comes from a lookup on the cached hardware code, and 5 is
    ''' returned if no hardware information exists.
    ''' </summary>
    Public ReadOnly Property MinTxPower_dBm() As Double
        Get
            If mCurrentRegion = RegionCodes.UNSPEC Then
                If mReaderInformation Is Nothing Then
                    Return 5
                Else
                    ' Hardware codes that are not listed fall to Case Else, which returns 10. The
                    ' table works by exact match, so a new hardware code needs its own Case entry
                    ' here and in MaxTxPower_dBm.
                    Select Case mReaderInformation.HardwareVersion
                        Case 1, 2, 3, &H3020000
                            Return 5
                        Case &H1000001, &H1000003
                            Return 10
                        Case &H18000000, &H18000004, &H20000001
                            Return 5
                        Case &H30000002
                            Return 0
                        Case Else
                            Return 10
                    End Select
                End If

            Else
                ' Converts centi-dBm to dBm; for example, a stored 500 returns 5.0. If the power
                ' query failed, GetReadTxPower left the stored value at 0, so the result is 0.
                Return mMinTxPower_cdBm / 100
            End If
        End Get

    End Property

    ''' <summary>
    ''' Mirrors MinTxPower_dBm for the upper limit. It uses its own hardware table, where Case Else
    ''' returns 23, and 30 is returned when no hardware information exists.
    ''' </summary>
    Public ReadOnly Property MaxTxPower_dBm() As Double
        Get
            If mCurrentRegion = RegionCodes.UNSPEC Then
                If mReaderInformation Is Nothing Then
                    Return 30
                Else
                    Select Case mReaderInformation.HardwareVersion
                        Case 1, 2, 3, &H3020000
                            Return 30
                        Case &H1000003
                            Return 23
                        Case &H18000004, &H20000001
                            Return 30
                        Case &H30000002
                            Return 27
                        Case Else
                            Return 23
                    End Select
                End If
            Else
                Return mMaxTxPower_cdBm / 100
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns False before connection. Afterwards it tests membership in the region list the
    ''' reader reported, so any region is rejected when that list came back empty.
    ''' </summary>
    Public Function IsValidOperatingRegion(ByVal OpReg As RegionCodes) As Boolean
        If mReaderInformation Is Nothing Then
            Return False
        End If

        Return mAvailableRegions.Contains(OpReg)
    End Function

    ''' <summary>
    ''' Leaves OpReg unchanged when the reader supports it, and otherwise replaces it with the first
    ''' region the reader reported. It returns True whenever reader information exists, including
    ''' when a substitution occurred.
    ''' </summary>
    Public Function GetValidRegion(ByRef OpReg As RegionCodes) As Boolean
        If mReaderInformation Is Nothing Then
            Return False
        End If

        If Not IsValidOperatingRegion(OpReg) Then
            OpReg = mAvailableRegions(0)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Exposes the last response status as its numeric code, which is UnknownError's value after
    ''' any timeout or send failure.
    ''' </summary>
    Public ReadOnly Property LastStatusCode() As UInt16
        Get
            Return mLastStatus
        End Get
    End Property

    Public ReadOnly Property LastStatusMessage() As String
        Get
            Return mLastStatus.ToString
        End Get
    End Property

    Public Property PortName() As String
        Get
            Return mPortName
        End Get
        Set(ByVal value As String)
            mPortName = value
        End Set
    End Property

    Public Property BaudRate() As Int32
        Get
            Return mBaudRate
        End Get
        Set(ByVal value As Int32)
            mBaudRate = value
        End Set
    End Property

    Public Property Parity() As Parity
        Get
            Return mParity
        End Get
        Set(ByVal value As Parity)
            mParity = value
        End Set
    End Property

    Public Property DataBits() As Int32
        Get
            Return mDataBits
        End Get
        Set(ByVal value As Int32)
            mDataBits = value
        End Set
    End Property

    Public Property StopBits() As StopBits
        Get
            Return mStopBits
        End Get
        Set(ByVal value As StopBits)
            mStopBits = value
        End Set
    End Property

    ''' <summary>
    ''' All three conditions must hold: the transport exists, the transport reports a link, and the
    ''' last exchange with the reader succeeded. An open port with a silent reader therefore reads
    ''' as not connected.
    ''' </summary>
    Public ReadOnly Property IsConnected() As Boolean
        Get
            If mMe IsNot Nothing AndAlso mMe.IsConnected AndAlso mConnectionStatus Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Defaults to 9600 baud, 8 data bits, no parity, one stop bit and no handshaking until Config
    ''' or a Connect overload changes them.
    ''' </summary>
    Public Sub New()
        mBaudRate = 9600
        mParity = IO.Ports.Parity.None
        mDataBits = 8
        mStopBits = IO.Ports.StopBits.One
        mHandShake = Handshake.None
    End Sub

    ''' <summary>
    ''' Only stores the settings. In this class, the serial Connect path takes just the port name
    ''' and baud rate from these fields.
    ''' </summary>
    Public Sub Config(ByVal BaudRate As Int32, ByVal Parity As Parity, ByVal DataBits As Int32, ByVal StopBits As StopBits, ByVal HandShaking As Handshake)
        mBaudRate = BaudRate
        mParity = Parity
        mDataBits = DataBits
        mStopBits = StopBits
        mHandShake = HandShaking
    End Sub

    ''' <summary>
    ''' Runs the post-connect handshake and caches reader data. The order of steps matters: the
    ''' program check comes first, the bootloader path is needed to fetch version information, and
    ''' the cached queries run only after the firmware has booted. It returns the final connection
    ''' status.
    ''' </summary>
    Private Function ComAndReadIntoVariables() As Boolean

        If mMe.IsConnected Then
            'Give the Module time to boot up and apply it's configuration
            System.Threading.Thread.Sleep(100)

            ' The first real exchange. If it gets no reply or a nonzero status, the link is closed
            ' and nothing else is read.
            mConnectionStatus = GetCurrentProgram(mCurrentRunningProgram)
            If Not mConnectionStatus Then
                mMe.Disconnect()
                Return False
            End If

            Dim doFixBaudAfterBoot As Boolean = False
            ' When the application firmware is running, the reader is sent back to the bootloader.
            ' The baud rate is capped at 230400 for that phase, and the flag restores the caller's
            ' higher rate after the firmware boots again.
            If mCurrentRunningProgram = ProgramCodes.Application_M5e Then
                If mBaudRate > 230400 Then
                    doFixBaudAfterBoot = True
                    Me.SetBaudRate(230400)
                End If
                Me.StartBootloader()
            End If

            ' Force a boot for M5e to get the boot blurb.
            GetBootLoaderVersion()
            ' The version query only produces the 20-byte block that fills mReaderInformation.
            ' BootFirmware then restarts the application so the later region, power and serial
            ' queries are answered. The results of both calls are ignored.
            Me.BootFirmware()
            ' mBaudRate still holds the caller's requested rate, because SetBaudRate changes only
            ' the transport's rate, not this field.
            If doFixBaudAfterBoot Then Me.SetBaudRate(Me.mBaudRate)
        Else
            mConnectionStatus = False
            ' Skips every cached query. mReaderInformation, mAvailableRegions and isM6eFamily keep
            ' whatever values they already had.
            GoTo exitEarly
        End If
        ' These four queries fill the cached fields used by the region, power and serial
        ' properties. A failed query leaves its field at the reset value that its Get method
        ' assigns first.
        GetAvailableRegions(mAvailableRegions)
        GetCurrentRegion(mCurrentRegion)
        GetReadTxPower(Nothing, mMaxTxPower_cdBm, mMinTxPower_cdBm)
        GetSerialNumber(mReaderSerialNumber)
        ' This reads mReaderInformation, which only GetBootLoaderVersion fills in. If that
        ' query got no valid reply, the family check is skipped. The listed family codes choose the
        ' antenna frame layout used by the Set*AntennaPort methods.
        If mReaderInformation IsNot Nothing AndAlso (mReaderInformation.HardwareFamily = 24 OrElse mReaderInformation.HardwareFamily = 25 OrElse mReaderInformation.HardwareFamily = 32 OrElse mReaderInformation.HardwareFamily = 48 OrElse mReaderInformation.HardwareFamily = 1) Then
            isM6eFamily = True
        End If
exitEarly:

        Return mConnectionStatus
    End Function

    ''' <summary>
    ''' Adopts the stream's baud rate, so the bootloader cap and the restore in
    ''' ComAndReadIntoVariables act on the actual link speed. The handshake result is not returned;
    ''' callers check IsConnected.
    ''' </summary>
    Public Sub Connect(ByVal ByteStreamObject As ByteStreamIO)
        mBaudRate = ByteStreamObject.BaudRate

        mMe.Connect(ByteStreamObject)

        ComAndReadIntoVariables()

    End Sub

    ''' <summary>
    ''' Connects and queries information to the reader over Ethernet
    ''' </summary>
    ''' <param name="IPAddress"></param>
    ''' <param name="Port"></param>
    Public Sub ConnectEthernet(ByVal IPAddress As String, ByVal Port As Integer)

        ' mBaudRate is not changed here, so the bootloader baud logic uses whatever rate was last
        ' stored.
        mMe.ConnectEthernet(IPAddress, Port)

        ComAndReadIntoVariables()
    End Sub


    ''' <summary>
    ''' Connects and queries information to the reader using current port parameters.
    ''' </summary>
    Public Sub Connect()
        ' Rejects a second connect only when IsConnected is fully true. A link whose last exchange
        ' failed can be reconnected without Disconnect.
        If IsConnected Then
            Throw New InvalidOperationException("Reader is Already Connected")
        End If

        ' Framing is passed as fixed values of no parity, 8 data bits and one stop bit. Only the
        ' stored port name and baud rate come from the object's fields.
        mMe.ConnectSerial(mPortName, mBaudRate, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)
        ComAndReadIntoVariables()
    End Sub

    ''' <summary>
    ''' Connects and queries information to the reader specified by the PortName over the serial port.
    ''' </summary>
    ''' <param name="PortName"></param>
    ''' <remarks>This method updates the PortName Property of the object.  It does not change the current Baud, Parity, Stop Bits, Data Bits, or Flow Control.</remarks>
    Public Sub Connect(ByVal PortName As String)
        mPortName = PortName
        Connect()
    End Sub

    ''' <summary>
    ''' Connects and queries information to the reader specified by the PortName and
    ''' BaudRate over the serial port 
    ''' </summary>
    ''' <param name="PortName"></param>
    ''' <param name="BaudRate"></param>
    ''' <remarks>This method updates the PortName and BaudRate Property of the object.  It does not change the currentParity, Stop Bits, Data Bits, or Flow Control.</remarks>
    Public Sub Connect(ByVal PortName As String, ByVal BaudRate As Int32)
        mPortName = PortName
        mBaudRate = BaudRate
        Connect()
    End Sub

    ''' <summary>
    ''' Connects and queries information to the reader specified by the PortName over the serial port using the provided settings.
    ''' </summary>
    ''' <param name="PortName"></param>
    ''' <param name="BaudRate"></param>
    ''' <param name="Parity"></param>
    ''' <param name="DataBits"></param>
    ''' <param name="StopBits"></param>
    ''' <param name="HandShaking"></param>
    ''' <remarks>This method updates all of the serial port properties of the object.</remarks>
    Public Sub Connect(ByVal PortName As String, ByVal BaudRate As Int32, ByVal Parity As Parity, ByVal DataBits As Int32, ByVal StopBits As StopBits, ByVal HandShaking As Handshake)
        Config(BaudRate, Parity, DataBits, StopBits, HandShaking)
        Connect(PortName)
    End Sub

    ''' <summary>
    ''' Disconnects from the reader.
    ''' </summary>
    Public Sub Disconnect()
        ' Both calls run inside one Try, so a failure in Disconnect skips Dispose, and all
        ' exceptions are swallowed. mMe stays assigned after being disposed.
        Try
            mMe.Disconnect()
            mMe.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Payload is the 4-byte start address, a 1-byte sector and a 1-byte word count. Data is set
    ''' only when the reply length is exactly twice the word count; for example, 8 words need a
    ''' 16-byte reply.
    ''' </summary>
    Public Function ReadFlash(ByVal Sector As FlashMemorySector, ByVal StartAddress As UInt32, ByVal NumWords As Byte, ByRef Data As UInt16()) As Boolean
        ReadFlash = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_read_flash_block)
        Dim rsp As MercuryRspFrame = Nothing

        Dim wr As ByteWriter = New ByteWriter(False)
        wr.Write(StartAddress)
        wr.Write(CType(Sector, Byte))
        wr.Write(NumWords)
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp) Then
            If rsp.Data IsNot Nothing AndAlso rsp.Data.Length = NumWords * 2 Then
                Dim r As ByteReader = New ByteReader(rsp.Data)
                Data = r.ReadUInt16Array(NumWords)
                ReadFlash = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses a 500 ms wait. It accepts only a 20-byte reply, read as five UInt32 values, and only
    ''' then replaces mReaderInformation. Any other reply keeps the previous object.
    ''' </summary>
    Public Function GetBootLoaderVersion() As Boolean
        GetBootLoaderVersion = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_fw_version)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp, 500) Then
            If rsp.Data IsNot Nothing AndAlso rsp.Data.Length = 20 Then
                Dim r As ByteReader = New ByteReader(rsp.Data)
                mReaderInformation = New ReaderInformation
                mReaderInformation.BootloaderVersion = r.ReadUInt32.ToString("X").Insert(6, ".").Insert(4, ".").Insert(2, ".")
                mReaderInformation.HardwareVersion = r.ReadUInt32
                ' The eight hex digits are split 4/2/2 with slashes before parsing, so the hex
                ' digits are read as decimal date parts.
                mReaderInformation.ApplicationFWDate = Date.Parse(r.ReadUInt32.ToString("X").Insert(6, "/").Insert(4, "/"))
                mReaderInformation.ApplicationFWVersion = r.ReadUInt32
                mReaderInformation.SupportedProtocols = r.ReadUInt32
                GetBootLoaderVersion = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Success means the reply arrived and its status is 0. ComAndReadIntoVariables calls this
    ''' after reading the bootloader version so that the application firmware is running again.
    ''' </summary>
    Public Function BootFirmware() As Boolean
        BootFirmware = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_boot_firmware)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp) Then
            BootFirmware = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Validates the rate against the BaudRates enum before anything is sent. The local transport
    ''' switches rate only after the reader acknowledges at the old rate, so a failed command leaves
    ''' both sides matched.
    ''' </summary>
    Public Function SetBaudRate(ByVal BaudRate As Int32) As Boolean
        SetBaudRate = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_set_uart_baudrate)
        Dim rsp As MercuryRspFrame = Nothing
        If Not [Enum].IsDefined(GetType(BaudRates), BaudRate) Then
            Throw New ArgumentException("Invalid baud rate", "BaudRate")
        End If

        Dim wr As ByteWriter = New ByteWriter(False)
        wr.Write(BaudRate)
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp) Then
            SetBaudRate = rsp.Status = 0
            If SetBaudRate Then
                Me.mMe.SetBaudRate(BaudRate)
            End If
        End If
    End Function

    Public Function VerifyImageCRC() As Boolean
        VerifyImageCRC = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_verify_image_crc)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp) Then
            VerifyImageCRC = rsp.Status = 0
        End If
    End Function

    Public Function StartBootloader() As Boolean
        StartBootloader = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_start_bootloader)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp) Then
            StartBootloader = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Uses a 500 ms wait. ProgCode changes only on a 1-byte reply, but the result depends only on
    ''' the status, so a zero status with an unexpected length returns True with ProgCode unchanged.
    ''' </summary>
    Public Function GetCurrentProgram(ByRef ProgCode As ProgramCodes) As Boolean
        GetCurrentProgram = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_get_current_program)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp, 500) Then
            If rsp IsNot Nothing AndAlso rsp.Data.Length = 1 Then
                ProgCode = rsp.Data(0)
            End If
            GetCurrentProgram = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Only the Application and UserMemory sectors are accepted; any other sector throws before a
    ''' frame is built. The 30-second wait allows time for the reader to finish erasing.
    ''' </summary>
    Public Function EraseFlashSector(ByVal Password As UInt32, ByVal Sector As FlashMemorySector) As Boolean
        EraseFlashSector = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_erase_flash_sector)
        Dim rsp As MercuryRspFrame = Nothing
        If Sector <> FlashMemorySector.Application AndAlso Sector <> FlashMemorySector.UserMemory Then
            Throw New ArgumentException("Invalid Sector", "Sector")
        End If

        Dim wr As ByteWriter = New ByteWriter(False)
        wr.Write(Password)
        wr.Write(CType(Sector, Byte))
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp, 30000) Then
            EraseFlashSector = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Payload order is password, start address, sector byte, then the raw data bytes. The same two
    ''' sectors are the only ones allowed, and the reply wait is 3000 ms.
    ''' </summary>
    Public Function WriteFlashSector(ByVal Password As UInt32, ByVal StartAddress As UInt32, ByVal Sector As FlashMemorySector, ByVal Data As Byte()) As Boolean
        WriteFlashSector = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_write_flash_sector)
        Dim rsp As MercuryRspFrame = Nothing
        Dim wr As ByteWriter
        If Sector <> FlashMemorySector.Application AndAlso Sector <> FlashMemorySector.UserMemory Then
            Throw New ArgumentException("Invalid Sector", "Sector")
        Else
            wr = New ByteWriter(False)
            wr.Write(Password)
        End If

        wr.Write(StartAddress)
        wr.Write(CType(Sector, Byte))
        wr.Write(Data)
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp, 3000) Then
            WriteFlashSector = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' SectorSize is reset to Nothing first and set only from a 4-byte reply. A success status with
    ''' any other length returns True with a null size.
    ''' </summary>
    Public Function GetSectorSize(ByVal Sector As FlashMemorySector, ByRef SectorSize As UInt32?) As Boolean
        GetSectorSize = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.MFGBL_cmd_get_sector_size)
        Dim rsp As MercuryRspFrame = Nothing
        SectorSize = Nothing

        Dim wr As ByteWriter = New ByteWriter(False)
        wr.Write(CType(Sector, Byte))
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp) Then
            If rsp IsNot Nothing AndAlso rsp.Data.Length = 4 Then
                Dim r As ByteReader = New ByteReader(rsp.Data)
                SectorSize = r.ReadUInt32
            End If
            GetSectorSize = rsp.Status = 0
        End If
    End Function

    Public Function ModifyFlashSector(ByVal Password As UInt32, ByVal StartAddress As UInt32, ByVal Sector As FlashMemorySector, ByVal Data As Byte()) As Boolean
        ModifyFlashSector = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.Write_Flash_Sector)
        Dim rsp As MercuryRspFrame = Nothing
        ' Throws for sectors other than Application and UserMemory before any frame is sent.
        If Sector <> FlashMemorySector.Application AndAlso Sector <> FlashMemorySector.UserMemory Then
            Throw New ArgumentException("Invalid Sector", "Sector")
        End If

        If TxCmdRxRsp(cmd, rsp) Then
            ModifyFlashSector = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Sends the command with no payload; the result is True only on status 0.
    ''' </summary>
    Public Function ClearTagBuffer() As Boolean
        ClearTagBuffer = False
        Dim cmd As New MercuryCmdFrame(CmdCodes.Clear_Tag_ID_Buffer)
        Dim rsp As MercuryRspFrame = Nothing
        If TxCmdRxRsp(cmd, rsp) Then
            ClearTagBuffer = rsp.Status = 0
        End If
    End Function

    ''' <summary>
    ''' Request payload is the search timeout, an option byte, and the metadata flags. The reply
    ''' wait is the search timeout plus 1000 ms, so the reader has time to finish searching before
    ''' the host stops waiting.
    ''' </summary>
    Public Function ReadTagSingle(ByRef EPCTagData As RFIDTag, ByVal Flags As MetaDataFlags, ByVal Timeout_ms As UInt16) As Boolean
        ReadTagSingle = False

        Dim Cmd As New MercuryCmdFrame(CmdCodes.Single_Read_Tag_Id)
        Dim Rsp As MercuryRspFrame = Nothing
        Dim Metadata_Flags As Byte

        Dim WriteData As New ByteWriter(False)
        WriteData.Write(Timeout_ms)
        ' Bit 4 (value 16) tells the reader that a metadata flag word follows.
        Metadata_Flags = 16
        WriteData.Write(Metadata_Flags) 'Optional Metadata Fields Below Are Chosen - Top 3 Bits are Reserved, Bit 4 is for Optional Metadata Fields Always be "1"
        WriteData.Write(CType(Flags, UInt16))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp, CUShort(Timeout_ms + 1000)) Then

            If Not Rsp Is Nothing AndAlso Rsp.Status = StatusCode.Success Then

                Dim ReadData As New ByteReader(Rsp.Data)

                Metadata_Flags = ReadData.ReadByte
                ' VB evaluates the shift before And, so this tests bit 4. When the bit is set, the
                ' flags echoed by the reader replace the requested ones, and all parsing below
                ' follows the reader's flags.
                If (Metadata_Flags >> 4 And 1) = 1 Then
                    Flags = CType(ReadData.ReadUInt16, MetaDataFlags)
                End If

                ' Fields are read in a fixed order and each is present only if its flag is set.
                ' Skipping or reordering any read shifts every later field, including the EPC.
                EPCTagData = New RFIDTag()

                If (Flags And MetaDataFlags.ReadCount) = MetaDataFlags.ReadCount Then
                    EPCTagData.ReadCount = ReadData.ReadByte
                End If

                If (Flags And MetaDataFlags.RSSI) = MetaDataFlags.RSSI Then
                    EPCTagData.RSSI = ReadData.ReadSByte
                End If

                If (Flags And MetaDataFlags.AntennaID) = MetaDataFlags.AntennaID Then
                    EPCTagData.SetLogicalAntenna(ReadData.ReadByte)
                End If

                If (Flags And MetaDataFlags.Frequency) = MetaDataFlags.Frequency Then
                    ' Frequency, phase and GPIO are consumed and discarded here to keep the reader
                    ' position aligned. GetTagsInBuffer, by contrast, stores frequency and phase.
                    ReadData.ReadBytes(3)
                End If

                If (Flags And MetaDataFlags.TimeStamp) = MetaDataFlags.TimeStamp Then
                    EPCTagData.TimeStamp = ReadData.ReadUInt32
                End If

                If (Flags And MetaDataFlags.PHASE) = MetaDataFlags.PHASE Then
                    ReadData.ReadUInt16()
                End If

                If (Flags And MetaDataFlags.PROTOCOL) = MetaDataFlags.PROTOCOL Then
                    EPCTagData.ProtocolID = ReadData.ReadByte
                End If

                If (Flags And MetaDataFlags.TagData) = MetaDataFlags.TagData Then
                    EPCTagData.TagDataLength = ReadData.ReadUInt16
                    Dim tempTagDataLengthInWords As Integer
                    ' The tag-data length is in bits, so dividing by 8 and then by 2 gives 16-bit
                    ' words; for example, 64 bits gives 4 words.
                    tempTagDataLengthInWords = EPCTagData.TagDataLength \ BYTE_SIZE \ 2
                    EPCTagData.TagData = ReadData.ReadUInt16Array(tempTagDataLengthInWords)
                End If

                If (Flags And MetaDataFlags.GPIO) = MetaDataFlags.GPIO Then
                    ReadData.ReadByte()
                End If

                'Read EPC (Tag ID)
                Dim tempEPCLengthInWords As Integer
                ' Everything left except the trailing 2-byte CRC is treated as EPC. For example,
                ' 14 remaining bytes give 6 words, and then the CRC is read.
                tempEPCLengthInWords = CInt(ReadData.BytesRemaining - 2) \ 2   'Assume only EPC data is remaining in the payload
                Dim tempEPCData As UInt16()
                tempEPCData = ReadData.ReadUInt16Array(tempEPCLengthInWords)
                Dim tempEPCControlWord As UInt16
                ' The reply carries no protocol-control word, so one is built from the word count
                ' before EPCEncodingFactory decodes the EPC.
                tempEPCControlWord = EPCglobal.TDS.Functions.EncodeProtocolControl(CInt(tempEPCLengthInWords), False, 0)
                EPCTagData.EPCData = EPCEncodingFactory.Create(tempEPCControlWord, tempEPCData)

                'Read EPCCRC
                EPCTagData.EPCCRC = ReadData.ReadUInt16

            End If
            ' The result comes from the status alone. On a nonzero status EPCTagData is left
            ' untouched, and on success it always holds a new tag.
            ReadTagSingle = Rsp.Status = 0
        End If
    End Function

    Public Function ReadTagMultiple(ByVal Timeout_ms As UInt16, ByRef NumTagsRead As Byte) As Boolean
        ' Passes a zero antenna selection, which sets no search flags.
        Return ReadTagMultiple(0, Timeout_ms, NumTagsRead)
    End Function

    ''' <summary>
    ''' Payload is the search flags and then the timeout, with a reply wait of the timeout plus 1000
    ''' ms. A TagIdBufferFull status also counts as success, because tags were still read;
    ''' NumTagsRead changes only on a 1-byte reply.
    ''' </summary>
    Public Function ReadTagMultiple(ByVal SearchFlags As AntennaSelection, ByVal Timeout_ms As UInt16, ByRef NumTagsRead As Byte) As Boolean
        ReadTagMultiple = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Multi_Read_Tag_Id)
        Dim Rsp As MercuryRspFrame = Nothing
        NumTagsRead = 0

        Dim WriteData As New ByteWriter(False)
        WriteData.Write(CType(SearchFlags, UInt16))
        WriteData.Write(Timeout_ms)

        Cmd.SetData(WriteData.Data)
        If TxCmdRxRsp(Cmd, Rsp, Timeout_ms + 1000) Then
            If Rsp IsNot Nothing Then
                If Rsp.Data.Length = 1 Then
                    NumTagsRead = Rsp.Data(0)
                End If
                ReadTagMultiple = Rsp.Status = StatusCode.Success OrElse Rsp.Status = StatusCode.TagIdBufferFull
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds an embedded read sequence with option byte 0, the search flags with OptionalTagData
    ''' added, the timeout, a loop count of 1, subcommand type 9, the Read_Tag_Data command code,
    ''' and a zero inner timeout. An antenna count of 0 then precedes the bank, word pointer and
    ''' word count.
    ''' </summary>
    Public Function ReadTagMultipleWithData(ByVal SearchFlags As AntennaSelection, ByVal Membank As MemoryBank, ByVal WordPtr As UInt32, ByVal WordCount As Byte, ByVal Timeout_ms As UInt16, ByRef NumTagsRead As Byte) As Boolean
        ReadTagMultipleWithData = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Multi_Read_Tag_Id)
        Dim Rsp As MercuryRspFrame = Nothing
        NumTagsRead = 0

        Dim WriteData As New ByteWriter(False)
        WriteData.Write(CType(0, Byte))

        WriteData.Write(CType((SearchFlags Or AntennaSelection.OptionalTagData), UInt16))
        WriteData.Write(Timeout_ms)
        WriteData.Write(CType(1, Byte)) 'loop count
        WriteData.Write(CType(9, Byte)) 'type of subcommand to follow
        WriteData.Write(CType(CmdCodes.Read_Tag_Data, Byte))
        WriteData.Write(CType(0, UInt16)) 'timeout value (ignored by reader) 

        WriteData.Write(CType(0, Byte)) 'Antenna count

        WriteData.Write(CType(Membank, Byte))
        WriteData.Write(WordPtr)
        WriteData.Write(WordCount)

        Cmd.SetData(WriteData.Data)
        ' No timeout is passed, so the host waits only the default 2500 ms whatever Timeout_ms is.
        If TxCmdRxRsp(Cmd, Rsp) Then
            If Rsp IsNot Nothing Then
                ' The tag count is taken from the fourth reply byte, but only from replies of 10
                ' bytes or more; shorter replies leave it at 0.
                If Rsp.Data.Length >= 10 Then
                    NumTagsRead = Rsp.Data(3)
                End If
                ReadTagMultipleWithData = Rsp.Status = StatusCode.Success OrElse Rsp.Status = StatusCode.TagIdBufferFull
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the same embedded read as ReadTagMultipleWithData, except that the filter's select
    ''' options replace the leading zero byte. The access password follows the timeout, and the
    ''' filter's frame data is inserted before the loop count when the filter has any.
    ''' </summary>
    Public Function ReadTagMultipleWithTagFilterWithData(ByVal SearchFlags As AntennaSelection, ByVal TagFilter As SelectFilter, ByVal AccessPassword As UInt32, ByVal Membank As MemoryBank, ByVal WordPtr As UInt32, ByVal WordCount As Byte, ByVal Timeout_ms As UInt16, ByRef NumTagsRead As Byte) As Boolean
        ReadTagMultipleWithTagFilterWithData = False

        Dim Cmd As New MercuryCmdFrame(CmdCodes.Multi_Read_Tag_Id)
        Dim Rsp As MercuryRspFrame = Nothing
        Dim WriteData As ByteWriter

        WriteData = New ByteWriter(False)
        WriteData.Write(CType(TagFilter.SelectOptions, Byte))
        WriteData.Write(CType((SearchFlags Or AntennaSelection.OptionalTagData), UInt16))
        WriteData.Write(Timeout_ms)
        WriteData.Write(AccessPassword)

        If (TagFilter.HasFrameData) Then
            WriteData.Write(TagFilter.GetDataForFrame())
        End If

        WriteData.Write(CType(1, Byte)) 'loop count
        WriteData.Write(CType(9, Byte)) 'type of subcommand to follow
        WriteData.Write(CType(CmdCodes.Read_Tag_Data, Byte))
        WriteData.Write(CType(0, UInt16)) 'timeout value (ignored by reader) 

        WriteData.Write(CType(0, Byte)) 'Antenna count

        WriteData.Write(CType(Membank, Byte))
        WriteData.Write(WordPtr)
        WriteData.Write(WordCount)

        Cmd.SetData(WriteData.Data)
        If TxCmdRxRsp(Cmd, Rsp) Then
            If Rsp IsNot Nothing Then
                ' A reply of 4 bytes or more gives the count from its fourth byte. For a shorter
                ' reply, only TagIdBufferFull counts as success and NumTagsRead keeps whatever
                ' value the caller passed in.
                If Rsp.Data.Length >= 4 Then
                    NumTagsRead = Rsp.Data(3)
                    ReadTagMultipleWithTagFilterWithData = Rsp.Status = StatusCode.Success OrElse Rsp.Status = StatusCode.TagIdBufferFull
                Else
                    If Rsp.Status = StatusCode.TagIdBufferFull Then
                        ReadTagMultipleWithTagFilterWithData = True
                    Else
                        ReadTagMultipleWithTagFilterWithData = False
                    End If
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Payload is the timeout, option byte 0, bank, 4-byte word pointer and word count. The reply
    ''' is one option byte followed by the words; for example, 4 words need a 9-byte reply.
    ''' </summary>
    Public Function ReadTagData(ByVal MemBank As MemoryBank, ByVal WordPointer As UInt32, ByVal WordCount As Byte, ByRef Data As UInt16(), ByVal Timeout_ms As UInt16) As Boolean
        ReadTagData = False
        Dim cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Read_Tag_Data)
        Dim rsp As MercuryRspFrame = Nothing

        Dim wr As ByteWriter = New ByteWriter(False)
        wr.Write(Timeout_ms)
        wr.Write(CType(0, Byte))
        wr.Write(CType(MemBank, Byte))
        wr.Write(WordPointer)
        wr.Write(WordCount)
        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp, ACP_MAX_TIMEOUT) Then
            ' A reply of any other length leaves Data unchanged, yet the method can still return
            ' True on a success status.
            If rsp IsNot Nothing AndAlso rsp.Data.Length = (1 + WordCount * 2) Then
                Dim r As ByteReader = New ByteReader(rsp.Data)
                r.ReadByte()
                Data = r.ReadUInt16Array(WordCount)
            End If
            ReadTagData = rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' The tag count is the write index minus the read index; for example, read 3 and write 10
    ''' gives 7. It is 0 when the query fails.
    ''' </summary>
    Public Function GetNumberTagsInBuffer(ByRef TagsInBuffer As Integer) As Boolean
        Dim nRead As UShort = 0
        Dim nWrite As UShort = 0
        Dim retVal As Boolean = False

        TagsInBuffer = 0

        If GetNumberTagsInBuffer(nRead, nWrite) = True Then
            TagsInBuffer = nWrite - nRead
            retVal = True
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' The two indices change only on a 4-byte reply, read as read index then write index.
    ''' </summary>
    Public Function GetNumberTagsInBuffer(ByRef ReadIndex As UInt16, ByRef WriteIndex As UInt16) As Boolean
        GetNumberTagsInBuffer = False
        Dim cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Get_Number_Tags_In_Buffer)
        Dim rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(cmd, rsp) Then
            If Not rsp Is Nothing AndAlso rsp.Data.Length = 4 Then
                Dim r As ByteReader = New ByteReader(rsp.Data)
                ReadIndex = r.ReadUInt16
                WriteIndex = r.ReadUInt16
            End If
            GetNumberTagsInBuffer = rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Request payload is the metadata flags and a reserved zero byte. TagList is always replaced
    ''' with a new list, so on failure it is empty rather than Nothing.
    ''' </summary>
    Public Function GetTagsInBuffer(ByVal Flags As MetaDataFlags, ByRef TagList As List(Of RFIDTag)) As Boolean
        Dim IsSuccess As Boolean = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Get_Tag_ID_Buffer)
        Dim Rsp As MercuryRspFrame = Nothing

        TagList = New List(Of RFIDTag)

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(Flags, UInt16))   'Metadata flags
        WriteData.Write(CType(0, Byte))  'reserved
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length >= 4 Then
                Dim ReadData As New ByteReader(Rsp.Data)

                'Get number of tags in buffer
                ReadData.ReadUInt16()
                ' The first three reply bytes are skipped; the fourth is the number of tag records
                ' that follow.
                ReadData.ReadByte()
                Dim NumberOfTagsInBuffer As Byte = CByte(ReadData.ReadByte())

                If NumberOfTagsInBuffer > 0 Then

                    ' The loop stops at the end of the data or once the reported count is reached,
                    ' whichever comes first. Each record is parsed using the requested flags,
                    ' because this reply does not echo them.
                    Do While Not ReadData.EndOfData
                        Dim OneTagInfo As RFIDTag = New RFIDTag()

                        If (Flags And MetaDataFlags.ReadCount) = MetaDataFlags.ReadCount Then
                            OneTagInfo.ReadCount = ReadData.ReadByte
                        End If

                        If (Flags And MetaDataFlags.RSSI) = MetaDataFlags.RSSI Then
                            OneTagInfo.RSSI = ReadData.ReadSByte
                        End If

                        If (Flags And MetaDataFlags.AntennaID) = MetaDataFlags.AntennaID Then
                            OneTagInfo.SetLogicalAntenna(ReadData.ReadByte)
                        End If

                        If (Flags And MetaDataFlags.Frequency) = MetaDataFlags.Frequency Then
                            ' Three bytes combined as a big-endian 24-bit value; for example,
                            ' bytes 1, 2 and 3 give 65536 + 512 + 3 = 66051.
                            OneTagInfo.Frequency = CUInt((CUInt(ReadData.ReadByte) << 16) + (CUInt(ReadData.ReadByte) << 8) + (CUInt(ReadData.ReadByte)))
                        End If

                        If (Flags And MetaDataFlags.TimeStamp) = MetaDataFlags.TimeStamp Then
                            OneTagInfo.TimeStamp = ReadData.ReadUInt32
                        End If

                        If (Flags And MetaDataFlags.PHASE) = MetaDataFlags.PHASE Then
                            OneTagInfo.Phase = ReadData.ReadUInt16()
                        End If

                        If (Flags And MetaDataFlags.PROTOCOL) = MetaDataFlags.PROTOCOL Then
                            OneTagInfo.ProtocolID = ReadData.ReadByte
                        End If

                        If (Flags And MetaDataFlags.TagData) = MetaDataFlags.TagData Then
                            OneTagInfo.TagDataLength = ReadData.ReadUInt16
                            ' The length is in bits, so dividing by 16 gives words; for example,
                            ' 96 bits gives 6 words.
                            Dim tempLengtWords As Integer = OneTagInfo.TagDataLength \ 16
                            OneTagInfo.TagData = ReadData.ReadUInt16Array(tempLengtWords)
                        End If

                        If (Flags And MetaDataFlags.GPIO) = MetaDataFlags.GPIO Then
                            ReadData.ReadByte()
                        End If

                        'Read EPC Data
                        Dim tempEPCLength As UInt16 = ReadData.ReadUInt16()
                        Dim tempEPCControlWord As UInt16 = ReadData.ReadUInt16()
                        ' The EPC length in bits includes the 16-bit control word and the 16-bit
                        ' CRC, so 32 is removed first. For example, 128 bits gives (128 - 32) \ 16
                        ' = 6 EPC words.
                        Dim tempEPCLengthInWords As Integer = (tempEPCLength - 32) \ 16
                        Dim tempEPCData As UInt16() = ReadData.ReadUInt16Array(tempEPCLengthInWords)

                        OneTagInfo.EPCData = EPCEncodingFactory.Create(tempEPCControlWord, tempEPCData)

                        OneTagInfo.EPCCRC = ReadData.ReadUInt16

                        TagList.Add(OneTagInfo)

                        If TagList.Count >= NumberOfTagsInBuffer Then
                            Exit Do
                        End If

                    Loop

                End If

            End If
            IsSuccess = Rsp.Status = StatusCode.Success
        End If

        Return IsSuccess

    End Function

    ''' <summary>
    ''' Throws for a bank outside the MemoryBank enum. Payload order is timeout, select options,
    ''' word pointer, bank, access password, optional filter frame data, and then the words to
    ''' write. The host waits the default 2500 ms.
    ''' </summary>
    Public Function C1G2WriteMemoryBank(ByVal WordPointer As UInt32, ByVal Bank As MemoryBank, ByVal AccessPassword As UInt32, ByVal TagFilter As SelectFilter, ByVal Data As UInt16(), ByVal Timeout_ms As UInt16) As Boolean
        C1G2WriteMemoryBank = False

        Dim Cmd As MercuryCmdFrame
        Dim Rsp As MercuryRspFrame = Nothing
        Dim WriteData As ByteWriter

        If Not [Enum].IsDefined(GetType(MemoryBank), Bank) Then
            Throw New ArgumentOutOfRangeException("Bank", "Invalid memory bank")
        Else
            Cmd = New MercuryCmdFrame(CmdCodes.Gen2_Write_Tag_Data)

            WriteData = New ByteWriter

            WriteData.Write(Timeout_ms)
            WriteData.Write(CType(TagFilter.SelectOptions, Byte))
            WriteData.Write(WordPointer)

            WriteData.Write(CType(Bank, Byte))
        End If

        WriteData.Write(AccessPassword)

        If (TagFilter.HasFrameData) Then
            WriteData.Write(TagFilter.GetDataForFrame())
        End If

        WriteData.Write(Data)

        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            C1G2WriteMemoryBank = Rsp.Status = StatusCode.Success
        End If

    End Function

    ''' <summary>
    ''' The unfiltered overload sends a fixed timeout of 250 and option byte 5 in place of the
    ''' caller's timeout and filter. The remaining fields follow the same order as the filtered
    ''' overload.
    ''' </summary>
    Public Function C1G2WriteMemoryBank(ByVal WordPointer As UInt32, ByVal Bank As MemoryBank, ByVal AccessPassword As UInt32, ByVal Data As UInt16()) As Boolean
        C1G2WriteMemoryBank = False

        Dim Cmd As MercuryCmdFrame
        Dim Rsp As MercuryRspFrame = Nothing
        Dim WriteData As ByteWriter

        If Not [Enum].IsDefined(GetType(MemoryBank), Bank) Then
            Throw New ArgumentOutOfRangeException("Bank", "Invalid memory bank")
        Else
            Cmd = New MercuryCmdFrame(CmdCodes.Gen2_Write_Tag_Data)
            WriteData = New ByteWriter

            WriteData.Write(CType(250, UInt16))
            WriteData.Write(CType(5, Byte))
            WriteData.Write(WordPointer)
        End If

        WriteData.Write(CType(Bank, Byte))
        WriteData.Write(AccessPassword)
        WriteData.Write(Data)

        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            C1G2WriteMemoryBank = Rsp.Status = StatusCode.Success
        End If

    End Function

    ''' <summary>
    ''' Payload is the timeout, a zero word, and the new EPC words. The host waits the timeout plus
    ''' 1000 ms.
    ''' </summary>
    Public Function C1G2WriteTagEPC(ByVal EPCData As UInt16(), ByVal Timeout_ms As UInt16) As Boolean
        C1G2WriteTagEPC = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Gen2_Write_Tag)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter
        WriteData.Write(Timeout_ms)
        WriteData.Write(CUShort(0))
        WriteData.Write(EPCData)

        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp, CUShort(Timeout_ms + 1000)) Then
            C1G2WriteTagEPC = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Sends a fixed 500 ms command timeout, the filter options, the kill password, and a zero
    ''' byte, followed by the filter's frame data when present.
    ''' </summary>
    Public Function C1G2KillTag(ByVal KillPassword As UInt32, ByVal TagFilter As SelectFilter) As Boolean
        C1G2KillTag = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Gen2_Kill_Tag)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter
        WriteData.Write(CUShort(500))
        WriteData.Write(CType(TagFilter.SelectOptions, Byte))
        WriteData.Write(KillPassword)
        WriteData.Write(CType(0, Byte))

        If (TagFilter.HasFrameData) Then
            WriteData.Write(TagFilter.GetDataForFrame())
        End If

        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            C1G2KillTag = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function C1G2LockTag(ByVal AccessPassword As UInt32, ByVal MaskBits As UInt16, ByVal ActionBits As UInt16, ByVal TagFilter As SelectFilter, ByVal Timeout_ms As UInt16) As Boolean
        Dim retVal As Boolean = False
        Dim cmd As MercuryCmdFrame
        Dim rsp As MercuryRspFrame = Nothing
        Dim wr As ByteWriter

        ' A filter that selects by access password is refused with an exception, because the
        ' access password already has its own field in this frame.
        If TagFilter.SelectOptions = SelectContents.AccessPassword Then
            Throw New Exception("TagFilter content cannot contain AccessPassword")
        Else
            cmd = New MercuryCmdFrame(CmdCodes.Gen2_Lock_Tag)

            wr = New ByteWriter
            'lock tag ignores this timeout value
            wr.Write(Timeout_ms)
            wr.Write(CType(TagFilter.SelectOptions, Byte))
            wr.Write(AccessPassword)
            wr.Write(MaskBits)
        End If

        wr.Write(ActionBits)

        If (TagFilter.HasFrameData) Then
            wr.Write(TagFilter.GetDataForFrame())
        End If

        cmd.SetData(wr.Data)

        If TxCmdRxRsp(cmd, rsp) Then
            retVal = rsp.Status = StatusCode.Success
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' The frame layout depends on isM6eFamily. The family layout sends three bytes [0, Tx, Rx];
    ''' otherwise two bytes [130, Tx] are sent and RxPort is ignored. If the family check never ran,
    ''' the second layout is used.
    ''' </summary>
    Public Function SetSingleTagAntennaPort(ByVal TxPort As Antennas, ByVal RxPort As Antennas) As Boolean
        SetSingleTagAntennaPort = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Set_Antenna_Port)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        If isM6eFamily Then
            WriteData.Write(CByte(0)) 'Antenna detection port for M6e, A & Q
        Else
            WriteData.Write(CByte(130)) ' CMD config for tx only non-detect for M5 and Micro (MM)
        End If
        WriteData.Write(CType(TxPort, Byte))
        If isM6eFamily Then
            WriteData.Write(CType(RxPort, Byte)) 'Adding Rx port for M6e,A,Q & MM
        End If
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetSingleTagAntennaPort = Rsp.Status = StatusCode.Success

        End If
    End Function

    ''' <summary>
    ''' Same layout as SetSingleTagAntennaPort, but the family layout starts with 2 instead of 0.
    ''' The non-family layout is identical to the single-tag one.
    ''' </summary>
    Public Function SetMultiTagAntennaPort(ByVal TxPort As Antennas, ByVal RxPort As Antennas) As Boolean
        SetMultiTagAntennaPort = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Set_Antenna_Port)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        If isM6eFamily Then
            WriteData.Write(CByte(2)) 'Antenna detection port for M6e, A & Q
        Else
            WriteData.Write(CByte(130)) ' CMD config for tx only non-detect for M5 and Micro (MM)
        End If
        WriteData.Write(CType(TxPort, Byte))
        If isM6eFamily Then
            WriteData.Write(CType(RxPort, Byte)) 'Adding Rx port for M6e,A,Q & MM
        End If
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetMultiTagAntennaPort = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' This function Setup the Selected Antenna into the Reader,
    ''' provided the Antennas are connected to the reader.
    ''' </summary>
    ''' <param name="LogicalAnts">List of Logical Antennas with enabled Flag.</param>
    ''' <returns>bool specifying whether the setting of the Selected Antennas was ascknowledged
    ''' by the Reader.</returns>
    ''' <remarks> This method doesn't care about the Power that are needed to be applied to different Antennas.
    ''' This method also, doesn't check whether a Logical Antenna is connected to a Physical Antenna or not.
    ''' </remarks>
    Public Function SetMultiAntennaSearchConfigurations(ByVal LogicalAnts As List(Of LogicalAntenna)) As Boolean
        SetMultiAntennaSearchConfigurations = False
        Dim Flag As Boolean = False

        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Set_Antenna_Port)
        Dim Rsp As MercuryRspFrame = Nothing

        ' A null or empty list returns False without contacting the reader.
        If LogicalAnts Is Nothing OrElse LogicalAnts.Count < 1 Then
            Return False
        End If

        Dim WriteData As ByteWriter = New ByteWriter(False)
        If isM6eFamily Then
            WriteData.Write(CByte(2)) 'Antenna detection port for M6e, A & Q
        Else
            WriteData.Write(CByte(130)) ' CMD config for tx only non-detect for M5 and Micro (MM)
        End If
        ' Appends one entry per logical antenna in list order: Tx then Rx for the family layout,
        ' or Tx only otherwise. Two antennas give [2, tx1, rx1, tx2, rx2] or [130, tx1, tx2].
        For Each ant As LogicalAntenna In LogicalAnts
            WriteData.Write(ant.TxAntenna)
            If isM6eFamily Then
                WriteData.Write(ant.RxAntenna) 'Adding Rx port for M6e,A,Q & MM
            End If
        Next
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            Flag = Rsp.Status = StatusCode.Success
        End If
        Return Flag
    End Function

    ''' <summary>
    ''' Power is in hundredths of a dBm; for example, 3000 requests 30.00 dBm. No range check is
    ''' made here against MinTxPower_dBm or MaxTxPower_dBm.
    ''' </summary>
    Public Function SetReadTxPower(ByVal TxPower_cdBm As UInt16) As Boolean
        SetReadTxPower = False
        Dim Cmd As MercuryCmdFrame = New MercuryCmdFrame(CmdCodes.Set_Read_Tx_Power)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(TxPower_cdBm)
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetReadTxPower = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetWriteTxPower(ByVal TxPower_cdBm As UInt16) As Boolean
        SetWriteTxPower = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Write_Tx_Power)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(TxPower_cdBm)

        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetWriteTxPower = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetCurrentTagProtocol(ByVal CurrentProtocol As UInt16) As Boolean
        SetCurrentTagProtocol = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Tag_Protocol)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CurrentProtocol)
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetCurrentTagProtocol = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetFrequencyHopTable(ByVal HopTable As UInt32()) As Boolean
        SetFrequencyHopTable = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Frequency_Hop_Table)
        Dim Rsp As MercuryRspFrame = Nothing

        ' More than 62 entries throw before anything is sent. Each entry is written as 4 bytes, so
        ' the largest table is 248 bytes.
        If HopTable.Length > 62 Then
            Throw New ArgumentOutOfRangeException("HopTable", "Frequencies in HopTable should be <= 62")
        End If

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(HopTable)
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetFrequencyHopTable = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Shares the hop-table command code. The leading option byte 1 marks the payload as a hop time
    ''' rather than a frequency list.
    ''' </summary>
    Public Function SetRegulatoryHopTime(ByVal RegulatoryHopTime_ms As UInt32) As Boolean
        SetRegulatoryHopTime = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Frequency_Hop_Table)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(1, Byte)) 'Set Hop Tab
        WriteData.Write(RegulatoryHopTime_ms)
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetRegulatoryHopTime = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetUserGPOutputs(ByVal Output As GPOutput, ByVal Value As Boolean) As Boolean
        SetUserGPOutputs = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_User_GPO)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(Output, Byte))
        WriteData.Write(CType(Value, Boolean))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetUserGPOutputs = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetUserGPOutputs(ByRef Outputs As Boolean()) As Boolean
        GetUserGPOutputs = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_User_GPO)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            ' Outputs is resized to two entries only on a 2-byte reply.
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 2 Then
                Dim ReadData As ByteReader = New ByteReader(Rsp.Data)
                ReDim Outputs(1)
                Outputs(0) = ReadData.ReadBoolean()
                Outputs(1) = ReadData.ReadBoolean()
            End If
            GetUserGPOutputs = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetCurrentRegion(ByVal Region As RegionCodes) As Boolean
        SetCurrentRegion = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Region)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(Region, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetCurrentRegion = Rsp.Status = StatusCode.Success
        End If

        ' A region change alters the power limits, so they are fetched again. The result is
        ' True only if both commands succeed. mCurrentRegion is updated on success, so
        ' MinTxPower_dBm and MaxTxPower_dBm report the new region's limits.
        If SetCurrentRegion = True Then
            mCurrentRegion = Region
            ' Update the power limits for the new region
            SetCurrentRegion = GetReadTxPower(Nothing, mMaxTxPower_cdBm, mMinTxPower_cdBm)
        End If
    End Function

    Public Function SetPowerMode(ByVal PMode As PowerMode) As Boolean
        SetPowerMode = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Power_Mode)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(PMode, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetPowerMode = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetUserMode(ByVal Mode As UserMode) As Boolean
        SetUserMode = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_User_Mode)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(Mode, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetUserMode = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function SetReaderConfiguration(ByVal ConfigCode As ReaderConfigCode, ByVal Value As Byte) As Boolean
        SetReaderConfiguration = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Reader_Configuration)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        ' The leading 1 is an option byte placed before the key and value, matching the request in
        ' GetReaderConfiguration.
        WriteData.Write(CByte(1))
        WriteData.Write(CType(ConfigCode, Byte))
        WriteData.Write(CType(Value, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetReaderConfiguration = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Each optional byte is appended only when it has a value. With both present the payload is 4
    ''' bytes, and with neither it is 2.
    ''' </summary>
    Public Function SetProtocolConfiguration(ByVal Protocol As ProtocolValue, ByVal Parameter As Byte, ByVal ParamOption As Byte?, ByVal Value As Byte?) As Boolean
        SetProtocolConfiguration = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Set_Protocol_Configuration)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CType(Protocol, Byte))
        WriteData.Write(CByte(Parameter))
        If ParamOption.HasValue Then
            WriteData.Write(CByte(ParamOption.Value))
        End If
        If Value.HasValue Then
            WriteData.Write(CByte(Value.Value))
        End If
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            SetProtocolConfiguration = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Data receives the raw reply bytes unchanged, whatever the status; the caller parses them.
    ''' </summary>
    Public Function GetHardwareVersion(ByVal Flags As Byte, ByRef Data As Byte()) As Boolean
        GetHardwareVersion = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_HW_Version)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(0))
        WriteData.Write(CByte(Flags))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            Data = Rsp.Data
            GetHardwareVersion = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetSerialNumber(ByRef SerialNumber As String) As Boolean
        'Data Buffer
        Dim data As Byte() = Nothing
        Dim tagSize As Byte = 0

        SerialNumber = Nothing

        ' Requests the serial-number bank. Byte 3 of the reply holds the string length, and the
        ' reply must be exactly that length plus 4 header bytes; for example, length 10 needs 14
        ' bytes. A length mismatch returns False with SerialNumber still Nothing.
        If GetHardwareVersion(&H40, data) Then ' Get the 3rd bank (serial number). Another way to say this is only get the packed information structure from 3rd bank.
            tagSize = data(3)  ' Get the size of the 3rd bank
            If data.Length = tagSize + 4 Then

                SerialNumber = Encoding.UTF8.GetString(ArrayEx.GetSubset(data, 4, tagSize)) ' Get the string. Don't encode the first four bytes of the packed info array
                Return True
            End If
        Else
            Return False
        End If

    End Function

    Public Function GetAntennaConfiguration(ByVal TxPort As Antennas, ByVal RxPort As Antennas) As Boolean
        GetAntennaConfiguration = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Antenna_Port)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(0))
        WriteData.Write(CType(TxPort, Byte))
        WriteData.Write(CType(RxPort, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            GetAntennaConfiguration = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' All outputs are zeroed first, so any failure leaves zeros. Option byte 1 asks for the limits
    ''' as well; a 7-byte reply holds a levels byte and three Int16 values, and the limits are read
    ''' only when the levels byte is 1.
    ''' </summary>
    Public Function GetReadTxPower(ByRef TxPower_cdBm As Int16, ByRef MaxTxPower_cdBm As Int16, ByRef MinTxPower_cdBm As Int16) As Boolean
        GetReadTxPower = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Read_Tx_Power)
        Dim Rsp As MercuryRspFrame = Nothing
        TxPower_cdBm = 0
        MaxTxPower_cdBm = 0
        MinTxPower_cdBm = 0
        Dim WriteData As ByteWriter = New ByteWriter(False)

        WriteData.Write(CByte(1))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 7 Then
                Dim ReadData As New ByteReader(Rsp.Data)

                Dim levels As Byte = ReadData.ReadByte()
                TxPower_cdBm = ReadData.ReadInt16()
                If levels = 1 Then
                    MaxTxPower_cdBm = ReadData.ReadInt16()
                    MinTxPower_cdBm = ReadData.ReadInt16()
                End If
            End If
            GetReadTxPower = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Reads a reply of at least 3 bytes. The current power comes after the levels byte, and any
    ''' limits that follow are read and discarded.
    ''' </summary>
    Public Function GetWriteTxPower(ByRef TxPower_cdBm As UInt16) As Boolean
        GetWriteTxPower = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Write_Tx_Power)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(1))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length >= 3 Then
                Dim ReadData As ByteReader = New ByteReader(Rsp.Data)

                Dim levels As Byte = ReadData.ReadByte()
                TxPower_cdBm = ReadData.ReadUInt16()
                If levels = 1 Then
                    ReadData.ReadUInt16()
                    ReadData.ReadUInt16()
                End If
            End If
            GetWriteTxPower = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' CurrentProtocol changes only on a 2-byte reply; otherwise it keeps the caller's value.
    ''' </summary>
    Public Function GetCurrentTagProtocol(ByRef CurrentProtocol As ApplicationProtocol) As Boolean
        GetCurrentTagProtocol = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Tag_Protocol)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 2 Then
                Dim ReadData As ByteReader = New ByteReader(Rsp.Data)
                CurrentProtocol = CType(ReadData.ReadUInt16(), ApplicationProtocol)
            End If
            GetCurrentTagProtocol = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetFrequencyHopTable(ByRef HopTable As UInt32()) As Boolean
        GetFrequencyHopTable = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Frequency_Hop_Table)
        Dim Rsp As MercuryRspFrame = Nothing
        HopTable = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing Then
                Dim ReadData As New ByteReader(Rsp.Data)
                ' Every 4 bytes give one frequency, and leftover bytes are ignored; for example,
                ' 14 bytes give 3 entries. HopTable is Nothing unless a reply arrived.
                HopTable = ReadData.ReadUInt32Array(Rsp.Data.Length \ 4)
            End If
            GetFrequencyHopTable = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Uses the same option byte 1 as SetRegulatoryHopTime. A 5-byte reply holds the echoed option
    ''' byte followed by the UInt32 hop time.
    ''' </summary>
    Public Function GetRegulatoryHopTime(ByRef RegulatoryHopTime_ms As UInt32) As Boolean
        GetRegulatoryHopTime = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Frequency_Hop_Table)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(1))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 5 Then
                Dim ReadData As New ByteReader(Rsp.Data)

                ReadData.ReadByte()
                RegulatoryHopTime_ms = ReadData.ReadUInt32
            End If
            GetRegulatoryHopTime = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Both inputs are reset to False and set only from a 2-byte reply.
    ''' </summary>
    Public Function GetUserGPInputs(ByRef Input1 As Boolean, ByRef Input2 As Boolean) As Boolean
        GetUserGPInputs = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_User_GPI)
        Dim Rsp As MercuryRspFrame = Nothing
        Input1 = False
        Input2 = False

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 2 Then
                Dim ReadData As New ByteReader(Rsp.Data)
                Input1 = ReadData.ReadBoolean
                Input2 = ReadData.ReadBoolean
            End If
            GetUserGPInputs = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Region changes only on a 1-byte reply. ComAndReadIntoVariables passes mCurrentRegion here,
    ''' so a failed query leaves it UNSPEC.
    ''' </summary>
    Public Function GetCurrentRegion(ByRef Region As RegionCodes) As Boolean
        GetCurrentRegion = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Region)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                Region = CType(Rsp.Data(0), RegionCodes)
            End If
            GetCurrentRegion = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetPowerMode(ByRef PMode As PowerMode) As Boolean
        GetPowerMode = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Power_Mode)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                PMode = CType(Rsp.Data(0), PowerMode)
            End If
            GetPowerMode = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetUserMode(ByRef Mode As UserMode) As Boolean
        GetUserMode = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_User_Mode)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                Mode = CType(Rsp.Data(0), UserMode)
            End If
            GetUserMode = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Sends option byte 1 and the key. Value changes only when the reply is a single byte.
    ''' </summary>
    Public Function GetReaderConfiguration(ByVal ConfigCode As ReaderConfigCode, ByRef Value As Byte) As Boolean
        GetReaderConfiguration = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Reader_Configuration)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(1))
        WriteData.Write(CType(ConfigCode, Byte))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                Value = Rsp.Data(0)
            End If
            GetReaderConfiguration = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetProtocolConfiguration(ByVal Protocol As ProtocolValue, ByVal Parameter As Byte, ByRef Value As Byte) As Boolean
        GetProtocolConfiguration = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Protocol_Configuration)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(Protocol))
        WriteData.Write(CByte(Parameter))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                Value = Rsp.Data(0)
            End If
            GetProtocolConfiguration = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetReaderStatistics(ByVal RequestedStatFlag As StatisticsFlag, ByRef Value As Byte) As Boolean
        GetReaderStatistics = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Protocol_Statistics)
        Dim Rsp As MercuryRspFrame = Nothing

        Dim WriteData As ByteWriter = New ByteWriter(False)
        WriteData.Write(CByte(0))
        WriteData.Write(CByte(RequestedStatFlag))
        Cmd.SetData(WriteData.Data)

        If TxCmdRxRsp(Cmd, Rsp) Then
            GetReaderStatistics = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetAvailableProtocols(ByRef AvailableProtocols As ApplicationProtocol()) As Boolean
        GetAvailableProtocols = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Protocol_List)
        Dim Rsp As MercuryRspFrame = Nothing
        AvailableProtocols = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length >= 2 Then
                Dim ReadData As New ByteReader(Rsp.Data)
                ' Reads length \ 2 protocol codes, so an odd trailing byte is ignored.
                ' AvailableProtocols stays Nothing unless the reply has at least 2 bytes.
                AvailableProtocols = CType(ReadData.ReadUInt16Array(Rsp.Data.Length \ 2), ApplicationProtocol())
            End If
            GetAvailableProtocols = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetAvailableRegions(ByRef AvailableRegions As List(Of RegionCodes)) As Boolean
        GetAvailableRegions = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Available_Regions)
        Dim Rsp As MercuryRspFrame = Nothing
        ' Always starts a new list, so a failed query leaves an empty list rather than the
        ' previous one. Each reply byte becomes one region code, in reply order.
        AvailableRegions = New List(Of RegionCodes)

        If TxCmdRxRsp(Cmd, Rsp) Then
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length >= 1 Then
                For Each Item As Byte In Rsp.Data
                    Dim tempRegion As RegionCodes = CType(Item, RegionCodes)
                    AvailableRegions.Add(tempRegion)
                Next
            End If
            GetAvailableRegions = Rsp.Status = StatusCode.Success
        End If
    End Function

    Public Function GetCurrentTemperature(ByRef TempDegreesC As Byte) As Boolean
        GetCurrentTemperature = False
        Dim Cmd As New MercuryCmdFrame(CmdCodes.Get_Reader_Temperature)
        Dim Rsp As MercuryRspFrame = Nothing

        If TxCmdRxRsp(Cmd, Rsp) Then
            ' TempDegreesC changes only on a 1-byte reply.
            If Not Rsp Is Nothing AndAlso Rsp.Data.Length = 1 Then
                TempDegreesC = Rsp.Data(0)
            End If
            GetCurrentTemperature = Rsp.Status = StatusCode.Success
        End If
    End Function

    ''' <summary>
    ''' Pairs one send with one receive. A missing link throws before the Try, while any exception
    ''' raised during the exchange is logged and turned into False. Success means a reply frame was
    ''' parsed, not that its status was zero; each caller checks Rsp.Status itself.
    ''' </summary>
    Protected Function TxCmdRxRsp(ByVal Cmd As MercuryCmdFrame, ByRef Rsp As MercuryRspFrame, Optional ByVal RspTimeOut_ms As Integer = ACP_MAX_TIMEOUT) As Boolean
        If Not mMe.IsConnected Then Throw New InvalidOperationException("Reader is not connected.")
        TxCmdRxRsp = False
        Try
            If TxCmd(Cmd) Then
                TxCmdRxRsp = RxRsp(Rsp, RspTimeOut_ms)
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "TxCmdRxRsp() threw exception: {0}.", ex.Message)

        End Try
    End Function

    Protected Function TxCmd(ByVal Cmd As MercuryCmdFrame) As Boolean
        If Not mMe.IsConnected Then Throw New InvalidOperationException("Reader is not connected.")
        TxCmd = False
        Try
            DebugPrintMePayload("Sent Cmd", Cmd)
            If mMe.TxCommand(Cmd) Then
                TxCmd = True
            Else
                ' A send failure marks the connection down, so IsConnected reports False until a
                ' later reply arrives.
                mConnectionStatus = False
                AppLogger.LogMsg(LogLevel.Warnings, "TxTxCmd() failed to send. {0}.", Cmd.ToString)
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "TxCmd() threw exception: {0}.", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Rsp is reset to Nothing first, so callers never see a stale frame after a failed receive.
    ''' </summary>
    Protected Function RxRsp(ByRef Rsp As MercuryRspFrame, ByVal TimeOut_ms As Integer) As Boolean
        If Not mMe.IsConnected Then Throw New InvalidOperationException("Reader is not connected.")
        RxRsp = False
        mLastStatus = StatusCode.UnknownError
        Rsp = Nothing

        Try
            ' When TryCreate yields no frame, whether from a timeout or an unparseable reply, the
            ' branch below marks the connection down and records UnknownError.
            Rsp = MercuryRspFrame.TryCreate(mMe.RxResponse(TimeOut_ms))
            If Not Rsp Is Nothing Then
                ' Any parsed frame restores the connection flag, whatever status it carries.
                mConnectionStatus = True
                DebugPrintMePayload("Rec'd Rsp", Rsp)
                RxRsp = True
                mLastStatus = Rsp.Status
            Else
                mConnectionStatus = False
                mLastStatus = StatusCode.UnknownError
                AppLogger.LogMsg(LogLevel.Warnings, "RxRsp() failed to receive within TimeOut")
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Errors, "TxCmdRxRsp() threw exception: {0}.", ex.Message)
        End Try
    End Function

    Protected Shared Sub DebugPrintMePayload(ByVal Label As String, ByVal Frame As MercuryFrame)

    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Guards against disposing twice; the transport is released only for an explicit Dispose,
        ' not during finalization.
        If Not Me.disposedValue Then
            If disposing Then
                If mMe IsNot Nothing Then
                    mMe.Dispose()
                End If
            End If

        End If
        ' Set even when disposing is False, so a later explicit Dispose does nothing.
        Me.disposedValue = True
    End Sub

    ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
