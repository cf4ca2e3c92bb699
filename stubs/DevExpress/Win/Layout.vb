' Stand-in for DevExpress DevExpress.XtraLayout: a layout control placing each item's control at the item's Location and Size, with a caption label.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default]
        Custom
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions
        AutoSize
    End Enum

    Partial Public Class OptionsToolTip
        Public Property ToolTip As String = ""
    End Class

    Partial Public Class OptionsItemText
        Public Property TextToControlDistance As Integer = 5
    End Class

    Partial Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    Partial Public Class OptionsFocus
        Public Property AllowFocusGroups As Boolean = True
    End Class

    Partial Public Class LayoutOptionsView
        Public Property UseSkinIndents As Boolean = True
        Public Property UseDefaultDragAndDropRendering As Boolean = True
    End Class

    ''' <summary>An element of the layout, placed at Location with Size inside its group (designer coordinates).</summary>
    Partial Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private _text As String = ""
        Friend ParentGroup As BaseLayoutItem
        Friend OwnerControl As LayoutControl

        Public Property Name As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        ''' <summary>
        ''' ArrangeItem always puts the caption to the left of the control, whatever this holds. In
        ''' DevExpress the caption can also sit above, below or to the right of the control.
        ''' </summary>
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer = 5
        Public Property TextAlignMode As TextAlignModeItem
        Public Property Image As Image
        Public Property AllowHotTrack As Boolean
        ''' <summary>
        ''' The arranging code here reads neither MinSize nor SizeConstraintsType, so an item
        ''' shrinks below its MinSize when the control gets smaller. DevExpress keeps items at least
        ''' this size.
        ''' </summary>
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        ''' <summary>
        ''' ArrangeItem sets no tooltip from this. In DevExpress its ToolTip text shows as a hint
        ''' over the item.
        ''' </summary>
        Public ReadOnly Property OptionsToolTip As New OptionsToolTip

        ''' <summary>Caption; changing it at run time shows at once.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                Dim lc = Owner
                If lc IsNot Nothing Then lc.ArrangeItems()
            End Set
        End Property

        ''' <summary>The layout control this item belongs to (through its groups).</summary>
        Public ReadOnly Property Owner As LayoutControl
            Get
                Dim it = Me
                While it.ParentGroup IsNot Nothing
                    it = it.ParentGroup
                End While
                Return it.OwnerControl
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An item holding a control.</summary>
    Partial Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Public Property Control As Control
    End Class

    ''' <summary>Blank space (shows nothing).</summary>
    Partial Public Class EmptySpaceItem
        Inherits LayoutControlItem
    End Class

    ''' <summary>A thin line between items (shows nothing).</summary>
    Partial Public Class SimpleSeparator
        Inherits LayoutControlItem
    End Class

    ''' <summary>A splitter between items (shows nothing).</summary>
    Partial Public Class SplitterItem
        Inherits BaseLayoutItem
    End Class

    Partial Public Class LayoutGroupItemCollection
        Inherits Collection(Of BaseLayoutItem)

        Private ReadOnly _owner As BaseLayoutItem

        Public Sub New(owner As BaseLayoutItem)
            _owner = owner
        End Sub

        Public Sub AddRange(items As BaseLayoutItem())
            For Each it In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            item.ParentGroup = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A group of items, with a caption frame when GroupBordersVisible.</summary>
    Partial Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public Sub New()
            Items = New LayoutGroupItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As LayoutGroupItemCollection
        Public Property GroupBordersVisible As Boolean = True
        ''' <summary>
        ''' ArrangeGroup does not read this, so no expand or collapse button appears. DevExpress
        ''' shows one in the group's caption.
        ''' </summary>
        Public Property ExpandButtonVisible As Boolean
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        Public Property CaptionImage As Image
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        ''' <summary>
        ''' ArrangeItem uses each item's own TextToControlDistance and never reads this group
        ''' setting. In DevExpress this setting gives the caption-to-control gap for the group's
        ''' items.
        ''' </summary>
        Public ReadOnly Property OptionsItemText As New OptionsItemText
    End Class

    ''' <summary>Tabs, one page per LayoutControlGroup in TabPages.</summary>
    Partial Public Class TabbedControlGroup
        Inherits BaseLayoutItem

        Private _selected As LayoutControlGroup
        Friend TabControl As TabControl

        Public Sub New()
            TabPages = New LayoutGroupItemCollection(Me)
        End Sub

        Public ReadOnly Property TabPages As LayoutGroupItemCollection

        Public Property SelectedTabPage As LayoutControlGroup
            Get
                Return _selected
            End Get
            Set(value As LayoutControlGroup)
                _selected = value
                Dim i = TabPages.IndexOf(value)
                If TabControl IsNot Nothing AndAlso i >= 0 AndAlso i < TabControl.TabCount Then TabControl.SelectedIndex = i
            End Set
        End Property

        ''' <summary>
        ''' Follows only values set through code. No handler watches the TabControl, so a tab the
        ''' user clicks leaves SelectedTabPage and this index unchanged. In DevExpress they follow
        ''' the user's choice.
        ''' </summary>
        Public Property SelectedTabPageIndex As Integer
            Get
                Return If(_selected Is Nothing, -1, TabPages.IndexOf(_selected))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TryCast(TabPages(value), LayoutControlGroup)
            End Set
        End Property
    End Class

    ''' <summary>An item's caption: its image, then its text on one line (cut with an ellipsis when too long).</summary>
    Friend Class ItemCaption
        Inherits Control

        Public Image As Image

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
            TabStop = False
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim x = 0
            If Image IsNot Nothing Then
                e.Graphics.DrawImage(Image, New Rectangle(0, (Height - Math.Min(Image.Height, Height)) \ 2, Math.Min(Image.Width, Height), Math.Min(Image.Height, Height)))
                x = Math.Min(Image.Width, Height) + 2
            End If
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(x, 0, Math.Max(0, Width - x), Height), ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPadding)
        End Sub
    End Class

    ''' <summary>
    ''' Places the controls of Root's items: each item's rectangle (designer coordinates inside its group, scaled to the control's size)
    ''' holds a caption label (Text, width TextSize.Width, when TextVisible) and the control; groups with borders get a frame with
    ''' their caption; a TabbedControlGroup becomes a TabControl with a page per group.
    ''' </summary>
    Partial Public Class LayoutControl
        Inherits ContainerControl
        Implements ISupportInitialize

        Private Const ItemPadding As Integer = 5
        Private _root As LayoutControlGroup
        Private _initializing As Boolean
        Private _arranging As Boolean
        Private ReadOnly _captions As New Dictionary(Of BaseLayoutItem, ItemCaption)
        Private ReadOnly _frames As New Dictionary(Of BaseLayoutItem, GroupBox)
        Private ReadOnly _tabs As New Dictionary(Of TabbedControlGroup, TabControl)

        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsView As New LayoutOptionsView

        Public Property Root As LayoutControlGroup
            Get
                Return _root
            End Get
            Set(value As LayoutControlGroup)
                If _root IsNot Nothing Then _root.OwnerControl = Nothing
                _root = value
                If value IsNot Nothing Then value.OwnerControl = Me
                ArrangeItems()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ArrangeItems()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ArrangeItems()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ArrangeItems()
        End Sub

        ''' <summary>Places every item again (called on creation, resize and caption changes).</summary>
        Public Sub ArrangeItems()
            If _root Is Nothing OrElse _initializing OrElse _arranging OrElse _root.Size.Width <= 0 OrElse _root.Size.Height <= 0 Then Return
            _arranging = True
            SuspendLayout()
            Try
                ' Every item is stretched by one ratio of ClientSize to the Root's designer Size.
                ' For example, a Root 400 wide in a control 800 wide gives sx = 2, so an item 100
                ' wide becomes 200 wide. Caption widths and the 5-pixel padding stay unscaled.
                ' DevExpress instead sizes items by their own size constraints rather than by a
                ' single ratio.
                Dim sx = ClientSize.Width / _root.Size.Width
                Dim sy = ClientSize.Height / _root.Size.Height
                If sx <= 0 Then sx = 1
                If sy <= 0 Then sy = 1
                ArrangeGroup(_root, Me, New Rectangle(Point.Empty, ClientSize), sx, sy, True)
            Finally
                ResumeLayout(False)
                _arranging = False
            End Try
        End Sub

        ''' <summary>Offset of a group's items inside its rectangle, from the designer's numbers (the frame's sides and caption).</summary>
        Private Shared Function ContentOffset(g As BaseLayoutItem, items As IEnumerable(Of BaseLayoutItem)) As Point
            If Not items.Any() Then Return Point.Empty
            Dim w = items.Max(Function(i) i.Location.X + i.Size.Width)
            Dim h = items.Max(Function(i) i.Location.Y + i.Size.Height)
            Dim ox = Math.Max(0, (g.Size.Width - w) \ 2)
            Dim oy = Math.Max(0, g.Size.Height - h - ox)
            Return New Point(ox, oy)
        End Function

        Private Sub ArrangeGroup(g As LayoutControlGroup, host As Control, rect As Rectangle, sx As Double, sy As Double, isRoot As Boolean)
            If g.GroupBordersVisible AndAlso Not isRoot Then
                Dim frame = GetFrame(g, host)
                frame.Text = g.Text
                If g.AppearanceGroup.Options.UseFont AndAlso g.AppearanceGroup.Font IsNot Nothing Then frame.Font = g.AppearanceGroup.Font
                frame.Bounds = rect
                frame.SendToBack()
            End If
            Dim off = ContentOffset(g, g.Items)
            For Each it In g.Items
                Dim r As New Rectangle(rect.X + CInt((off.X + it.Location.X) * sx), rect.Y + CInt((off.Y + it.Location.Y) * sy),
                                       CInt(it.Size.Width * sx), CInt(it.Size.Height * sy))
                If TypeOf it Is LayoutControlGroup Then
                    ArrangeGroup(CType(it, LayoutControlGroup), host, r, sx, sy, False)
                ElseIf TypeOf it Is TabbedControlGroup Then
                    ArrangeTabs(CType(it, TabbedControlGroup), host, r, sx, sy)
                ElseIf TypeOf it Is LayoutControlItem AndAlso Not TypeOf it Is EmptySpaceItem AndAlso Not TypeOf it Is SimpleSeparator Then
                    ArrangeItem(CType(it, LayoutControlItem), host, r)
                End If
            Next
        End Sub

        Private Sub ArrangeTabs(t As TabbedControlGroup, host As Control, rect As Rectangle, sx As Double, sy As Double)
            Dim tc As TabControl = Nothing
            If Not _tabs.TryGetValue(t, tc) Then
                tc = New TabControl
                For Each p In t.TabPages
                    Dim page As New TabPage(p.Text)
                    tc.TabPages.Add(page)
                Next
                _tabs(t) = tc
                t.TabControl = tc
                host.Controls.Add(tc)
                If t.SelectedTabPageIndex >= 0 Then tc.SelectedIndex = t.SelectedTabPageIndex
            End If
            tc.Bounds = rect
            Dim off = ContentOffset(t, t.TabPages)
            For i = 0 To t.TabPages.Count - 1
                Dim p = TryCast(t.TabPages(i), LayoutControlGroup)
                If p Is Nothing Then Continue For
                tc.TabPages(i).Text = p.Text
                ' Pages are drawn without their own frame: their items start at the page's corner.
                Dim pageRect As New Rectangle(0, 0, CInt(p.Size.Width * sx), CInt(p.Size.Height * sy))
                Dim saved = p.GroupBordersVisible
                p.GroupBordersVisible = False
                ArrangeGroup(p, tc.TabPages(i), pageRect, sx, sy, True)
                p.GroupBordersVisible = saved
            Next
        End Sub

        Private Sub ArrangeItem(it As LayoutControlItem, host As Control, r As Rectangle)
            Dim inner = Rectangle.Inflate(r, -ItemPadding, -ItemPadding)
            Dim caption As ItemCaption = Nothing
            _captions.TryGetValue(it, caption)
            If it.TextVisible AndAlso it.Text <> "" Then
                If caption Is Nothing Then
                    caption = New ItemCaption
                    _captions(it) = caption
                End If
                If caption.Parent IsNot host Then host.Controls.Add(caption)
                caption.Image = it.Image
                caption.Text = it.Text
                Dim tw = If(it.TextSize.Width > 0, it.TextSize.Width, TextRenderer.MeasureText(it.Text, caption.Font).Width + If(it.Image Is Nothing, 0, it.Image.Width + 2))
                Dim ch = If(it.Control Is Nothing, inner.Height, Math.Min(inner.Height, Math.Max(it.Control.Height, 16)))
                caption.Bounds = New Rectangle(inner.X, inner.Y + (inner.Height - ch) \ 2, tw, ch)
                caption.Visible = True
                caption.BringToFront()
                caption.Invalidate()
                Dim dx = tw + it.TextToControlDistance
                inner = New Rectangle(inner.X + dx, inner.Y, Math.Max(0, inner.Width - dx), inner.Height)
            ElseIf caption IsNot Nothing Then
                caption.Visible = False
            End If
            Dim c = it.Control
            If c Is Nothing Then Return
            If c.Parent IsNot host Then host.Controls.Add(c)
            If IsFixedHeight(c) Then
                c.Bounds = New Rectangle(inner.X, inner.Y + Math.Max(0, (inner.Height - c.Height) \ 2), inner.Width, c.Height)
            Else
                c.Bounds = inner
            End If
            c.BringToFront()
        End Sub

        ''' <summary>One-line editors keep their own height and are centred in the item.</summary>
        Private Shared Function IsFixedHeight(c As Control) As Boolean
            Return TypeOf c Is DevExpress.XtraEditors.TextEdit OrElse TypeOf c Is DevExpress.XtraEditors.SimpleButton
        End Function

        Private Function GetFrame(g As BaseLayoutItem, host As Control) As GroupBox
            Dim f As GroupBox = Nothing
            If Not _frames.TryGetValue(g, f) Then
                f = New GroupBox With {.TabStop = False}
                _frames(g) = f
            End If
            If f.Parent IsNot host Then host.Controls.Add(f)
            Return f
        End Function
    End Class

End Namespace
