Imports RenleTro.Utility

Namespace RFID.EPCglobal.TDS

    ''' <summary>
    ''' The EPC bank of a Gen2 tag held as its PC word and EPC words. Bit fields are numbered
    ''' from the end of the EPC: bit 0 is the lowest bit of the last word, so in a 128-bit EPC
    ''' bit 127 is the highest bit of the first word.
    ''' </summary>
    Public Class EPCMemory
        Inherits EPCEncoding

#Region "Constructors"

        Protected Sub New()
            MyBase.New()
            mEPCData = New UInt16() {}
        End Sub

        Public Sub New(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16)
            MyBase.New()
            InitEPCMemory(Gen2PC, EPCData)
        End Sub

        Protected Sub InitEPCMemory(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16)
            mProtocolControl = Gen2PC
            mEPCData = If(ArrayEx.Clone(EPCData), New UInt16() {})
        End Sub

#End Region

#Region "Properties"

        Public Overrides ReadOnly Property ProtocolControl As UInt16
            Get
                Return mProtocolControl
            End Get
        End Property

        ''' <summary>Bits 7-0 of the PC word (the AFI of an ISO 15961 tag).</summary>
        Public ReadOnly Property AFI As Byte
            Get
                Return Functions.GetAFIFromPC(mProtocolControl)
            End Get
        End Property

        ''' <summary>True when the toggle bit is clear: the EPC follows the EPCglobal standards.</summary>
        Public ReadOnly Property IsEPCglobal As Boolean
            Get
                Return Not Functions.GetNSIToggleBitFromPC(mProtocolControl)
            End Get
        End Property

        ''' <summary>True when the toggle bit is set: the EPC is an ISO 15961 application.</summary>
        Public ReadOnly Property IsISO15961 As Boolean
            Get
                Return Functions.GetNSIToggleBitFromPC(mProtocolControl)
            End Get
        End Property

#End Region

#Region "Data"

        Public Overrides Function GetEPCData() As UInt16()
            Return CType(mEPCData.Clone(), UInt16())
        End Function

        Public Function GetEPCDataAsBytes() As Byte()
            Return WordsToBytes(mEPCData)
        End Function

        Public Function GetFullDataAsBytes() As Byte()
            Return WordsToBytes(GetFullData())
        End Function

        ''' <summary>The words as bytes, most significant byte of each word first.</summary>
        Protected Shared Function WordsToBytes(ByVal Words() As UInt16) As Byte()
            Dim Result(Words.Length * 2 - 1) As Byte
            For i As Integer = 0 To Words.Length - 1
                Result(2 * i) = CByte(Words(i) >> 8)
                Result(2 * i + 1) = CByte(Words(i) And &HFF)
            Next
            Return Result
        End Function

#End Region

#Region "Bit Fields"

        ''' <summary>The field from HiBit down to LoBit (inclusive) as an unsigned number.</summary>
        Protected Function GetField(ByVal HiBit As Integer, ByVal LoBit As Integer) As UInt64
            CheckFieldBits(HiBit, LoBit)
            Dim Result As UInt64 = 0
            For Bit As Integer = HiBit To LoBit Step -1
                Result = (Result << 1) Or If(GetBit(Bit), 1UL, 0UL)
            Next
            Return Result
        End Function

        ''' <summary>Writes Value into the field from HiBit down to LoBit; higher bits of Value are dropped.</summary>
        Protected Sub SetField(ByVal HiBit As Integer, ByVal LoBit As Integer, ByVal Value As UInt64)
            CheckFieldBits(HiBit, LoBit)
            For Bit As Integer = LoBit To HiBit
                Dim Pos As Integer = mEPCData.Length * 16 - 1 - Bit
                Dim Mask As UInt16 = CUShort(1 << (15 - (Pos Mod 16)))
                If (Value And 1UL) <> 0 Then
                    mEPCData(Pos \ 16) = mEPCData(Pos \ 16) Or Mask
                Else
                    mEPCData(Pos \ 16) = mEPCData(Pos \ 16) And Not Mask
                End If
                Value >>= 1
            Next
        End Sub

        ''' <summary>True when the field's value lies within MinValue to MaxValue.</summary>
        Protected Function IsFieldInRange(ByVal HiBit As Integer, ByVal LoBit As Integer, ByVal MinValue As Int64, ByVal MaxValue As Int64) As Boolean
            Dim Value As UInt64 = GetField(HiBit, LoBit)
            Return (Value <= Int64.MaxValue) AndAlso (CLng(Value) >= MinValue) AndAlso (CLng(Value) <= MaxValue)
        End Function

        Private Function GetBit(ByVal Bit As Integer) As Boolean
            Dim Pos As Integer = mEPCData.Length * 16 - 1 - Bit
            Return (mEPCData(Pos \ 16) And (1 << (15 - (Pos Mod 16)))) <> 0
        End Function

        Private Sub CheckFieldBits(ByVal HiBit As Integer, ByVal LoBit As Integer)
            If (LoBit < 0) Or (HiBit < LoBit) Or (HiBit >= mEPCData.Length * 16) Or (HiBit - LoBit >= 64) Then
                Throw New ArgumentOutOfRangeException("HiBit", String.Format("Bits {0} to {1} are not a field of a {2}-bit EPC", HiBit, LoBit, mEPCData.Length * 16))
            End If
        End Sub

#End Region

#Region "Compare"

        ''' <summary>
        ''' Orders by the PC word and then the EPC words, word by word; a shorter EPC that matches
        ''' the start of a longer one comes first. Nothing comes before any tag.
        ''' </summary>
        Public Shared Function Compare(ByVal v1 As EPCMemory, ByVal v2 As EPCMemory) As Integer
            If v1 Is v2 Then Return 0
            If v1 Is Nothing Then Return -1
            If v2 Is Nothing Then Return 1
            Dim A() As UInt16 = v1.GetFullData(), B() As UInt16 = v2.GetFullData()
            For i As Integer = 0 To Math.Min(A.Length, B.Length) - 1
                If A(i) <> B(i) Then Return If(A(i) < B(i), -1, 1)
            Next
            Return A.Length.CompareTo(B.Length)
        End Function

#End Region

#Region "Members"

        Protected mProtocolControl As UInt16
        Protected mEPCData() As UInt16

#End Region

    End Class

End Namespace
