' Stand-in for DevExpress DevExpress.XtraGrid (+ .Views.Base, .Views.Grid, .Columns): a grid over a WinForms DataGridView.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>The grid control: hosts a DataGridView that its MainView (a GridView) fills from DataSource.</summary>
    Partial Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Private _dataSource As Object
        Private _mainView As BaseView

        ''' <summary>The WinForms grid showing the rows.</summary>
        Public ReadOnly Property DataGridView As New SettlingDataGridView With {
            .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False, .AllowUserToResizeRows = False,
            .BackgroundColor = SystemColors.Window}

        Public Sub New()
            Controls.Add(DataGridView)
            AddHandler DataGridView.CellDoubleClick, Sub(s, e)
                                                        If e.RowIndex >= 0 Then OnDoubleClick(EventArgs.Empty)
                                                    End Sub
            AddHandler DataGridView.MouseDown, Sub(s, e)
                                                  If Not OnHeader(e) Then OnMouseDown(e)
                                              End Sub
            AddHandler DataGridView.MouseUp, Sub(s, e)
                                                If Not OnHeader(e) Then OnMouseUp(e)
                                            End Sub
            AddHandler DataGridView.KeyDown, Sub(s, e) OnKeyDown(e)
        End Sub

        Private Function OnHeader(e As MouseEventArgs) As Boolean
            Return DataGridView.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader
        End Function

        ''' <summary>The rows: an IList or an IListSource (GetList).</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView IsNot Nothing Then _mainView.RefreshData()
            End Set
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView Is value Then Return
                If _mainView IsNot Nothing Then _mainView.Detach()
                _mainView = value
                If value IsNot Nothing Then value.Attach(Me)
            End Set
        End Property

        ''' <summary>
        ''' The body is empty, so changes made between BeginInit and EndInit take effect at once.
        ''' The DevExpress GridControl instead holds them back until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A DataGridView whose scroll bars settle. Mono's shows one bar and hides the other at every paint, and back, when the
    ''' columns fit only without the vertical bar and the rows only without the horizontal one; here the bar then shown
    ''' brings in the other, as it takes that room, where ScrollBars allows that bar.
    ''' </summary>
    Public Class SettlingDataGridView
        Inherits DataGridView

        Public Sub New()
            AddHandler HorizontalScrollBar.VisibleChanged, AddressOf SettleScrollBars
            AddHandler VerticalScrollBar.VisibleChanged, AddressOf SettleScrollBars
        End Sub

        Private Sub SettleScrollBars(sender As Object, e As EventArgs)
            Dim width = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Sum(Function(c) c.Width) + If(RowHeadersVisible, RowHeadersWidth, 0)
            Dim height = Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Sum(Function(r) r.Height) + If(ColumnHeadersVisible, ColumnHeadersHeight, 0)
            If HorizontalScrollBar.Visible AndAlso Not VerticalScrollBar.Visible AndAlso (ScrollBars And ScrollBars.Vertical) <> 0 AndAlso RowCount > 1 AndAlso height + HorizontalScrollBar.Height > Me.Height Then VerticalScrollBar.Visible = True
            If VerticalScrollBar.Visible AndAlso Not HorizontalScrollBar.Visible AndAlso (ScrollBars And ScrollBars.Horizontal) <> 0 AndAlso width + VerticalScrollBar.Width > Me.Width Then HorizontalScrollBar.Visible = True
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    ''' <summary>A grid column: FieldName is a property path of the row objects ("Osoba.MenoPriezvisko").</summary>
    Partial Public Class GridColumn
        Inherits Component

        Private _fieldName As String = ""
        Private _caption As String = ""
        Private _visible As Boolean = True
        Private _visibleIndex As Integer = -1
        Friend View As ColumnView

        Public Sub New()
        End Sub

        Public Sub New(fieldName As String, caption As String)
            _fieldName = fieldName : _caption = caption
        End Sub

        Public Property Name As String = ""
        ''' <summary>
        ''' Width is stored but never passed to the DataGridView column. Unlike DevExpress, it does
        ''' not size the shown column; widths come only from the auto-size modes set in
        ''' GridView.ApplyOptions.
        ''' </summary>
        Public Property Width As Integer = 75
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public Property Tag As Object

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "") : Changed()
            End Set
        End Property

        ''' <summary>Header text; empty shows FieldName.</summary>
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value AndAlso _visibleIndex < 0 Then _visibleIndex = If(View Is Nothing, 0, View.Columns.Where(Function(c) c IsNot Me AndAlso c.Visible).Count())
                Changed()
            End Set
        End Property

        ''' <summary>Order among the shown columns (-1: after the others).</summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                If value < 0 Then _visible = False Else _visible = True
                Changed()
            End Set
        End Property

        Private Sub Changed()
            If View IsNot Nothing Then View.ColumnsChanged()
        End Sub
    End Class

    Partial Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Private ReadOnly _view As ColumnView

        Public Sub New(view As ColumnView)
            _view = view
        End Sub

        Public Sub AddRange(columns As GridColumn())
            _view.BeginUpdate()
            For Each c In columns
                Add(c)
            Next
            _view.EndUpdate()
        End Sub

        ''' <summary>Adds a column for the field (not shown until made Visible).</summary>
        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn(fieldName, "") With {.Visible = False}
            Add(c)
            Return c
        End Function

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            For Each c In Me
                If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            If item.Visible AndAlso item.VisibleIndex < 0 Then item.VisibleIndex = Count
            item.View = _view
            MyBase.InsertItem(index, item)
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            _view.ColumnsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridColumn)
            item.View = _view
            MyBase.SetItem(index, item)
            _view.ColumnsChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    ''' <summary>Asks for the error of one cell: set ErrorType (not None) and ErrorText to show the type's icon in the cell.</summary>
    Partial Public Class CellErrorEventArgs
        Inherits EventArgs
        Public Sub New(row As Object, fieldName As String)
            Me.Row = row
            Me.FieldName = fieldName
        End Sub
        Public ReadOnly Property Row As Object
        Public ReadOnly Property FieldName As String
        Public Property ErrorType As ErrorType = ErrorType.None
        Public Property ErrorText As String = ""
    End Class

    Public Delegate Sub CellErrorEventHandler(sender As Object, e As CellErrorEventArgs)

    Partial Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private _grid As GridControl

        Public Property Name As String = ""
        Public Event DoubleClick As EventHandler

        ''' <summary>The grid control showing this view (setting it makes the view the control's MainView).</summary>
        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If value IsNot Nothing Then value.MainView = Me Else Detach()
            End Set
        End Property

        Friend Overridable Sub Attach(grid As GridControl)
            _grid = grid
            AddHandler grid.DataGridView.CellDoubleClick, AddressOf GridCellDoubleClick
        End Sub

        Friend Overridable Sub Detach()
            If _grid IsNot Nothing Then RemoveHandler _grid.DataGridView.CellDoubleClick, AddressOf GridCellDoubleClick
            _grid = Nothing
        End Sub

        Private Sub GridCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 Then RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Re-reads the rows from the grid control's DataSource.</summary>
        Public Overridable Sub RefreshData()
        End Sub

        ''' <summary>
        ''' The body is empty, as in GridControl. Column and filter changes made between BeginInit
        ''' and EndInit refresh the rows at once instead of waiting for EndInit as in DevExpress;
        ''' only BeginUpdate and EndUpdate defer them here.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Rows and columns: fills the DataGridView from the data source with one column per visible GridColumn, resolving dotted paths;
    ''' rows are filtered by ActiveFilterString (criteria text); a right click on a column header offers that column's values as filter.
    ''' </summary>
    Partial Public Class ColumnView
        Inherits BaseView

        Private _filterString As String = ""
        Private ReadOnly _columnFilters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private _updateCount As Integer
        Private _filling As Boolean
        Private _lastFocused As Integer = GridControl.InvalidRowHandle

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        ''' <summary>Raised when ActiveFilterString changes (from code or from the column header filter).</summary>
        Public Event ColumnFilterChanged As EventHandler
        ''' <summary>Hook for cell error icons: raised for each painted cell.</summary>
        Public Event CustomCellError As CellErrorEventHandler

        Protected ReadOnly Property Grid As DataGridView
            Get
                Return If(GridControl Is Nothing, Nothing, GridControl.DataGridView)
            End Get
        End Property

        Public Sub BeginUpdate()
            _updateCount += 1
        End Sub

        Public Sub EndUpdate()
            _updateCount -= 1
            If _updateCount = 0 Then RefreshData()
        End Sub

        Friend Sub ColumnsChanged()
            If _updateCount = 0 Then RefreshData()
        End Sub

        Friend Overrides Sub Attach(grid As GridControl)
            MyBase.Attach(grid)
            Dim g = grid.DataGridView
            AddHandler g.CurrentCellChanged, AddressOf GridCurrentCellChanged
            AddHandler g.CellFormatting, AddressOf GridCellFormatting
            AddHandler g.CellPainting, AddressOf GridCellPainting
            AddHandler g.CellToolTipTextNeeded, AddressOf GridCellToolTip
            AddHandler g.ColumnHeaderMouseClick, AddressOf GridHeaderMouseClick
            RefreshData()
        End Sub

        Friend Overrides Sub Detach()
            Dim g = Grid
            If g IsNot Nothing Then
                RemoveHandler g.CurrentCellChanged, AddressOf GridCurrentCellChanged
                RemoveHandler g.CellFormatting, AddressOf GridCellFormatting
                RemoveHandler g.CellPainting, AddressOf GridCellPainting
                RemoveHandler g.CellToolTipTextNeeded, AddressOf GridCellToolTip
                RemoveHandler g.ColumnHeaderMouseClick, AddressOf GridHeaderMouseClick
            End If
            MyBase.Detach()
        End Sub

        ''' <summary>The filter as criteria text, e.g. "[Rok] = 2026 And [Popis] = 'x'"; empty shows all rows.</summary>
        Public Property ActiveFilterString As String
            Get
                Return _filterString
            End Get
            Set(value As String)
                _columnFilters.Clear()
                SetFilter(If(value, ""))
            End Set
        End Property

        Private Sub SetFilter(text As String)
            If text = _filterString Then Return
            _filterString = text
            RefreshData()
            RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The shown columns in order (those whose path the rows don't have are left out).</summary>
        Private Function ShownColumns(items As IList) As List(Of GridColumn)
            Return Columns.Where(Function(c) c.Visible AndAlso ListHelper.PathExists(items, c.FieldName)) _
                          .OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
        End Function

        ''' <summary>A value kept in a cell: simple values as they are (they sort), others as their text.</summary>
        Private Shared Function CellValue(v As Object) As Object
            If v Is Nothing Then Return Nothing
            If TypeOf v Is String OrElse TypeOf v Is Date OrElse TypeOf v Is Boolean OrElse TypeOf v Is Guid OrElse v.GetType().IsPrimitive OrElse TypeOf v Is Decimal Then Return v
            Return v.ToString()
        End Function

        Public Overrides Sub RefreshData()
            Dim g = Grid
            If g Is Nothing OrElse _updateCount > 0 Then Return
            Dim focusedObj = GetFocusedRow()
            Dim sortField = If(g.SortedColumn Is Nothing, Nothing, g.SortedColumn.Name)
            Dim sortDir = If(g.SortOrder = SortOrder.Descending, ListSortDirection.Descending, ListSortDirection.Ascending)
            Dim items = ListHelper.GetItems(GridControl.DataSource)
            Dim shown = ShownColumns(items)
            Dim fit As ExpressionEvaluator = Nothing
            Dim crit = CriteriaOperator.Parse(_filterString)
            If crit IsNot Nothing Then fit = New ExpressionEvaluator(crit)
            _filling = True
            Try
                g.SuspendLayout()
                g.Rows.Clear()
                Dim sameCols = g.Columns.Count = shown.Count AndAlso Enumerable.Range(0, shown.Count).All(Function(i) g.Columns(i).Tag Is shown(i) AndAlso g.Columns(i).HeaderText = HeaderOf(shown(i)))
                If Not sameCols Then
                    g.Columns.Clear()
                    For Each c In shown
                        Dim dc As New DataGridViewTextBoxColumn With {.Name = c.FieldName, .HeaderText = HeaderOf(c), .Tag = c, .SortMode = DataGridViewColumnSortMode.Automatic}
                        g.Columns.Add(dc)
                    Next
                End If
                If g.Columns.Count > 0 Then
                    Dim rows As New List(Of DataGridViewRow)
                    For Each obj In items
                        If fit IsNot Nothing AndAlso Not fit.Fit(obj) Then Continue For
                        Dim r As New DataGridViewRow
                        r.CreateCells(g, shown.Select(Function(c) CellValue(ListHelper.GetPathValue(obj, c.FieldName))).ToArray())
                        r.Tag = obj
                        rows.Add(r)
                    Next
                    g.Rows.AddRange(rows.ToArray())
                    If sortField IsNot Nothing AndAlso g.Columns.Contains(sortField) Then g.Sort(g.Columns(sortField), sortDir)
                End If
                Dim gv = TryCast(Me, GridView)
                If gv IsNot Nothing Then gv.ApplyOptions(g)
                g.ResumeLayout()
            Finally
                _filling = False
            End Try
            ' Focus the same object again, else the first row.
            Dim target = If(g.Rows.Count > 0, 0, GridControl.InvalidRowHandle)
            If focusedObj IsNot Nothing Then
                For i = 0 To g.Rows.Count - 1
                    If g.Rows(i).Tag Is focusedObj Then target = i : Exit For
                Next
            End If
            FocusedRowHandle = target
            CheckFocusChanged()
        End Sub

        Private Shared Function HeaderOf(c As GridColumn) As String
            Return If(String.IsNullOrEmpty(c.Caption), c.FieldName, c.Caption)
        End Function

        ''' <summary>Number of shown rows.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(Grid Is Nothing, 0, Grid.Rows.Count)
            End Get
        End Property

        ''' <summary>Index of the focused shown row (GridControl.InvalidRowHandle when none).</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Dim g = Grid
                If g Is Nothing OrElse g.CurrentCell Is Nothing Then Return GridControl.InvalidRowHandle
                Return g.CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                Dim g = Grid
                If g Is Nothing Then Return
                If value >= 0 AndAlso value < g.Rows.Count AndAlso g.Columns.Count > 0 Then
                    Dim col = g.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible)
                    If col IsNot Nothing Then g.CurrentCell = g.Rows(value).Cells(col.Index)
                    g.ClearSelection()
                    g.Rows(value).Selected = True
                Else
                    g.CurrentCell = Nothing
                End If
                CheckFocusChanged()
            End Set
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return Grid IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Grid.Rows.Count
        End Function

        ''' <summary>The row object shown in a row.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return Grid.Rows(rowHandle).Tag
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        ''' <summary>Handles of the selected rows (the focused row when none is selected).</summary>
        Public Function GetSelectedRows() As Integer()
            Dim g = Grid
            If g Is Nothing Then Return New Integer() {}
            Dim sel = g.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) r.Index).OrderBy(Function(i) i).ToArray()
            If sel.Length = 0 AndAlso FocusedRowHandle >= 0 Then sel = New Integer() {FocusedRowHandle}
            Return sel
        End Function

        ''' <summary>The value shown in a cell (by field path) of a row.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return ListHelper.GetPathValue(GetRow(rowHandle), fieldName)
        End Function

        Private Sub GridCurrentCellChanged(sender As Object, e As EventArgs)
            If Not _filling Then CheckFocusChanged()
        End Sub

        Private Sub CheckFocusChanged()
            Dim h = FocusedRowHandle
            If h = _lastFocused Then Return
            Dim prev = _lastFocused
            _lastFocused = h
            RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, h))
        End Sub

        Private Sub GridCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.Value Is Nothing OrElse e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Grid.Columns(e.ColumnIndex).Tag, GridColumn)
            If c IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.DisplayFormat.FormatString) Then
                e.Value = c.DisplayFormat.GetDisplayText(e.Value) : e.FormattingApplied = True
            ElseIf TypeOf e.Value Is Date Then
                Dim d = CDate(e.Value)
                e.Value = If(d.TimeOfDay = TimeSpan.Zero, d.ToString("d", CultureInfo.CurrentCulture), d.ToString("g", CultureInfo.CurrentCulture))
                e.FormattingApplied = True
            ElseIf TypeOf e.Value Is Decimal Then
                e.Value = CDec(e.Value).ToString("N2", CultureInfo.CurrentCulture) : e.FormattingApplied = True
            End If
        End Sub

        Private Function CellError(rowIndex As Integer, columnIndex As Integer) As CellErrorEventArgs
            If rowIndex < 0 OrElse columnIndex < 0 Then Return Nothing
            Dim ea As New CellErrorEventArgs(Grid.Rows(rowIndex).Tag, Grid.Columns(columnIndex).Name)
            RaiseEvent CustomCellError(Me, ea)
            Return If(ea.ErrorType = ErrorType.None, Nothing, ea)
        End Function

        Private Sub GridCellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs)
            Dim ea = CellError(e.RowIndex, e.ColumnIndex)
            If ea Is Nothing Then Return
            Dim img = Global.DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.GetErrorImage(ea.ErrorType)
            If img Is Nothing Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            Dim s = Math.Min(16, e.CellBounds.Height - 2)
            e.Graphics.DrawImage(img, New Rectangle(e.CellBounds.Right - s - 2, e.CellBounds.Top + (e.CellBounds.Height - s) \ 2, s, s))
            e.Handled = True
        End Sub

        Private Sub GridCellToolTip(sender As Object, e As DataGridViewCellToolTipTextNeededEventArgs)
            Dim ea = CellError(e.RowIndex, e.ColumnIndex)
            If ea IsNot Nothing Then e.ToolTipText = ea.ErrorText
        End Sub

        ''' <summary>Right click on a header: "(Všetko)" and the column's distinct values; the choice sets the column's part of ActiveFilterString.</summary>
        Private Sub GridHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            ' A right click here opens a menu of the column's distinct values for filtering.
            ' DevExpress shows its column header menu with sort and group commands instead.
            If e.Button <> MouseButtons.Right OrElse e.ColumnIndex < 0 Then Return
            Dim field = Grid.Columns(e.ColumnIndex).Name
            Dim values = ListHelper.GetItems(GridControl.DataSource).Cast(Of Object)() _
                .Select(Function(o) ListHelper.GetPathValue(o, field)) _
                .Where(Function(v) v IsNot Nothing AndAlso (TypeOf v Is String OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Short)) _
                .Distinct().OrderBy(Function(v) v).ToList()
            Dim menu As New ContextMenuStrip
            menu.Items.Add("(Všetko)", Nothing, Sub(s2, e2) SetColumnFilter(field, Nothing))
            For Each v In values
                Dim captured = v
                Dim it = menu.Items.Add(If(TypeOf v Is Decimal, CDec(v).ToString("N2"), v.ToString()), Nothing, Sub(s2, e2) SetColumnFilter(field, captured))
                Dim cur As Object = Nothing
                If _columnFilters.TryGetValue(field, cur) AndAlso Object.Equals(cur, v) Then CType(it, ToolStripMenuItem).Checked = True
            Next
            Dim rect = Grid.GetCellDisplayRectangle(e.ColumnIndex, -1, False)
            menu.Show(Grid, New Point(rect.Left + e.X, rect.Top + e.Y))
        End Sub

        ''' <summary>Sets (value) or removes (Nothing) the filter of one column and rebuilds ActiveFilterString.</summary>
        Public Sub SetColumnFilter(fieldName As String, value As Object)
            If value Is Nothing Then _columnFilters.Remove(fieldName) Else _columnFilters(fieldName) = value
            SetFilter(String.Join(" And ", _columnFilters.Select(Function(kv) "[" & kv.Key & "] = " & Literal(kv.Value))))
        End Sub

        Private Shared Function Literal(v As Object) As String
            If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum DrawFocusRectStyle
        CellFocus
        RowFocus
    End Enum

    Partial Public Class GridViewAppearances
        Public ReadOnly Property EvenRow As New AppearanceObject
    End Class

    Partial Public Class GridOptionsView
        ''' <summary>
        ''' ShowGroupPanel is never read, so no group panel is drawn and rows cannot be grouped. In
        ''' DevExpress the default True shows that panel above the column headers.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
    End Class

    Partial Public Class GridOptionsBehavior
        ''' <summary>
        ''' Editable, AllowIncrementalSearch and ReadOnly are never read. The DataGridView is always
        ''' read-only, so cells are never edited in place, whereas DevExpress allows in-place
        ''' editing under the default Editable = True.
        ''' </summary>
        Public Property Editable As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
        Public Property [ReadOnly] As Boolean
    End Class

    Partial Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        ''' <summary>
        ''' EnableAppearanceFocusedCell, like FocusRectStyle, is stored but never applied. The whole
        ''' row is always shown as selected, unlike DevExpress, where these settings change how the
        ''' focused cell and row are drawn.
        ''' </summary>
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    ''' <summary>The grid view (rows, columns, filter, focus: see ColumnView) with its style options.</summary>
    Partial Public Class GridView
        Inherits ColumnView

        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public Property FocusRectStyle As DrawFocusRectStyle

        Friend Sub ApplyOptions(g As DataGridView)
            g.MultiSelect = OptionsSelection.MultiSelect
            g.ScrollBars = If(OptionsView.ColumnAutoWidth, ScrollBars.Vertical, ScrollBars.Both)
            If OptionsView.EnableAppearanceEvenRow AndAlso Appearance.EvenRow.Options.UseBackColor Then
                g.AlternatingRowsDefaultCellStyle.BackColor = Appearance.EvenRow.BackColor
            End If
            If OptionsView.ColumnAutoWidth Then
                g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Else
                g.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                g.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            End If
        End Sub
    End Class

End Namespace
