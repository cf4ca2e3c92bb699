' Stand-in for DevExpress criteria language (DevExpress.Data.Filtering): the criteria tree and its parser.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace DevExpress.Data.Filtering

    ''' <summary>A node of a criteria expression; Parse builds a tree from criteria text.</summary>
    Partial Public MustInherit Class CriteriaOperator

        ''' <summary>Parses criteria text; each ? takes the next parameter. Empty text gives Nothing.</summary>
        Public Shared Function Parse(ByVal criteria As String, ByVal ParamArray parameters() As Object) As CriteriaOperator
            If String.IsNullOrWhiteSpace(criteria) Then Return Nothing
            Return New CriteriaParser(criteria, parameters).ParseAll()
        End Function

        Friend MustOverride Function Render() As String

        Public Overrides Function ToString() As String
            Return Render()
        End Function

        Friend Shared Function RenderOperand(ByVal op As CriteriaOperator) As String
            If op Is Nothing Then Return "null"
            If TypeOf op Is BinaryOperator OrElse TypeOf op Is GroupOperator Then Return "(" & op.Render() & ")"
            Return op.Render()
        End Function
    End Class

    Partial Public Class OperandProperty
        Inherits CriteriaOperator
        Public Sub New(ByVal propertyName As String)
            Me.PropertyName = propertyName
        End Sub
        Public Property PropertyName As String
        Friend Overrides Function Render() As String
            Return "[" & PropertyName & "]"
        End Function
    End Class

    Partial Public Class OperandValue
        Inherits CriteriaOperator
        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Friend Overrides Function Render() As String
            Dim v As Object = Value
            If v Is Nothing Then Return "null"
            If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
            If TypeOf v Is DateTime Then Return "#" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "#"
            If TypeOf v Is Guid Then Return "{" & v.ToString() & "}"
            If TypeOf v Is DevExpress.Xpo.XPBaseObject Then Return "{" & DirectCast(v, DevExpress.Xpo.XPBaseObject).Oid.ToString() & "}"
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v).ToString(CultureInfo.InvariantCulture)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>
    ''' Only equality, ordering, Plus and Minus exist here, whereas the DevExpress enum also has
    ''' Multiply, Divide, Modulo and bitwise members, so the numeric values of Plus and Minus differ
    ''' from it.
    ''' </summary>
    Public Enum BinaryOperatorType
        Equal
        NotEqual
        Greater
        Less
        LessOrEqual
        GreaterOrEqual
        Plus
        Minus
    End Enum

    Partial Public Class BinaryOperator
        Inherits CriteriaOperator
        Private Shared ReadOnly Symbols() As String = {"=", "<>", ">", "<", "<=", ">=", "+", "-"}

        Public Sub New(ByVal left As CriteriaOperator, ByVal right As CriteriaOperator, ByVal type As BinaryOperatorType)
            Me.LeftOperand = left
            Me.RightOperand = right
            Me.OperatorType = type
        End Sub
        Public Sub New(ByVal propertyName As String, ByVal value As Object, Optional ByVal type As BinaryOperatorType = BinaryOperatorType.Equal)
            Me.New(New OperandProperty(propertyName), New OperandValue(value), type)
        End Sub
        Public Property LeftOperand As CriteriaOperator
        Public Property RightOperand As CriteriaOperator
        Public Property OperatorType As BinaryOperatorType
        Friend Overrides Function Render() As String
            Return RenderOperand(LeftOperand) & " " & Symbols(OperatorType) & " " & RenderOperand(RightOperand)
        End Function
    End Class

    Public Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    Partial Public Class GroupOperator
        Inherits CriteriaOperator
        Public Sub New(ByVal type As GroupOperatorType, ByVal ParamArray operands() As CriteriaOperator)
            OperatorType = type
            Me.Operands = New List(Of CriteriaOperator)(operands)
        End Sub
        Public Property OperatorType As GroupOperatorType
        Public Property Operands As List(Of CriteriaOperator)
        Friend Overrides Function Render() As String
            Dim sep As String = If(OperatorType = GroupOperatorType.And, " And ", " Or ")
            Return String.Join(sep, Operands.Select(Function(o) RenderOperand(o)))
        End Function
    End Class

    Public Enum UnaryOperatorType
        [Not]
        Minus
    End Enum

    Partial Public Class UnaryOperator
        Inherits CriteriaOperator
        Public Sub New(ByVal type As UnaryOperatorType, ByVal operand As CriteriaOperator)
            OperatorType = type
            Me.Operand = operand
        End Sub
        Public Property OperatorType As UnaryOperatorType
        Public Property Operand As CriteriaOperator
        Friend Overrides Function Render() As String
            Return If(OperatorType = UnaryOperatorType.Not, "Not ", "-") & RenderOperand(Operand)
        End Function
    End Class

    Public Enum FunctionOperatorType
        Iif
        ToStr
        PadLeft
        GetYear
        GetMonth
    End Enum

    Partial Public Class FunctionOperator
        Inherits CriteriaOperator
        Public Sub New(ByVal type As FunctionOperatorType, ByVal ParamArray operands() As CriteriaOperator)
            OperatorType = type
            Me.Operands = New List(Of CriteriaOperator)(operands)
        End Sub
        Public Property OperatorType As FunctionOperatorType
        Public Property Operands As List(Of CriteriaOperator)
        Friend Overrides Function Render() As String
            Return OperatorType.ToString() & "(" & String.Join(", ", Operands.Select(Function(o) If(o Is Nothing, "null", o.Render()))) & ")"
        End Function
    End Class

    ''' <summary>
    ''' DevExpress's Aggregate also offers Exists, Count, Avg and Single, which this stub lacks.
    ''' </summary>
    Public Enum Aggregate
        Sum
        Max
        Min
    End Enum

    ''' <summary>An aggregate (Sum, Max, Min) of an expression over the selected objects.</summary>
    Partial Public Class AggregateOperand
        Inherits CriteriaOperator
        Public Sub New(ByVal aggregatedExpression As CriteriaOperator, ByVal type As Aggregate)
            Me.AggregatedExpression = aggregatedExpression
            AggregateType = type
        End Sub
        Public Property AggregatedExpression As CriteriaOperator
        Public Property AggregateType As Aggregate
        Friend Overrides Function Render() As String
            Return AggregateType.ToString() & "(" & AggregatedExpression.Render() & ")"
        End Function
    End Class

    ''' <summary>Recursive-descent parser of the criteria text the program writes.</summary>
    Friend Class CriteriaParser
        Private ReadOnly _text As String
        Private ReadOnly _params() As Object
        Private _pos As Integer
        Private _paramIndex As Integer
        Private _tok As String        ' current token text
        Private _kind As Char         ' N number, S string, P [property], I identifier, ? parameter, O operator, E end

        Public Sub New(ByVal text As String, ByVal params() As Object)
            _text = text
            _params = If(params, New Object() {})
            NextToken()
        End Sub

        Public Function ParseAll() As CriteriaOperator
            Dim result As CriteriaOperator = ParseOr()
            If _kind <> "E"c Then Fail()
            Return result
        End Function

        Private Sub Fail()
            ' Parse errors surface here as ArgumentException, whereas DevExpress throws its own
            ' CriteriaParserException.
            Throw New ArgumentException(String.Format("Cannot parse criteria '{0}' at position {1}.", _text, _pos))
        End Sub

        ''' <summary>
        ''' The tokenizer knows only numbers, quoted strings, bracketed properties, identifiers and
        ''' the operators listed here, so text using *, /, %, &amp;&amp;, || or ! fails to parse,
        ''' though the DevExpress criteria language accepts them.
        ''' </summary>
        Private Shared ReadOnly TokenPattern As New Regex(
            "\G\s*(?:(?<N>\d+(?:\.\d+)?)|'(?<S>(?:[^']|'')*)'|\[(?<P>[^\]]*)\]|(?<I>[A-Za-z_][\w.]*)|(?<O><=|>=|<>|[=<>+\-(),?]))")

        Private Sub NextToken()
            If _text.Substring(_pos).Trim() = "" Then _kind = "E"c : _tok = "" : Return
            Dim m As Match = TokenPattern.Match(_text, _pos)
            If Not m.Success Then Fail()
            _pos += m.Length
            For Each kind As String In {"N", "S", "P", "I", "O"}
                If m.Groups(kind).Success Then _kind = kind(0) : _tok = m.Groups(kind).Value
            Next
            If _kind = "S"c Then _tok = _tok.Replace("''", "'")
            If _kind = "P"c Then _tok = _tok.Trim()
            If _kind = "O"c AndAlso _tok = "?" Then _kind = "?"c
        End Sub

        Private Function IsOp(ByVal s As String) As Boolean
            Return _kind = "O"c AndAlso _tok = s
        End Function

        Private Function IsWord(ByVal s As String) As Boolean
            Return _kind = "I"c AndAlso String.Equals(_tok, s, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Sub Expect(ByVal s As String)
            If Not IsOp(s) Then Fail()
            NextToken()
        End Sub

        Private Function ParseOr() As CriteriaOperator
            Dim left As CriteriaOperator = ParseAnd()
            If Not IsWord("or") Then Return left
            Dim g As New GroupOperator(GroupOperatorType.Or, left)
            While IsWord("or")
                NextToken()
                g.Operands.Add(ParseAnd())
            End While
            Return g
        End Function

        Private Function ParseAnd() As CriteriaOperator
            Dim left As CriteriaOperator = ParseNot()
            If Not IsWord("and") Then Return left
            Dim g As New GroupOperator(GroupOperatorType.And, left)
            While IsWord("and")
                NextToken()
                g.Operands.Add(ParseNot())
            End While
            Return g
        End Function

        Private Function ParseNot() As CriteriaOperator
            If IsWord("not") Then
                NextToken()
                Return New UnaryOperator(UnaryOperatorType.Not, ParseNot())
            End If
            Return ParseCompare()
        End Function

        Private Function ParseCompare() As CriteriaOperator
            Dim left As CriteriaOperator = ParseAdditive()
            If _kind <> "O"c Then Return left
            Dim type As BinaryOperatorType
            Select Case _tok
                Case "=" : type = BinaryOperatorType.Equal
                Case "<>" : type = BinaryOperatorType.NotEqual
                Case "<" : type = BinaryOperatorType.Less
                Case ">" : type = BinaryOperatorType.Greater
                Case "<=" : type = BinaryOperatorType.LessOrEqual
                Case ">=" : type = BinaryOperatorType.GreaterOrEqual
                Case Else : Return left
            End Select
            NextToken()
            Return New BinaryOperator(left, ParseAdditive(), type)
        End Function

        Private Function ParseAdditive() As CriteriaOperator
            Dim left As CriteriaOperator = ParseUnary()
            While IsOp("+") OrElse IsOp("-")
                Dim type As BinaryOperatorType = If(_tok = "+", BinaryOperatorType.Plus, BinaryOperatorType.Minus)
                NextToken()
                left = New BinaryOperator(left, ParseUnary(), type)
            End While
            Return left
        End Function

        Private Function ParseUnary() As CriteriaOperator
            If IsOp("-") Then
                NextToken()
                Dim operand As CriteriaOperator = ParseUnary()
                Dim v As OperandValue = TryCast(operand, OperandValue)
                If v IsNot Nothing AndAlso v.Value IsNot Nothing AndAlso Not TypeOf v.Value Is String Then
                    Return New OperandValue(CriteriaEvaluator.Negate(v.Value))
                End If
                Return New UnaryOperator(UnaryOperatorType.Minus, operand)
            End If
            Return ParsePrimary()
        End Function

        Private Function ParsePrimary() As CriteriaOperator
            Dim tok As String = _tok
            Select Case _kind
                Case "N"c
                    NextToken()
                    If tok.Contains(".") Then Return New OperandValue(Decimal.Parse(tok, CultureInfo.InvariantCulture))
                    Dim l As Long = Long.Parse(tok, CultureInfo.InvariantCulture)
                    If l <= Integer.MaxValue Then Return New OperandValue(CInt(l))
                    Return New OperandValue(l)
                Case "S"c
                    NextToken()
                    Return New OperandValue(tok)
                Case "P"c
                    NextToken()
                    Return New OperandProperty(tok)
                Case "?"c
                    NextToken()
                    _paramIndex += 1
                    Return New OperandValue(If(_paramIndex <= _params.Length, _params(_paramIndex - 1), Nothing))
                Case "I"c
                    NextToken()
                    ' Any bare identifier becomes a property reference here, including True, False
                    ' and null, which DevExpress reads as constants.
                    If Not IsOp("(") Then Return New OperandProperty(tok)
                    NextToken()
                    Dim args As New List(Of CriteriaOperator)
                    If Not IsOp(")") Then
                        args.Add(ParseOr())
                        While IsOp(",")
                            NextToken()
                            args.Add(ParseOr())
                        End While
                    End If
                    Expect(")")
                    ' Only these eight function names are recognised and any other name fails,
                    ' unlike DevExpress, which also parses functions such as Upper, Len or IsNull.
                    Select Case tok.ToLowerInvariant()
                        Case "iif" : Return New FunctionOperator(FunctionOperatorType.Iif, args.ToArray())
                        Case "tostr" : Return New FunctionOperator(FunctionOperatorType.ToStr, args.ToArray())
                        Case "padleft" : Return New FunctionOperator(FunctionOperatorType.PadLeft, args.ToArray())
                        Case "getyear" : Return New FunctionOperator(FunctionOperatorType.GetYear, args.ToArray())
                        Case "getmonth" : Return New FunctionOperator(FunctionOperatorType.GetMonth, args.ToArray())
                        Case "sum" : Return New AggregateOperand(args(0), Aggregate.Sum)
                        Case "max" : Return New AggregateOperand(args(0), Aggregate.Max)
                        Case "min" : Return New AggregateOperand(args(0), Aggregate.Min)
                    End Select
                    Fail()
                Case "O"c
                    If tok = "(" Then
                        NextToken()
                        Dim inner As CriteriaOperator = ParseOr()
                        Expect(")")
                        Return inner
                    End If
            End Select
            Fail()
            Return Nothing
        End Function
    End Class

End Namespace
