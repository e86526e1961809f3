Imports System.IO

Namespace Utility

    ''' <summary>
    ''' Builds a byte array from values in order, as protocol frames are laid out. Multi-byte
    ''' values are written most significant byte first unless LittleEndian is set.
    ''' </summary>
    Public Class ByteWriter
        ''' <summary>
        ''' Holds every byte written, in order; nothing is ever removed, so Data grows with each
        ''' Write.
        ''' </summary>
        Private ReadOnly mStream As New MemoryStream
        ''' <summary>
        ''' Set once at construction, so every multi-byte value in one writer uses the same byte
        ''' order.
        ''' </summary>
        Private ReadOnly mLittleEndian As Boolean

        Public Sub New(Optional ByVal LittleEndian As Boolean = False)
            mLittleEndian = LittleEndian
        End Sub

        ''' <summary>The bytes written so far.</summary>
        Public ReadOnly Property Data As Byte()
            Get
                ' ToArray returns a copy, so the caller gets a snapshot and can keep writing
                ' afterwards; each call builds a new array.
                Return mStream.ToArray()
            End Get
        End Property

        Public Sub Write(ByVal Value As Byte)
            mStream.WriteByte(Value)
        End Sub

        ''' <summary>One byte, 1 for True and 0 for False.</summary>
        Public Sub Write(ByVal Value As Boolean)
            mStream.WriteByte(If(Value, CByte(1), CByte(0)))
        End Sub

        Public Sub Write(ByVal Value As UInt16)
            WriteValue(Value, 2)
        End Sub

        Public Sub Write(ByVal Value As Int32)
            ' The mask widens the value to Long and keeps the low 32 bits, so a negative value
            ' keeps its two's-complement bits: -1 becomes &HFFFFFFFF and is written as FF FF FF
            ' FF.
            WriteValue(CUInt(Value And &HFFFFFFFFL), 4)
        End Sub

        Public Sub Write(ByVal Value As UInt32)
            WriteValue(Value, 4)
        End Sub

        Public Sub Write(ByVal Values() As Byte)
            ' Nothing writes no bytes rather than throwing, as in the other array overloads.
            If Values IsNot Nothing Then mStream.Write(Values, 0, Values.Length)
        End Sub

        Public Sub Write(ByVal Values() As UInt16)
            If Values Is Nothing Then Return
            For Each Value As UInt16 In Values
                WriteValue(Value, 2)
            Next
        End Sub

        Public Sub Write(ByVal Values() As UInt32)
            If Values Is Nothing Then Return
            For Each Value As UInt32 In Values
                WriteValue(Value, 4)
            Next
        End Sub

        Private Sub WriteValue(ByVal Value As UInt32, ByVal Size As Integer)
            For i As Integer = 0 To Size - 1
                ' Chooses which byte goes out at step i. Big-endian, &H1234 with Size 2 gives
                ' shifts 8 then 0 and writes 12 34; little-endian gives shifts 0 then 8 and writes
                ' 34 12.
                Dim Shift As Integer = If(mLittleEndian, i, Size - 1 - i) * 8
                mStream.WriteByte(CByte((Value >> Shift) And &HFFUI))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Reads values in order from a byte array, most significant byte first unless
    ''' LittleEndian is set. Reading past the end throws EndOfStreamException.
    ''' </summary>
    Public Class ByteReader
        Private ReadOnly mData() As Byte
        Private ReadOnly mLittleEndian As Boolean
        ''' <summary>
        ''' Index of the next unread byte; only ReadBytes moves it.
        ''' </summary>
        Private mPosition As Integer

        Public Sub New(ByVal Data() As Byte, Optional ByVal LittleEndian As Boolean = False)
            ' Nothing is treated as an empty array, so any read on it throws EndOfStreamException
            ' rather than NullReferenceException.
            mData = If(Data, New Byte() {})
            mLittleEndian = LittleEndian
        End Sub

        Public ReadOnly Property Length As Long
            Get
                Return mData.Length
            End Get
        End Property

        Public ReadOnly Property Position As Long
            Get
                Return mPosition
            End Get
        End Property

        Public ReadOnly Property BytesRemaining As Long
            Get
                Return mData.Length - mPosition
            End Get
        End Property

        Public ReadOnly Property EndOfData As Boolean
            Get
                Return mPosition >= mData.Length
            End Get
        End Property

        Public Function ReadByte() As Byte
            Return ReadBytes(1)(0)
        End Function

        Public Function ReadSByte() As SByte
            Dim Value As Byte = ReadByte()
            ' Bytes above 127 are the negative half: &HFF gives 255 - 256 = -1.
            Return CSByte(If(Value > 127, CInt(Value) - 256, CInt(Value)))
        End Function

        Public Function ReadBoolean() As Boolean
            Return ReadByte() <> 0
        End Function

        Public Function ReadUInt16() As UInt16
            Return CUShort(ReadValue(2))
        End Function

        Public Function ReadInt16() As Int16
            Dim Value As UInt32 = ReadValue(2)
            ' The same two's-complement mapping for 16 bits: &HFFFE gives 65534 - 65536 = -2.
            Return CShort(If(Value > 32767UI, CInt(Value) - 65536, CInt(Value)))
        End Function

        Public Function ReadUInt32() As UInt32
            Return ReadValue(4)
        End Function

        Public Function ReadBytes(ByVal Count As Integer) As Byte()
            ' The bounds check comes before any copy, so a failed read leaves Position where it
            ' was. A Count of 0 passes and returns an empty array.
            If Count < 0 OrElse Count > BytesRemaining Then Throw New EndOfStreamException()
            Dim Result(Count - 1) As Byte
            Array.Copy(mData, mPosition, Result, 0, Count)
            mPosition += Count
            Return Result
        End Function

        Public Function ReadUInt16Array(ByVal Count As Integer) As UInt16()
            ' Count 0 gives an empty array. If a read fails part way, the exception propagates and
            ' Position stays after the elements already read.
            Dim Result(Count - 1) As UInt16
            For i As Integer = 0 To Count - 1
                Result(i) = ReadUInt16()
            Next
            Return Result
        End Function

        Public Function ReadUInt32Array(ByVal Count As Integer) As UInt32()
            Dim Result(Count - 1) As UInt32
            For i As Integer = 0 To Count - 1
                Result(i) = ReadUInt32()
            Next
            Return Result
        End Function

        Private Function ReadValue(ByVal Size As Integer) As UInt32
            Dim Bytes() As Byte = ReadBytes(Size)
            Dim Value As UInt32 = 0
            For i As Integer = 0 To Size - 1
                Dim Shift As Integer = If(mLittleEndian, i, Size - 1 - i) * 8
                ' Mirrors ByteWriter.WriteValue: bytes 12 34 read big-endian give &H1234, read
                ' little-endian &H3412.
                Value = Value Or (CUInt(Bytes(i)) << Shift)
            Next
            Return Value
        End Function
    End Class

End Namespace
