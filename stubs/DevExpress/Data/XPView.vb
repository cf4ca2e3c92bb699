' Stand-in for DevExpress XPO: XPView, rows of computed (optionally grouped and aggregated) values over committed objects.
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    Public Enum SortDirection
        None
        Ascending
        Descending
    End Enum

    ''' <summary>A column of a view: its name, sort direction, expression, and whether it groups the rows.</summary>
    Partial Public Class ViewProperty
        Public Sub New(ByVal name As String, ByVal sorting As SortDirection, ByVal [property] As String, ByVal group As Boolean, ByVal fetch As Boolean)
            Me.Name = name
            Me.Sorting = sorting
            Me.Property = CriteriaOperator.Parse([property])
            Me.Group = group
            Me.Fetch = fetch
        End Sub
        Public Property Name As String
        Public Property Sorting As SortDirection
        Public Property [Property] As CriteriaOperator
        Public Property Group As Boolean
        Public Property Fetch As Boolean
    End Class

    Partial Public Class ViewPropertyCollection
        Inherits List(Of ViewProperty)
    End Class

    ''' <summary>One row of a view: values by property name or by position.</summary>
    Partial Public Class ViewRecord
        Private ReadOnly _view As XPView
        Private ReadOnly _values() As Object

        Friend Sub New(ByVal view As XPView, ByVal values() As Object)
            _view = view
            _values = values
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return _values(_view.Properties.FindIndex(Function(p) p.Name = name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return _values(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Rows computed from the committed objects of a class fitting Criteria. With group properties,
    ''' one row per group, aggregates (Sum, Max, Min) computed over the group.
    ''' </summary>
    Partial Public Class XPView
        Implements IEnumerable

        Private _criteria As CriteriaOperator
        Private _rows As List(Of ViewRecord)

        Public Sub New(ByVal session As Session, ByVal objType As Type)
            Me.Session = session
            Me.ObjectType = objType
        End Sub

        Public ReadOnly Property Properties As New ViewPropertyCollection()

        Public Property Sorting As New SortingCollection()

        Public ReadOnly Property Session As Session
        Public ReadOnly Property ObjectType As Type

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(ByVal value As CriteriaOperator)
                _criteria = value
                ' Only a new Criteria makes this stub compute its rows again. Once rows have been
                ' read, later changes to Properties or Sorting do not reach them, whereas
                ' DevExpress reloads the view when those change.
                _rows = Nothing
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ViewRecord
            Get
                Return Rows(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rows.GetEnumerator()
        End Function

        Private ReadOnly Property Rows As List(Of ViewRecord)
            Get
                If _rows Is Nothing Then _rows = Compute()
                Return _rows
            End Get
        End Property

        Private Function Compute() As List(Of ViewRecord)
            Dim source As List(Of StoreRow) = Session.Store.SelectRows(Session, ObjectType, _criteria)
            Dim props As List(Of ViewProperty) = Properties.ToList()
            Dim grouped As Boolean = props.Any(Function(p) p.Group)
            Dim aggregated As Boolean = props.Any(Function(p) TypeOf p.Property Is AggregateOperand)
            Dim groups As New List(Of List(Of StoreRow))
            If grouped Then
                Dim byKey As New Dictionary(Of String, List(Of StoreRow))
                For Each row As StoreRow In source
                    Dim key As String = String.Join("|", props.Where(Function(p) p.Group).Select(
                        Function(p) KeyText(CriteriaEvaluator.Eval(p.Property, row))))
                    If Not byKey.ContainsKey(key) Then
                        byKey(key) = New List(Of StoreRow)
                        groups.Add(byKey(key))
                    End If
                    byKey(key).Add(row)
                Next
            ElseIf aggregated Then
                If source.Count > 0 Then groups.Add(source)
            Else
                groups.AddRange(source.Select(Function(r) New List(Of StoreRow) From {r}))
            End If

            Dim records As New List(Of Object())
            For Each g As List(Of StoreRow) In groups
                Dim values(props.Count - 1) As Object
                For i As Integer = 0 To props.Count - 1
                    Dim expr As CriteriaOperator = props(i).Property
                    If TypeOf expr Is AggregateOperand Then
                        values(i) = CriteriaEvaluator.EvalAggregate(DirectCast(expr, AggregateOperand), g)
                    Else
                        values(i) = CriteriaEvaluator.Eval(expr, g(0))
                    End If
                    values(i) = Session.ToInstance(values(i))
                Next
                records.Add(values)
            Next

            Dim sorts As New List(Of KeyValuePair(Of Integer, Boolean))   ' column index, descending
            For i As Integer = 0 To props.Count - 1
                If props(i).Sorting <> SortDirection.None Then sorts.Add(New KeyValuePair(Of Integer, Boolean)(i, props(i).Sorting = SortDirection.Descending))
            Next
            For Each sp As SortProperty In Sorting
                Dim idx As Integer = props.FindIndex(Function(p) p.Name = sp.PropertyName)
                If idx >= 0 Then sorts.Add(New KeyValuePair(Of Integer, Boolean)(idx, sp.Direction = DB.SortingDirection.Descending))
            Next
            Dim order As IComparer(Of Object()) = Comparer(Of Object()).Create(
                Function(a, b)
                    For Each s As KeyValuePair(Of Integer, Boolean) In sorts
                        Dim c As Integer = CriteriaEvaluator.Compare(a(s.Key), b(s.Key))
                        If c <> 0 Then Return If(s.Value, -c, c)
                    Next
                    Return 0
                End Function)
            Return records.OrderBy(Function(v) v, order).Select(Function(v) New ViewRecord(Me, v)).ToList()
        End Function

        Private Shared Function KeyText(ByVal v As Object) As String
            If v Is Nothing Then Return "<null>"
            If TypeOf v Is ObjRef Then Return DirectCast(v, ObjRef).Oid.ToString()
            Return v.GetType().Name & ":" & Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
