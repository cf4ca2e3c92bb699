' Stand-in for DevExpress DevExpress.XtraEditors: the editors as plain WinForms controls (TextBox / ComboBox inside a UserControl).
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>Base of the editors: EditValue with EditValueChanged (raised by code and by user changes), Properties.</summary>
    Partial Public Class BaseEdit
        Inherits UserControl

        Private ReadOnly _properties As RepositoryItem
        Private _editValue As Object
        ''' <summary>True while the editor writes its own display (user-change events are ignored then).</summary>
        Protected Updating As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            _properties = CreateRepositoryItem()
            _properties.OwnerEdit = Me
            Size = New Size(100, 20)
        End Sub

        Protected Overridable Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItem()
        End Function

        <Browsable(False)>
        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _properties
            End Get
        End Property

        Public Property EnterMoveNextControl As Boolean
        ''' <summary>The bar manager giving context menus (stored only).</summary>
        Public Property MenuManager As Object
        ''' <summary>The layout control styling this editor (stored only).</summary>
        Public Property StyleController As Object
        ''' <summary>
        ''' The tooltip is only stored in this stub, so nothing shows it when the mouse rests over
        ''' the editor. A DevExpress editor shows this text as a hint.
        ''' </summary>
        Public Property ToolTip As String

        Public Overridable Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(value As Object)
                SetEditValueCore(value, True)
            End Set
        End Property

        ''' <summary>Stores the value; refreshes the display when asked; raises EditValueChanged when it changed.</summary>
        Protected Sub SetEditValueCore(value As Object, refreshDisplay As Boolean)
            ' DBNull is stored as Nothing in this stub, so EditValue never returns DBNull.Value.
            ' DevExpress editors keep DBNull.Value as EditValue, for example when bound to a
            ' database field that holds no value.
            If TypeOf value Is DBNull Then value = Nothing
            Dim changed = Not (Object.Equals(_editValue, value) AndAlso (value Is Nothing OrElse _editValue.GetType() Is value.GetType()))
            _editValue = value
            If refreshDisplay Then Me.RefreshDisplay()
            If changed Then OnEditValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnEditValueChanged(e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        ''' <summary>Shows EditValue in the editor.</summary>
        Protected Overridable Sub RefreshDisplay()
            Invalidate()
        End Sub

        ''' <summary>Called when a Properties setting that shows changed.</summary>
        Protected Friend Overridable Sub OnPropertiesChanged()
            RefreshDisplay()
        End Sub

        ''' <summary>The value given to a cleared editor.</summary>
        Protected Overridable Function GetNullValue() As Object
            Return Nothing
        End Function
    End Class

    ''' <summary>Text editor over a TextBox; EditValue is the text unless a descendant parses it.</summary>
    Partial Public Class TextEdit
        Inherits BaseEdit

        ''' <summary>The inner WinForms control that shows and edits the value (TextBox, or ComboBox in the lookups).</summary>
        Protected Friend ReadOnly InnerControl As Control

        Public Sub New()
            InnerControl = CreateInnerControl()
            InnerControl.Dock = DockStyle.Fill
            InnerControl.TabIndex = 0
            Controls.Add(InnerControl)
            AddHandler InnerControl.TextChanged, AddressOf InnerTextChanged
            AddHandler InnerControl.KeyDown, AddressOf InnerKeyDown
            AddHandler InnerControl.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler InnerControl.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler InnerControl.Leave, Sub(s, e) OnInnerLeave()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemTextEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property

        Protected Overridable Function CreateInnerControl() As Control
            Return New TextBox()
        End Function

        Public Overrides Property Text As String
            Get
                If InnerControl Is Nothing Then Return MyBase.Text
                Return InnerControl.Text
            End Get
            Set(value As String)
                If InnerControl Is Nothing Then MyBase.Text = value : Return
                Dim v As Object = Nothing
                If TryParseText(value, v) Then SetEditValueCore(v, True)
            End Set
        End Property

        ''' <summary>Turns typed text into a value; False when the text is not (yet) a value.</summary>
        Protected Overridable Function TryParseText(text As String, ByRef value As Object) As Boolean
            ' Every text is accepted as it is typed, because this stub does not enforce
            ' Properties.Mask. DevExpress TextEdit limits typing to the mask.
            value = text
            Return True
        End Function

        ''' <summary>The text shown for a value.</summary>
        Protected Overridable Function GetDisplayText(value As Object) As String
            Return Properties.DisplayFormat.GetDisplayText(value)
        End Function

        ''' <summary>True when the typed text becomes EditValue at once; otherwise when focus leaves or Enter is pressed.</summary>
        Protected Overridable ReadOnly Property CommitWhileTyping As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overrides Sub RefreshDisplay()
            ' While the user types, text that already means EditValue is left as typed.
            Dim cur As Object = Nothing
            If InnerControl.Focused AndAlso TryParseText(InnerControl.Text, cur) AndAlso ListHelper.SameValue(cur, EditValue) Then Return
            WriteDisplay()
        End Sub

        ''' <summary>Writes the display text of EditValue into the inner control.</summary>
        Protected Sub WriteDisplay()
            Updating = True
            Try
                InnerControl.Text = GetDisplayText(EditValue)
            Finally
                Updating = False
            End Try
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            Dim tb = TryCast(InnerControl, TextBox)
            If tb IsNot Nothing Then
                tb.ReadOnly = Properties.ReadOnly
                tb.UseSystemPasswordChar = Properties.UseSystemPasswordChar
                tb.PasswordChar = If(Properties.UseSystemPasswordChar, "*"c, Nothing)
            End If
            MyBase.OnPropertiesChanged()
        End Sub

        Private Sub InnerTextChanged(sender As Object, e As EventArgs)
            If Updating OrElse Not CommitWhileTyping Then Return
            Dim v As Object = Nothing
            If TryParseText(InnerControl.Text, v) Then SetEditValueCore(v, False)
        End Sub

        ''' <summary>Focus left the text: takes what was typed and shows it formatted.</summary>
        Protected Overridable Sub OnInnerLeave()
            CommitText()
            WriteDisplay()
        End Sub

        ''' <summary>Takes the typed text as the value (or shows the value again if the text is not one).</summary>
        Protected Overridable Sub CommitText()
            If Updating OrElse InnerControl.Text = GetDisplayText(EditValue) Then Return
            Dim v As Object = Nothing
            If Not Properties.ReadOnly AndAlso TryParseText(InnerControl.Text, v) Then
                SetEditValueCore(v, True)
            Else
                RefreshDisplay()
            End If
        End Sub

        Private Sub InnerKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If e.Handled Then Return
            Dim cb = TryCast(InnerControl, ComboBox)
            If e.KeyCode = Keys.Enter AndAlso (cb Is Nothing OrElse Not cb.DroppedDown) Then
                CommitText()
                If EnterMoveNextControl AndAlso FindForm() IsNot Nothing Then
                    FindForm().SelectNextControl(InnerControl, True, True, True, True)
                    e.Handled = True
                    e.SuppressKeyPress = True
                End If
            End If
        End Sub
    End Class

    ''' <summary>Text editor with buttons (EditorButton) beside the text; a click raises ButtonClick.</summary>
    Partial Public Class ButtonEdit
        Inherits TextEdit

        Private ReadOnly _buttonPanel As New Panel With {.Dock = DockStyle.Right, .Width = 0, .TabStop = False}
        Private ReadOnly _toolTip As New System.Windows.Forms.ToolTip()

        Public Event ButtonClick As ButtonPressedEventHandler

        Public Sub New()
            Controls.Add(_buttonPanel)
            InnerControl.BringToFront()
            AddHandler Properties.Buttons.CollectionChanged, Sub(s, e) RebuildButtons()
            RebuildButtons()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemButtonEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        ''' <summary>Whether a button of the collection is drawn beside the text (drop-down arrows are the inner control's own).</summary>
        Protected Overridable Function ShowsButton(b As EditorButton) As Boolean
            Return b.Kind <> ButtonPredefines.Combo
        End Function

        ''' <summary>Extra buttons of the editor itself (e.g. the calendar of DateEdit).</summary>
        Protected Overridable Function GetOwnButtons() As IEnumerable(Of Control)
            Return New Control() {}
        End Function

        Protected Sub RebuildButtons()
            _buttonPanel.SuspendLayout()
            For Each c As Control In _buttonPanel.Controls.Cast(Of Control)().ToArray()
                _buttonPanel.Controls.Remove(c)
                If c.Tag IsNot Nothing Then c.Dispose()
            Next
            Dim list As New List(Of Control)
            For Each eb In Properties.Buttons
                If Not eb.Visible OrElse Not ShowsButton(eb) Then Continue For
                Dim b As New GlyphButton With {.Tag = eb, .Enabled = eb.Enabled}
                If eb.Image IsNot Nothing Then
                    b.Image = eb.Image
                    b.Width = eb.Image.Width + 6
                Else
                    b.Glyph = ButtonText(eb)
                    b.Width = If(eb.Width > 0, eb.Width, Math.Max(18, TextRenderer.MeasureText(b.Glyph, b.Font).Width + 6))
                End If
                If Not String.IsNullOrEmpty(eb.ToolTip) Then _toolTip.SetToolTip(b, eb.ToolTip)
                Dim captured = eb
                AddHandler b.Click, Sub(s, e) PerformClick(captured)
                list.Add(b)
            Next
            list.AddRange(GetOwnButtons())
            Dim x = 0
            For Each b In list
                b.Location = New Point(x, 0)
                b.Height = _buttonPanel.Height
                b.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
                _buttonPanel.Controls.Add(b)
                x += b.Width
            Next
            _buttonPanel.Width = x
            _buttonPanel.ResumeLayout()
        End Sub

        Private Shared Function ButtonText(eb As EditorButton) As String
            If Not String.IsNullOrEmpty(eb.Caption) Then Return eb.Caption
            Select Case eb.Kind
                Case ButtonPredefines.Clear : Return "x"
                Case Else : Return "..."
            End Select
        End Function

        ''' <summary>Raises ButtonClick for the button; a Clear button then also empties the editor (unless read-only).</summary>
        Public Sub PerformClick(button As EditorButton)
            OnButtonClick(New ButtonPressedEventArgs(button))
            If button.Kind = ButtonPredefines.Clear AndAlso Not Properties.ReadOnly Then EditValue = GetNullValue()
        End Sub

        Protected Overridable Sub OnButtonClick(e As ButtonPressedEventArgs)
            RaiseEvent ButtonClick(Me, e)
        End Sub
    End Class

    ''' <summary>A small button beside an editor's text showing a glyph text or an image.</summary>
    Friend Class GlyphButton
        Inherits Button

        Public Glyph As String = ""

        Public Sub New()
            TabStop = False
            Padding = Padding.Empty
            Margin = Padding.Empty
        End Sub

        Public Shadows Property Image As Image

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r = ClientRectangle
            If Image IsNot Nothing Then
                Dim w = Math.Min(Image.Width, r.Width - 4), h = Math.Min(Image.Height, r.Height - 4)
                e.Graphics.DrawImage(Image, New Rectangle((r.Width - w) \ 2, (r.Height - h) \ 2, w, h))
            Else
                TextRenderer.DrawText(e.Graphics, Glyph, Font, r, If(Enabled, ForeColor, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPadding)
            End If
        End Sub
    End Class

    Partial Public Class PopupBaseEdit
        Inherits ButtonEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPopupBase()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupBase
            Get
                Return CType(MyBase.Properties, RepositoryItemPopupBase)
            End Get
        End Property

        ''' <summary>
        ''' This body is empty, so CalcEdit opens no calculator here. DevExpress popup editors open
        ''' their drop-down window, and CalcEdit's window is a calculator.
        ''' </summary>
        Public Overridable Sub ShowPopup()
        End Sub

        Public Overridable Sub ClosePopup()
        End Sub
    End Class

    ''' <summary>Date editor: typed text parsed as a date (DisplayFormat / Mask.EditMask, else the culture), plus a calendar drop-down. EditValue is a Date or Nothing.</summary>
    Partial Public Class DateEdit
        Inherits PopupBaseEdit

        Private _popup As ToolStripDropDown

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemDateEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property

        Protected Overrides ReadOnly Property CommitWhileTyping As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function IsNullDate(value As Object) As Boolean
            Return value Is Nothing OrElse (TypeOf value Is Date AndAlso Properties.NullDate IsNot Nothing AndAlso Object.Equals(value, Properties.NullDate))
        End Function

        Protected Overrides Function GetDisplayText(value As Object) As String
            If IsNullDate(value) Then Return ""
            If TypeOf value Is Date Then
                Dim fs = If(String.IsNullOrEmpty(Properties.DisplayFormat.FormatString), "d", Properties.DisplayFormat.FormatString)
                Return CDate(value).ToString(fs, CultureInfo.CurrentCulture)
            End If
            Return value.ToString()
        End Function

        Protected Overrides Function TryParseText(text As String, ByRef value As Object) As Boolean
            text = If(text, "").Trim()
            If text = "" Then value = If(IsNullDate(EditValue), EditValue, Nothing) : Return True
            Dim d As Date
            Dim formats = New String() {Properties.DisplayFormat.FormatString, Properties.Mask.EditMask}.Where(Function(f) Not String.IsNullOrEmpty(f)).ToArray()
            If formats.Length > 0 AndAlso Date.TryParseExact(text, formats, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then value = d : Return True
            ' Without the weekday word: "dd.MM.yyyy", "d.M.yyyy" or the culture's own form.
            Dim parts = text.Split(" "c)
            Dim rest = If(parts.Length > 1 AndAlso Not Char.IsDigit(parts(0)(0)), String.Join(" ", parts.Skip(1)), text)
            If Date.TryParseExact(rest, New String() {"dd.MM.yyyy", "d.M.yyyy", "d.M.yy", "yyyy-MM-dd"}, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
               Date.TryParse(rest, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                value = d.Date : Return True
            End If
            Return False
        End Function

        Protected Overrides Function GetOwnButtons() As IEnumerable(Of Control)
            Dim b As New GlyphButton With {.Glyph = "v", .Width = 18}
            AddHandler b.Click, Sub(s, e) ShowPopup()
            Return New Control() {b}
        End Function

        ''' <summary>Opens a calendar; picking a day sets EditValue.</summary>
        Public Overrides Sub ShowPopup()
            If Properties.ReadOnly Then Return
            Dim cal As New MonthCalendar With {.MaxSelectionCount = 1, .ShowWeekNumbers = Properties.ShowWeekNumbers}
            If TypeOf EditValue Is Date AndAlso Not IsNullDate(EditValue) Then cal.SetDate(CDate(EditValue))
            _popup = New ToolStripDropDown With {.Padding = Padding.Empty}
            _popup.Items.Add(New ToolStripControlHost(cal) With {.Padding = Padding.Empty, .Margin = Padding.Empty})
            AddHandler cal.DateSelected, Sub(s, e)
                                             EditValue = e.Start.Date
                                             ClosePopup()
                                         End Sub
            _popup.Show(Me, New Point(0, Height))
        End Sub

        Public Overrides Sub ClosePopup()
            If _popup IsNot Nothing Then _popup.Close() : _popup = Nothing
        End Sub
    End Class

    ''' <summary>Numeric editor: EditValue is a Decimal (0 when empty).</summary>
    Partial Public Class CalcEdit
        Inherits PopupBaseEdit

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemCalcEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemCalcEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemCalcEdit)
            End Get
        End Property

        Protected Overrides Function GetNullValue() As Object
            Return 0D
        End Function

        Protected Overrides Function TryParseText(text As String, ByRef value As Object) As Boolean
            Return NumericEdit.TryParse(text, value)
        End Function

        Protected Overrides Function GetDisplayText(value As Object) As String
            Return NumericEdit.Format(value, Properties.DisplayFormat)
        End Function
    End Class

    ''' <summary>Numeric editor with Up/Down keys (by Properties.Increment): EditValue is a Decimal.</summary>
    Partial Public Class SpinEdit
        Inherits ButtonEdit

        Public Sub New()
            AddHandler InnerControl.KeyDown, AddressOf SpinKeyDown
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemSpinEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property

        Protected Overrides Function ShowsButton(b As EditorButton) As Boolean
            Return b.Kind = ButtonPredefines.Clear OrElse b.Kind = ButtonPredefines.Glyph
        End Function

        Protected Overrides Function GetNullValue() As Object
            Return 0D
        End Function

        Protected Overrides Function TryParseText(text As String, ByRef value As Object) As Boolean
            Return NumericEdit.TryParse(text, value)
        End Function

        Protected Overrides Function GetDisplayText(value As Object) As String
            Return NumericEdit.Format(value, Properties.DisplayFormat)
        End Function

        Private Sub SpinKeyDown(sender As Object, e As KeyEventArgs)
            If Properties.ReadOnly OrElse (e.KeyCode <> Keys.Up AndAlso e.KeyCode <> Keys.Down) Then Return
            Dim v = NumericEdit.ToDecimal(EditValue) + If(e.KeyCode = Keys.Up, Properties.Increment, -Properties.Increment)
            If Properties.MaxValue > Properties.MinValue Then v = Math.Min(Properties.MaxValue, Math.Max(Properties.MinValue, v))
            EditValue = v
            e.Handled = True
        End Sub
    End Class

    Friend Module NumericEdit
        Public Function TryParse(text As String, ByRef value As Object) As Boolean
            text = If(text, "").Trim()
            If text = "" Then value = 0D : Return True
            Dim d As Decimal
            If Decimal.TryParse(text, NumberStyles.Number Or NumberStyles.AllowCurrencySymbol, CultureInfo.CurrentCulture, d) OrElse
               Decimal.TryParse(text.Replace(","c, "."c), NumberStyles.Number, CultureInfo.InvariantCulture, d) Then
                value = d : Return True
            End If
            Return False
        End Function

        Public Function ToDecimal(v As Object) As Decimal
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0D
            Return Convert.ToDecimal(v)
        End Function

        Public Function Format(value As Object, fi As FormatInfo) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If Not String.IsNullOrEmpty(fi.FormatString) Then Return fi.GetDisplayText(value)
            If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString("0.##", CultureInfo.CurrentCulture)
            Return value.ToString()
        End Function
    End Module

    ''' <summary>
    ''' Base of the lookups: a ComboBox listing the items of Properties.DataSource (IList / IListSource, re-read when the list opens),
    ''' showing DisplayMember. EditValue is the chosen item itself (ValueMember empty) or its ValueMember value.
    ''' A null entry (NullText) heads the list unless AllowNullInput is False.
    ''' </summary>
    Partial Public Class LookUpEditBase
        Inherits PopupBaseEdit

        Private Class Entry
            Public Item As Object
            Public Value As Object
            Public Display As String
            Public Columns As String
            Public Overrides Function ToString() As String
                Return Display
            End Function
        End Class

        Public Sub New()
            Dim cb = Combo
            AddHandler cb.SelectedIndexChanged, AddressOf ComboSelectionChanged
            AddHandler cb.DropDown, Sub(s, e) RefreshItems()
            AddHandler cb.DrawItem, AddressOf ComboDrawItem
        End Sub

        Protected Overrides Function CreateInnerControl() As Control
            Return New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .DrawMode = DrawMode.OwnerDrawFixed}
        End Function

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEditBase()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEditBase
            Get
                Return CType(MyBase.Properties, RepositoryItemLookUpEditBase)
            End Get
        End Property

        ''' <summary>The inner ComboBox.</summary>
        Protected ReadOnly Property Combo As ComboBox
            Get
                Return CType(InnerControl, ComboBox)
            End Get
        End Property

        ''' <summary>Field paths shown in the drop-down list beside each other (the columns); empty: DisplayMember only.</summary>
        Protected Overridable Function GetColumnFields() As IList(Of String)
            Return New String() {}
        End Function

        Protected Overrides ReadOnly Property CommitWhileTyping As Boolean
            Get
                Return False
            End Get
        End Property

        Protected Overrides Sub CommitText()
        End Sub

        Protected Overrides Sub OnInnerLeave()
        End Sub

        Protected Overrides Function TryParseText(text As String, ByRef value As Object) As Boolean
            For Each en As Entry In Combo.Items
                If en.Display = text Then value = en.Value : Return True
            Next
            Return False
        End Function

        Private Function MakeEntry(item As Object) As Entry
            Dim en As New Entry With {.Item = item}
            en.Value = If(Properties.ValueMember = "", item, ListHelper.GetPathValue(item, Properties.ValueMember))
            Dim d = If(Properties.DisplayMember = "", item, ListHelper.GetPathValue(item, Properties.DisplayMember))
            en.Display = If(d Is Nothing, "", d.ToString())
            Dim cols = GetColumnFields()
            ' The column values are joined with " | " into one text per combo row, with no headers
            ' or separate cells. In DevExpress, LookUpEdit and GridLookUpEdit show real columns
            ' with headers in their popup.
            en.Columns = If(cols.Count = 0, en.Display, String.Join("  |  ", cols.Select(Function(f) Convert.ToString(ListHelper.GetPathValue(item, f)))))
            Return en
        End Function

        ''' <summary>Re-reads the data source into the list and selects the entry of EditValue.</summary>
        Public Sub RefreshItems()
            Updating = True
            Try
                Dim cb = Combo
                cb.BeginUpdate()
                cb.Items.Clear()
                ' This null row is added by the stub. The DevExpress lookup popups list only the
                ' data source items, so clearing the value there does not go through a list entry.
                If Properties.AllowNullInput <> DefaultBoolean.False Then cb.Items.Add(New Entry With {.Display = Properties.NullText, .Columns = Properties.NullText})
                For Each item In ListHelper.GetItems(Properties.DataSource)
                    cb.Items.Add(MakeEntry(item))
                Next
                If EditValue IsNot Nothing AndAlso FindEntry(EditValue) < 0 AndAlso Properties.ValueMember = "" Then cb.Items.Add(MakeEntry(EditValue))
                Dim w = cb.Width
                For Each en As Entry In cb.Items
                    w = Math.Max(w, TextRenderer.MeasureText(If(en.Columns, ""), cb.Font).Width + 24)
                Next
                cb.DropDownWidth = Math.Min(w, 800)
                cb.EndUpdate()
                SelectEntry()
            Finally
                Updating = False
            End Try
        End Sub

        Private Function FindEntry(value As Object) As Integer
            For i = 0 To Combo.Items.Count - 1
                Dim en = CType(Combo.Items(i), Entry)
                If en.Item IsNot Nothing AndAlso ListHelper.SameValue(en.Value, value) Then Return i
            Next
            Return -1
        End Function

        Private Sub SelectEntry()
            Dim i = If(EditValue Is Nothing, If(Properties.AllowNullInput <> DefaultBoolean.False, 0, -1), FindEntry(EditValue))
            If Combo.SelectedIndex <> i Then Combo.SelectedIndex = i
            Combo.Invalidate()
        End Sub

        Protected Overrides Sub RefreshDisplay()
            Updating = True
            Try
                If Combo.Items.Count = 0 OrElse (EditValue IsNot Nothing AndAlso FindEntry(EditValue) < 0) Then
                    RefreshItems()
                Else
                    SelectEntry()
                End If
            Finally
                Updating = False
            End Try
        End Sub

        Protected Friend Overrides Sub OnPropertiesChanged()
            Combo.Enabled = Not Properties.ReadOnly
            Combo.Items.Clear()
            RefreshItems()
        End Sub

        Private Sub ComboSelectionChanged(sender As Object, e As EventArgs)
            If Updating Then Return
            Dim en = TryCast(Combo.SelectedItem, Entry)
            SetEditValueCore(If(en Is Nothing, Nothing, en.Value), False)
        End Sub

        Private Sub ComboDrawItem(sender As Object, e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Combo.Items.Count Then
                Dim en = CType(Combo.Items(e.Index), Entry)
                Dim txt = If((e.State And DrawItemState.ComboBoxEdit) <> 0, en.Display, en.Columns)
                TextRenderer.DrawText(e.Graphics, txt, e.Font, e.Bounds, e.ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End If
            e.DrawFocusRectangle()
        End Sub

        Public Overrides Sub ShowPopup()
            If Combo.Enabled Then Combo.DroppedDown = True
        End Sub

        Public Overrides Sub ClosePopup()
            Combo.DroppedDown = False
        End Sub
    End Class

    Partial Public Class LookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property

        Protected Overrides Function GetColumnFields() As IList(Of String)
            Return Properties.Columns.Where(Function(c) c.Visible).Select(Function(c) c.FieldName).ToList()
        End Function
    End Class

    Partial Public Class GridLookUpEdit
        Inherits LookUpEditBase

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemGridLookUpEdit)
            End Get
        End Property

        Protected Overrides Function GetColumnFields() As IList(Of String)
            If Properties.View Is Nothing Then Return New String() {}
            ' Only the visible field names and their order are read from the view. The combo then
            ' shows them as one joined text per row. In DevExpress, GridLookUpEdit opens this view
            ' as a full grid in its popup.
            Return Properties.View.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Select(Function(c) c.FieldName).ToList()
        End Function
    End Class

    ''' <summary>Shows an image: EditValue is an Image (or the bytes of one).</summary>
    Partial Public Class PictureEdit
        Inherits BaseEdit

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As RepositoryItem
            Return New RepositoryItemPictureEdit()
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return CType(MyBase.Properties, RepositoryItemPictureEdit)
            End Get
        End Property

        Public Property Image As Image
            Get
                If TypeOf EditValue Is Image Then Return CType(EditValue, Image)
                If TypeOf EditValue Is Byte() Then
                    Using ms As New IO.MemoryStream(CType(EditValue, Byte()))
                        Return New Bitmap(ms)
                    End Using
                End If
                Return Nothing
            End Get
            Set(value As Image)
                EditValue = value
            End Set
        End Property

        Protected Friend Overrides Sub OnPropertiesChanged()
            If Properties.Appearance.Options.UseBackColor Then BackColor = Properties.Appearance.BackColor
            MyBase.OnPropertiesChanged()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim img = Image
            Dim r = ClientRectangle
            If img IsNot Nothing Then
                ' The image is always drawn centred at its own pixel size, with no scaling or
                ' clipping mode. DevExpress PictureEdit sizes the image by Properties.SizeMode.
                e.Graphics.DrawImage(img, New Rectangle((r.Width - img.Width) \ 2, (r.Height - img.Height) \ 2, img.Width, img.Height))
            End If
            If Properties.BorderStyle <> BorderStyles.NoBorder Then ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub
    End Class

    ''' <summary>A label with an Appearance (font, colours, horizontal alignment).</summary>
    Partial Public Class LabelControl
        Inherits Label

        Private _autoSizeMode As LabelAutoSizeMode

        Public Sub New()
            AutoSize = True
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object

        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value <> LabelAutoSizeMode.None
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            ApplyAppearance()
            MyBase.OnHandleCreated(e)
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            ApplyAppearance()
            MyBase.OnParentChanged(e)
        End Sub

        ''' <summary>
        ''' The appearance is copied only when the handle is created or the parent changes. A later
        ''' change to Appearance does not show until one of those happens again. DevExpress
        ''' LabelControl repaints as soon as its Appearance changes.
        ''' </summary>
        Private Sub ApplyAppearance()
            If Appearance.Font IsNot Nothing AndAlso Appearance.Options.UseFont Then Font = Appearance.Font
            If Appearance.Options.UseForeColor Then ForeColor = Appearance.ForeColor
            If Appearance.Options.UseBackColor Then BackColor = Appearance.BackColor
            Select Case Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = ContentAlignment.TopCenter
                Case HorzAlignment.Far : TextAlign = ContentAlignment.TopRight
                Case Else : TextAlign = ContentAlignment.TopLeft
            End Select
        End Sub
    End Class

    ''' <summary>A push button; an Image shows before the text.</summary>
    Partial Public Class SimpleButton
        Inherits Button

        Public Property StyleController As Object

        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(value As Image)
                MyBase.Image = value
                ImageAlign = ContentAlignment.MiddleLeft
                TextImageRelation = TextImageRelation.ImageBeforeText
            End Set
        End Property
    End Class

End Namespace
