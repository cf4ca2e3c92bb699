' Stand-in for DevExpress DevExpress.XtraBars: the enums the designers set, the event arguments and delegates of bar items.
Namespace DevExpress.XtraBars

    Public Enum BarItemPaintStyle
        Standard
        Caption
        CaptionGlyph
    End Enum

    Public Enum BarItemVisibility
        Always
        Never
    End Enum

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        PaintStyle = 2
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)
    Public Delegate Sub LinkEventHandler(sender As Object, e As LinkEventArgs)

    ''' <summary>Arguments of ItemClick: the clicked item and the link it was clicked through.</summary>
    Partial Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    ''' <summary>Arguments of LinkAdded.</summary>
    Partial Public Class LinkEventArgs
        Inherits EventArgs
        Public Sub New(link As BarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As BarItemLink
    End Class

End Namespace
