' Stand-in for the criteria language of DevExpress reports (XtraReport.FilterString), written
' from the filters that the program builds: [FIELD] = 'x', <>, <, >, <=, >=, And, Or, Not,
' parentheses, Between(a, b), In (a, b, ...), [Not] Like '%x%', Is [Not] Null, + - * /,
' Floor() and Ceiling(), 'text' (a quote doubled inside), #yyyy-MM-dd [HH:mm:ss]#, numbers,
' True, False and Null. Text compares without regard to case, as the MySQL server does; a
' comparison with Null is False.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraReports.UI

    Friend NotInheritable Class CriteriaFilter
        Private ReadOnly tokens As New List(Of String)
        Private pos As Integer
        Private row As DataRow

        Private Sub New(criteria As String)
            Dim i = 0
            While i < criteria.Length
                Dim c = criteria(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                    Continue While
                End If
                Dim start = i
                If c = "["c Then
                    i = criteria.IndexOf("]"c, i) + 1
                    If i = 0 Then Throw New ArgumentException("Missing ] in filter: " & criteria)
                ElseIf c = "'"c Then
                    i += 1
                    While True
                        If i >= criteria.Length Then Throw New ArgumentException("Missing ' in filter: " & criteria)
                        If criteria(i) = "'"c Then
                            If i + 1 < criteria.Length AndAlso criteria(i + 1) = "'"c Then
                                i += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        i += 1
                    End While
                    i += 1
                ElseIf c = "#"c Then
                    i = criteria.IndexOf("#"c, i + 1) + 1
                    If i = 0 Then Throw New ArgumentException("Missing # in filter: " & criteria)
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c Then
                    While i < criteria.Length AndAlso (Char.IsLetterOrDigit(criteria(i)) OrElse criteria(i) = "_"c OrElse criteria(i) = "."c)
                        i += 1
                    End While
                ElseIf i + 1 < criteria.Length AndAlso {"<>", "<=", ">=", "!=", "=="}.Contains(criteria.Substring(i, 2)) Then
                    i += 2
                Else
                    i += 1
                End If
                tokens.Add(criteria.Substring(start, i - start))
            End While
        End Sub

        ''' <summary>The rows that the criteria accept, in their order. An empty criteria accepts all.</summary>
        Public Shared Function Apply(rows As IEnumerable(Of DataRow), criteria As String) As List(Of DataRow)
            ' Apart from an unclosed bracket, quote or #, which the constructor rejects, grammar
            ' and column errors only show up while a row is being evaluated. With no rows, a
            ' malformed filter therefore passes unnoticed, and every error here is an
            ' ArgumentException, whereas DevExpress reports a parse error when the string is
            ' parsed.
            If String.IsNullOrWhiteSpace(criteria) Then Return rows.ToList()
            Dim f As New CriteriaFilter(criteria)
            Dim kept As New List(Of DataRow)
            For Each r In rows
                f.row = r
                f.pos = 0
                Dim v = f.ParseOr()
                If f.pos < f.tokens.Count Then Throw New ArgumentException("Unexpected '" & f.tokens(f.pos) & "' in filter: " & criteria)
                If IsTrue(v) Then kept.Add(r)
            Next
            Return kept
        End Function

        Private Function Peek() As String
            Return If(pos < tokens.Count, tokens(pos), "")
        End Function

        Private Function Accept(word As String) As Boolean
            If String.Equals(Peek(), word, StringComparison.OrdinalIgnoreCase) Then
                pos += 1
                Return True
            End If
            Return False
        End Function

        Private Sub Expect(word As String)
            If Not Accept(word) Then Throw New ArgumentException("Expected '" & word & "' in filter at '" & Peek() & "'")
        End Sub

        Private Function ParseOr() As Object
            Dim v = ParseAnd()
            While Accept("Or")
                Dim r = ParseAnd()
                v = IsTrue(v) OrElse IsTrue(r)
            End While
            Return v
        End Function

        Private Function ParseAnd() As Object
            Dim v = ParseNot()
            While Accept("And")
                Dim r = ParseNot()
                v = IsTrue(v) AndAlso IsTrue(r)
            End While
            Return v
        End Function

        Private Function ParseNot() As Object
            ' Only the word Not negates here. DevExpress also accepts !, and && and || for And and
            ' Or, but in this stub ! is looked up as a column, and && or || leave tokens unread,
            ' so Apply throws.
            If Accept("Not") Then Return Not IsTrue(ParseNot())
            Return ParseComparison()
        End Function

        Private Function ParseComparison() As Object
            Dim left = ParseAdditive()
            Dim op = Peek().ToUpperInvariant()
            Select Case op
                Case "=", "==", "<>", "!=", "<", ">", "<=", ">="
                    pos += 1
                    Dim right = ParseAdditive()
                    Dim c = Compare(left, right)
                    If Not c.HasValue Then Return False
                    Select Case op
                        Case "=", "==" : Return c.Value = 0
                        Case "<>", "!=" : Return c.Value <> 0
                        Case "<" : Return c.Value < 0
                        Case ">" : Return c.Value > 0
                        Case "<=" : Return c.Value <= 0
                        Case Else : Return c.Value >= 0
                    End Select
                Case "IS"
                    pos += 1
                    Dim negate = Accept("Not")
                    Expect("Null")
                    Return IsNull(left) Xor negate
            End Select
            Dim negated = Accept("Not")
            If Accept("Like") Then
                Dim pattern = ParseAdditive()
                If IsNull(left) OrElse IsNull(pattern) Then Return False
                Dim rx = "^" & Regex.Escape(pattern.ToString()).Replace("%", ".*").Replace("_", ".") & "$"
                Return Regex.IsMatch(left.ToString(), rx, RegexOptions.IgnoreCase Or RegexOptions.Singleline) Xor negated
            ElseIf Accept("Between") Then
                Expect("(")
                Dim low = ParseAdditive()
                Expect(",")
                Dim high = ParseAdditive()
                Expect(")")
                Dim a = Compare(left, low), b = Compare(left, high)
                If Not a.HasValue OrElse Not b.HasValue Then Return False
                Return (a.Value >= 0 AndAlso b.Value <= 0) Xor negated
            ElseIf Accept("In") Then
                Expect("(")
                Dim found = False
                Do
                    Dim c = Compare(left, ParseAdditive())
                    If c.HasValue AndAlso c.Value = 0 Then found = True
                Loop While Accept(",")
                Expect(")")
                Return found Xor negated
            ElseIf negated Then
                Throw New ArgumentException("Expected Like, Between or In after Not in filter")
            End If
            Return left
        End Function

        Private Function ParseAdditive() As Object
            Dim v = ParseMultiplicative()
            While Peek() = "+" OrElse Peek() = "-"
                Dim op = tokens(pos)
                pos += 1
                Dim r = ParseMultiplicative()
                If IsNull(v) OrElse IsNull(r) Then
                    v = Nothing
                ElseIf op = "+" AndAlso (TypeOf v Is String OrElse TypeOf r Is String) Then
                    v = v.ToString() & r.ToString()
                Else
                    v = If(op = "+", ToNumber(v) + ToNumber(r), ToNumber(v) - ToNumber(r))
                End If
            End While
            Return v
        End Function

        Private Function ParseMultiplicative() As Object
            Dim v = ParseUnary()
            While Peek() = "*" OrElse Peek() = "/" OrElse Peek() = "%"
                Dim op = tokens(pos)
                pos += 1
                Dim r = ParseUnary()
                If IsNull(v) OrElse IsNull(r) Then
                    v = Nothing
                ElseIf op = "*" Then
                    v = ToNumber(v) * ToNumber(r)
                ElseIf op = "/" Then
                    v = ToNumber(v) / ToNumber(r)
                Else
                    v = ToNumber(v) Mod ToNumber(r)
                End If
            End While
            Return v
        End Function

        Private Function ParseUnary() As Object
            If Accept("-") Then
                Dim v = ParseUnary()
                Return If(IsNull(v), Nothing, -ToNumber(v))
            End If
            Return ParsePrimary()
        End Function

        Private Function ParsePrimary() As Object
            Dim t = Peek()
            If t = "" Then Throw New ArgumentException("Filter ends too early")
            pos += 1
            If t = "(" Then
                Dim v = ParseOr()
                Expect(")")
                Return v
            ElseIf t.StartsWith("[") Then
                Return ColumnValue(t.Substring(1, t.Length - 2))
            ElseIf t.StartsWith("'") Then
                Return t.Substring(1, t.Length - 2).Replace("''", "'")
            ElseIf t.StartsWith("#") Then
                Return DateTime.Parse(t.Trim("#"c), CultureInfo.InvariantCulture)
            ElseIf Char.IsDigit(t(0)) Then
                Return Decimal.Parse(t, CultureInfo.InvariantCulture)
            End If
            Select Case t.ToUpperInvariant()
                Case "TRUE" : Return True
                Case "FALSE" : Return False
                Case "NULL" : Return Nothing
                Case "FLOOR", "CEILING"
                    Expect("(")
                    Dim v = ParseOr()
                    Expect(")")
                    If IsNull(v) Then Return Nothing
                    Return If(t.ToUpperInvariant() = "FLOOR", Math.Floor(ToNumber(v)), Math.Ceiling(ToNumber(v)))
            End Select
            ' Floor and Ceiling are the only functions in this stub; any other name followed by a
            ' parenthesis, such as DevExpress's Iif, Contains or IsNull, throws here instead of
            ' being evaluated.
            If Peek() = "(" Then Throw New ArgumentException("Unknown function in filter: " & t)
            Return ColumnValue(t)
        End Function

        ''' <summary>
        ''' A report parameter reference such as ?p, which DevExpress resolves from the report's
        ''' parameters, arrives here as a column named ? and throws unless the data has such a
        ''' column.
        ''' </summary>
        Private Function ColumnValue(name As String) As Object
            If Not row.Table.Columns.Contains(name) Then Throw New ArgumentException("Column '" & name & "' of the filter is not in the report's data")
            Return row(name)
        End Function

        Private Shared Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Private Shared Function IsTrue(v As Object) As Boolean
            If IsNull(v) Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Return ToNumber(v) <> 0
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal, TypeCode.Boolean
                    Return True
            End Select
            Return False
        End Function

        Private Shared Function AsDate(v As Object, ByRef d As DateTime) As Boolean
            If TypeOf v Is DateTime Then
                d = CDate(v)
                Return True
            End If
            Return DateTime.TryParse(v.ToString(), CultureInfo.InvariantCulture, DateTimeStyles.None, d)
        End Function

        Private Shared Function ToNumber(v As Object) As Decimal
            If TypeOf v Is Boolean Then Return If(CBool(v), 1D, 0D)
            Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Compares two values: numbers as numbers (text that reads as a number too), dates as
        ''' dates, everything else as text without regard to case. Nothing when either is Null.
        ''' </summary>
        Private Shared Function Compare(a As Object, b As Object) As Integer?
            If IsNull(a) OrElse IsNull(b) Then Return Nothing
            Dim da As Decimal, db As Decimal
            If IsNumber(a) OrElse IsNumber(b) Then
                If (IsNumber(a) OrElse Decimal.TryParse(a.ToString(), NumberStyles.Number, CultureInfo.InvariantCulture, da)) AndAlso
                   (IsNumber(b) OrElse Decimal.TryParse(b.ToString(), NumberStyles.Number, CultureInfo.InvariantCulture, db)) Then
                    Return ToNumber(If(IsNumber(a), a, da)).CompareTo(ToNumber(If(IsNumber(b), b, db)))
                End If
            End If
            If TypeOf a Is DateTime OrElse TypeOf b Is DateTime Then
                Dim ta As DateTime, tb As DateTime
                If AsDate(a, ta) AndAlso AsDate(b, tb) Then Return ta.CompareTo(tb)
            End If
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

End Namespace
