' Stand-in for a ThingMagic M6e reader module: answers the Mercury serial protocol commands that part 003 (MercuryComm) sends.

''' <summary>
''' One M6e module: its settings, its tag buffer and the Gen2 operations on the tag field.
''' Frames on the wire: &amp;HFF, data length, opcode, data, CRC; a reply carries a 16-bit status
''' after the opcode. All numbers are big-endian.
''' </summary>
Public Class MercuryReader

#Region "Opcodes"
    Private Const OP_FW_VERSION As Byte = &H3
    Private Const OP_BOOT_FIRMWARE As Byte = &H4
    Private Const OP_SET_BAUD_RATE As Byte = &H6
    Private Const OP_START_BOOTLOADER As Byte = &H9
    Private Const OP_GET_PROGRAM As Byte = &HC
    Private Const OP_HW_VERSION As Byte = &H10
    Private Const OP_READ_MULTIPLE As Byte = &H22
    Private Const OP_WRITE_EPC As Byte = &H23
    Private Const OP_WRITE_DATA As Byte = &H24
    Private Const OP_KILL As Byte = &H26
    Private Const OP_READ_DATA As Byte = &H28
    Private Const OP_TAG_BUFFER As Byte = &H29
    Private Const OP_CLEAR_BUFFER As Byte = &H2A
    Private Const OP_GET_ANTENNA As Byte = &H61
    Private Const OP_GET_READ_POWER As Byte = &H62
    Private Const OP_GET_PROTOCOL As Byte = &H63
    Private Const OP_GET_WRITE_POWER As Byte = &H64
    Private Const OP_GET_REGION As Byte = &H67
    Private Const OP_GET_READER_CONFIG As Byte = &H6A
    Private Const OP_GET_PROTOCOL_CONFIG As Byte = &H6B
    Private Const OP_PROTOCOL_LIST As Byte = &H70
    Private Const OP_REGION_LIST As Byte = &H71
    Private Const OP_TEMPERATURE As Byte = &H72
    Private Const OP_SET_ANTENNA As Byte = &H91
    Private Const OP_SET_READ_POWER As Byte = &H92
    Private Const OP_SET_PROTOCOL As Byte = &H93
    Private Const OP_SET_WRITE_POWER As Byte = &H94
    Private Const OP_SET_REGION As Byte = &H97
    Private Const OP_SET_READER_CONFIG As Byte = &H9A
    Private Const OP_SET_PROTOCOL_CONFIG As Byte = &H9B
#End Region

#Region "Status codes"
    Private Const OK As UShort = 0
    Private Const FAULT_WRONG_NUMBER_OF_DATA As UShort = &H100
    Private Const FAULT_INVALID_OPCODE As UShort = &H101
    Private Const FAULT_POWER_TOO_HIGH As UShort = &H103
    Private Const FAULT_INVALID_PARAMETER As UShort = &H105
    Private Const FAULT_POWER_TOO_LOW As UShort = &H106
    Private Const FAULT_INVALID_BAUD_RATE As UShort = &H10A
    Private Const FAULT_INVALID_REGION As UShort = &H10B
    Private Const FAULT_NO_TAGS_FOUND As UShort = &H400
    Private Const FAULT_NO_PROTOCOL_DEFINED As UShort = &H401
    Private Const FAULT_INVALID_PROTOCOL As UShort = &H402
    Private Const FAULT_INVALID_ADDRESS As UShort = &H409
    Private Const FAULT_GENERAL_TAG_ERROR As UShort = &H40A
    Private Const FAULT_INVALID_KILL_PASSWORD As UShort = &H40C
    Private Const FAULT_KILL_FAILED As UShort = &H40E
    Private Const FAULT_GEN2_MEMORY_OVERRUN As UShort = &H423
    Private Const FAULT_GEN2_MEMORY_LOCKED As UShort = &H424
    Private Const FAULT_ANTENNA_CONFIG As UShort = &H507
    Private Const FAULT_BUFFER_EMPTY As UShort = &H600
#End Region

#Region "Identity of the module played"
    Private Const BOOTLOADER_VERSION As UInteger = &H13000006UI
    Private Const HARDWARE_VERSION As UInteger = &H18000004UI   'M6e: family &H18
    Private Const FIRMWARE_DATE As UInteger = &H20140828UI      'hex digits YYYYMMDD
    Private Const FIRMWARE_VERSION As UInteger = &H1090004UI
    Private Const PROGRAM_BOOTLOADER As Byte = &H31
    Private Const PROGRAM_APPLICATION As Byte = &H32
    Private Const GEN2 As UShort = 5
    Private Const ANTENNA_PORTS As Byte = 4
    Private Const MIN_POWER_cdBm As Short = 500
    Private Const MAX_POWER_cdBm As Short = 3000
    Private Const MAX_EPC_WORDS As Integer = 31
    Private Const MAX_FRAME_DATA As Integer = 250
    Private Shared ReadOnly BAUD_RATES() As Integer = {9600, 19200, 38400, 57600, 115200, 230400, 460800}
    ''' <summary>Region code -> first channel (kHz), channel spacing (kHz), channel count</summary>
    Private Shared ReadOnly REGIONS As New Dictionary(Of Byte, Integer()) From {
        {1, {902750, 500, 50}}, {4, {865700, 600, 3}}, {5, {916800, 1200, 4}}, {6, {920625, 250, 16}},
        {8, {865700, 600, 4}}, {9, {917300, 600, 6}}, {11, {920750, 500, 10}}, {12, {922250, 500, 10}}, {255, {860000, 500, 120}}}
#End Region

    Private ReadOnly mField As TagField
    Private ReadOnly mSerialNumber As String
    Private mApplication As Boolean
    Private mBaudRate As Integer
    Private mRegion As Byte
    Private mProtocol As UShort
    Private mReadPower As Short
    Private mWritePower As Short
    Private mTxAntenna As Byte
    Private mRxAntenna As Byte
    Private mReaderConfig As Dictionary(Of Byte, Byte)
    Private mProtocolConfig As Dictionary(Of Byte, Byte)
    Private mHop As Integer
    Private ReadOnly mBuffer As New List(Of BufferEntry)
    Private mBufferRead As Integer
    ''' <summary>Times and lengths of recent RF-on periods, for the temperature</summary>
    Private ReadOnly mRFOn As New List(Of KeyValuePair(Of Date, Integer))
    Private ReadOnly mAmbient_C As Integer

    ''' <summary>
    ''' A tag read by an inventory, as kept in the tag buffer
    ''' </summary>
    Private Class BufferEntry
        Public EPCBank() As UShort
        Public RSSI As SByte
        Public ReadCount As Integer
        Public Antenna As Byte
        Public Frequency As Integer
        Public TimeStamp As UInteger
        Public Phase As UShort
        Public Data() As UShort = New UShort() {}
    End Class

    ''' <summary>
    ''' The module powers up in its bootloader at the given baud rate.
    ''' </summary>
    Public Sub New(ByVal Field As TagField, ByVal SerialNumber As String, ByVal BaudRate As Integer, ByVal Ambient_C As Integer)
        mField = Field
        mSerialNumber = SerialNumber
        mBaudRate = BaudRate
        mAmbient_C = Ambient_C
        PowerUp()
    End Sub

    ''' <summary>
    ''' Settings as after a reset: no region, no tag protocol, full power, antenna 1.
    ''' </summary>
    Private Sub PowerUp()
        mApplication = False
        mRegion = 0
        mProtocol = 0
        mReadPower = MAX_POWER_cdBm
        mWritePower = MAX_POWER_cdBm
        mTxAntenna = 1
        mRxAntenna = 1
        mReaderConfig = New Dictionary(Of Byte, Byte)
        mProtocolConfig = New Dictionary(Of Byte, Byte)
        mBuffer.Clear()
        mBufferRead = 0
    End Sub

    ''' <summary>
    ''' The rate the module's UART runs at; a serial line at another rate is not understood.
    ''' </summary>
    Public ReadOnly Property BaudRate As Integer
        Get
            Return mBaudRate
        End Get
    End Property

#Region "Frames"
    ''' <summary>
    ''' The Mercury CRC: polynomial &amp;H1021 seeded with &amp;HFFFF; each bit, most significant
    ''' first, is shifted into the low end and the polynomial is applied when the bit shifted out
    ''' of the top was set.
    ''' </summary>
    Public Shared Function FrameCRC(ByVal Bytes As IList(Of Byte), ByVal Offset As Integer, ByVal Count As Integer) As UShort
        Dim Crc As Integer = &HFFFF
        For i As Integer = Offset To Offset + Count - 1
            For Bit As Integer = 7 To 0 Step -1
                Dim Top As Boolean = (Crc And &H8000) <> 0
                Crc = ((Crc << 1) Or ((Bytes(i) >> Bit) And 1)) And &HFFFF
                If Top Then Crc = Crc Xor &H1021
            Next
        Next
        Return CUShort(Crc)
    End Function

    ''' <summary>
    ''' Take the complete command frames from the front of Rx, answer each, and return the reply
    ''' frames. A frame whose CRC does not match is not answered: its delimiter is dropped and the
    ''' search goes on from the next &amp;HFF. An incomplete frame stays in Rx.
    ''' </summary>
    Public Function Receive(ByVal Rx As List(Of Byte)) As List(Of Byte())
        Dim Replies As New List(Of Byte())
        Do
            Dim Start As Integer = Rx.IndexOf(&HFF)
            If Start < 0 Then Rx.Clear() : Exit Do
            Rx.RemoveRange(0, Start)
            If Rx.Count < 5 OrElse Rx.Count < Rx(1) + 5 Then Exit Do
            Dim Length As Integer = Rx(1)
            If FrameCRC(Rx, 1, Length + 2) <> (CInt(Rx(Length + 3)) << 8 Or Rx(Length + 4)) Then
                Rx.RemoveAt(0)
                Continue Do
            End If
            Replies.Add(Execute(Rx(2), Rx.GetRange(3, Length).ToArray()))
            Rx.RemoveRange(0, Length + 5)
        Loop
        Return Replies
    End Function

    ''' <summary>
    ''' Carry out one command and build its reply frame.
    ''' </summary>
    Public Function Execute(ByVal Opcode As Byte, ByVal Data() As Byte) As Byte()
        Dim Reply As New Reply
        Dim Status As UShort
        SyncLock Me
            Try
                Status = Dispatch(Opcode, New Request(Data), Reply)
            Catch ex As EndOfStreamException
                Status = FAULT_WRONG_NUMBER_OF_DATA
            End Try
        End SyncLock
        If Status <> OK Then Reply.Clear()
        Dim Frame As New Reply
        Frame.Add(CByte(Reply.Count))
        Frame.Add(Opcode)
        Frame.U16(Status)
        Frame.AddRange(Reply)
        Frame.U16(FrameCRC(Frame, 0, Frame.Count))
        Frame.Insert(0, &HFF)
        Return Frame.ToArray()
    End Function
#End Region

#Region "Commands"
    Private Function Dispatch(ByVal Opcode As Byte, ByVal r As Request, ByVal Reply As Reply) As UShort
        Select Case Opcode
            Case OP_FW_VERSION
                Reply.U32(BOOTLOADER_VERSION) : Reply.U32(HARDWARE_VERSION) : Reply.U32(FIRMWARE_DATE)
                Reply.U32(FIRMWARE_VERSION) : Reply.U32(1UI << (GEN2 - 1))
            Case OP_BOOT_FIRMWARE
                mApplication = True
            Case OP_SET_BAUD_RATE
                Dim Rate As Integer = CInt(r.U32())
                If Not BAUD_RATES.Contains(Rate) Then Return FAULT_INVALID_BAUD_RATE
                ' The reply still goes out at the old rate; the new one holds from the next command.
                mBaudRate = Rate
            Case OP_START_BOOTLOADER
                PowerUp()
            Case OP_GET_PROGRAM
                Reply.Add(If(mApplication, PROGRAM_APPLICATION, PROGRAM_BOOTLOADER))
            Case Else
                ' The other commands are the application firmware's.
                If Not mApplication Then Return FAULT_INVALID_OPCODE
                Return DispatchApplication(Opcode, r, Reply)
        End Select
        Return OK
    End Function

    Private Function DispatchApplication(ByVal Opcode As Byte, ByVal r As Request, ByVal Reply As Reply) As UShort
        Select Case Opcode
            Case OP_HW_VERSION
                r.U8()
                Dim Flags As Byte = r.U8()
                ' Flags &H40 asks for the packed information of the serial number bank.
                If Flags <> &H40 Then Return FAULT_INVALID_PARAMETER
                Dim Serial() As Byte = Text.Encoding.UTF8.GetBytes(mSerialNumber)
                Reply.AddRange({CByte(0), Flags, CByte(0), CByte(Serial.Length)})
                Reply.AddRange(Serial)
            Case OP_GET_ANTENNA
                Reply.Add(mTxAntenna) : Reply.Add(mRxAntenna)
            Case OP_GET_READ_POWER, OP_GET_WRITE_POWER
                Dim Limits As Boolean = r.Remaining > 0 AndAlso r.U8() = 1
                Reply.Add(CByte(If(Limits, 1, 0)))
                Reply.U16(CUShort(If(Opcode = OP_GET_READ_POWER, mReadPower, mWritePower)))
                If Limits Then Reply.U16(CUShort(MAX_POWER_cdBm)) : Reply.U16(CUShort(MIN_POWER_cdBm))
            Case OP_GET_PROTOCOL
                Reply.U16(mProtocol)
            Case OP_GET_REGION
                Reply.Add(mRegion)
            Case OP_GET_READER_CONFIG
                r.U8()
                Dim Value As Byte = 0
                mReaderConfig.TryGetValue(r.U8(), Value)
                Reply.Add(Value)
            Case OP_GET_PROTOCOL_CONFIG
                If r.U8() <> GEN2 Then Return FAULT_INVALID_PROTOCOL
                Dim Value As Byte = 0
                mProtocolConfig.TryGetValue(r.U8(), Value)
                Reply.Add(Value)
            Case OP_PROTOCOL_LIST
                Reply.U16(GEN2)
            Case OP_REGION_LIST
                Reply.AddRange(REGIONS.Keys)
            Case OP_TEMPERATURE
                Reply.Add(Temperature())
            Case OP_SET_ANTENNA
                Return SetAntenna(r)
            Case OP_SET_READ_POWER, OP_SET_WRITE_POWER
                Dim Power As Short = CShort(r.U16())
                If Power > MAX_POWER_cdBm Then Return FAULT_POWER_TOO_HIGH
                If Power < MIN_POWER_cdBm Then Return FAULT_POWER_TOO_LOW
                If Opcode = OP_SET_READ_POWER Then mReadPower = Power Else mWritePower = Power
            Case OP_SET_PROTOCOL
                If r.U16() <> GEN2 Then Return FAULT_INVALID_PROTOCOL
                mProtocol = GEN2
            Case OP_SET_REGION
                Dim Region As Byte = r.U8()
                If Not REGIONS.ContainsKey(Region) Then Return FAULT_INVALID_REGION
                mRegion = Region
            Case OP_SET_READER_CONFIG
                r.U8()
                Dim Key As Byte = r.U8()
                mReaderConfig(Key) = r.U8()
            Case OP_SET_PROTOCOL_CONFIG
                If r.U8() <> GEN2 Then Return FAULT_INVALID_PROTOCOL
                Dim Parameter As Byte = r.U8()
                ' An optional parameter option byte may come before the value; the last byte is kept.
                Dim Rest() As Byte = r.Bytes(r.Remaining)
                If Rest.Length = 0 Then Return FAULT_WRONG_NUMBER_OF_DATA
                mProtocolConfig(Parameter) = Rest(Rest.Length - 1)
            Case OP_CLEAR_BUFFER
                mBuffer.Clear()
                mBufferRead = 0
            Case OP_TAG_BUFFER
                Return TagBuffer(r, Reply)
            Case OP_READ_MULTIPLE, OP_WRITE_EPC, OP_WRITE_DATA, OP_KILL
                If mProtocol <> GEN2 Then Return FAULT_NO_PROTOCOL_DEFINED
                If mRegion = 0 Then Return FAULT_INVALID_REGION
                Select Case Opcode
                    Case OP_READ_MULTIPLE : Return Inventory(r, Reply)
                    Case OP_WRITE_EPC : Return WriteEPC(r)
                    Case OP_WRITE_DATA : Return WriteData(r)
                    Case Else : Return Kill(r)
                End Select
            Case Else
                Return FAULT_INVALID_OPCODE
        End Select
        Return OK
    End Function

    ''' <summary>
    ''' Option 0: Tx and Rx port. Option 2: a search list of Tx/Rx pairs (the first is used).
    ''' Option &amp;H82: one port for both.
    ''' </summary>
    Private Function SetAntenna(ByVal r As Request) As UShort
        Dim Options As Byte = r.U8()
        Dim Tx As Byte = r.U8()
        Dim Rx As Byte = If(Options = &H82, Tx, r.U8())
        If Options <> 0 AndAlso Options <> 2 AndAlso Options <> &H82 Then Return FAULT_INVALID_PARAMETER
        If Tx < 1 OrElse Tx > ANTENNA_PORTS OrElse Rx < 1 OrElse Rx > ANTENNA_PORTS Then Return FAULT_ANTENNA_CONFIG
        mTxAntenna = Tx
        mRxAntenna = Rx
        Return OK
    End Function

    ''' <summary>
    ''' Ambient plus the heat of the RF power: at full duty over the last minute, one degree per
    ''' two dBm of read power.
    ''' </summary>
    Private Function Temperature() As Byte
        mRFOn.RemoveAll(Function(p) p.Key < Date.UtcNow.AddMinutes(-1))
        Dim Duty As Double = Math.Min(1.0, mRFOn.Sum(Function(p) p.Value) / 60000.0)
        Return CByte(mAmbient_C + Math.Round(Duty * mReadPower / 200.0))
    End Function
#End Region

#Region "Gen2 tag operations"
    ''' <summary>
    ''' Select criteria of a tag command: option bits 0..2 pick the memory (1 EPC, 2 TID, 3 user,
    ''' 4 EPC bank), &amp;H08 inverts, &amp;H20 gives a 16-bit length. Address and length are in bits.
    ''' </summary>
    Private Class TagSelect
        Public Kind As Integer
        Public Invert As Boolean
        Public Address As Integer
        Public Length As Integer
        Public Mask() As Byte

        Public Sub New(ByVal Options As Byte, ByVal r As Request)
            Kind = Options And 7
            Invert = (Options And 8) <> 0
            If Kind < 1 OrElse Kind > 4 Then Kind = 0 : Return
            If Kind <> 1 Then Address = CInt(r.U32())
            Length = If((Options And &H20) <> 0, r.U16(), r.U8())
            Mask = r.Bytes((Length + 7) \ 8)
        End Sub

        Public Function Matches(ByVal Tag As FieldTag) As Boolean
            If Kind = 0 Then Return True
            Dim Memory() As UShort = If(Kind = 1, Tag.EPC, Tag.Bank(If(Kind = 4, 1, Kind)))
            Dim Hit As Boolean = Address + Length <= Memory.Length * 16
            For i As Integer = 0 To Length - 1
                If Not Hit Then Exit For
                Dim Bit As Integer = Address + i
                Hit = ((Memory(Bit \ 16) >> (15 - Bit Mod 16)) And 1) = ((Mask(i \ 8) >> (7 - i Mod 8)) And 1)
            Next
            Return Hit Xor Invert
        End Function
    End Class

    ''' <summary>
    ''' The tags now in the field that answer the select, strongest first.
    ''' </summary>
    Private Function Singulate(ByVal Criteria As TagSelect) As List(Of FieldTag)
        Return mField.Load().Where(Function(t) Criteria.Matches(t)).OrderByDescending(Function(t) t.RSSI).ToList()
    End Function

    ''' <summary>
    ''' Search for Timeout ms and put every tag found into the tag buffer. Request forms: timeout;
    ''' search flags and timeout; or select option, search flags, timeout, [access password and
    ''' select data], and with search flag 4 an embedded read of tag memory.
    ''' </summary>
    Private Function Inventory(ByVal r As Request, ByVal Reply As Reply) As UShort
        Dim Options As Byte = 0, SearchFlags As UShort = 0
        Dim Full As Boolean = r.Remaining > 4
        If Full Then Options = r.U8()
        If r.Remaining > 2 Then SearchFlags = r.U16()
        Dim Timeout As Integer = r.U16()
        Dim Embedded As Boolean = (SearchFlags And 4) <> 0
        Dim Criteria As New TagSelect(0, r)
        If r.Remaining > If(Embedded, 12, 0) Then
            r.U32()
            Criteria = New TagSelect(Options, r)
        End If
        Dim Bank As Integer = -1, WordPtr As Integer, WordCount As Integer
        If Embedded Then
            r.U8() : r.U8()
            If r.U8() <> OP_READ_DATA Then Return FAULT_INVALID_PARAMETER
            r.U16() : r.U8()
            Bank = r.U8() : WordPtr = CInt(r.U32()) : WordCount = r.U8()
        End If

        Thread.Sleep(Timeout)
        mRFOn.Add(New KeyValuePair(Of Date, Integer)(Date.UtcNow, Timeout))
        Dim Found As List(Of FieldTag) = Singulate(Criteria)
        Dim Channels() As Integer = REGIONS(mRegion)
        Dim Succeeded As Integer = 0
        For i As Integer = 0 To Found.Count - 1
            Dim Tag As FieldTag = Found(i)
            Dim Bank1() As UShort = Tag.Bank(1)
            Dim Entry As BufferEntry = mBuffer.FirstOrDefault(Function(e) e.EPCBank.SequenceEqual(Bank1))
            If Entry Is Nothing Then
                Entry = New BufferEntry With {.EPCBank = Bank1, .TimeStamp = CUInt(Timeout * i \ Found.Count)}
                mBuffer.Add(Entry)
            End If
            ' A tag answers about once per 20 ms inventory round.
            Entry.ReadCount = Math.Min(255, Entry.ReadCount + Math.Max(1, Timeout \ 20))
            Entry.RSSI = Tag.RSSI
            Entry.Antenna = CByte(mTxAntenna << 4 Or mRxAntenna)
            mHop = (mHop + 1) Mod Channels(2)
            Entry.Frequency = Channels(0) + mHop * Channels(1)
            Entry.Phase = CUShort(Bank1.Sum(Function(w) CInt(w)) Mod 180)
            If Embedded Then
                Dim Words() As UShort = ReadWords(Tag, Bank, WordPtr, WordCount)
                If Words IsNot Nothing Then Entry.Data = Words : Succeeded += 1
            End If
        Next
        If Found.Count = 0 Then Return FAULT_NO_TAGS_FOUND
        If Not Full Then
            Reply.Add(CByte(Found.Count))
        Else
            Reply.Add(Options) : Reply.U16(SearchFlags) : Reply.Add(CByte(Found.Count))
            If Embedded Then
                Reply.Add(1) : Reply.Add(OP_READ_DATA) : Reply.U16(CUShort(Succeeded)) : Reply.U16(CUShort(Found.Count - Succeeded))
            End If
        End If
        Return OK
    End Function

    Private Shared Function ReadWords(ByVal Tag As FieldTag, ByVal Bank As Integer, ByVal WordPtr As Integer, ByVal WordCount As Integer) As UShort()
        Dim Memory() As UShort = Tag.Bank(Bank)
        If WordPtr + WordCount > Memory.Length Then Return Nothing
        Return Memory.Skip(WordPtr).Take(WordCount).ToArray()
    End Function

    ''' <summary>
    ''' Without data: read and write index of the buffer. With metadata flags: as many buffered
    ''' tags as fit in one frame, each with the asked metadata (read count, RSSI, antenna,
    ''' frequency, time stamp, phase, protocol, read data, GPIO levels), then EPC length in bits,
    ''' PC, EPC, CRC.
    ''' </summary>
    Private Function TagBuffer(ByVal r As Request, ByVal Reply As Reply) As UShort
        If r.Remaining = 0 Then
            Reply.U16(CUShort(mBufferRead)) : Reply.U16(CUShort(mBuffer.Count))
            Return OK
        End If
        Dim Flags As UShort = CUShort(r.U16() And &H1FF)
        Dim ReadOptions As Byte = r.U8()
        If mBufferRead >= mBuffer.Count Then Return FAULT_BUFFER_EMPTY
        Dim Tags As New Reply
        Dim Count As Integer = 0
        Do While mBufferRead < mBuffer.Count
            Dim e As BufferEntry = mBuffer(mBufferRead)
            Dim One As New Reply
            If (Flags And 1) <> 0 Then One.Add(CByte(e.ReadCount))
            If (Flags And 2) <> 0 Then One.Add(CByte(e.RSSI And &HFF))
            If (Flags And 4) <> 0 Then One.Add(e.Antenna)
            If (Flags And 8) <> 0 Then One.Add(CByte(e.Frequency >> 16 And &HFF)) : One.U16(CUShort(e.Frequency And &HFFFF))
            If (Flags And 16) <> 0 Then One.U32(e.TimeStamp)
            If (Flags And 32) <> 0 Then One.U16(e.Phase)
            If (Flags And 64) <> 0 Then One.Add(CByte(GEN2))
            If (Flags And 128) <> 0 Then
                One.U16(CUShort(e.Data.Length * 16))
                For Each w As UShort In e.Data : One.U16(w) : Next
            End If
            If (Flags And 256) <> 0 Then One.Add(CByte(0))
            One.U16(CUShort(e.EPCBank.Length * 16))
            For Each w As UShort In e.EPCBank.Skip(1) : One.U16(w) : Next
            One.U16(e.EPCBank(0))
            If Count > 0 AndAlso 4 + Tags.Count + One.Count > MAX_FRAME_DATA Then Exit Do
            Tags.AddRange(One)
            Count += 1
            mBufferRead += 1
        Loop
        Reply.U16(Flags) : Reply.Add(ReadOptions) : Reply.Add(CByte(Count))
        Reply.AddRange(Tags)
        Return OK
    End Function

    ''' <summary>
    ''' Write a new EPC into the strongest tag in the field; its PC length follows.
    ''' </summary>
    Private Function WriteEPC(ByVal r As Request) As UShort
        r.U16() : r.U16()
        If r.Remaining = 0 OrElse r.Remaining Mod 2 <> 0 OrElse r.Remaining \ 2 > MAX_EPC_WORDS Then Return FAULT_WRONG_NUMBER_OF_DATA
        Dim Tags As List(Of FieldTag) = Singulate(New TagSelect(0, r))
        If Tags.Count = 0 Then Return FAULT_NO_TAGS_FOUND
        Dim Tag As FieldTag = Tags(0)
        Tag.EPC = r.Words(r.Remaining \ 2)
        Tag.PC = CUShort((Tag.PC And &H7FF) Or (Tag.EPC.Length << 11))
        mField.Save(Tag)
        Return OK
    End Function

    ''' <summary>
    ''' Write words into a memory bank of the first tag that answers the select. Reserved holds
    ''' the kill and access passwords; in the EPC bank word 1 is the PC, whose length field says how
    ''' many of the following words are the EPC; the TID is locked; these tags have no user memory.
    ''' </summary>
    Private Function WriteData(ByVal r As Request) As UShort
        r.U16()
        Dim Options As Byte = r.U8()
        Dim WordPtr As Integer = CInt(r.U32())
        Dim BankNo As Byte = r.U8()
        Dim Password As UInteger = r.U32()
        Dim Criteria As New TagSelect(Options, r)
        If r.Remaining = 0 OrElse r.Remaining Mod 2 <> 0 Then Return FAULT_WRONG_NUMBER_OF_DATA
        Dim Words() As UShort = r.Words(r.Remaining \ 2)
        Dim Tags As List(Of FieldTag) = Singulate(Criteria)
        If Tags.Count = 0 Then Return FAULT_NO_TAGS_FOUND
        Dim Tag As FieldTag = Tags(0)
        If Password <> 0 AndAlso Password <> Tag.AccessPassword Then Return FAULT_GENERAL_TAG_ERROR
        Dim Memory As List(Of UShort) = Tag.Bank(BankNo).ToList()
        Select Case BankNo
            Case 0
                If WordPtr + Words.Length > 4 Then Return FAULT_GEN2_MEMORY_OVERRUN
            Case 1
                If WordPtr < 1 Then Return FAULT_INVALID_ADDRESS
                If WordPtr + Words.Length > 2 + MAX_EPC_WORDS Then Return FAULT_GEN2_MEMORY_OVERRUN
            Case 2
                Return FAULT_GEN2_MEMORY_LOCKED
            Case Else
                Return FAULT_GEN2_MEMORY_OVERRUN
        End Select
        Do While Memory.Count < WordPtr + Words.Length : Memory.Add(0) : Loop
        For i As Integer = 0 To Words.Length - 1 : Memory(WordPtr + i) = Words(i) : Next
        If BankNo = 0 Then
            Tag.KillPassword = CUInt(Memory(0)) << 16 Or Memory(1)
            Tag.AccessPassword = CUInt(Memory(2)) << 16 Or Memory(3)
        Else
            Tag.PC = Memory(1)
            Dim Length As Integer = Tag.PC >> 11
            Do While Memory.Count < 2 + Length : Memory.Add(0) : Loop
            Tag.EPC = Memory.Skip(2).Take(Length).ToArray()
        End If
        mField.Save(Tag)
        Return OK
    End Function

    ''' <summary>
    ''' Kill the first tag that answers the select. A tag whose kill password is zero cannot be
    ''' killed; a wrong password leaves the tag as it was.
    ''' </summary>
    Private Function Kill(ByVal r As Request) As UShort
        r.U16()
        Dim Options As Byte = r.U8()
        Dim Password As UInteger = r.U32()
        r.U8()
        Dim Tags As List(Of FieldTag) = Singulate(New TagSelect(Options, r))
        If Tags.Count = 0 Then Return FAULT_NO_TAGS_FOUND
        Dim Tag As FieldTag = Tags(0)
        If Tag.KillPassword = 0 Then Return FAULT_KILL_FAILED
        If Password <> Tag.KillPassword Then Return FAULT_INVALID_KILL_PASSWORD
        mField.Kill(Tag)
        Return OK
    End Function
#End Region

#Region "Request and reply data"
    ''' <summary>
    ''' Reads the big-endian fields of a command's data; running out ends in EndOfStreamException.
    ''' </summary>
    Private Class Request
        Private ReadOnly mData() As Byte
        Private mPos As Integer

        Public Sub New(ByVal Data() As Byte)
            mData = Data
        End Sub

        Public ReadOnly Property Remaining As Integer
            Get
                Return mData.Length - mPos
            End Get
        End Property

        Public Function Bytes(ByVal Count As Integer) As Byte()
            If Count > Remaining Then Throw New EndOfStreamException()
            Dim Result() As Byte = mData.Skip(mPos).Take(Count).ToArray()
            mPos += Count
            Return Result
        End Function

        Public Function U8() As Byte
            Return Bytes(1)(0)
        End Function

        Public Function U16() As UShort
            Dim b() As Byte = Bytes(2)
            Return CUShort(CInt(b(0)) << 8 Or b(1))
        End Function

        Public Function U32() As UInteger
            Return CUInt(U16()) << 16 Or U16()
        End Function

        Public Function Words(ByVal Count As Integer) As UShort()
            Return Enumerable.Range(0, Count).Select(Function(i) U16()).ToArray()
        End Function
    End Class

    ''' <summary>
    ''' Collects the big-endian fields of a reply.
    ''' </summary>
    Private Class Reply
        Inherits List(Of Byte)

        Public Sub U16(ByVal Value As UShort)
            Add(CByte(Value >> 8)) : Add(CByte(Value And &HFF))
        End Sub

        Public Sub U32(ByVal Value As UInteger)
            U16(CUShort(Value >> 16)) : U16(CUShort(Value And &HFFFF))
        End Sub
    End Class
#End Region

End Class
