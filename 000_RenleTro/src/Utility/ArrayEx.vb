Imports System.Runtime.CompilerServices

Namespace Utility

    ''' <summary>
    ''' Array helpers the parts use on tag words and protocol bytes.
    ''' </summary>
    Public Module ArrayEx

        ''' <summary>Copies Length items of Data starting at Index.</summary>
        <Extension()>
        Public Function GetSubset(Of T)(ByVal Data() As T, ByVal Index As Integer, ByVal Length As Integer) As T()
            Dim Result(Length - 1) As T
            Array.Copy(Data, Index, Result, 0, Length)
            Return Result
        End Function

        ''' <summary>A copy of Data, or Nothing for Nothing.</summary>
        <Extension()>
        Public Function Clone(Of T)(ByVal Data() As T) As T()
            If Data Is Nothing Then Return Nothing
            Return CType(Data.Clone(), T())
        End Function

        ''' <summary>The first LengthA items of A followed by the first LengthB items of B.</summary>
        Public Function Concat(Of T)(ByVal A() As T, ByVal LengthA As Integer, ByVal B() As T, ByVal LengthB As Integer) As T()
            Dim Result(LengthA + LengthB - 1) As T
            If LengthA > 0 Then Array.Copy(A, 0, Result, 0, LengthA)
            If LengthB > 0 Then Array.Copy(B, 0, Result, LengthA, LengthB)
            Return Result
        End Function

        ''' <summary>
        ''' The items as text joined by Separator. Each item is formatted with Format; with no
        ''' format, integers are written as hex padded to their size (two digits a byte).
        ''' Nothing gives an empty string.
        ''' </summary>
        <Extension()>
        Public Function AsString(Of T As IFormattable)(ByVal Data() As T, ByVal Separator As String, Optional ByVal Format As String = Nothing) As String
            If Data Is Nothing Then Return String.Empty
            If String.IsNullOrEmpty(Format) Then Format = "X" & (Runtime.InteropServices.Marshal.SizeOf(GetType(T)) * 2).ToString()
            Return String.Join(Separator, Data.Select(Function(v) v.ToString(Format, Nothing)))
        End Function

    End Module

End Namespace
