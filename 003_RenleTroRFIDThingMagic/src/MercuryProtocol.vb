' Frames the module's binary protocol and carries it over a byte-stream connection. MercuryFrame
' turns a command code, an optional status word and data into on-wire bytes, and parses them back
' from the front of a receive buffer. MercuryCmdFrame and MercuryRspFrame rewrap a frame as a
' command or a reply. MercuryProtocol attaches OnDataRx to the connection, which appends incoming
' bytes to a shared buffer, parses every complete reply it holds and queues them. A caller sends
' with TxCommand, which first empties that queue, and then collects the reply with RxResponse;
' unparsed bytes stay in the buffer between receive events.
Imports RenleTro.Communications
Imports RenleTro.Utility

''' <summary>
''' Publicized protocol-level details
''' </summary>
Partial Public Class MercuryFrame

#Region "Command Format"
    ''' <summary>
    ''' Delimiter character used to begin a binary command
    ''' </summary>
    Private Const MSG_DELIMITER As Byte = &HFF

    ''' <summary>
    ''' Number of bytes contained in the header of a binary command
    ''' </summary>
    Private Const MSG_HEADER_SIZE As Byte = 5

    ''' <summary>
    ''' Number of bytes contained in the header of a binary response    
    ''' </summary>
    Private Const RSP_HEADER_SIZE As Byte = 7

    ''' <summary>
    ''' Address code that is reserved for communications between modules
    ''' </summary>
    Private Const RESERVED_ADDRESS As Byte = &HFF
#End Region

    ''' <summary>
    ''' Says whether the frame carries the two-byte status word; it decides both the serialized
    ''' layout and Length, and is True for replies.
    ''' </summary>
    Protected mStatusAvailable As Boolean
    Protected mCmdCode As Byte
    Protected mStatus As UShort
    Protected mData() As Byte

    ''' <summary>
    ''' Goes through the Status overload, so such a frame starts with status flagged available,
    ''' status 0 and empty data; Parse then sets the flag itself.
    ''' </summary>
    Protected Sub New()
        Me.New(CByte(0), CUShort(0))
    End Sub

    Protected Sub New(ByVal CmdCode As Byte)
        Me.New(CmdCode, New Byte() {})
    End Sub

    Protected Sub New(ByVal CmdCode As Byte, ByVal Status As UShort)
        Me.New(CmdCode, Status, New Byte() {})
    End Sub

    ''' <summary>
    ''' Overloads without a status build command frames with no status word, while overloads with
    ''' one build reply frames.
    ''' </summary>
    Protected Sub New(ByVal CmdCode As Byte, ByVal Data() As Byte)
        Initialize(False, CmdCode, 0, Data)
    End Sub

    Protected Sub New(ByVal CmdCode As Byte, ByVal Status As UShort, ByVal Data() As Byte)
        Initialize(True, CmdCode, Status, Data)
    End Sub

    ''' <summary>
    ''' Copies all four fields, including the status flag, so the TryCreate methods and TxCommand
    ''' can rewrap any frame as another frame type.
    ''' </summary>
    Protected Sub New(ByVal Frame As MercuryFrame)
        Initialize(Frame.mStatusAvailable, Frame.mCmdCode, Frame.mStatus, Frame.mData)
    End Sub

    Protected Sub Initialize(ByVal StatusCodeAvailable As Boolean, ByVal CmdCode As Byte, ByVal Status As UShort, ByVal Data() As Byte)
        mStatusAvailable = StatusCodeAvailable
        mCmdCode = CmdCode
        mStatus = Status
        ' Data must not be Nothing, because SetData reads its Length before taking the subset.
        SetData(Data)
    End Sub

    ''' <summary>
    ''' Get the on-wire binary form of this frame, including delimiter and CRC
    ''' </summary>
    Public Function GetFrameBytes() As Byte()
        ' The body is length byte, command, status (replies only) and data. The length byte counts
        ' data only, so data over 255 bytes makes CByte raise an overflow.
        Dim w As New ByteWriter
        w.Write(CByte(mData.Length))
        w.Write(mCmdCode)
        If mStatusAvailable Then
            w.Write(mStatus)
        End If
        w.Write(mData)
        Dim Body() As Byte = w.Data
        ' The CRC covers the body but not the delimiter. For example, command &H03 with no data
        ' gives body {00, 03}, and the frame is FF 00 03 followed by the two CRC bytes.
        Dim Crc As UShort = CalcCRC(Body)

        Dim f As New ByteWriter
        f.Write(MSG_DELIMITER)
        f.Write(Body)
        f.Write(Crc)
        Return f.Data
    End Function

    Public ReadOnly Property Length As Byte
        Get
            ' The header sizes count delimiter, length, command and the two CRC bytes, plus the
            ' status word for replies; a reply with 4 data bytes gives 7 + 4 = 11.
            If mStatusAvailable Then
                Return CByte(RSP_HEADER_SIZE + mData.Length)
            Else
                Return CByte(MSG_HEADER_SIZE + mData.Length)
            End If
        End Get
    End Property

    Public ReadOnly Property DataLength As Integer
        Get
            Return mData.Length
        End Get
    End Property

    Public ReadOnly Property Data As Byte()
        Get
            Return mData
        End Get
    End Property

    Public Sub SetData(ByVal Data() As Byte)
        SetData(Data, Data.Length)
    End Sub

    Public Sub SetData(ByVal Data() As Byte, ByVal Length As Integer)
        SetData(Data, 0, Length)
    End Sub

    Public Sub SetData(ByVal Data() As Byte, ByVal Index As Integer, ByVal Length As Integer)
        mData = ArrayEx.GetSubset(Data, Index, Length)
    End Sub

    Public Overrides Function ToString() As String
        Dim s As String = Nothing
        s = String.Format("[{0:X2} {1:X2} {2:X2}]", MSG_DELIMITER, Me.DataLength, mCmdCode)
        If mStatusAvailable Then
            ' For replies the closing bracket is removed and put back after the status in four hex
            ' digits; data bytes are then appended after the bracket.
            s = s.Replace("]", "") & String.Format(" {0:X4}]", mStatus)
        End If
        If mData IsNot Nothing Then
            s &= ArrayEx.AsString(mData, " ", "X2")
        End If
        Return s
    End Function

    ''' <summary>
    ''' Calculate the CRC of the given bytes
    ''' </summary>
    Public Shared Function CalcCRC(ByVal Bytes() As Byte) As UShort
        Return CalcCRC(Bytes, 0, Bytes.Length)
    End Function

    Public Shared Function CalcCRC(ByVal Bytes() As Byte, ByVal Count As Integer) As UShort
        Return CalcCRC(Bytes, 0, Count)
    End Function

    ''' <summary>
    ''' Feeds each byte in most-significant bit first, starting from &amp;HFFFF and applying
    ''' polynomial &amp;H1021, with no final XOR; a Count of zero returns &amp;HFFFF unchanged.
    ''' </summary>
    Public Shared Function CalcCRC(ByVal Bytes() As Byte, ByVal Offset As Integer, ByVal Count As Integer) As UShort
        Dim Crc As UShort = &HFFFFUS
        For i As Integer = Offset To Offset + Count - 1
            Dim Mask As UShort = &H80US
            For Bit As Integer = 0 To 7
                ' The top bit is captured before the shift discards it, because it decides whether
                ' the polynomial is applied after this bit.
                Dim TopBit As Boolean = Convert.ToBoolean(Crc And &H8000US)
                Crc <<= 1
                If (Bytes(i) And Mask) = Mask Then
                    Crc = Crc Or 1US
                End If
                If TopBit Then
                    Crc = Crc Xor &H1021US
                End If
                Mask >>= 1
            Next
        Next
        Return Crc
    End Function

    Public Shared Function TryParse(ByRef Data() As Byte) As MercuryFrame
        Return TryParse(Data, True)
    End Function

    Public Shared Function TryParse(ByRef Data() As Byte, ByVal IsReply As Boolean) As MercuryFrame
        ' Any exception becomes Nothing; since Data is ByRef, it may already be trimmed when that
        ' happens.
        Try
            Return Parse(Data, IsReply)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function Parse(ByRef Data() As Byte) As MercuryFrame
        Return Parse(Data, True)
    End Function

    ''' <summary>
    ''' Parse one frame from the start of the buffer; the buffer is left holding the bytes after it
    ''' </summary>
    Public Shared Function Parse(ByRef Data() As Byte, ByVal IsReply As Boolean) As MercuryFrame
        ' The minimum is a full header with no data, so a shorter buffer is left as it is,
        ' awaiting more bytes.
        Dim MinLength As Integer = CInt(IIf(IsReply, RSP_HEADER_SIZE, MSG_HEADER_SIZE))
        If Data Is Nothing OrElse Data.Length < MinLength Then Return Nothing

        Dim Frame As New MercuryFrame
        Frame.mStatusAvailable = IsReply

        ' Bytes before the first delimiter are cut off and the trimmed buffer is handed back
        ' through Data, even when Nothing is then returned.
        Dim Start As Integer = Array.IndexOf(Data, MSG_DELIMITER)
        If Start = -1 Then Return Nothing
        If Start > 0 Then
            Data = ArrayEx.GetSubset(Data, Start, Data.Length - Start)
            If Data.Length < MinLength Then Return Nothing
        End If

        Dim Reader As New ByteReader(Data)
        Reader.ReadByte()
        Dim DataLen As Integer = Reader.ReadByte()
        Frame.mCmdCode = Reader.ReadByte()
        If IsReply Then
            Frame.mStatus = Reader.ReadUInt16()
        End If

        ' A frame whose data and CRC have not all arrived returns Nothing, leaving Data starting
        ' at its delimiter so a later call can retry. For a reply, the position here is 5, so
        ' DataLen 4 needs at least 11 bytes.
        If DataLen > Reader.Length - Reader.Position - 2L Then Return Nothing

        Frame.mData = Reader.ReadBytes(DataLen)
        Dim CrcEnd As Integer = CInt(Reader.Position)
        ' The CRC is checked over bytes 1 to CrcEnd - 1, the same body that GetFrameBytes covers.
        If Reader.ReadUInt16() <> CalcCRC(Data, 1, CrcEnd - 1) Then
            ' A frame whose CRC does not match is skipped by one byte, and parsing resumes at
            ' the next delimiter.
            Data = ArrayEx.GetSubset(Data, 1, Data.Length - 1)
            ' Each retry shortens the buffer by at least one byte, so the recursion ends.
            Return Parse(Data, IsReply)
        End If

        ' The bytes after the CRC become the new buffer; with none left, Rest(-1) is an empty
        ' array.
        Dim Remaining As Integer = CInt(Reader.Length - Reader.Position)
        Dim Rest(Remaining - 1) As Byte
        If Remaining > 0 Then
            Array.Copy(Data, CInt(Reader.Position), Rest, 0, Remaining)
        End If
        Data = Rest
        Return Frame
    End Function

End Class


''' <summary>
''' A frame sent to the module
''' </summary>
Public Class MercuryCmdFrame
    Inherits MercuryFrame

    ''' <summary>
    ''' Command frames are built through the overloads without a status, so they carry no status
    ''' word.
    ''' </summary>
    Public Sub New(ByVal Cmd As Byte)
        MyBase.New(Cmd)
    End Sub

    Public Sub New(ByVal Cmd As Byte, ByVal Data() As Byte)
        MyBase.New(Cmd, Data)
    End Sub

    ''' <summary>
    ''' The given frame keeps its own status flag, so a rewrapped reply still serializes its status.
    ''' </summary>
    Public Sub New(ByVal Frame As MercuryFrame)
        MyBase.New(Frame)
    End Sub

    Public ReadOnly Property Command As Byte
        Get
            Return mCmdCode
        End Get
    End Property

    Public Shared Function TryCreate(ByVal Frame As MercuryFrame) As MercuryCmdFrame
        If Frame IsNot Nothing Then
            Return New MercuryCmdFrame(Frame)
        Else
            Return Nothing
        End If
    End Function

End Class


''' <summary>
''' A frame received from the module
''' </summary>
Public Class MercuryRspFrame
    Inherits MercuryFrame

    ''' <summary>
    ''' The byte passed as Address is stored as the command code that Command returns.
    ''' </summary>
    Public Sub New(ByVal Address As Byte, ByVal Status As UShort)
        MyBase.New(Address, Status)
    End Sub

    Public Sub New(ByVal Address As Byte, ByVal Status As UShort, ByVal Data() As Byte)
        MyBase.New(Address, Status, Data)
    End Sub

    Public Sub New(ByVal Frame As MercuryFrame)
        MyBase.New(Frame)
    End Sub

    Public ReadOnly Property Command As Byte
        Get
            Return mCmdCode
        End Get
    End Property

    Public ReadOnly Property Status As UShort
        Get
            Return mStatus
        End Get
    End Property

    Public Shared Function TryCreate(ByVal Frame As MercuryFrame) As MercuryRspFrame
        If Frame IsNot Nothing Then
            Return New MercuryRspFrame(Frame)
        Else
            Return Nothing
        End If
    End Function

End Class


''' <summary>
''' Sends command frames to the module and collects its reply frames
''' </summary>
Public Class MercuryProtocol
    Implements IDisposable

    Private mConnection As ByteStreamIO
    ''' <summary>
    ''' Holds the bytes left unparsed after the last receive event, usually the start of a partial
    ''' frame; Connect clears it.
    ''' </summary>
    Private mRxBuffer() As Byte = New Byte() {}
    ''' <summary>
    ''' Parsed replies wait here until RxResponse takes them or TxCommand drains them.
    ''' </summary>
    Private mRxQueue As BlockingQueue(Of MercuryFrame) = New BlockingQueue(Of MercuryFrame)(5)
    Private mRxEvent As RxPayloadEvent = New RxPayloadEvent()
    Private disposedValue As Boolean

    Public ReadOnly Property IsConnected As Boolean
        Get
            If mConnection Is Nothing Then
                Return False
            Else
                Return mConnection.IsConnected
            End If
        End Get
    End Property

    Public Sub Connect(ByVal Connector As ByteStreamIO)
        mRxBuffer = New Byte() {}
        mConnection = Connector
        ' The handler is attached before an unconnected connector is opened, so bytes arriving as
        ' soon as it connects reach OnDataRx.
        AddHandler mConnection.DataRx, AddressOf OnDataRx
        If Not Connector.IsConnected Then
            Connector.Connect()
        End If
    End Sub

    Public Sub ConnectEthernet(ByVal IPAddress As String, Optional ByVal Port As Integer = 4000)
        ' Detaches the handler from any earlier connection, so that connection can no longer feed
        ' the shared buffer and queue.
        Disconnect()
        Dim Conn As New EthernetConnection(IPAddress, Port)
        Connect(Conn)
    End Sub

    Public Sub ConnectSerial(ByVal ComPort As String, ByVal BaudRate As Integer, Optional ByVal Parity As System.IO.Ports.Parity = System.IO.Ports.Parity.None, Optional ByVal DataBits As Integer = 8, Optional ByVal StopBits As System.IO.Ports.StopBits = System.IO.Ports.StopBits.One)
        Disconnect()
        Dim Conn As New SerialConnection(ComPort, BaudRate, Parity, DataBits, StopBits)
        Connect(Conn)
    End Sub

    Public Sub Disconnect()
        If mConnection IsNot Nothing Then
            RemoveHandler mConnection.DataRx, AddressOf OnDataRx
            mConnection.Disconnect()
        End If
    End Sub

    Public Sub SetBaudRate(ByVal BaudRate As Integer)
        ' Requires an earlier Connect; with no connection this call fails on Nothing.
        mConnection.SetBaudRate(BaudRate)
    End Sub

    Public Function TxCommand(ByVal Frame As MercuryCmdFrame) As Boolean
        Try
            mRxEvent.[Event].Reset()
            ' A reply that came in after its RxResponse timed out is dropped, so it cannot be
            ' taken as the reply to this command.
            Dim Stale As MercuryFrame = Nothing
            While mRxQueue.TryDequeue(Stale, 0)
            End While
            ' The cast selects the copy constructor, and the copy is what gets serialized and
            ' sent.
            Dim Cmd As New MercuryCmdFrame(CType(Frame, MercuryFrame))
            LogFrame("Tx", Cmd)
            Dim Bytes() As Byte = Cmd.GetFrameBytes()
            ' Returns the result of Send; any exception, including having no connection, makes
            ' TxCommand return False.
            Return mConnection.Send(Bytes, Bytes.Length)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function RxResponse(Optional ByVal Timeout As Integer = -1) As MercuryFrame
        Dim Frame As MercuryFrame = Nothing
        ' Passes Timeout to the queue unchanged and returns Nothing when no frame is taken in that
        ' time.
        If mRxQueue.TryDequeue(Frame, Timeout) Then
            Return Frame
        Else
            Return Nothing
        End If
    End Function

    Private Sub OnDataRx(ByVal Sender As ByteStreamIO, ByVal Data() As Byte, ByVal Length As Integer)
        ' New bytes are joined to the leftover buffer and parsed as replies until no complete
        ' frame remains. If an 11-byte reply and the first 3 bytes of the next arrive together,
        ' one frame is queued and the 3 bytes are kept.
        Dim Buffer() As Byte = ArrayEx.Concat(mRxBuffer, mRxBuffer.Length, Data, Length)
        While Buffer.Length > 0
            Dim Frame As MercuryFrame = MercuryFrame.TryParse(Buffer, True)
            If Frame Is Nothing Then Exit While
            LogFrame("Rx", Frame)
            mRxQueue.Enqueue(Frame)
        End While
        ' Storing the trimmed buffer back keeps the partial frame for the next receive event.
        mRxBuffer = Buffer
    End Sub

    Private Shared Sub LogFrame(ByVal Direction As String, ByVal Frame As MercuryFrame)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' The connection is disposed only through Dispose(), and the flag makes later calls do
            ' nothing.
            If disposing AndAlso mConnection IsNot Nothing Then
                mConnection.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Public Class RxPayloadEvent

        Public [Event] As System.Threading.ManualResetEvent = New System.Threading.ManualResetEvent(False)
        Public RxFrame As MercuryFrame = Nothing

        ''' <summary>
        ''' Stores the frame before signalling, so a waiter released by the event finds RxFrame
        ''' already set.
        ''' </summary>
        Public Sub [Set](ByVal RxFrame As MercuryFrame)
            Me.RxFrame = RxFrame
            [Event].Set()
        End Sub

    End Class

End Class
