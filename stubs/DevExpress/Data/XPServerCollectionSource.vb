' Stand-in for DevExpress XPO: XPServerCollectionSource, a bindable source over the objects of a class.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    ''' <summary>
    ''' A list source (for grids and charts) of the committed objects of ObjectType fitting
    ''' FixedFilterCriteria, sorted by DefaultSorting. Reload or a new filter re-queries and raises Changed.
    ''' </summary>
    Partial Public Class XPServerCollectionSource
        Inherits Component
        Implements IListSource, ISupportInitialize

        Private _session As Session
        Private _objectType As Type
        Private _fixedFilter As CriteriaOperator
        Private _defaultSorting As String = ""
        Private _list As XPCollection

        ''' <summary>Raised after the source re-queried, so bound controls can rebind.</summary>
        Public Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal session As Session, ByVal objectType As Type)
            _session = session
            _objectType = objectType
        End Sub

        Public Property Session As Session
            Get
                Return _session
            End Get
            Set(ByVal value As Session)
                _session = value
                Reload()
            End Set
        End Property

        Public Property ObjectType As Type
            Get
                Return _objectType
            End Get
            Set(ByVal value As Type)
                _objectType = value
                Reload()
            End Set
        End Property

        ''' <summary>"Prop" or "Prop DESC", several separated by ';'.</summary>
        Public Property DefaultSorting As String
            Get
                Return _defaultSorting
            End Get
            Set(ByVal value As String)
                _defaultSorting = If(value, "")
                Reload()
            End Set
        End Property

        Public Property FixedFilterCriteria As CriteriaOperator
            Get
                Return _fixedFilter
            End Get
            Set(ByVal value As CriteriaOperator)
                _fixedFilter = value
                Reload()
            End Set
        End Property

        ''' <summary>Queries again and raises Changed.</summary>
        Public Sub Reload()
            _list = Nothing
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        ''' <summary>The XPCollection of the matching objects (the same instance until re-queried).</summary>
        Public Function GetList() As IList Implements IListSource.GetList
            If _list Is Nothing Then
                Dim sorts As New List(Of SortProperty)
                For Each part As String In _defaultSorting.Split(";"c, ","c)
                    Dim words() As String = part.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If words.Length = 0 Then Continue For
                    Dim desc As Boolean = words.Length > 1 AndAlso words(1).StartsWith("desc", StringComparison.OrdinalIgnoreCase)
                    sorts.Add(New SortProperty(words(0), If(desc, DB.SortingDirection.Descending, DB.SortingDirection.Ascending)))
                Next
                If _session Is Nothing Then
                    _list = New XPCollection(Nothing, _objectType, False)
                Else
                    _list = New XPCollection(_session, _objectType, _fixedFilter, sorts.ToArray())
                End If
            End If
            Return _list
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
