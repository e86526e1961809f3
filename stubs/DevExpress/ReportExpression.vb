' Stand-in for the DevExpress criteria language as the report designers' bindings use it: evaluated on the row being printed.
Option Explicit On

Imports System.Text.RegularExpressions
Imports DevExpress.Data

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' Evaluates one binding expression of the forms part 001's designers write: [Field] or a bare
    ''' field name (Nothing when the row has no such field), 'text', Iif(condition, value, value)
    ''' and IsDBNull(value). A leading "ThisControl.Property =" is an assignment of the rest to the
    ''' bound property.
    ''' </summary>
    Friend Class ReportExpression

        Private ReadOnly mTokens As New List(Of String)
        Private mPos As Integer
        Private mRow As Object

        Private Shared ReadOnly TokenPattern As New Regex("\s*(\[[^\]]*\]|'(?:[^']|'')*'|[A-Za-z_][A-Za-z0-9_]*|[(),])", RegexOptions.Compiled)

        Public Sub New(ByVal expression As String, ByVal owner As XRControl)
            Dim m As Match = Regex.Match(expression, "^\s*([A-Za-z_][A-Za-z0-9_]*)\.[A-Za-z_]+\s*=(.*)$", RegexOptions.Singleline)
            If m.Success AndAlso String.Equals(m.Groups(1).Value, owner.Name, StringComparison.OrdinalIgnoreCase) Then expression = m.Groups(2).Value
            Dim t As Match = TokenPattern.Match(expression)
            While t.Success AndAlso t.Length > 0
                mTokens.Add(t.Groups(1).Value)
                t = t.NextMatch()
            End While
        End Sub

        Public Function Evaluate(ByVal row As Object) As Object
            mRow = row
            mPos = 0
            Return ParseValue()
        End Function

        Private ReadOnly Property Peek As String
            Get
                Return If(mPos < mTokens.Count, mTokens(mPos), String.Empty)
            End Get
        End Property

        Private Function ParseValue() As Object
            Dim tok As String = Peek
            mPos += 1
            If tok.Length = 0 Then Return Nothing
            If tok.StartsWith("'") Then Return tok.Substring(1, tok.Length - 2).Replace("''", "'")
            If tok.StartsWith("[") Then Return DataBinding.FieldValue(mRow, tok.Substring(1, tok.Length - 2))
            If Peek <> "(" Then Return DataBinding.FieldValue(mRow, tok)
            Dim args As New List(Of Object)
            Do
                mPos += 1
                args.Add(ParseValue())
            Loop While Peek = ","
            mPos += 1
            Select Case tok.ToLowerInvariant()
                Case "isdbnull" : Return args(0) Is Nothing OrElse IsDBNull(args(0))
                Case "iif" : Return If(args.Count = 3 AndAlso TypeOf args(0) Is Boolean AndAlso CBool(args(0)), args(1), args.LastOrDefault())
                Case Else : Return Nothing
            End Select
        End Function

    End Class

End Namespace
