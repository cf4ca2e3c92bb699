' Stand-in for DevExpress DevExpress.XtraNavBar: an explorer-style bar of groups with link lists, drawn on a plain control.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraNavBar

    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    Partial Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class

    ''' <summary>A command shown as a link in groups; LinkClicked is raised on the item and on the control.</summary>
    Partial Public Class NavBarItem
        Inherits Component

        Private _caption As String = ""
        Private _visible As Boolean = True

        Public Event LinkClicked As NavBarLinkEventHandler

        Public Property Name As String
        ''' <summary>
        ''' Hint is only stored. This stub never shows it as a tooltip on the link, unlike
        ''' DevExpress, where a link's hint appears when the mouse rests on it.
        ''' </summary>
        Public Property Hint As String
        Public Property SmallImage As Image
        Friend Property NavBar As NavBarControl

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                NavBar?.Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                NavBar?.Invalidate()
            End Set
        End Property

        Friend Sub OnLinkClicked(e As NavBarLinkEventArgs)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Partial Public Class NavBarItemLink
        Public Sub New(item As NavBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public Property Group As NavBarGroup
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Partial Public Class NavBarItemLinkCollection
        Inherits Collection(Of NavBarItemLink)

        Private ReadOnly _group As NavBarGroup

        Friend Sub New(group As NavBarGroup)
            _group = group
        End Sub

        Public Sub AddRange(links As NavBarItemLink())
            For Each l In links
                Add(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItemLink)
            item.Group = _group
            MyBase.InsertItem(index, item)
            _group.NavBar?.Invalidate()
        End Sub
    End Class

    ''' <summary>A group: a caption with an expand button; when Expanded its links show below the caption.</summary>
    Partial Public Class NavBarGroup
        Inherits Component

        Private _caption As String = ""
        Private _expanded As Boolean

        Public Sub New()
            ItemLinks = New NavBarItemLinkCollection(Me)
        End Sub

        Public ReadOnly Property ItemLinks As NavBarItemLinkCollection
        Public Property Name As String
        Public Property LargeImage As Image
        Friend Property NavBar As NavBarControl

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                NavBar?.Invalidate()
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(value As Boolean)
                _expanded = value
                NavBar?.Invalidate()
            End Set
        End Property
    End Class

    Partial Public Class NavBarGroupCollection
        Inherits Collection(Of NavBarGroup)

        Private ReadOnly _navBar As NavBarControl

        Friend Sub New(navBar As NavBarControl)
            _navBar = navBar
        End Sub

        Public Sub AddRange(groups As NavBarGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            item.NavBar = _navBar
            MyBase.InsertItem(index, item)
            _navBar.Invalidate()
        End Sub
    End Class

    Partial Public Class NavBarItemCollection
        Inherits Collection(Of NavBarItem)

        Private ReadOnly _navBar As NavBarControl

        Friend Sub New(navBar As NavBarControl)
            _navBar = navBar
        End Sub

        Public Sub AddRange(items As NavBarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As NavBarItem)
            item.NavBar = _navBar
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Partial Public Class NavPaneOptions
        ''' <summary>
        ''' ExpandedWidth is only stored and never applied in this stub. In DevExpress it sets the
        ''' width of the navigation pane when the pane is expanded.
        ''' </summary>
        Public Property ExpandedWidth As Integer
    End Class

    ''' <summary>What lies under a point of the control.</summary>
    Partial Public Class NavBarHitInfo
        Public Property HitPoint As Point
        Public Property Group As NavBarGroup
        Public Property Link As NavBarItemLink
        Public Property InGroupCaption As Boolean
        Public Property InGroupButton As Boolean
    End Class

    ''' <summary>
    ''' Groups stacked from the top, each a caption bar (with the expand button at its right end) followed, when the group
    ''' is expanded, by its visible links (small image and caption). A click on a link raises LinkClicked; a click on a
    ''' caption's button folds or unfolds the group; MouseDown reaches the handlers first.
    ''' </summary>
    Partial Public Class NavBarControl
        Inherits Control
        Implements ISupportInitialize

        Private Const Gap As Integer = 6

        Public Event LinkClicked As NavBarLinkEventHandler

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            Items = New NavBarItemCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property Groups As NavBarGroupCollection
        Public ReadOnly Property Items As NavBarItemCollection
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions
        Public Property ActiveGroup As NavBarGroup
        ''' <summary>
        ''' View is only stored. Every control is drawn in the one explorer-like style of OnPaint
        ''' below, whereas in DevExpress the registrator set here chooses the paint view (explorer
        ''' bar, navigation pane and others).
        ''' </summary>
        Public Property View As ViewInfo.BaseViewInfoRegistrator

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return Font.Height + 10
            End Get
        End Property

        Private ReadOnly Property LinkHeight As Integer
            Get
                Return Math.Max(20, Font.Height + 6)
            End Get
        End Property

        ''' <summary>The caption rectangle of each group and the rectangle of each shown link, top to bottom.</summary>
        Private Iterator Function Areas() As IEnumerable(Of (Rect As Rectangle, Group As NavBarGroup, Link As NavBarItemLink))
            Dim y = Gap
            Dim w = Math.Max(0, ClientSize.Width - 2 * Gap)
            For Each g In Groups
                Yield (New Rectangle(Gap, y, w, CaptionHeight), g, Nothing)
                y += CaptionHeight
                If g.Expanded Then
                    y += 4
                    For Each l In g.ItemLinks.Where(Function(x) x.Item.Visible)
                        Yield (New Rectangle(Gap, y, w, LinkHeight), g, l)
                        y += LinkHeight
                    Next
                    y += 4
                End If
                y += Gap
            Next
        End Function

        Private Shared Function ButtonRect(caption As Rectangle) As Rectangle
            Return New Rectangle(caption.Right - caption.Height, caption.Top, caption.Height, caption.Height)
        End Function

        Public Function CalcHitInfo(pt As Point) As NavBarHitInfo
            Dim hi As New NavBarHitInfo With {.HitPoint = pt}
            For Each a In Areas()
                If Not a.Rect.Contains(pt) Then Continue For
                hi.Group = a.Group
                hi.Link = a.Link
                hi.InGroupCaption = a.Link Is Nothing
                hi.InGroupButton = hi.InGroupCaption AndAlso ButtonRect(a.Rect).Contains(pt)
                Exit For
            Next
            Return hi
        End Function

        Private Shared Function Blend(a As Color, b As Color, part As Double) As Color
            Return Color.FromArgb(CInt(a.R + (CInt(b.R) - a.R) * part), CInt(a.G + (CInt(b.G) - a.G) * part), CInt(a.B + (CInt(b.B) - a.B) * part))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim header = Blend(BackColor, ForeColor, 0.18)
            Dim body = If(BackColor.GetBrightness() > 0.5, Blend(BackColor, Color.White, 0.55), Blend(BackColor, Color.Black, 0.3))
            Using bold As New Font(Font, FontStyle.Bold), fore As New SolidBrush(ForeColor), headerBrush As New SolidBrush(header),
                  bodyBrush As New SolidBrush(body), pen As New Pen(ForeColor, 1.5F)
                ' Group bodies first, so the captions and links are drawn over them.
                For Each grp In Groups.Where(Function(x) x.Expanded)
                    Dim rs = Areas().Where(Function(a) a.Group Is grp).Select(Function(a) a.Rect).ToList()
                    Dim top = rs.First().Bottom
                    Dim bottom = If(rs.Count > 1, rs.Last().Bottom + 4, top + 8)
                    g.FillRectangle(bodyBrush, rs.First().Left, top, rs.First().Width, bottom - top)
                Next
                For Each a In Areas()
                    If a.Link Is Nothing Then
                        g.FillRectangle(headerBrush, a.Rect)
                        Dim textRect = New Rectangle(a.Rect.Left + 6, a.Rect.Top, a.Rect.Width - a.Rect.Height - 6, a.Rect.Height)
                        TextRenderer.DrawText(g, a.Group.Caption, bold, textRect, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                        ' The expand button: a chevron pointing up when expanded, down when folded.
                        Dim b = ButtonRect(a.Rect)
                        Dim cx = b.Left + b.Width \ 2, cy = b.Top + b.Height \ 2, d = If(a.Group.Expanded, -3, 3)
                        g.DrawLines(pen, {New Point(cx - 5, cy - d), New Point(cx, cy + d), New Point(cx + 5, cy - d)})
                    Else
                        Dim img = a.Link.Item.SmallImage
                        If img IsNot Nothing Then g.DrawImage(img, a.Rect.Left + 8, a.Rect.Top + (a.Rect.Height - 16) \ 2, 16, 16)
                        Dim textRect = New Rectangle(a.Rect.Left + 30, a.Rect.Top, a.Rect.Width - 30, a.Rect.Height)
                        TextRenderer.DrawText(g, a.Link.Caption, Font, textRect, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                    End If
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim hi = CalcHitInfo(e.Location)
            MyBase.OnMouseDown(e)
            ' Only a left press on the chevron button folds or unfolds a group in this stub. In
            ' the DevExpress explorer bar view, a click anywhere on the group caption toggles it.
            If e.Button = MouseButtons.Left AndAlso hi.InGroupButton Then hi.Group.Expanded = Not hi.Group.Expanded
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim hi = CalcHitInfo(e.Location)
            If hi.Link Is Nothing Then Return
            Dim args As New NavBarLinkEventArgs(hi.Link)
            hi.Link.Item.OnLinkClicked(args)
            RaiseEvent LinkClicked(Me, args)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Cursor = If(CalcHitInfo(e.Location).Link IsNot Nothing, Cursors.Hand, Cursors.Default)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
