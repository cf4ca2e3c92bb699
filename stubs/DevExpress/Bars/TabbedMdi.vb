' Stand-in for DevExpress DevExpress.XtraTabbedMdi: a row of tabs, one per MDI child of the parent form.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraTabbedMdi

    Public Delegate Sub MdiTabPageEventHandler(sender As Object, e As MdiTabPageEventArgs)

    Partial Public Class MdiTabPageEventArgs
        Inherits EventArgs
        Public Sub New(page As XtraMdiTabPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As XtraMdiTabPage
    End Class

    ''' <summary>The tab of one MDI child; Text and Image show on the tab.</summary>
    Partial Public Class XtraMdiTabPage
        Private ReadOnly _manager As XtraTabbedMdiManager
        Private _image As Image

        Friend Sub New(manager As XtraTabbedMdiManager, child As Form, tab As TabPage)
            _manager = manager
            MdiChild = child
            Me.Tab = tab
        End Sub

        Public ReadOnly Property MdiChild As Form
        Friend ReadOnly Property Tab As TabPage

        Public Property Text As String
            Get
                Return Tab.Text
            End Get
            Set(value As String)
                Tab.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                _manager.ShowImage(Me)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Shows a tab per MDI child of MdiParent (the child's Text, then the Image PageAdded gives it) above the MDI area;
    ''' the children are shown maximized. Choosing a tab activates its child, activating a child selects its tab,
    ''' closing a child removes its tab.
    ''' </summary>
    Partial Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize

        Private _parent As Form
        Private _tabs As TabControl
        Private ReadOnly _pages As New List(Of XtraMdiTabPage)
        Private _syncing As Boolean
        Private _active As Form

        Public Event PageAdded As MdiTabPageEventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub

        Public Property MdiParent As Form
            Get
                Return _parent
            End Get
            Set(value As Form)
                If _parent IsNot Nothing Then RemoveHandler _parent.MdiChildActivate, AddressOf ChildActivated
                _parent = value
                If _parent IsNot Nothing Then AddHandler _parent.MdiChildActivate, AddressOf ChildActivated
            End Set
        End Property

        Private Sub ChildActivated(sender As Object, e As EventArgs)
            Dim child = _parent.ActiveMdiChild
            If child Is Nothing Then Return
            Dim page = _pages.FirstOrDefault(Function(p) p.MdiChild Is child)
            If page Is Nothing Then page = AddPage(child)
            _syncing = True
            _tabs.SelectedTab = page.Tab
            _syncing = False
            ' The window whose tab comes to the front gets Activated, as on Windows (Mono raises it only for top-level forms).
            If child IsNot _active Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(child, {EventArgs.Empty})
            _active = child
        End Sub

        Private Function AddPage(child As Form) As XtraMdiTabPage
            EnsureTabs()
            Dim page As New XtraMdiTabPage(Me, child, New TabPage(child.Text))
            _pages.Add(page)
            _syncing = True
            _tabs.TabPages.Add(page.Tab)
            _syncing = False
            child.WindowState = FormWindowState.Maximized
            AddHandler child.TextChanged, Sub() page.Text = child.Text
            AddHandler child.FormClosed, Sub() RemovePage(page)
            RaiseEvent PageAdded(Me, New MdiTabPageEventArgs(page))
            Return page
        End Function

        Private Sub RemovePage(page As XtraMdiTabPage)
            _pages.Remove(page)
            _syncing = True
            _tabs.TabPages.Remove(page.Tab)
            _syncing = False
            page.Tab.Dispose()
            _tabs.Visible = _pages.Count > 0
        End Sub

        Friend Sub ShowImage(page As XtraMdiTabPage)
            If page.Image Is Nothing Then
                page.Tab.ImageIndex = -1
            Else
                _tabs.ImageList.Images.Add(page.Image)
                page.Tab.ImageIndex = _tabs.ImageList.Images.Count - 1
            End If
        End Sub

        ''' <summary>Creates the tab row, docked at the top of the area left to the MDI client.</summary>
        Private Sub EnsureTabs()
            If _tabs Is Nothing Then
                _tabs = New TabControl With {.Dock = DockStyle.Top,
                    .ImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, .ImageSize = New Size(16, 16)}}
                _tabs.Height = Math.Max(_tabs.Font.Height, 16) + 12
                AddHandler _tabs.SelectedIndexChanged, AddressOf TabSelected
                ' In front of the other docked controls, so it docks after them (bars, nav bar) and above the MDI area.
                _parent.Controls.Add(_tabs)
                _tabs.BringToFront()
            End If
            _tabs.Visible = True
        End Sub

        Private Sub TabSelected(sender As Object, e As EventArgs)
            If _syncing Then Return
            Dim page = _pages.FirstOrDefault(Function(p) p.Tab Is _tabs.SelectedTab)
            page?.MdiChild.Activate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
