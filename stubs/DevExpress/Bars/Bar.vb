' Stand-in for DevExpress DevExpress.XtraBars: a bar (menu, tool bar or status bar) and the bar collections of a manager.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars

    ''' <summary>The designer's bar options; DisableClose keeps the user from hiding the bar.</summary>
    Partial Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property DisableClose As Boolean
    End Class

    ''' <summary>A row of links; the manager shows it as a menu strip, tool strip or status strip.</summary>
    Partial Public Class Bar
        Private _visible As Boolean = True

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Function() Manager)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public ReadOnly Property OptionsBar As New BarOptions
        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property DockRow As Integer
        Public Property DockCol As Integer
        Public Property Offset As Integer
        Public Property FloatLocation As Point

        ''' <summary>The strip showing the bar (Nothing until the manager builds it).</summary>
        Friend Property Strip As ToolStrip

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If Strip IsNot Nothing Then
                    Strip.Visible = value
                    TryCast(Strip.Parent, BarDockControl)?.Arrange()
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return If(Text <> "", Text, BarName)
        End Function
    End Class

    ''' <summary>The bars of a manager.</summary>
    Partial Public Class Bars
        Inherits Collection(Of Bar)

        Private ReadOnly _manager As BarManager

        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub

        Public Sub AddRange(bars As Bar())
            For Each b In bars
                Add(b)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(barName As String) As Bar
            Get
                Return Me.FirstOrDefault(Function(b) b.BarName = barName)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            item.Manager = _manager
            MyBase.InsertItem(index, item)
            _manager.Rebuild()
        End Sub
    End Class

    ''' <summary>The items of a manager.</summary>
    Partial Public Class BarManagerItems
        Inherits Collection(Of BarItem)

        Private ReadOnly _manager As BarManager

        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub

        Public Sub AddRange(items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The dock controls a manager places its bars in.</summary>
    Partial Public Class BarDockControls
        Inherits Collection(Of BarDockControl)
    End Class

End Namespace
