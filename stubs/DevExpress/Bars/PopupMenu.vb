' Stand-in for DevExpress DevExpress.XtraBars: a popup menu of bar item links, shown as a ContextMenuStrip.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars

    Partial Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Function() Manager)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Private ReadOnly menu As New ContextMenuStrip
        Public Property Manager As BarManager
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        ''' <summary>Shows the links as a context menu at a screen point.</summary>
        Public Sub ShowPopup(screenPoint As Point)
            menu.Items.Clear()
            If Manager Is Nothing Then Manager = New BarManager
            Manager.FillMenu(ItemLinks, menu.Items)
            menu.Show(screenPoint)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
