Namespace RFID.EPCglobal.TDS

    ''' <summary>
    ''' Helpers for the Gen2 protocol control (PC) word and the TID bank. PC word layout, most
    ''' significant bit first: bits 15-11 the EPC length in words, bit 10 UMI, bit 9 XI, bit 8 the
    ''' numbering system toggle (0 = EPCglobal, 1 = ISO 15961 with an AFI), bits 7-0 the AFI
    ''' (toggle 1) or the EPCglobal attribute bits (toggle 0).
    ''' </summary>
    Public Module Functions

#Region "Constants"

        Friend Const PCLengthShift As Integer = 11
        Friend Const PCLengthMask As UInt16 = &HF800US
        Friend Const PCToggleMask As UInt16 = &H100US
        Friend Const PCAFIMask As UInt16 = &HFFUS
        Friend Const MaxEPCWords As Integer = 31

#End Region

#Region "Protocol Control"

        ''' <summary>
        ''' Builds a PC word from the EPC length in words, the toggle bit and the AFI (or attribute
        ''' bits). UMI and XI are left clear.
        ''' </summary>
        Public Function EncodeProtocolControl(ByVal NumWords As Integer, ByVal NSIToggle As Boolean, ByVal AFI As Byte) As UInt16
            If (NumWords < 0) Or (NumWords > MaxEPCWords) Then Throw New ArgumentOutOfRangeException("NumWords", NumWords, "A PC word holds 0 to 31 EPC words")
            Return CUShort((NumWords << PCLengthShift) Or If(NSIToggle, PCToggleMask, 0US) Or AFI)
        End Function

        ''' <summary>The number of 16-bit words that hold NumBits bits.</summary>
        Public Function WordsForNumBits(ByVal NumBits As Integer) As Integer
            Return (NumBits + 15) \ 16
        End Function

        ''' <summary>The EPC length in words from bits 15-11 of the PC word.</summary>
        Public Function GetNumWordsFromPC(ByVal Gen2PC As UInt16) As Integer
            Return (Gen2PC And PCLengthMask) >> PCLengthShift
        End Function

        ''' <summary>True when bit 8 (the numbering system toggle) is set: the tag is ISO 15961.</summary>
        Public Function GetNSIToggleBitFromPC(ByVal Gen2PC As UInt16) As Boolean
            Return (Gen2PC And PCToggleMask) <> 0
        End Function

        ''' <summary>Bits 7-0 of the PC word: the AFI when the toggle bit is set.</summary>
        Public Function GetAFIFromPC(ByVal Gen2PC As UInt16) As Byte
            Return CByte(Gen2PC And PCAFIMask)
        End Function

#End Region

#Region "TID"

        ''' <summary>
        ''' True when the TID bank words carry a unique serial number: an ISO 15963 TID (class
        ''' E0h) of 64 bits, or an EPCglobal TID (class E2h) with the XTID bit set, a non-zero
        ''' serialization code in its XTID header and all the serial number's words present.
        ''' </summary>
        Public Function VerifySerializedTID(ByVal TID() As UInt16) As Boolean
            If (TID Is Nothing) OrElse (TID.Length < 2) Then Return False
            Select Case TID(0) >> 8
                Case &HE0
                    Return TID.Length >= 4
                Case &HE2
                    ' XTID indicator is TID bit 08h, the highest bit of the low byte of word 0.
                    If (TID(0) And &H80) = 0 OrElse TID.Length < 3 Then Return False
                    ' Serialization code in XTID header bits 2Dh-2Fh: N > 0 gives 48 + 16(N - 1) bits.
                    Dim Serialization As Integer = TID(2) And &H7
                    If Serialization = 0 Then Return False
                    Return TID.Length >= 3 + 2 + Serialization
                Case Else
                    Return False
            End Select
        End Function

#End Region

    End Module

End Namespace
