''' <summary>
''' The program's hidden string table. The code reaches it under several names (GetString,
''' StringCipher.Decode, EncodedStrings.StringTable.GetString, StringProtection.StringDecoder.GetString
''' and one more): EncodedStrings.StringTable holds it and the other names forward to it. The table's
''' contents are not part of this build, so every id answers String.Empty.
''' </summary>
Namespace Global.EncodedStrings

    Public NotInheritable Class StringTable

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The text stored under id; String.Empty, since no table is present.
        ''' </summary>
        Public Shared Function GetString(ByVal id As Integer) As String
            Return String.Empty
        End Function

    End Class

End Namespace

Namespace Global.StringProtection

    Public NotInheritable Class StringDecoder

        Private Sub New()
        End Sub

        Public Shared Function GetString(ByVal id As Integer) As String
            Return Global.EncodedStrings.StringTable.GetString(id)
        End Function

    End Class

End Namespace

Namespace dl4pTOyHsMQbSo8Rxd

    Public NotInheritable Class bymALRf1lpiBkvXQPs

        Private Sub New()
        End Sub

        Public Shared Function xCSO3UNEAK(ByVal id As Integer) As String
            Return Global.EncodedStrings.StringTable.GetString(id)
        End Function

    End Class

End Namespace

''' <summary>
''' The hidden strings as DataManager reads them.
''' </summary>
Public NotInheritable Class StringCipher

    Private Sub New()
    End Sub

    Public Shared Function Decode(ByVal id As Integer) As String
        Return Global.EncodedStrings.StringTable.GetString(id)
    End Function

End Class

Namespace Protection

    ''' <summary>
    ''' The hidden strings and the method gates as frmMain reads them.
    ''' </summary>
    Public Module RuntimeSupport

        ''' <summary>
        ''' Gates whose call site is written "If Not CheckGate(n)"; every other gate is written
        ''' "If CheckGate(n)".
        ''' </summary>
        Private ReadOnly mNegatedGates As Integer() = {76, 84}

        Public Function GetString(ByVal id As Integer) As String
            Return Global.EncodedStrings.StringTable.GetString(id)
        End Function

        ''' <summary>
        ''' Answers so that the body each gate guards runs as its call site is written: False for
        ''' the gates tested with Not, True for the others.
        ''' </summary>
        Public Function CheckGate(ByVal id As Integer) As Boolean
            Return Not mNegatedGates.Contains(id)
        End Function

    End Module

End Namespace
