#Region "Imports"
Imports RenleTro.RFID.EPCglobal.TDS
#End Region

Namespace NApex

    ''' <summary>
    ''' Base of the NApex tag layouts (ISO 15961 tags, toggle bit set): an EPC bank of a fixed
    ''' number of bits whose fields are read and written by bit position with range checks.
    ''' Each field call carries the field's id first; the id names the field in an out-of-range
    ''' exception and is not otherwise used.
    ''' </summary>
    <CLSCompliant(False)> _
    Public MustInherit Class NApexTag
        Inherits RenleTro.RFID.EPCglobal.TDS.NonEPCTag

#Region "Constructors"

        Protected Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Takes the PC word and a copy of the EPC words, which must be exactly the words that
        ''' NumBits needs.
        ''' </summary>
        Protected Sub InitNApexTag(ByVal NumBits As Integer, ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16)
            If (EPCData Is Nothing) OrElse (EPCData.Length <> Functions.WordsForNumBits(NumBits)) Then
                Throw New ArgumentException(String.Format("{0} tags hold {1} EPC words", _EncodingScheme, Functions.WordsForNumBits(NumBits)), "EPCData")
            End If
            InitEPCMemory(Gen2PC, EPCData)
        End Sub

#End Region

#Region "Properties"

        Protected MustOverride ReadOnly Property _EncodingScheme() As String
        Protected MustOverride ReadOnly Property _UriTagType() As String

        ''' <summary>The layout's tag encoding URI.</summary>
        Public MustOverride Function GetEncodingString() As String

        Public Overrides Function GetTagUriString() As String
            Return GetEncodingString()
        End Function

#End Region

#Region "Fields"

        ''' <summary>The field from HiBit down to LoBit; throws when its value is outside MinValue to MaxValue.</summary>
        Protected Function GetEPCField(ByVal FieldId As Integer, ByVal HiBit As Integer, ByVal LoBit As Integer, ByVal MinValue As Int64, ByVal MaxValue As Int64) As Int64
            If Not IsFieldInRange(HiBit, LoBit, MinValue, MaxValue) Then
                Throw New EPCFieldOutOfRangeException(_EncodingScheme, FieldName(FieldId), CLng(GetField(HiBit, LoBit) And Int64.MaxValue), MinValue, MaxValue)
            End If
            Return CLng(GetField(HiBit, LoBit))
        End Function

        ''' <summary>Writes the field from HiBit down to LoBit; throws, leaving it unchanged, when Value is outside MinValue to MaxValue.</summary>
        Protected Sub SetEPCField(ByVal FieldId As Integer, ByVal HiBit As Integer, ByVal LoBit As Integer, ByVal MinValue As Int64, ByVal MaxValue As Int64, ByVal Value As Int64)
            If (Value < MinValue) Or (Value > MaxValue) Then
                Throw New EPCFieldOutOfRangeException(_EncodingScheme, FieldName(FieldId), Value, MinValue, MaxValue)
            End If
            SetField(HiBit, LoBit, CULng(Value))
        End Sub

        Protected Function IsEPCFieldInRange(ByVal FieldId As Integer, ByVal HiBit As Integer, ByVal LoBit As Integer, ByVal MinValue As Int64, ByVal MaxValue As Int64) As Boolean
            Return IsFieldInRange(HiBit, LoBit, MinValue, MaxValue)
        End Function

        ''' <summary>The field's id as the exception's field name; the id is kept opaque.</summary>
        Private Shared Function FieldName(ByVal FieldId As Integer) As String
            Return "#" & FieldId.ToString()
        End Function

#End Region

    End Class

End Namespace
