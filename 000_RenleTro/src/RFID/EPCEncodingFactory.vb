Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace RFID.EPCglobal.TDS

    ''' <summary>
    ''' Turns EPC bank data, hex text and URIs into EPCEncoding objects. Data whose PC word has
    ''' the toggle bit set goes to the registered non-EPC layouts first; anything no layout takes
    ''' is kept as plain EPCMemory.
    ''' </summary>
    Public NotInheritable Class EPCEncodingFactory

        Private Const RawUriPattern As String = "^urn:epc:raw:([1-9]\d{0,2})\.(?:x([0-9A-Fa-f]{2})\.)?x([0-9A-Fa-f]*)$"

        Private Sub New()
        End Sub

#Region "Create"

        Public Shared Function Create(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As EPCEncoding
            If EPCData Is Nothing Then EPCData = New UInt16() {}
            If Functions.GetNSIToggleBitFromPC(Gen2PC) Then
                Dim Tag As NonEPCTag = NonEPCTagFactory.Create(Gen2PC, EPCData)
                If Tag IsNot Nothing Then Return Tag
            End If
            Return New EPCMemory(Gen2PC, EPCData)
        End Function

        ''' <summary>The encoding of the memory's PC word and EPC words, or Nothing for Nothing.</summary>
        Public Shared Function Create(ByVal Memory As EPCMemory) As EPCEncoding
            If Memory Is Nothing Then Return Nothing
            Return Create(Memory.ProtocolControl, Memory.GetEPCData())
        End Function

#End Region

#Region "Parse"

        ''' <summary>
        ''' Parses any of the forms: a raw URI, a tag URI of a registered layout, "PPPP-EEEE..." or
        ''' full hex. False (and Tag Nothing) when the text is none of them.
        ''' </summary>
        Public Shared Function TryParse(ByVal Text As String, ByRef Tag As EPCEncoding) As Boolean
            Tag = Nothing
            If String.IsNullOrWhiteSpace(Text) Then Return False
            Text = Text.Trim()
            If Text.Contains(":") Then
                If TryParseRawUri(Text, Tag) Then Return True
                Try
                    Tag = NonEPCTagFactory.ParseTagEncodingUri(Text)
                Catch ex As Exception
                    Tag = Nothing
                End Try
                Return Tag IsNot Nothing
            End If
            Return TryParseHex(Text, Tag)
        End Function

        ''' <summary>
        ''' Parses "PPPP-EEEE..." (PC word, hyphen, EPC words) or full hex. In full hex the first
        ''' word is the PC word when its length field matches the words that follow; otherwise
        ''' all of it is the EPC of an EPCglobal tag and a PC word is made for it.
        ''' </summary>
        Public Shared Function TryParseHex(ByVal Hex As String, ByRef Tag As EPCEncoding) As Boolean
            Tag = Nothing
            If String.IsNullOrWhiteSpace(Hex) Then Return False
            Dim Parts() As String = Hex.Trim().Split("-"c)
            Dim Gen2PC As UInt16
            Dim Words() As UInt16
            If Parts.Length = 2 Then
                Dim PCWords() As UInt16 = HexToWords(Parts(0))
                Words = HexToWords(Parts(1))
                If (PCWords Is Nothing) OrElse (PCWords.Length <> 1) OrElse (Words Is Nothing) Then Return False
                Gen2PC = PCWords(0)
            ElseIf Parts.Length = 1 Then
                Dim Full() As UInt16 = HexToWords(Parts(0))
                If (Full Is Nothing) OrElse (Full.Length = 0) Then Return False
                If Functions.GetNumWordsFromPC(Full(0)) = Full.Length - 1 Then
                    Gen2PC = Full(0)
                    Words = Full.Skip(1).ToArray()
                ElseIf Full.Length <= Functions.MaxEPCWords Then
                    Gen2PC = Functions.EncodeProtocolControl(Full.Length, False, 0)
                    Words = Full
                Else
                    Return False
                End If
            Else
                Return False
            End If
            Tag = Create(Gen2PC, Words)
            Return True
        End Function

        ''' <summary>
        ''' Parses an EPC Tag Data Standard raw URI: urn:epc:raw:Length.xHex, or the AFI form
        ''' urn:epc:raw:Length.xAFI.xHex, which sets the toggle bit. Bits beyond Length up to the
        ''' next word are zero.
        ''' </summary>
        Public Shared Function TryParseRawUri(ByVal Uri As String, ByRef Tag As EPCEncoding) As Boolean
            Tag = Nothing
            If String.IsNullOrEmpty(Uri) Then Return False
            Dim M As Match = Regex.Match(Uri.Trim(), RawUriPattern, RegexOptions.IgnoreCase)
            If Not M.Success Then Return False
            Dim NumBits As Integer = CInt(M.Groups(1).Value)
            ' EPC bank lengths are whole words; a length that is not whole hex digits is not taken.
            If (NumBits Mod 4) <> 0 Then Return False
            Dim NumWords As Integer = Functions.WordsForNumBits(NumBits)
            If NumWords > Functions.MaxEPCWords Then Return False
            ' The hex value holds NumBits bits, left-aligned in the EPC words.
            Dim Digits As Integer = NumBits \ 4
            Dim Hex As String = M.Groups(3).Value.TrimStart("0"c)
            If Hex.Length > Digits Then Return False
            Hex = Hex.PadLeft(Digits, "0"c)
            Dim Words() As UInt16 = HexToWords(Hex.PadRight(NumWords * 4, "0"c))
            Dim HasAFI As Boolean = M.Groups(2).Success
            Dim AFI As Byte = If(HasAFI, Byte.Parse(M.Groups(2).Value, NumberStyles.HexNumber), CByte(0))
            Tag = Create(Functions.EncodeProtocolControl(NumWords, HasAFI, AFI), Words)
            Return True
        End Function

#End Region

#Region "Helpers"

        ''' <summary>Hex text of whole words as words, or Nothing when it is not that.</summary>
        Private Shared Function HexToWords(ByVal Hex As String) As UInt16()
            If (Hex.Length Mod 4) <> 0 OrElse Not Regex.IsMatch(Hex, "^[0-9A-Fa-f]*$") Then Return Nothing
            Dim Words(Hex.Length \ 4 - 1) As UInt16
            For i As Integer = 0 To Words.Length - 1
                Words(i) = UInt16.Parse(Hex.Substring(4 * i, 4), NumberStyles.HexNumber)
            Next
            Return Words
        End Function

#End Region

    End Class

End Namespace
