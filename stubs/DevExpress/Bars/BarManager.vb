' Stand-in for DevExpress DevExpress.XtraBars: the bar manager, which shows its bars as WinForms strips in dock controls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraBars

    ''' <summary>Holds the strips of the bars docked at one side of the manager's form.</summary>
    Partial Public Class BarDockControl
        Inherits Control

        ''' <summary>
        ''' Each visible strip gets a full row (or column) of its own, so bars that share a DockRow
        ''' are stacked, not placed side by side as in DevExpress. DockCol only sets their order
        ''' within that stack. Offset, OptionsBar.UseWholeRow and OptionsBar.MultiLine are never
        ''' read.
        ''' </summary>
        Friend ReadOnly Strips As New List(Of ToolStrip)
        Private _arranging As Boolean

        ''' <summary>Stacks the visible strips and sizes itself to them.</summary>
        Friend Sub Arrange()
            If _arranging Then Return
            _arranging = True
            Try
                Dim vertical = Dock = DockStyle.Left OrElse Dock = DockStyle.Right
                Dim pos = 0
                For Each s In Strips
                    Dim shown = DirectCast(s.Tag, Bar).Visible
                    s.Visible = shown
                    If Not shown Then Continue For
                    If vertical Then
                        Dim w = s.GetPreferredSize(New Size(0, Height)).Width
                        s.SetBounds(pos, 0, w, Height)
                        pos += w
                    Else
                        Dim h = s.GetPreferredSize(New Size(Width, 0)).Height
                        s.SetBounds(0, pos, Width, h)
                        pos += h
                    End If
                Next
                If vertical Then Width = pos Else Height = pos
            Finally
                _arranging = False
            End Try
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Arrange()
        End Sub
    End Class

    ''' <summary>
    ''' Shows the bars on Form (a form or any container control): MainMenu as a MenuStrip, StatusBar as a StatusStrip,
    ''' the others as ToolStrips, each in the dock control of its DockStyle. A right-click on the bar area lists the bars
    ''' with check marks and shows or hides them. Changes to links after initialization rebuild the strips.
    ''' </summary>
    Partial Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As Control
        Private _init As Integer
        Private _built As Boolean
        Private ReadOnly _barsMenu As New ContextMenuStrip

        Public Event ItemClick As ItemClickEventHandler

        Public Sub New()
            Bars = New Bars(Me)
            Items = New BarManagerItems(Me)
            AddHandler _barsMenu.Opening, AddressOf BarsMenuOpening
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property Items As BarManagerItems
        Public ReadOnly Property DockControls As New BarDockControls
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property MaxItemId As Integer

        ''' <summary>The form or control the bars are shown on.</summary>
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                Rebuild()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = Math.Max(0, _init - 1)
            Rebuild()
        End Sub

        ''' <summary>Builds the strips now if they are not built yet.</summary>
        Public Sub ForceInitialize()
            _init = 0
            If Not _built Then Rebuild()
        End Sub

        Friend Sub OnItemClick(e As ItemClickEventArgs)
            RaiseEvent ItemClick(Me, e)
        End Sub

        ''' <summary>Replaces every strip by a new one built from the bars' current links.</summary>
        Friend Sub Rebuild()
            If _init > 0 OrElse _form Is Nothing Then Return
            For Each d In DockControls
                For Each s In d.Strips
                    d.Controls.Remove(s)
                    s.Dispose()
                Next
                d.Strips.Clear()
            Next
            For Each bar In Bars.OrderBy(Function(b) b.DockRow).ThenBy(Function(b) b.DockCol)
                Dim dock = DockControlFor(bar.DockStyle)
                Dim strip = CreateStrip(bar, dock.Dock = DockStyle.Left OrElse dock.Dock = DockStyle.Right)
                bar.Strip = strip
                dock.Strips.Add(strip)
                dock.Controls.Add(strip)
                If bar Is MainMenu AndAlso TypeOf _form Is Form Then DirectCast(_form, Form).MainMenuStrip = DirectCast(strip, MenuStrip)
            Next
            For Each d In DockControls
                d.ContextMenuStrip = _barsMenu
                d.Arrange()
            Next
            _built = True
        End Sub

        ''' <summary>Shows an item's current caption, glyph, hint and state on every strip item of its links.</summary>
        Friend Sub RefreshItem(item As BarItem)
            If Not _built Then Return
            For Each d In DockControls
                For Each s In d.Strips
                    RefreshItems(s.Items, item)
                Next
                d.Arrange()
            Next
        End Sub

        Private Sub RefreshItems(items As ToolStripItemCollection, item As BarItem)
            For Each t As ToolStripItem In items
                Dim link = TryCast(t.Tag, BarItemLink)
                If link IsNot Nothing AndAlso link.Item Is item Then ApplyLook(t, link)
                If TypeOf t Is ToolStripDropDownItem Then RefreshItems(DirectCast(t, ToolStripDropDownItem).DropDownItems, item)
            Next
        End Sub

        Private Function DockControlFor(style As BarDockStyle) As BarDockControl
            ' BarDockStyle.None falls through to the top dock control in this stub. In DevExpress,
            ' None leaves the bar floating at FloatLocation. CanDockStyle and FloatLocation are
            ' never read here.
            Dim side = DockStyle.Top
            Select Case style
                Case BarDockStyle.Bottom : side = DockStyle.Bottom
                Case BarDockStyle.Left : side = DockStyle.Left
                Case BarDockStyle.Right : side = DockStyle.Right
            End Select
            Dim dock = DockControls.FirstOrDefault(Function(d) d.Dock = side)
            If dock Is Nothing Then
                dock = New BarDockControl With {.Dock = side}
                DockControls.Add(dock)
                _form.Controls.Add(dock)
                ' The bars dock first (top and bottom across the whole width), the form's own controls take the rest.
                For Each s In {DockStyle.Right, DockStyle.Left, DockStyle.Bottom, DockStyle.Top}
                    DockControls.FirstOrDefault(Function(d) d.Dock = s AndAlso d.Parent Is _form)?.SendToBack()
                Next
            End If
            Return dock
        End Function

        Private Function CreateStrip(bar As Bar, vertical As Boolean) As ToolStrip
            Dim strip As ToolStrip
            If bar Is MainMenu Then
                strip = New MenuStrip
            ElseIf bar Is StatusBar Then
                strip = New StatusStrip With {.SizingGrip = False}
            Else
                ' Tool bars get a hidden grip and no drag support, so the user cannot move a bar
                ' to another row or side. In DevExpress, a bar can be dragged by its drag border
                ' (OptionsBar.DrawDragBorder), which this stub never reads.
                strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
            End If
            strip.AutoSize = False
            strip.Dock = DockStyle.None
            If vertical Then strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
            strip.Tag = bar
            strip.ContextMenuStrip = _barsMenu
            strip.Visible = bar.Visible
            For Each link In bar.ItemLinks
                If link.Item.Visibility = BarItemVisibility.Never Then Continue For
                If link.BeginGroup AndAlso strip.Items.Count > 0 Then strip.Items.Add(New ToolStripSeparator)
                strip.Items.Add(If(TypeOf strip Is MenuStrip, CreateMenuItem(link), CreateBarItem(link, TypeOf strip Is StatusStrip)))
            Next
            Return strip
        End Function

        Private Function CreateBarItem(link As BarItemLink, status As Boolean) As ToolStripItem
            Dim t As ToolStripItem
            If TypeOf link.Item Is BarSubItem OrElse TypeOf link.Item Is BarMdiChildrenListItem Then
                t = New ToolStripDropDownButton
            ElseIf TypeOf link.Item Is BarStaticItem Then
                t = If(status, New ToolStripStatusLabel, New ToolStripLabel)
                Select Case DirectCast(link.Item, BarStaticItem).TextAlignment
                    Case StringAlignment.Near : t.TextAlign = ContentAlignment.MiddleLeft
                    Case StringAlignment.Center : t.TextAlign = ContentAlignment.MiddleCenter
                    Case StringAlignment.Far : t.TextAlign = ContentAlignment.MiddleRight
                End Select
                t.ImageAlign = ContentAlignment.MiddleLeft
            Else
                t = New ToolStripButton
            End If
            t.Tag = link
            ApplyLook(t, link)
            Hook(t, link)
            Return t
        End Function

        Private Function CreateMenuItem(link As BarItemLink) As ToolStripMenuItem
            Dim mi As New ToolStripMenuItem With {.Tag = link}
            ApplyLook(mi, link)
            Hook(mi, link)
            Return mi
        End Function

        ''' <summary>Fills a drop-down (sub-menu or MDI window list) or wires the click to ItemClick.</summary>
        Private Sub Hook(t As ToolStripItem, link As BarItemLink)
            If TypeOf link.Item Is BarSubItem Then
                FillMenu(DirectCast(link.Item, BarSubItem).ItemLinks, DirectCast(t, ToolStripDropDownItem).DropDownItems)
            ElseIf TypeOf link.Item Is BarMdiChildrenListItem Then
                Dim dd = DirectCast(t, ToolStripDropDownItem)
                FillMdiList(dd.DropDownItems)
                AddHandler dd.DropDownOpening, Sub() FillMdiList(dd.DropDownItems)
            Else
                AddHandler t.Click, Sub() link.Item.PerformClick(link)
            End If
        End Sub

        ''' <summary>Menu items for links, with a separator before each BeginGroup link.</summary>
        Friend Sub FillMenu(links As BarItemLinkCollection, target As ToolStripItemCollection)
            For Each link In links
                If link.Item.Visibility = BarItemVisibility.Never Then Continue For
                If link.BeginGroup AndAlso target.Count > 0 Then target.Add(New ToolStripSeparator)
                target.Add(CreateMenuItem(link))
            Next
        End Sub

        ''' <summary>One menu item per open MDI child of the form, the active one checked; choosing one activates it.</summary>
        Private Sub FillMdiList(target As ToolStripItemCollection)
            target.Clear()
            Dim f = If(TryCast(_form, Form), _form?.FindForm())
            If f IsNot Nothing AndAlso f.IsMdiContainer Then
                For Each c In f.MdiChildren
                    Dim child = c
                    Dim mi As New ToolStripMenuItem(child.Text) With {.Checked = child Is f.ActiveMdiChild}
                    AddHandler mi.Click, Sub()
                                             If child.WindowState = FormWindowState.Minimized Then child.WindowState = FormWindowState.Normal
                                             child.Activate()
                                         End Sub
                    target.Add(mi)
                Next
            End If
            If target.Count = 0 Then target.Add(New ToolStripMenuItem("") With {.Enabled = False})
        End Sub

        Private Shared Sub ApplyLook(t As ToolStripItem, link As BarItemLink)
            Dim item = link.Item
            t.Text = item.Caption
            t.Image = item.Glyph
            t.ToolTipText = If(String.IsNullOrEmpty(item.Hint), item.Caption, item.Hint)
            t.Enabled = item.Enabled
            If TypeOf t Is ToolStripMenuItem Then Return
            Dim style = link.EffectivePaintStyle
            If style = BarItemPaintStyle.CaptionGlyph AndAlso item.Glyph IsNot Nothing Then
                t.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ElseIf item.Glyph Is Nothing OrElse style = BarItemPaintStyle.Caption OrElse TypeOf item Is BarStaticItem Then
                t.DisplayStyle = ToolStripItemDisplayStyle.Text
            Else
                t.DisplayStyle = ToolStripItemDisplayStyle.Image
            End If
        End Sub

        ''' <summary>The bar-area context menu: every bar, checked when shown; a click shows or hides it.</summary>
        Private Sub BarsMenuOpening(sender As Object, e As CancelEventArgs)
            _barsMenu.Items.Clear()
            For Each b In Bars
                Dim bar = b
                Dim mi As New ToolStripMenuItem(bar.ToString()) With {.Checked = bar.Visible, .Enabled = Not bar.OptionsBar.DisableClose}
                AddHandler mi.Click, Sub() bar.Visible = Not bar.Visible
                _barsMenu.Items.Add(mi)
            Next
            e.Cancel = _barsMenu.Items.Count = 0
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _barsMenu.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
