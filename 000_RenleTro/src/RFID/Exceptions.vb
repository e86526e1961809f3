Namespace RFID.EPCglobal.TDS

    ''' <summary>Thrown when a URI is not a valid tag encoding URI of the named scheme.</summary>
    Public Class EPCUriInvalidException
        Inherits FormatException

        Public ReadOnly Property EncodingScheme As String
        Public ReadOnly Property Uri As String

        Public Sub New(ByVal EncodingScheme As String, ByVal Uri As String)
            MyBase.New(String.Format("Invalid {0} URI: {1}", EncodingScheme, Uri))
            Me.EncodingScheme = EncodingScheme
            Me.Uri = Uri
        End Sub
    End Class

    ''' <summary>Thrown when a field of a tag encoding falls outside its allowed range.</summary>
    Public Class EPCFieldOutOfRangeException
        Inherits ArgumentOutOfRangeException

        Public ReadOnly Property EncodingScheme As String
        Public ReadOnly Property FieldName As String
        Public ReadOnly Property MinValue As Int64
        Public ReadOnly Property MaxValue As Int64

        Public Sub New(ByVal EncodingScheme As String, ByVal FieldName As String, ByVal Value As Int64, ByVal MinValue As Int64, ByVal MaxValue As Int64)
            MyBase.New(FieldName, Value, String.Format("{0} field {1} value {2} is outside {3} to {4}", EncodingScheme, FieldName, Value, MinValue, MaxValue))
            Me.EncodingScheme = EncodingScheme
            Me.FieldName = FieldName
            Me.MinValue = MinValue
            Me.MaxValue = MaxValue
        End Sub
    End Class

End Namespace
