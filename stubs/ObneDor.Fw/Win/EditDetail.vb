' Part of the replacement for the maker's framework ObneDor.Fw (window side): the edit form of one persistent object, its editor bindings, rule markers, save and cancel.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>The save and cancel buttons at the bottom of an edit form.</summary>
    Public Class ucStyriEditTlacitka
        Inherits UserControl

        Public ReadOnly BtnUlozit As New Button With {.Text = "Uložiť", .Size = New Size(90, 25)}
        Public ReadOnly BtnZrusit As New Button With {.Text = "Zrušiť", .Size = New Size(90, 25)}

        Public Sub New()
            Dim lPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(6, 4, 6, 4)}
            lPanel.Controls.Add(BtnZrusit)
            lPanel.Controls.Add(BtnUlozit)
            Controls.Add(lPanel)
            Dock = DockStyle.Bottom
            Height = 55
        End Sub
    End Class

    ''' <summary>
    ''' The edit form of one persistent object (EditObject) in a unit of work (EditUnitOfWork). The Bind* calls join editors and
    ''' properties both ways; every failing rule of the object shows next to the editor of its property with a DXErrorProvider of
    ''' its type. Saving stops at a Critical rule, else commits (unless the unit of work belongs to a calling form) and closes.
    ''' </summary>
    Public Class _frmEditDetail
        Inherits bXtraForm

        Private Class Vazba
            Public Editor As BaseEdit
            Public Vlastnost As String
            Public Nastavujem As Boolean
        End Class

        ''' <summary>An enum member as a lookup row.</summary>
        Public Class EnumPolozka
            Public Sub New(ByVal lHodnota As Object)
                Hodnota = lHodnota
            End Sub
            Public ReadOnly Property Hodnota As Object
            Public ReadOnly Property Nazov As String
                Get
                    Return [Enum].GetName(Hodnota.GetType(), Hodnota)
                End Get
            End Property
        End Class

        Private ReadOnly components As New Container
        Private ReadOnly _vazby As New List(Of Vazba)
        Private ReadOnly _chyby As New Dictionary(Of ErrorType, DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider)
        Private _vnoreny As Boolean
        Private _nacitany As Boolean
        Private _plnim As Boolean
        Private _povodne As Dictionary(Of Reflection.PropertyInfo, Object)

        Protected Friend WithEvents BarManagerEdit As bBarManager
        Protected Friend WithEvents BarHlavny As Bar
        Protected Friend WithEvents UcStyriEditTlacitka1 As ucStyriEditTlacitka
        Private WithEvents BarButtonUlozit As BarButtonItem
        Private WithEvents BarButtonZrusit As BarButtonItem

        Public Sub New()
            VytvorOvladace()
        End Sub

        Public Sub New(ByVal EDP As EditDetailParametre)
            MyBase.New(EDP.AplikaciaWin)
            VytvorOvladace()
            EditMod = EDP.EditMod
            EditUnitOfWork = EDP.Uow
            _vnoreny = EDP.Vnoreny
            EditObject = If(EDP.EditObject, DirectCast(Activator.CreateInstance(EDP.ObjectType, EDP.Uow), XPBaseObject))
            EditCollection = New ArrayList From {EditObject}
            If _vnoreny AndAlso EditMod = EditMod.OpravaZaznamu Then
                ' An object edited in a calling form's unit of work gets its values back when the form is cancelled.
                _povodne = EditObject.GetType().GetProperties().Where(Function(p) p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0) _
                                     .ToDictionary(Function(p) p, Function(p) p.GetValue(EditObject, Nothing))
            End If
            AddHandler DirectCast(EditObject, INotifyPropertyChanged).PropertyChanged, AddressOf EditObject_PropertyChanged
        End Sub

        Private Sub VytvorOvladace()
            BarManagerEdit = New bBarManager(components)
            BarHlavny = New Bar With {.BarName = "Hlavný panel", .Text = "Hlavný panel", .DockStyle = BarDockStyle.Top}
            BarButtonUlozit = New BarButtonItem With {.Caption = "Uložiť", .Hint = "Uložiť záznam"}
            BarButtonZrusit = New BarButtonItem With {.Caption = "Zrušiť", .Hint = "Zavrieť bez uloženia"}
            BarManagerEdit.BeginInit()
            BarManagerEdit.Items.AddRange(New BarItem() {BarButtonUlozit, BarButtonZrusit})
            BarHlavny.ItemLinks.Add(BarButtonUlozit)
            BarHlavny.ItemLinks.Add(BarButtonZrusit)
            BarManagerEdit.Bars.Add(BarHlavny)
            BarManagerEdit.Form = Me
            BarManagerEdit.EndInit()
            UcStyriEditTlacitka1 = New ucStyriEditTlacitka
            Controls.Add(UcStyriEditTlacitka1)
            AddHandler UcStyriEditTlacitka1.BtnUlozit.Click, Sub() Ulozit()
            AddHandler UcStyriEditTlacitka1.BtnZrusit.Click, Sub() Zrusit()
            CancelButton = UcStyriEditTlacitka1.BtnZrusit
            StartPosition = FormStartPosition.CenterParent
            ShowInTaskbar = False
        End Sub

        Public ReadOnly Property EditObject As XPBaseObject
        Public ReadOnly Property EditUnitOfWork As UnitOfWork
        ''' <summary>A list holding EditObject, for WinForms binding contexts.</summary>
        Public ReadOnly Property EditCollection As IList
        Public ReadOnly Property EditMod As EditMod
        ''' <summary>Set by a form whose saving changes other rows of the calling grid.</summary>
        Public Property TrebaRefreshGridu As Boolean

        ''' <summary>Runs when the form loads: shows the rules' markers.</summary>
        Public Overridable Sub FormLoad()
            _nacitany = True
            ZobrazChyby()
        End Sub

        ''' <summary>Prepares the form's grid panels; a form with panels overrides it.</summary>
        Public Overridable Sub InitPanels()
        End Sub

        ''' <summary>As WinForms data bindings do, the editors get their values when the form is created, after every Bind call.</summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            _plnim = True
            Try
                For Each lVazba As Vazba In _vazby
                    NacitajDoEditora(lVazba)
                Next
            Finally
                _plnim = False
            End Try
            MyBase.OnLoad(e)
            FormLoad()
        End Sub

#Region "Bindings"

        Public Sub BindXpoTextEdit(ByVal lEditor As TextEdit, ByVal lVlastnost As String)
            PridajVazbu(lEditor, lVlastnost)
        End Sub

        ''' <summary>The binding name of a reference field: the reference itself ("Osoba!").</summary>
        Public Function BindProperty(ByVal lPole As XPObjectObneDor.FieldsClass) As String
            Return lPole.PropertyName & "!"
        End Function

        ''' <summary>A lookup listing lZdroj with the given columns, showing lDisplayMember, its value the chosen object.</summary>
        Public Sub BindXpoLookup(ByVal lEditor As LookUpEdit, ByVal lDisplayMember As String, ByVal lZdroj As Object, ByVal lVlastnost As String, ByVal lStlpce As String())
            lEditor.Properties.DataSource = lZdroj
            lEditor.Properties.DisplayMember = lDisplayMember
            lEditor.Properties.ValueMember = ""
            lEditor.Properties.Columns.Clear()
            For Each lStlpec As String In lStlpce
                lEditor.Properties.Columns.Add(New LookUpColumnInfo(lStlpec, Popisy.Nadpis(Popisy.TypZdroja(lZdroj), lStlpec)))
            Next
            PridajVazbu(lEditor, lVlastnost)
        End Sub

        ''' <summary>A grid lookup listing lZdroj with the given columns, showing lDisplayMember, its value the chosen object.</summary>
        Public Sub BindXpoGridLookup(ByVal lEditor As GridLookUpEdit, ByVal lDisplayMember As String, ByVal lZdroj As Object, ByVal lVlastnost As String, ByVal lStlpce As String())
            lEditor.Properties.DataSource = lZdroj
            lEditor.Properties.DisplayMember = lDisplayMember
            lEditor.Properties.ValueMember = ""
            lEditor.Properties.View.Columns.Clear()
            For Each lStlpec As String In lStlpce
                Dim lStlpecGridu = lEditor.Properties.View.Columns.AddField(lStlpec)
                lStlpecGridu.Caption = Popisy.Nadpis(Popisy.TypZdroja(lZdroj), lStlpec)
                lStlpecGridu.Visible = True
            Next
            PridajVazbu(lEditor, lVlastnost)
        End Sub

        ''' <summary>A lookup listing the members of an enum; its value the chosen member.</summary>
        Public Sub BindEnumLookup(ByVal lEditor As LookUpEdit, ByVal lEnum As Type, ByVal lVlastnost As String)
            Dim lPolozky As New List(Of EnumPolozka)
            For Each lHodnota As Object In [Enum].GetValues(lEnum)
                lPolozky.Add(New EnumPolozka(lHodnota))
            Next
            lEditor.Properties.DataSource = lPolozky
            lEditor.Properties.DisplayMember = "Nazov"
            lEditor.Properties.ValueMember = "Hodnota"
            lEditor.Properties.Columns.Clear()
            lEditor.Properties.Columns.Add(New LookUpColumnInfo("Nazov", Popisy.Nadpis(EditObject.GetType(), lVlastnost)))
            PridajVazbu(lEditor, lVlastnost)
        End Sub

        Private Sub PridajVazbu(ByVal lEditor As BaseEdit, ByVal lVlastnost As String)
            Dim lVazba As New Vazba With {.Editor = lEditor, .Vlastnost = lVlastnost.TrimEnd("!"c)}
            _vazby.Add(lVazba)
            If _nacitany Then NacitajDoEditora(lVazba)
            AddHandler lEditor.EditValueChanged, Sub() ZapisDoObjektu(lVazba)
        End Sub

        Private Sub NacitajDoEditora(ByVal lVazba As Vazba)
            Dim lHodnota As Object = EditObject.GetMemberValue(lVazba.Vlastnost)
            If TypeOf lHodnota Is DateTime AndAlso CDate(lHodnota) = DateTime.MinValue Then lHodnota = Nothing
            If Equals(lHodnota, lVazba.Editor.EditValue) Then Exit Sub
            lVazba.Nastavujem = True
            Try
                lVazba.Editor.EditValue = lHodnota
            Finally
                lVazba.Nastavujem = False
            End Try
        End Sub

        Private Sub ZapisDoObjektu(ByVal lVazba As Vazba)
            If lVazba.Nastavujem OrElse _plnim Then Exit Sub
            Dim lInfo = EditObject.GetType().GetProperty(lVazba.Vlastnost)
            If lInfo Is Nothing OrElse Not lInfo.CanWrite Then Exit Sub
            Dim lHodnota As Object = Nothing
            If Not Popisy.Prevod(lVazba.Editor.EditValue, lInfo.PropertyType, lHodnota) Then Exit Sub
            If Equals(lInfo.GetValue(EditObject, Nothing), lHodnota) Then Exit Sub
            lVazba.Nastavujem = True
            Try
                lInfo.SetValue(EditObject, lHodnota, Nothing)
            Finally
                lVazba.Nastavujem = False
            End Try
        End Sub

        Private Sub EditObject_PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
            For Each lVazba As Vazba In _vazby
                If lVazba.Vlastnost = e.PropertyName AndAlso Not lVazba.Nastavujem Then NacitajDoEditora(lVazba)
            Next
            If _nacitany Then ZobrazChyby()
        End Sub

#End Region

#Region "Rules, save, cancel"

        ''' <summary>Shows every failing rule next to the editor of its property and returns the failing rules.</summary>
        Private Function ZobrazChyby() As List(Of ValidacnePravidlo)
            For Each lProvider In _chyby.Values
                lProvider.ClearErrors()
            Next
            Dim lObjekt As XPObjectObneDor = TryCast(EditObject, XPObjectObneDor)
            If lObjekt Is Nothing Then Return New List(Of ValidacnePravidlo)
            Dim lPravidla As List(Of ValidacnePravidlo) = lObjekt.Validuj()
            For Each lPravidlo As ValidacnePravidlo In lPravidla
                Dim lVlastnost As String = lPravidlo.PropertyName.TrimEnd("!"c)
                Dim lVazba As Vazba = _vazby.FirstOrDefault(Function(v) v.Vlastnost = lVlastnost)
                If lVazba Is Nothing Then Continue For
                If Not _chyby.ContainsKey(lPravidlo.TypChyby) Then _chyby(lPravidlo.TypChyby) = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me)
                _chyby(lPravidlo.TypChyby).SetError(lVazba.Editor, lPravidlo.Sprava, lPravidlo.TypChyby)
            Next
            Return lPravidla
        End Function

        ''' <summary>Validates; a Critical rule stops the save. Else commits (unless nested) and closes with OK.</summary>
        Public Function Ulozit() As Boolean
            UcStyriEditTlacitka1.BtnUlozit.Focus()
            Dim lKriticke = ZobrazChyby().Where(Function(p) p.TypChyby = ErrorType.Critical).ToList()
            If lKriticke.Count > 0 Then
                Info.Vystraha("Záznam nie je možné uložiť:" & Environment.NewLine & String.Join(Environment.NewLine, lKriticke.Select(Function(p) p.Sprava).Distinct()))
                Return False
            End If
            If Not _vnoreny Then EditUnitOfWork.CommitChanges()
            DialogResult = DialogResult.OK
            Close()
            Return True
        End Function

        ''' <summary>Closes without saving; the caller drops the unit of work.</summary>
        Public Sub Zrusit()
            DialogResult = DialogResult.Cancel
            Close()
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            If DialogResult <> DialogResult.OK AndAlso _povodne IsNot Nothing Then
                For Each lPolozka In _povodne
                    If Not Equals(lPolozka.Key.GetValue(EditObject, Nothing), lPolozka.Value) Then lPolozka.Key.SetValue(EditObject, lPolozka.Value, Nothing)
                Next
            End If
            MyBase.OnFormClosed(e)
        End Sub

        Private Sub BarButtonUlozit_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonUlozit.ItemClick
            Ulozit()
        End Sub

        Private Sub BarButtonZrusit_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonZrusit.ItemClick
            Zrusit()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If EditObject IsNot Nothing Then RemoveHandler DirectCast(EditObject, INotifyPropertyChanged).PropertyChanged, AddressOf EditObject_PropertyChanged
                components.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
