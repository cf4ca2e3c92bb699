' Stand-in for DevExpress criteria language: evaluation of criteria on live objects and on stored rows.
Imports System.Globalization
Imports System.Reflection
Imports DevExpress.Xpo

Namespace DevExpress.Data.Filtering

    ''' <summary>
    ''' Evaluates a criteria tree on a row: a live .NET object (read by reflection) or a committed
    ''' row of the XPO store (DevExpress.Xpo.StoreRow).
    ''' </summary>
    Friend Module CriteriaEvaluator

        ''' <summary>
        ''' Covers only these operator kinds. A row is either a StoreRow, read from stored values,
        ''' or any live object, read by reflection.
        ''' </summary>
        Public Function Eval(ByVal op As CriteriaOperator, ByVal row As Object) As Object
            If op Is Nothing Then Return Nothing
            If TypeOf op Is OperandValue Then Return DirectCast(op, OperandValue).Value
            If TypeOf op Is OperandProperty Then Return ReadPath(row, DirectCast(op, OperandProperty).PropertyName)
            If TypeOf op Is GroupOperator Then
                Dim g As GroupOperator = DirectCast(op, GroupOperator)
                Dim isAnd As Boolean = g.OperatorType = GroupOperatorType.And
                For Each o As CriteriaOperator In g.Operands
                    If ToBool(Eval(o, row)) <> isAnd Then Return Not isAnd
                Next
                Return isAnd
            End If
            If TypeOf op Is UnaryOperator Then
                Dim u As UnaryOperator = DirectCast(op, UnaryOperator)
                Dim v As Object = Eval(u.Operand, row)
                If u.OperatorType = UnaryOperatorType.Not Then Return Not ToBool(v)
                Return Negate(v)
            End If
            If TypeOf op Is BinaryOperator Then
                Dim b As BinaryOperator = DirectCast(op, BinaryOperator)
                Dim l As Object = Eval(b.LeftOperand, row)
                Dim r As Object = Eval(b.RightOperand, row)
                Select Case b.OperatorType
                    Case BinaryOperatorType.Plus : Return Add(l, r)
                    Case BinaryOperatorType.Minus : Return Subtract(l, r)
                    Case BinaryOperatorType.Equal : Return AreEqual(l, r)
                    Case BinaryOperatorType.NotEqual : Return Not AreEqual(l, r)
                End Select
                If Normalize(l) Is Nothing OrElse Normalize(r) Is Nothing Then Return False
                Dim c As Integer = Compare(l, r)
                Select Case b.OperatorType
                    Case BinaryOperatorType.Less : Return c < 0
                    Case BinaryOperatorType.Greater : Return c > 0
                    Case BinaryOperatorType.LessOrEqual : Return c <= 0
                    Case Else : Return c >= 0
                End Select
            End If
            ' Any other node kind, including an aggregate, InOperator or BetweenOperator, reaches
            ' the throw below. DevExpress's evaluator handles these anywhere in a criteria tree.
            If TypeOf op Is FunctionOperator Then Return EvalFunction(DirectCast(op, FunctionOperator), row)
            Throw New InvalidOperationException("An aggregate is allowed only at the top of an XPView property or of Session.Evaluate: " & op.ToString())
        End Function

        Private Function EvalFunction(ByVal f As FunctionOperator, ByVal row As Object) As Object
            Dim args As List(Of CriteriaOperator) = f.Operands
            Select Case f.OperatorType
                Case FunctionOperatorType.Iif
                    Dim i As Integer = 0
                    While i + 1 < args.Count
                        If ToBool(Eval(args(i), row)) Then Return Eval(args(i + 1), row)
                        i += 2
                    End While
                    Return If(i < args.Count, Eval(args(i), row), Nothing)
                Case FunctionOperatorType.ToStr
                    Dim v As Object = Eval(args(0), row)
                    Return If(v Is Nothing, Nothing, Convert.ToString(v, CultureInfo.InvariantCulture))
                Case FunctionOperatorType.PadLeft
                    Dim v As Object = Eval(args(0), row)
                    If v Is Nothing Then Return Nothing
                    Dim padChar As Char = " "c
                    If args.Count > 2 Then padChar = CStr(Eval(args(2), row))(0)
                    Return CStr(v).PadLeft(CInt(Eval(args(1), row)), padChar)
                ' Every function other than Iif, ToStr and PadLeft lands here and yields the month
                ' unless it is GetYear. The real criteria language supports many more functions,
                ' such as Len, Upper or Substring, which would silently give a month here or fail
                ' on CDate.
                Case Else
                    Dim v As Object = Eval(args(0), row)
                    If v Is Nothing Then Return Nothing
                    Return If(f.OperatorType = FunctionOperatorType.GetYear, CDate(v).Year, CDate(v).Month)
            End Select
        End Function

        ''' <summary>Sum, Max or Min of the aggregate's expression over the rows; Nothing when no row has a value.</summary>
        Public Function EvalAggregate(ByVal a As AggregateOperand, ByVal rows As IEnumerable) As Object
            Dim result As Object = Nothing
            For Each row As Object In rows
                Dim v As Object = Eval(a.AggregatedExpression, row)
                If v Is Nothing Then Continue For
                If result Is Nothing Then
                    result = v
                ElseIf a.AggregateType = Aggregate.Sum Then
                    result = Add(result, v)
                ElseIf (Compare(v, result) > 0) = (a.AggregateType = Aggregate.Max) Then
                    result = v
                End If
            Next
            Return result
        End Function

        ''' <summary>Reads a (dotted) property path from a row.</summary>
        Public Function ReadPath(ByVal row As Object, ByVal path As String) As Object
            If TypeOf row Is StoreRow Then Return DirectCast(row, StoreRow).Read(path)
            Return ReadLive(row, path)
        End Function

        Public Function ReadLive(ByVal obj As Object, ByVal path As String) As Object
            For Each part As String In path.Split("."c)
                If obj Is Nothing Then Return Nothing
                Dim p As PropertyInfo = XPMetadata.FindProperty(obj.GetType(), part)
                If p Is Nothing Then Return Nothing
                obj = p.GetValue(obj, Nothing)
            Next
            Return obj
        End Function

        Public Function ToBool(ByVal v As Object) As Boolean
            If v Is Nothing Then Return False
            Return Convert.ToBoolean(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>References become their Oid, enums their number; everything else stays.</summary>
        Private Function Normalize(ByVal v As Object) As Object
            If TypeOf v Is XPBaseObject Then Return DirectCast(v, XPBaseObject).Oid
            If TypeOf v Is ObjRef Then Return DirectCast(v, ObjRef).Oid
            If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
            If TypeOf v Is DBNull Then Return Nothing
            Return v
        End Function

        Private Function IsNumber(ByVal v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse
                TypeOf v Is Single OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
        End Function

        Public Function AreEqual(ByVal a As Object, ByVal b As Object) As Boolean
            a = Normalize(a) : b = Normalize(b)
            If a Is Nothing OrElse b Is Nothing Then Return a Is Nothing AndAlso b Is Nothing
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return String.Equals(a, b)
            Try
                Return Compare(a, b) = 0
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Orders two values (Nothing first); mixed numbers compare as Decimal (Double when one is floating).</summary>
        Public Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            a = Normalize(a) : b = Normalize(b)
            If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, 0, 1) - If(b Is Nothing, 0, 1)
            If TypeOf a Is String AndAlso IsNumber(b) Then a = Decimal.Parse(CStr(a), CultureInfo.InvariantCulture)
            If TypeOf b Is String AndAlso IsNumber(a) Then b = Decimal.Parse(CStr(b), CultureInfo.InvariantCulture)
            If IsNumber(a) AndAlso IsNumber(b) Then
                If TypeOf a Is Double OrElse TypeOf a Is Single OrElse TypeOf b Is Double OrElse TypeOf b Is Single Then
                    Return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b))
                End If
                Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
            End If
            ' String ordering uses the current culture, so the same criteria can sort differently
            ' on machines with different regional settings.
            If TypeOf a Is String AndAlso TypeOf b Is String Then Return String.Compare(CStr(a), CStr(b), StringComparison.CurrentCulture)
            If TypeOf a Is Guid AndAlso TypeOf b Is String Then b = New Guid(CStr(b))
            If TypeOf b Is Guid AndAlso TypeOf a Is String Then a = New Guid(CStr(a))
            If a.GetType() IsNot b.GetType() Then b = Convert.ChangeType(b, a.GetType(), CultureInfo.InvariantCulture)
            Return DirectCast(a, IComparable).CompareTo(b)
        End Function

        ''' <summary>+ : concatenation when either side is a String (Nothing as ""), else numeric addition.</summary>
        Public Function Add(ByVal a As Object, ByVal b As Object) As Object
            If TypeOf a Is String OrElse TypeOf b Is String Then Return CStr(If(a, "")) & CStr(If(b, ""))
            Return Arith(a, b, False)
        End Function

        Public Function Subtract(ByVal a As Object, ByVal b As Object) As Object
            Return Arith(a, b, True)
        End Function

        Private Function Arith(ByVal a As Object, ByVal b As Object, ByVal minus As Boolean) As Object
            a = Normalize(a) : b = Normalize(b)
            If a Is Nothing OrElse b Is Nothing Then Return Nothing
            If TypeOf a Is Decimal OrElse TypeOf b Is Decimal Then
                Return If(minus, Convert.ToDecimal(a) - Convert.ToDecimal(b), Convert.ToDecimal(a) + Convert.ToDecimal(b))
            End If
            If TypeOf a Is Double OrElse TypeOf b Is Double OrElse TypeOf a Is Single OrElse TypeOf b Is Single Then
                Return If(minus, Convert.ToDouble(a) - Convert.ToDouble(b), Convert.ToDouble(a) + Convert.ToDouble(b))
            End If
            Dim l As Long = If(minus, Convert.ToInt64(a) - Convert.ToInt64(b), Convert.ToInt64(a) + Convert.ToInt64(b))
            If TypeOf a Is Long OrElse TypeOf b Is Long OrElse l > Integer.MaxValue OrElse l < Integer.MinValue Then Return l
            Return CInt(l)
        End Function

        Public Function Negate(ByVal v As Object) As Object
            v = Normalize(v)
            If v Is Nothing Then Return Nothing
            If TypeOf v Is Decimal Then Return -CDec(v)
            If TypeOf v Is Double OrElse TypeOf v Is Single Then Return -CDbl(v)
            If TypeOf v Is Long Then Return -CLng(v)
            Return -CInt(v)
        End Function
    End Module

End Namespace

Namespace DevExpress.Data.Filtering.Helpers

    ''' <summary>Evaluates a criteria on a live object by reflection (dotted paths; alias properties via their getters).</summary>
    Partial Public Class ExpressionEvaluator
        Private ReadOnly _criteria As CriteriaOperator

        ''' <summary>
        ''' Takes only the criteria here. DevExpress's ExpressionEvaluator constructors also take a
        ''' property descriptor collection or evaluator context descriptor that tells it how to read
        ''' members. This stub reads members by reflection instead.
        ''' </summary>
        Public Sub New(ByVal criteria As CriteriaOperator)
            _criteria = criteria
        End Sub

        Public Function Evaluate(ByVal obj As Object) As Object
            Return CriteriaEvaluator.Eval(_criteria, obj)
        End Function

        ''' <summary>True when the criteria holds for the object (an empty criteria fits everything).</summary>
        Public Function Fit(ByVal obj As Object) As Boolean
            If _criteria Is Nothing Then Return True
            Return CriteriaEvaluator.ToBool(Evaluate(obj))
        End Function
    End Class

End Namespace
