Imports RenleTro.Utility

''' <summary>
''' Limits of the transmit power of the supported modules
''' </summary>
<HideModuleName()>
Public Module Misc

    ''' <summary>
    ''' Limits are in centi-dBm, hundredths of a dBm, so 2300 here equals 23.0 dBm in the dBm
    ''' constants below. Each module's pair here matches its dBm pair.
    ''' </summary>
    Public Const MinTxPower_cdBm_M5eC As Short = 1000
    Public Const MaxTxPower_cdBm_M5eC As Short = 2300
    Public Const MinTxPower_cdBm_M5e As Short = 500
    Public Const MaxTxPower_cdBm_M5e As Short = 3000
    Public Const MinTxPower_cdBm_M6e As Short = 500
    Public Const MaxTxPower_cdBm_M6e As Short = 3000
    Public Const MinTxPower_cdBm_M6e_Micro As Short = 0
    Public Const MaxTxPower_cdBm_M6e_Micro As Short = 3000
    Public Const MinTxPower_cdBm_M6e_Nano As Short = 0
    Public Const MaxTxPower_cdBm_M6e_Nano As Short = 2700
    ''' <summary>
    ''' The unsuffixed pair has the same values as the M5eC limits, and it is the pair the
    ''' centi-dBm IsValidRFPower overload checks against.
    ''' </summary>
    Public Const MinTxPower_cdBm As Short = 1000
    Public Const MaxTxPower_cdBm As Short = 2300

    ''' <summary>
    ''' The unsuffixed dBm limits, 10.0 to 23.0, equal the M5eC values and are what the Double
    ''' overload of IsValidRFPower checks against.
    ''' </summary>
    Public Const MinTxPower_dBm As Double = 10.0
    Public Const MaxTxPower_dBm As Double = 23.0
    Public Const MinTxPower_dBm_M5e As Double = 5.0
    Public Const MaxTxPower_dBm_M5e As Double = 30.0
    Public Const MinTxPower_dBm_M5eC As Double = 10.0
    Public Const MaxTxPower_dBm_M5eC As Double = 23.0
    Public Const MinTxPower_dBm_M6e As Double = 5.0
    Public Const MaxTxPower_dBm_M6e As Double = 30.0
    Public Const MinTxPower_dBm_M6e_Micro As Double = 0.0
    Public Const MaxTxPower_dBm_M6e_Micro As Double = 30.0
    Public Const MinTxPower_dBm_M6e_Nano As Double = 0.0
    Public Const MaxTxPower_dBm_M6e_Nano As Double = 27.0

    ''' <summary>
    ''' Check whether a power value in centi-dBm is within the allowed range
    ''' </summary>
    Public Function IsValidRFPower(ByVal RFPower_cdBm As Short) As Boolean
        ' Both ends are inclusive and only the unsuffixed limits are used, not a per-module
        ' pair: 1000 and 2300 pass, while 999 and 2301 fail.
        Return MinTxPower_cdBm <= RFPower_cdBm And RFPower_cdBm <= MaxTxPower_cdBm
    End Function

    ''' <summary>
    ''' Check whether a power value in dBm is within the allowed range
    ''' </summary>
    Public Function IsValidRFPower(ByVal RFPower_dBm As Double) As Boolean
        ' Both ends are inclusive against the unsuffixed limits: 10.0 and 23.0 pass, while
        ' 9.99 and 23.01 fail.
        Return MinTxPower_dBm <= RFPower_dBm And RFPower_dBm <= MaxTxPower_dBm
    End Function

End Module


''' <summary>
''' This class describes the reader information.
''' </summary>
Public Class ReaderInformation

    ''' <summary>
    ''' Hardware Version of the Module
    ''' </summary>
    Public HardwareVersion As UInt32

    ''' <summary>
    ''' Product Group of the device
    ''' </summary>
    Public ReadOnly Property HardwareFamily() As UInt16
        Get
            ' The family is the top byte of HardwareVersion; for example, &H18000000 gives
            ' &H18.
            Return CUShort(HardwareVersion >> 24 And &HFF)
        End Get
    End Property

    ''' <summary>
    ''' Application Firmware Date
    ''' </summary>
    Public ApplicationFWDate As DateTime

    ''' <summary>
    ''' Version of the Application Firmware
    ''' </summary>
    Public ApplicationFWVersion As UInt32

    Public ReadOnly Property ApplicationFWVersionString As String
        Get
            Return Me.ApplicationFWVersion.ToString("X8").Insert(6, ".").Insert(4, ".").Insert(2, ".")
        End Get
    End Property

    Public ReadOnly Property AppFWVersion As System.Version
        Get
            ' Each byte becomes one version component, most significant byte first: &H01020304
            ' gives 1.2.3.4.
            Return New Version(CInt(Me.ApplicationFWVersion >> 24 And &HFFUI), CInt(Me.ApplicationFWVersion >> 16 And &HFFUI), CInt(Me.ApplicationFWVersion >> 8 And &HFFUI), CInt(Me.ApplicationFWVersion And &HFFUI))
        End Get
    End Property

    ''' <summary>
    ''' Version of the Bootloader
    ''' </summary>
    Public BootloaderVersion As String

    ''' <summary>
    ''' List of Supported Protocols
    ''' </summary>
    Public SupportedProtocols As UInt32

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()

    End Sub

End Class


''' <summary>
''' This class describes the SELECT filter to be used in an operation
''' </summary>
Public Class SelectFilter

    ''' <summary>
    ''' Contents of the Select Filter that you want to select
    ''' </summary>
    Public SelectOptions As SelectContents

    ''' <summary>
    ''' Invert flag in the Select Filter
    ''' </summary>
    Public SelectInvert As Boolean

    ''' <summary>
    ''' Extended data in the Select Filter
    ''' </summary>
    Public SelectExtendedData As Boolean

    ''' <summary>
    ''' Address starting from the select filter match
    ''' </summary>
    Public SelectAddress As UInt32

    ''' <summary>
    ''' Length of the Select Filter Data
    ''' </summary>
    Public SelectDataLength As UInt16

    ''' <summary>
    ''' Select Filter Data to be used for Select Filter
    ''' </summary>
    Public SelectData() As Byte

    ''' <summary>
    ''' Create a new Select Command object
    ''' </summary>
    Public Sub New(ByVal Options As SelectContents, ByVal InvertFlag As Boolean, ByVal ExtendedDataFlag As Boolean, ByVal Address As UInt32, ByVal DataLen As UInt16, ByVal Data() As Byte)
        Me.SelectInvert = InvertFlag
        Me.SelectExtendedData = ExtendedDataFlag
        Me.SelectAddress = Address
        Me.SelectDataLength = DataLen
        Me.SelectData = ArrayEx.Clone(Data)

        ' Invert adds &H08 and extended data adds &H20 on top of the option code, so
        ' SelectOptions carries both flags. For example, option 1, inverted, with extended
        ' data becomes &H29.
        Dim Temp As Byte = CByte(Options)
        If Me.SelectInvert Then Temp = CByte(Temp + 8)
        If Me.SelectExtendedData Then Temp = CByte(Temp + 32)
        Me.SelectOptions = CType(Temp, SelectContents)
    End Sub

    ''' <summary>
    ''' Create a new Select Command object.
    ''' Data Len is not extended in this case        
    ''' </summary>
    Public Sub New(ByVal Options As SelectContents, ByVal InvertFlag As Boolean, ByVal Address As UInt32, ByVal DataLen As Byte, ByVal Data() As Byte)
        ' The length fits in one byte and the extended flag is off, so GetDataForFrame writes
        ' a single length byte.
        Me.New(Options, InvertFlag, False, Address, CUShort(DataLen), Data)
        ' Call to Me.New already performed
    End Sub

    ''' <summary>
    '''  Overload for 
    ''' </summary>
    Public Sub New(ByVal Options As SelectContents, ByVal Address As UInt32, ByVal DataLen As Byte, ByVal Data() As Byte)
        Me.New(Options, False, False, Address, CUShort(DataLen), Data)
        ' Call to Me.New already performed
    End Sub

    ''' <summary>
    ''' Create a new Select Command object.
    ''' The created object will have Select filter disabled.
    ''' </summary>
    Public Sub New()
        ' Option code 0 makes HasFrameData false and makes GetDataForFrame return no bytes, so
        ' the Nothing data is never written.
        Me.New(0, False, False, 0, 0, Nothing)
    End Sub

    ''' <summary>
    ''' Determine if this select filter actually has any data to be transmitted.    
    ''' </summary>
    Public ReadOnly Property HasFrameData() As Boolean
        Get
            ' Option 0 and AccessPassword carry no select payload.
            Return (Me.SelectOptions <> 0) AndAlso (Me.SelectOptions <> SelectContents.AccessPassword)
        End Get
    End Property

    ''' <summary>
    '''  Get the on-wire binary form of this object.
    ''' </summary>
    Public Function GetDataForFrame() As Byte()
        Dim w As New ByteWriter

        Dim t As Byte = CByte(Me.SelectOptions)
        If Me.SelectInvert Then t = CByte(t + 8)
        If Me.SelectExtendedData Then t = CByte(t + 32)

        ' Only the low three bits pick the option, so the &H08 and &H20 flags folded into
        ' SelectOptions don't change the case. Codes 0 and 5 to 7 produce an empty array.
        Select Case CByte(Me.SelectOptions) And &H7
            Case 1, 2, 3, 4
                ' EPC selection is written without an address.
                If ((CByte(Me.SelectOptions) And &H7) <> CByte(SelectContents.SelectOnEPC)) Then
                    w.Write(Me.SelectAddress)
                End If
                ' Extended data takes a two-byte length. Otherwise the length has to fit one
                ' byte, so it can be at most 255.
                If Me.SelectExtendedData Then
                    w.Write(Me.SelectDataLength)
                Else
                    w.Write(CByte(Me.SelectDataLength))
                End If
                w.Write(Me.SelectData)
        End Select

        Return w.Data

    End Function

End Class


''' <summary>
''' Identifies a "logical antenna".
''' </summary>
Public Class LogicalAntenna

    ''' <summary>
    ''' Antenna port to use for transmitting
    ''' </summary>
    Public TxAntenna As Byte

    ''' <summary>
    ''' Antenna port to use for receiving
    ''' </summary>
    Public RxAntenna As Byte

    ''' <summary>
    ''' Creates a new LogicalAntenna.    
    ''' </summary>
    ''' <param name="MonostaticAntenna">The port number of the antenna</param>
    Public Sub New(ByVal MonostaticAntenna As Byte)
        ' Monostatic: one port both transmits and receives.
        Me.TxAntenna = MonostaticAntenna
        Me.RxAntenna = MonostaticAntenna
    End Sub

    ''' <summary>
    ''' Creates a new LogicalAntenna specifying transmit and receive ports
    ''' </summary>
    ''' <param name="TxAnt">The port number to use for transmit</param>
    ''' <param name="RxAnt">The port number to use for receive</param>
    Public Sub New(ByVal TxAnt As Byte, ByVal RxAnt As Byte)
        Me.TxAntenna = TxAnt
        Me.RxAntenna = RxAnt
    End Sub

    ''' <summary>
    ''' Display this object as an easy to read string
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("Tx:{0}, Rx:{1}", Me.TxAntenna, Me.RxAntenna)
    End Function

End Class
