Imports RenleTro.Utility
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.Connections

Namespace C1G2
    ''' <summary>C1G2 Tag information for ThingMagic RFID readers.</summary>
    Public Class RFIDTag
        ''' <summary>
        ''' EPC Data associated with this tag.
        ''' </summary>
        Public EPCData As EPCEncoding
        ''' <summary>
        ''' The Cyclic Redundancy Check data that was read from the EPC.
        ''' </summary>
        Public EPCCRC As UShort
        ''' <summary>
        ''' The number of times the tag reported in the singulation.
        ''' </summary>
        Public ReadCount As Byte
        ''' <summary>
        ''' The signal strength of the tag at the time of singulation.
        ''' </summary>
        Public RSSI As SByte

        ''' <summary>
        ''' Holds only what SetLogicalAntenna last built; the antenna properties below have no other
        ''' source.
        ''' </summary>
        Private __LogicalAntenna As LogicalAntenna
        Public Sub SetLogicalAntenna(ByVal LogicalAnt As Byte)
            ' The high nibble is the TX antenna and the low nibble the RX antenna, so each is 0 to
            ' 15; for example &H21 gives TX 2, RX 1.
            Dim txAntenna As Byte = CByte(((LogicalAnt >> 4) And &HF))
            Dim rxAntenna As Byte = CByte((LogicalAnt) And &HF)
            __LogicalAntenna = New LogicalAntenna(txAntenna, rxAntenna)
        End Sub
        ''' <summary>
        ''' The specific TX antenna that was used to read this Tag.
        ''' </summary>
        Public ReadOnly Property TxAntenna As Byte
            Get
                ' This is the high-nibble value split out by SetLogicalAntenna.
                Return __LogicalAntenna.TxAntenna
            End Get
        End Property
        ''' <summary>
        ''' The specific RX antenna that received the tag signal.
        ''' </summary>
        Public ReadOnly Property RxAntenna As Byte
            Get
                ' This is the low-nibble value split out by SetLogicalAntenna.
                Return __LogicalAntenna.RxAntenna
            End Get
        End Property
        Public ReadOnly Property Antenna As LogicalAntenna
            Get
                Return __LogicalAntenna
            End Get
        End Property

        ''' <summary>
        ''' The specific frequency at the time of the Tag Reply
        ''' </summary>
        Public Frequency As UInteger
        ''' <summary>
        ''' The time on the Reader's clock when the Singulation occurs.
        ''' </summary>
        Public TimeStamp As UInteger
        ''' <summary>
        ''' The phase angle of the tag read signal
        ''' </summary>
        Public Phase As UShort
        ''' <summary>
        ''' The specific protocol id for this tag's signal
        ''' </summary>
        Public ProtocolID As Byte
        ''' <summary>
        ''' The length in bytes of the data read from the tag.
        ''' </summary>
        Public TagDataLength As UShort
        ''' <summary>
        ''' The Data loaded in this tag.
        ''' </summary>
        Public TagData As UShort()

        ''' <summary>
        ''' Bitmask for which GPIO lines on the tag are active.
        ''' </summary>
        Public GPIO As Byte
        ''' <summary>
        ''' Gets the EPC data bytes stored in the tag expressed as an array of bytes.
        ''' </summary>
        Public ReadOnly Property EPCBytes As Byte()
            Get
                ' The byte and header properties need EPCData to be an EPCMemory; any other
                ' EPCEncoding type throws InvalidCastException, and a Nothing EPCData throws
                ' NullReferenceException here.
                Return DirectCast(EPCData, EPCMemory).GetEPCDataAsBytes()
            End Get
        End Property

        ''' <summary>
        ''' Gets the EPC data bytes (Including CRC, and EPC Header data) stored in the tag 
        ''' expressed as an array of bytes.
        ''' </summary>
        Public ReadOnly Property FullEPCBytes As Byte()
            Get
                ' Needs EPCData to be an EPCMemory, as with EPCBytes.
                Return DirectCast(EPCData, EPCMemory).GetFullDataAsBytes()
            End Get
        End Property

        ''' <summary>
        ''' Gets Complete EPC Data representation including the EPCHeaders as a 16-bit array.
        ''' </summary>
        Public ReadOnly Property FullEPC As UShort()
            Get
                Return DirectCast(EPCData, EPCMemory).GetFullData()
            End Get
        End Property
        ''' <summary>
        ''' Represents the full EPC data from reading the tag as a hex string.
        ''' </summary>
        Public ReadOnly Property FullEPCHexString As String
            Get
                ' The hex-string properties call EPCEncoding directly, so they work for any
                ' EPCEncoding type, unlike the byte properties.
                Return EPCData.GetHexStringFull()
            End Get
        End Property
        ''' <summary>
        ''' Gets the tag EPC Data as a HexString including EPC formatting. To 
        ''' get the full data directly use FullEPCHexString.
        ''' </summary>
        Public ReadOnly Property EPCHexString As String
            Get
                Return EPCData.GetHexString()
            End Get
        End Property

        ''' <summary>
        ''' Gets the tag data bytes as a hex-string for User defined data. 
        ''' Only available for tags that conform to GS1 Tag Data Standards formatted
        ''' initialization.
        ''' </summary>
        Public ReadOnly Property TagDataHexString As String
            Get
                ' There is no Nothing check here, unlike TagDataBytes; a missing TagData is left
                ' to ArrayEx.AsString to handle.
                Return ArrayEx.AsString(Of UShort)(TagData, "", "")
            End Get
        End Property
        ''' <summary>
        ''' Gets the tag data as list of bytes.
        ''' </summary>
        Public ReadOnly Property TagDataBytes As Byte()
            Get
                ' Gives Nothing, not an empty array, when no user data was read, so callers must
                ' check for it.
                If TagData Is Nothing Then
                    Return Nothing
                End If
                Dim bw As New ByteWriter()
                bw.Write(TagData)
                Return bw.Data
            End Get
        End Property

        ''' <summary>
        ''' Returns true if the tag EPC is encoded by EPC-Global standards.
        ''' </summary>
        Public ReadOnly Property IsEPCApplication As Boolean
            Get
                ' The standard checks below also need EPCData to be an EPCMemory.
                Return DirectCast(EPCData, EPCMemory).IsEPCglobal
            End Get
        End Property
        ''' <summary>
        ''' Returns true if the tag EPC is encoded by IS15961 Standards
        ''' </summary>
        Public ReadOnly Property IsIS15961Application As Boolean
            Get
                Return DirectCast(EPCData, EPCMemory).IsISO15961
            End Get
        End Property
        ''' <summary>
        ''' Returns the AFI (Application Family Identifier) from the EPC Data.
        ''' </summary>
        Public ReadOnly Property NSIApplicationByte As Byte
            Get
                Return DirectCast(EPCData, EPCMemory).AFI
            End Get
        End Property

        ''' <summary>
        ''' Returns EPCData(CRC|RSSI|HexTagData)
        ''' </summary>
        ''' <returns>A String</returns>
        Public Overrides Function ToString() As String
            ' The CRC prints in decimal, and RSSI is padded to at least two digits, so a CRC of
            ' 4660 and an RSSI of -5 show as "4660|-05".
            Return String.Format("{0}({1}|{2:00}|{3})", EPCData, EPCCRC, RSSI, TagDataHexString)
        End Function

        '---------------------------------------------------------------------
        '                   Gen2 v1.2.0 Protocol Methods.
        '---------------------------------------------------------------------
        ''' <summary>
        ''' The Access Status which will be recorded when ReadTagData succeeds with bad response 
        ''' when ReadGen2BankData succeeds with good response
        ''' </summary>
        Public Gen2TagAccessStatus As AccessStatus
        ''' <summary>
        ''' The error data accompanying the error access status.
        ''' </summary>
        Public Gen2AccessDataError As ErrorCodes
        ''' <summary>
        ''' The Write loading status.
        ''' </summary>
        Public Gen2WriteResult As WriteResult
        ''' <summary>
        ''' The handle that is returned when calling GetGen2TagObject, and SearchGen2 functions 
        ''' for tag objects. Decreases performance of ReadGen2BankData while increasing accuracy 
        ''' when Tag access command is given.
        ''' </summary>
        Public Gen2Handle As UShort
    End Class
End Namespace
