' Stand-in for DevExpress DevExpress.XtraBars: bar items, their links and the link collections.
Imports System.ComponentModel
Imports System.Drawing

Namespace DevExpress.XtraBars

    ''' <summary>A command shown on bars and menus through its links; ItemClick is raised on the item and on its manager.</summary>
    Partial Public MustInherit Class BarItem
        Inherits Component

        Private _caption As String = ""
        Private _glyph As Image
        Private _hint As String
        Private _enabled As Boolean = True
        Private _visibility As BarItemVisibility = BarItemVisibility.Always
        Private _paintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard

        Public Event ItemClick As ItemClickEventHandler

        Public Property Id As Integer
        Public Property Name As String
        ''' <summary>Set by the manager's Items collection.</summary>
        Public Property Manager As BarManager
        Friend ReadOnly Property Links As New List(Of BarItemLink)

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                Manager?.RefreshItem(Me)
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return _glyph
            End Get
            Set(value As Image)
                _glyph = value
                Manager?.RefreshItem(Me)
            End Set
        End Property

        Public Property Hint As String
            Get
                Return _hint
            End Get
            Set(value As String)
                _hint = value
                Manager?.RefreshItem(Me)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Manager?.RefreshItem(Me)
            End Set
        End Property

        Public Property PaintStyle As BarItemPaintStyle
            Get
                Return _paintStyle
            End Get
            Set(value As BarItemPaintStyle)
                _paintStyle = value
                Manager?.RefreshItem(Me)
            End Set
        End Property

        ''' <summary>Never hides every link of the item.</summary>
        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                Manager?.Rebuild()
            End Set
        End Property

        Friend Overridable Function CreateLink() As BarItemLink
            Return New BarItemLink(Me)
        End Function

        ''' <summary>Raises ItemClick on the item, then on its manager.</summary>
        Friend Sub PerformClick(link As BarItemLink)
            Dim e As New ItemClickEventArgs(Me, link)
            RaiseEvent ItemClick(Me, e)
            Manager?.OnItemClick(e)
        End Sub
    End Class

    Partial Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A caption (and glyph) on a bar, usually the status bar.</summary>
    Partial Public Class BarStaticItem
        Inherits BarItem
        Public Property TextAlignment As StringAlignment = StringAlignment.Near
    End Class

    ''' <summary>A sub-menu: its links drop down; LinkAdded is raised for every link added to it.</summary>
    Partial Public Class BarSubItem
        Inherits BarItem

        Public Event LinkAdded As LinkEventHandler

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Function() Manager, Sub(l) RaiseEvent LinkAdded(Me, New LinkEventArgs(l)))
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Friend Overrides Function CreateLink() As BarItemLink
            Return New BarSubItemLink(Me)
        End Function
    End Class

    ''' <summary>A sub-menu listing the open MDI children of the manager's form; choosing one activates it.</summary>
    Partial Public Class BarMdiChildrenListItem
        Inherits BarItem
    End Class

    ''' <summary>One appearance of an item on a bar or in a sub-menu.</summary>
    Partial Public Class BarItemLink
        Private _beginGroup As Boolean
        Private _userPaintStyle As BarItemPaintStyle = BarItemPaintStyle.Standard

        Friend Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
        Friend Property Collection As BarItemLinkCollection

        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property

        ''' <summary>True puts a separator before the link.</summary>
        Public Property BeginGroup As Boolean
            Get
                Return _beginGroup
            End Get
            Set(value As Boolean)
                _beginGroup = value
                Collection?.Changed()
            End Set
        End Property

        Public Property UserPaintStyle As BarItemPaintStyle
            Get
                Return _userPaintStyle
            End Get
            Set(value As BarItemPaintStyle)
                _userPaintStyle = value
                Item.Manager?.RefreshItem(Item)
            End Set
        End Property

        ''' <summary>The link's own paint style, else the item's.</summary>
        Friend ReadOnly Property EffectivePaintStyle As BarItemPaintStyle
            Get
                Return If(_userPaintStyle <> BarItemPaintStyle.Standard, _userPaintStyle, Item.PaintStyle)
            End Get
        End Property
    End Class

    Partial Public Class BarSubItemLink
        Inherits BarItemLink
        Friend Sub New(item As BarSubItem)
            MyBase.New(item)
        End Sub
    End Class

    ''' <summary>The links of a bar, sub-menu or popup menu; changes are shown at once by the manager.</summary>
    Partial Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)

        Private ReadOnly _links As New List(Of BarItemLink)
        Private ReadOnly _manager As Func(Of BarManager)
        Private ReadOnly _added As Action(Of BarItemLink)

        Friend Sub New(manager As Func(Of BarManager), Optional added As Action(Of BarItemLink) = Nothing)
            _manager = manager
            _added = added
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _links.Count
            End Get
        End Property

        Public Function Add(item As BarItem) As BarItemLink
            Return Insert(_links.Count, item)
        End Function

        ''' <summary>Adds a link to the item at the index (past the end: at the end).</summary>
        Public Function Insert(index As Integer, item As BarItem) As BarItemLink
            Dim link = item.CreateLink()
            link.Collection = Me
            _links.Insert(Math.Max(0, Math.Min(index, _links.Count)), link)
            item.Links.Add(link)
            If item.Manager Is Nothing Then item.Manager = _manager()
            _added?.Invoke(link)
            Changed()
            Return link
        End Function

        Friend Sub Changed()
            _manager()?.Rebuild()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return _links.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _links.GetEnumerator()
        End Function
    End Class

    ''' <summary>How the designer describes a link: the item, a separator before it, its paint style.</summary>
    Partial Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.New(item, False)
        End Sub

        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(userDefine As BarLinkUserDefines, item As BarItem, paintStyle As BarItemPaintStyle)
            Me.New(item, False)
            Me.UserDefine = userDefine
            Me.PaintStyle = paintStyle
        End Sub

        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserDefine As BarLinkUserDefines
        Public Property PaintStyle As BarItemPaintStyle
    End Class

    ''' <summary>The designer's link list; each entry becomes a link of the owner at once.</summary>
    Partial Public Class LinksInfo
        Private ReadOnly _links As BarItemLinkCollection

        Friend Sub New(links As BarItemLinkCollection)
            _links = links
        End Sub

        Public Sub Add(info As LinkPersistInfo)
            Dim link = _links.Add(info.Item)
            If info.BeginGroup Then link.BeginGroup = True
            If (info.UserDefine And BarLinkUserDefines.PaintStyle) <> 0 Then link.UserPaintStyle = info.PaintStyle
        End Sub

        Public Sub AddRange(infos As LinkPersistInfo())
            For Each info In infos
                Add(info)
            Next
        End Sub
    End Class

End Namespace
