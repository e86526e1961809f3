Imports System.IO

Namespace Utility

    ''' <summary>
    ''' Small helpers used by the parts.
    ''' </summary>
    Public NotInheritable Class Misc

        ''' <summary>
        ''' Removes every character that a file name may not hold; pDefault when nothing is left.
        ''' </summary>
        Public Shared Function RemoveIllegalCharsInFileName(ByVal pFileName As String, ByVal pDefault As String) As String
            Dim vName As String = String.Concat((If(pFileName, "")).Where(Function(c) Not Path.GetInvalidFileNameChars().Contains(c))).Trim()
            Return If(vName.Length = 0, pDefault, vName)
        End Function

    End Class

End Namespace
