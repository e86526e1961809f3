' Stand-in for the DevExpress criteria language as report expression bindings use it: evaluated on the row being printed.
Option Explicit On

Imports System.Globalization
Imports System.Text.RegularExpressions
Imports DevExpress.Data

Namespace DevExpress.XtraReports.UI

    ''' <summary>
    ''' Evaluates one binding expression: [Field] or a bare field name (Nothing when the row has no
    ''' such field), 'text', numbers, + - * /, = == &lt;&gt; != &lt; &gt; &lt;= &gt;=, And Or Not,
    ''' the functions Iif, IsNull, IsDBNull, IsNullOrEmpty, Now, Today, ToStr, Concat, Trim, Upper,
    ''' Lower, FormatString, and Controls("name") with .Text and .Controls("name") on a control.
    ''' A leading "ThisControl.Property =" (the form part 001's designers wrote) is an assignment of
    ''' the rest to the bound property.
    ''' </summary>
    Friend Class ReportExpression

        Private ReadOnly mTokens As New List(Of String)
        Private ReadOnly mReport As XtraReport
        Private mPos As Integer
        Private mRow As Object

        Private Shared ReadOnly TokenPattern As New Regex("\s*(\[[^\]]*\]|'(?:[^']|'')*'|""(?:[^""]|"""")*""|\d+(?:\.\d+)?|[A-Za-z_][A-Za-z0-9_]*(?:\.[A-Za-z_][A-Za-z0-9_]*)*|==|<>|!=|<=|>=|&&|\|\||[-+*/=<>(),.!])", RegexOptions.Compiled)

        Public Sub New(ByVal expression As String, ByVal owner As XRControl, ByVal report As XtraReport)
            mReport = report
            Dim m As Match = Regex.Match(expression, "^\s*([A-Za-z_][A-Za-z0-9_]*)\.[A-Za-z_]+\s*=(?!=)(.*)$", RegexOptions.Singleline)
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
            Return ParseOr()
        End Function

#Region " Parser "

        Private ReadOnly Property Peek As String
            Get
                Return If(mPos < mTokens.Count, mTokens(mPos), String.Empty)
            End Get
        End Property

        Private Function Accept(ParamArray ops As String()) As String
            Dim tok As String = Peek
            For Each op In ops
                If String.Equals(tok, op, StringComparison.OrdinalIgnoreCase) Then
                    mPos += 1
                    Return op
                End If
            Next
            Return Nothing
        End Function

        Private Function ParseOr() As Object
            Dim left As Object = ParseAnd()
            While Accept("Or", "||") IsNot Nothing
                Dim right As Object = ParseAnd()
                left = IsTrue(left) OrElse IsTrue(right)
            End While
            Return left
        End Function

        Private Function ParseAnd() As Object
            Dim left As Object = ParseCompare()
            While Accept("And", "&&") IsNot Nothing
                Dim right As Object = ParseCompare()
                left = IsTrue(left) AndAlso IsTrue(right)
            End While
            Return left
        End Function

        Private Function ParseCompare() As Object
            Dim left As Object = ParseAdd()
            Dim op As String = Accept("==", "=", "<>", "!=", "<=", ">=", "<", ">")
            If op Is Nothing Then Return left
            Dim c As Integer = Compare(left, ParseAdd())
            Select Case op
                Case "==", "=" : Return c = 0
                Case "<>", "!=" : Return c <> 0
                Case "<=" : Return c <= 0
                Case ">=" : Return c >= 0
                Case "<" : Return c < 0
                Case Else : Return c > 0
            End Select
        End Function

        Private Function ParseAdd() As Object
            Dim left As Object = ParseMul()
            Do
                Dim op As String = Accept("+", "-")
                If op Is Nothing Then Return left
                Dim right As Object = ParseMul()
                If op = "+" AndAlso Not (IsNumber(left) AndAlso IsNumber(right)) Then
                    left = AsText(left) & AsText(right)
                ElseIf IsNumber(left) AndAlso IsNumber(right) Then
                    left = If(op = "+", CDec(left) + CDec(right), CDec(left) - CDec(right))
                Else
                    left = Nothing
                End If
            Loop
        End Function

        Private Function ParseMul() As Object
            Dim left As Object = ParseUnary()
            Do
                Dim op As String = Accept("*", "/")
                If op Is Nothing Then Return left
                Dim right As Object = ParseUnary()
                If Not (IsNumber(left) AndAlso IsNumber(right)) OrElse (op = "/" AndAlso CDec(right) = 0) Then
                    left = Nothing
                Else
                    left = If(op = "*", CDec(left) * CDec(right), CDec(left) / CDec(right))
                End If
            Loop
        End Function

        Private Function ParseUnary() As Object
            If Accept("Not", "!") IsNot Nothing Then Return Not IsTrue(ParseUnary())
            If Accept("-") IsNot Nothing Then
                Dim v As Object = ParseUnary()
                Return If(IsNumber(v), -CDec(v), Nothing)
            End If
            Return ParsePostfix(ParsePrimary())
        End Function

        ''' <summary>
        ''' .Text and .Controls("name") on a control.
        ''' </summary>
        Private Function ParsePostfix(ByVal value As Object) As Object
            While Accept(".") IsNot Nothing
                Dim member As String = Peek
                mPos += 1
                Dim args As List(Of Object) = If(Peek = "(", ParseArgs(), Nothing)
                Dim ctl As XRControl = TryCast(value, XRControl)
                If ctl Is Nothing Then
                    value = Nothing
                ElseIf String.Equals(member, "Controls", StringComparison.OrdinalIgnoreCase) AndAlso args IsNot Nothing AndAlso args.Count = 1 Then
                    value = mReport.FindControl(AsText(args(0)), ctl.Controls)
                ElseIf String.Equals(member, "Text", StringComparison.OrdinalIgnoreCase) Then
                    value = ctl.Text
                Else
                    value = Nothing
                End If
            End While
            Return value
        End Function

        Private Function ParseArgs() As List(Of Object)
            Dim args As New List(Of Object)
            Accept("(")
            If Accept(")") IsNot Nothing Then Return args
            Do
                args.Add(ParseOr())
            Loop While Accept(",") IsNot Nothing
            Accept(")")
            Return args
        End Function

        Private Function ParsePrimary() As Object
            Dim tok As String = Peek
            mPos += 1
            If tok.Length = 0 Then Return Nothing
            If tok = "(" Then
                Dim v As Object = ParseOr()
                Accept(")")
                Return v
            End If
            If tok.StartsWith("[") Then Return DataBinding.FieldValue(mRow, tok.Substring(1, tok.Length - 2))
            If tok.StartsWith("'") Then Return tok.Substring(1, tok.Length - 2).Replace("''", "'")
            If tok.StartsWith("""") Then Return tok.Substring(1, tok.Length - 2).Replace("""""", """")
            If Char.IsDigit(tok(0)) Then Return Decimal.Parse(tok, CultureInfo.InvariantCulture)
            If String.Equals(tok, "True", StringComparison.OrdinalIgnoreCase) Then Return True
            If String.Equals(tok, "False", StringComparison.OrdinalIgnoreCase) Then Return False
            If Peek = "(" Then Return CallFunction(tok, ParseArgs())
            Return DataBinding.FieldValue(mRow, tok)
        End Function

#End Region

#Region " Functions and values "

        Private Function CallFunction(ByVal name As String, ByVal args As List(Of Object)) As Object
            Select Case name.ToLowerInvariant()
                Case "iif"
                    For i As Integer = 0 To args.Count - 2 Step 2
                        If IsTrue(args(i)) Then Return args(i + 1)
                    Next
                    Return If(args.Count Mod 2 = 1, args.Last(), Nothing)
                Case "isnull"
                    If args.Count = 2 Then Return If(IsEmptyValue(args(0)), args(1), args(0))
                    Return args.Count = 1 AndAlso IsEmptyValue(args(0))
                Case "isdbnull" : Return args.Count = 1 AndAlso IsEmptyValue(args(0))
                Case "isnullorempty" : Return args.Count = 1 AndAlso AsText(args(0)).Length = 0
                Case "now" : Return DateTime.Now
                Case "today" : Return DateTime.Today
                Case "tostr" : Return If(args.Count = 1, AsText(args(0)), Nothing)
                Case "concat" : Return String.Concat(args.Select(AddressOf AsText))
                Case "trim" : Return If(args.Count = 1, AsText(args(0)).Trim(), Nothing)
                Case "upper" : Return If(args.Count = 1, AsText(args(0)).ToUpper(), Nothing)
                Case "lower" : Return If(args.Count = 1, AsText(args(0)).ToLower(), Nothing)
                Case "formatstring" : Return If(args.Count >= 1, String.Format(AsText(args(0)), args.Skip(1).Select(Function(a) If(IsDBNull(a), Nothing, a)).ToArray()), Nothing)
                Case "controls" : Return If(args.Count = 1, mReport.FindControl(AsText(args(0)), Nothing), Nothing)
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Function IsEmptyValue(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v)
        End Function

        Private Shared Function IsNumber(ByVal v As Object) As Boolean
            Return TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Integer OrElse
                   TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
        End Function

        Private Shared Function AsText(ByVal v As Object) As String
            Return If(IsEmptyValue(v), String.Empty, Convert.ToString(v))
        End Function

        Private Shared Function IsTrue(ByVal v As Object) As Boolean
            If TypeOf v Is Boolean Then Return CBool(v)
            If IsNumber(v) Then Return CDec(v) <> 0
            Return False
        End Function

        Private Shared Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            If IsEmptyValue(a) OrElse IsEmptyValue(b) Then Return If(IsEmptyValue(a) = IsEmptyValue(b), 0, If(IsEmptyValue(a), -1, 1))
            If IsNumber(a) AndAlso IsNumber(b) Then Return CDec(a).CompareTo(CDec(b))
            If TypeOf a Is DateTime AndAlso TypeOf b Is DateTime Then Return CDate(a).CompareTo(CDate(b))
            If TypeOf a Is Boolean AndAlso TypeOf b Is Boolean Then Return CBool(a).CompareTo(CBool(b))
            Return String.CompareOrdinal(AsText(a), AsText(b))
        End Function

#End Region

    End Class

End Namespace
