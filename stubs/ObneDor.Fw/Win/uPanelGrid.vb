' Part of the replacement for the maker's framework ObneDor.Fw (window side): the grid panel listing persistent objects, with its bars, editing and rule markers.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>Property paths, captions and value conversions of persistent classes.</summary>
    Friend Module Popisy

        ''' <summary>The public property of a class by name (the most derived one when shadowed).</summary>
        Public Function Vlastnost(ByVal lTyp As Type, ByVal lMeno As String) As PropertyInfo
            Return lTyp.GetProperties(BindingFlags.Public Or BindingFlags.Instance).FirstOrDefault(Function(p) p.Name = lMeno)
        End Function

        ''' <summary>The properties along a dotted path ("Osoba.MenoPriezvisko"), Nothing when a step does not exist.</summary>
        Public Function Cesta(ByVal lTyp As Type, ByVal lCesta As String) As List(Of PropertyInfo)
            Dim lVysledok As New List(Of PropertyInfo)
            For Each lCast As String In lCesta.Split("."c)
                Dim lInfo As PropertyInfo = If(lTyp Is Nothing, Nothing, Vlastnost(lTyp, lCast))
                If lInfo Is Nothing Then Return Nothing
                lVysledok.Add(lInfo)
                lTyp = lInfo.PropertyType
            Next
            Return lVysledok
        End Function

        ''' <summary>The caption of a path: the DisplayName of its first step, else of its last, else the last step's name.</summary>
        Public Function Nadpis(ByVal lTyp As Type, ByVal lCesta As String) As String
            Dim lInfo As List(Of PropertyInfo) = If(lTyp Is Nothing, Nothing, Cesta(lTyp, lCesta))
            If lInfo Is Nothing Then Return lCesta.Split("."c).Last()
            For Each lKrok As PropertyInfo In {lInfo.First(), lInfo.Last()}
                Dim lAtribut = TryCast(Attribute.GetCustomAttribute(lKrok, GetType(System.ComponentModel.DisplayNameAttribute)), System.ComponentModel.DisplayNameAttribute)
                If lAtribut IsNot Nothing AndAlso lAtribut.DisplayName <> "" Then Return lAtribut.DisplayName
            Next
            Return lInfo.Last().Name
        End Function

        ''' <summary>The class of the objects a data source lists.</summary>
        Public Function TypZdroja(ByVal lZdroj As Object) As Type
            If TypeOf lZdroj Is XPServerCollectionSource Then Return DirectCast(lZdroj, XPServerCollectionSource).ObjectType
            If TypeOf lZdroj Is XPCollection Then Return DirectCast(lZdroj, XPCollection).ObjectType
            Return Nothing
        End Function

        ''' <summary>An editor's value as a value of the property type; False when it can't be converted.</summary>
        Public Function Prevod(ByVal lHodnota As Object, ByVal lTyp As Type, ByRef lVysledok As Object) As Boolean
            If lHodnota Is Nothing OrElse TypeOf lHodnota Is DBNull OrElse (TypeOf lHodnota Is String AndAlso lTyp IsNot GetType(String) AndAlso CStr(lHodnota).Trim() = "") Then
                lVysledok = If(lTyp.IsValueType, Activator.CreateInstance(lTyp), Nothing)
                Return True
            End If
            If lTyp.IsInstanceOfType(lHodnota) Then
                lVysledok = lHodnota
                Return True
            End If
            Try
                If lTyp.IsEnum Then
                    lVysledok = [Enum].ToObject(lTyp, Convert.ToInt64(lHodnota))
                Else
                    lVysledok = Convert.ChangeType(lHodnota, lTyp, Globalization.CultureInfo.CurrentCulture)
                End If
                Return True
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return False
            End Try
        End Function

        ''' <summary>The value of a dotted path on an object (Nothing when a step is Nothing).</summary>
        Public Function Hodnota(ByVal lObjekt As Object, ByVal lCesta As String) As Object
            For Each lCast As String In lCesta.Split("."c)
                If lObjekt Is Nothing Then Return Nothing
                Dim lInfo As PropertyInfo = Vlastnost(lObjekt.GetType(), lCast)
                If lInfo Is Nothing Then Return Nothing
                lObjekt = lInfo.GetValue(lObjekt, Nothing)
            Next
            Return lObjekt
        End Function

    End Module

    ''' <summary>
    ''' A grid of persistent objects with a main bar (new, edit, delete, refresh, print sub-menu), a status bar and a popup menu.
    ''' InitAsParent lists a data source; InitAsChildPanel lists a collection of the focused row of a parent panel and follows it;
    ''' InitAsChildEdit lists a collection of an edit form's object in that form's unit of work. New and edit open the edit form
    ''' of the panel modally; each failing rule of a row shows its icon in the cell of its property.
    ''' </summary>
    Public Class uPanelGrid
        Inherits UserControl

        Private Enum eDruh
            Ziadny
            Rodic
            DietaPanel
            DietaEdit
        End Enum

        Private ReadOnly componentsGrid As New Container
        Private _druh As eDruh = eDruh.Ziadny
        Private _editFormType As Type
        Private _typObjektu As Type
        Private _rodic As uPanelGrid
        Private _vlastnost As String
        Private _editObjekt As XPBaseObject
        Private ReadOnly _deti As New List(Of uPanelGrid)
        Private ReadOnly _pravidla As New Dictionary(Of Object, List(Of ValidacnePravidlo))
        Private _aktivnyOid As Guid
        Private _zakazEdit As Boolean
        Private _vypniEdit As Boolean

        Public WithEvents GridControl As GridControl
        Public WithEvents GridView As GridView
        Protected Friend WithEvents BarManagerGrid As bBarManager
        Protected Friend WithEvents BarHlavny As Bar
        Protected Friend WithEvents BarStatic As Bar
        Protected Friend WithEvents BarSubItemTlac As BarSubItem
        Protected Friend WithEvents BPopupMenuGrid As PopupMenu
        Protected Friend WithEvents BarButtonItemNovy As BarButtonItem
        Protected Friend WithEvents BarButtonItemOprava As BarButtonItem
        Protected Friend WithEvents BarButtonItemZmazat As BarButtonItem
        Protected Friend WithEvents BarButtonItemObnovit As BarButtonItem
        Protected Friend WithEvents BarStaticItemPocet As BarStaticItem

        Public Sub New()
            GridView = New GridView
            GridControl = New GridControl With {.Dock = DockStyle.Fill, .Name = "GridControl"}
            GridControl.MainView = GridView
            GridView.OptionsBehavior.Editable = False
            Controls.Add(GridControl)

            BarManagerGrid = New bBarManager(componentsGrid)
            BarHlavny = New Bar With {.BarName = "Hlavný panel", .Text = "Hlavný panel", .DockStyle = BarDockStyle.Top, .DockRow = 0}
            BarStatic = New Bar With {.BarName = "Stavový riadok", .Text = "Stavový riadok", .DockStyle = BarDockStyle.Bottom}
            BarButtonItemNovy = New BarButtonItem With {.Caption = "Nový", .Hint = "Nový záznam"}
            BarButtonItemOprava = New BarButtonItem With {.Caption = "Opraviť", .Hint = "Oprava záznamu"}
            BarButtonItemZmazat = New BarButtonItem With {.Caption = "Zmazať", .Hint = "Zmazať označené záznamy"}
            BarButtonItemObnovit = New BarButtonItem With {.Caption = "Obnoviť", .Hint = "Znovu načítať záznamy"}
            BarSubItemTlac = New BarSubItem With {.Caption = "Tlač"}
            BarStaticItemPocet = New BarStaticItem With {.Caption = "Záznamov: 0"}
            BPopupMenuGrid = New PopupMenu(componentsGrid)

            BarManagerGrid.BeginInit()
            BarManagerGrid.Items.AddRange(New BarItem() {BarButtonItemNovy, BarButtonItemOprava, BarButtonItemZmazat, BarButtonItemObnovit, BarSubItemTlac, BarStaticItemPocet})
            For Each lPolozka As BarItem In {BarButtonItemNovy, BarButtonItemOprava, BarButtonItemZmazat, BarButtonItemObnovit}
                BarHlavny.ItemLinks.Add(lPolozka)
                BPopupMenuGrid.ItemLinks.Add(lPolozka)
            Next
            BarHlavny.ItemLinks.Add(BarSubItemTlac).BeginGroup = True
            BarStatic.ItemLinks.Add(BarStaticItemPocet)
            BarManagerGrid.Bars.AddRange(New Bar() {BarHlavny, BarStatic})
            BarManagerGrid.StatusBar = BarStatic
            BPopupMenuGrid.Manager = BarManagerGrid
            BarManagerGrid.Form = Me
            BarManagerGrid.EndInit()
        End Sub

#Region "Properties"

        Public Property AplikaciaWin As AplikaciaWin

        Public ReadOnly Property oAplikaciaData As AplikaciaData
            Get
                Return AplikaciaWin?.AplikaciaData
            End Get
        End Property

        ''' <summary>The data source of a parent panel, or the listed collection.</summary>
        Public Property DataSource As Object

        ''' <summary>The session of the listed objects.</summary>
        Public Property Uow As Session

        ''' <summary>A pivot window opened from the panel (none).</summary>
        Public Property PivotForm As Form

        ''' <summary>The Oid of the focused row; setting it focuses the row of that object.</summary>
        Public Property AktivnyRowGriduOID As Guid
            Get
                Return _aktivnyOid
            End Get
            Set(ByVal value As Guid)
                _aktivnyOid = value
                For i As Integer = 0 To GridView.RowCount - 1
                    Dim lObjekt As XPBaseObject = TryCast(GridView.GetRow(i), XPBaseObject)
                    If lObjekt IsNot Nothing AndAlso lObjekt.Oid = value Then
                        GridView.FocusedRowHandle = i
                        Exit For
                    End If
                Next
            End Set
        End Property

        ''' <summary>No new, edit or delete.</summary>
        Public Property ZakazEdit As Boolean
            Get
                Return _zakazEdit
            End Get
            Set(ByVal value As Boolean)
                _zakazEdit = value
                NastavTlacidla()
            End Set
        End Property

        ''' <summary>The new, edit and delete buttons are not shown.</summary>
        Public Property VypniEdit As Boolean
            Get
                Return _vypniEdit
            End Get
            Set(ByVal value As Boolean)
                _vypniEdit = value
                NastavTlacidla()
            End Set
        End Property

        Friend ReadOnly Property AktivnyObjekt As XPBaseObject
            Get
                Return TryCast(GridView.GetFocusedRow(), XPBaseObject)
            End Get
        End Property

        ''' <summary>The shown columns, in order.</summary>
        Friend Function ViditelneStlpce() As List(Of GridColumn)
            Return GridView.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
        End Function

        ''' <summary>The shown rows, in order.</summary>
        Friend Function ViditelneRiadky() As List(Of Object)
            Return Enumerable.Range(0, GridView.RowCount).Select(Function(i) GridView.GetRow(i)).ToList()
        End Function

#End Region

#Region "Init"

        Public Sub InitAsParent(ByVal lZdroj As Object, ByVal lEditForm As Type, ByVal lAplikaciaWin As AplikaciaWin, ByVal lJednoduchy As Boolean)
            _druh = eDruh.Rodic
            DataSource = lZdroj
            _editFormType = lEditForm
            AplikaciaWin = lAplikaciaWin
            Dim lServer As XPServerCollectionSource = TryCast(lZdroj, XPServerCollectionSource)
            Uow = If(lServer IsNot Nothing, lServer.Session, TryCast(lZdroj, XPCollection)?.Session)
            VytvorStlpce(Popisy.TypZdroja(lZdroj), TryCast(lZdroj, XPServerCollectionSourceSun)?.DisplayablePropertiesSun)
            If lServer IsNot Nothing Then AddHandler lServer.Changed, Sub() NastavData()
            NastavData()
            NastavTlacidla()
        End Sub

        Public Sub InitAsChildPanel(ByVal lRodic As uPanelGrid, ByVal lVlastnost As String, ByVal lEditForm As Type, ByVal lAplikaciaWin As AplikaciaWin, ByVal lJednoduchy As Boolean)
            _druh = eDruh.DietaPanel
            _rodic = lRodic
            _vlastnost = lVlastnost
            _editFormType = lEditForm
            AplikaciaWin = lAplikaciaWin
            Uow = lRodic.Uow
            lRodic._deti.Add(Me)
            VytvorStlpce(TypPrvkov(lRodic._typObjektu, lVlastnost), Nothing)
            NastavData()
            NastavTlacidla()
        End Sub

        Public Sub InitAsChildEdit(ByVal lEditObject As Object, ByVal lVlastnost As String, ByVal lEditForm As Type, ByVal lAplikaciaWin As AplikaciaWin)
            _druh = eDruh.DietaEdit
            _editObjekt = DirectCast(lEditObject, XPBaseObject)
            _vlastnost = lVlastnost
            _editFormType = lEditForm
            AplikaciaWin = lAplikaciaWin
            Uow = _editObjekt.Session
            VytvorStlpce(TypPrvkov(_editObjekt.GetType(), lVlastnost), Nothing)
            NastavData()
            NastavTlacidla()
        End Sub

        ''' <summary>In a child panel: the reference of the listed class that its owner's collection is the association of.</summary>
        Private Function ReferenciaNaVlastnika(ByVal lTyp As Type) As String
            Dim lVlastnikTyp As Type = If(_druh = eDruh.DietaPanel, _rodic?._typObjektu, If(_druh = eDruh.DietaEdit, _editObjekt?.GetType(), Nothing))
            Dim lKolekcia As PropertyInfo = If(lVlastnikTyp Is Nothing, Nothing, Popisy.Vlastnost(lVlastnikTyp, _vlastnost))
            Dim lAsociacia = If(lKolekcia Is Nothing, Nothing, TryCast(Attribute.GetCustomAttribute(lKolekcia, GetType(AssociationAttribute)), AssociationAttribute))
            If lAsociacia Is Nothing Then Return Nothing
            Return lTyp.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(
                Function(p) Not GetType(IList).IsAssignableFrom(p.PropertyType) AndAlso
                            TryCast(Attribute.GetCustomAttribute(p, GetType(AssociationAttribute)), AssociationAttribute)?.Name = lAsociacia.Name).Select(Function(p) p.Name).FirstOrDefault()
        End Function

        ''' <summary>The class of a collection property's objects: from its Association, else its generic argument.</summary>
        Private Shared Function TypPrvkov(ByVal lTyp As Type, ByVal lVlastnost As String) As Type
            Dim lInfo As PropertyInfo = If(lTyp Is Nothing, Nothing, Popisy.Vlastnost(lTyp, lVlastnost))
            If lInfo Is Nothing Then Return Nothing
            Dim lAsociacia = TryCast(Attribute.GetCustomAttribute(lInfo, GetType(AssociationAttribute)), AssociationAttribute)
            If lAsociacia IsNot Nothing AndAlso lAsociacia.ElementType IsNot Nothing Then Return lAsociacia.ElementType
            Dim lGeneric As Type = lInfo.PropertyType
            While lGeneric IsNot Nothing AndAlso Not lGeneric.IsGenericType
                lGeneric = lGeneric.BaseType
            End While
            Return If(lGeneric Is Nothing, Nothing, lGeneric.GetGenericArguments()(0))
        End Function

        ''' <summary>
        ''' The columns: the ';'-separated paths given (those the class lacks are left out), else the properties marked ShowInGrid(Set);
        ''' captions from DisplayName; a reference shows its LogString.
        ''' </summary>
        Private Sub VytvorStlpce(ByVal lTyp As Type, ByVal lZoznam As String)
            _typObjektu = lTyp
            If lTyp Is Nothing Then Exit Sub
            Dim lCesty As IEnumerable(Of String)
            If Not String.IsNullOrWhiteSpace(lZoznam) Then
                lCesty = lZoznam.Split(";"c).Select(Function(s) s.Trim()).Where(Function(s) s <> "")
            Else
                ' In a panel listing an owner's collection, the reference back to the owner is left out; a class with no
                ' other ShowInGrid column shows its properties that have a DisplayName.
                Dim lVlastnik As String = ReferenciaNaVlastnika(lTyp)
                Dim lVlastnosti = lTyp.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.Name <> lVlastnik).ToList()
                lCesty = lVlastnosti.Where(
                    Function(p)
                        Dim lAtribut = TryCast(Attribute.GetCustomAttribute(p, GetType(ShowInGridAttribute)), ShowInGridAttribute)
                        Return lAtribut IsNot Nothing AndAlso lAtribut.InGrid = InGrid.Set
                    End Function).Select(Function(p) p.Name).Distinct().ToList()
                If Not lCesty.Any() Then
                    lCesty = lVlastnosti.Where(Function(p) Attribute.IsDefined(p, GetType(System.ComponentModel.DisplayNameAttribute)) AndAlso
                                                          Not Attribute.IsDefined(p, GetType(ShowInGridAttribute))).Select(Function(p) p.Name).Distinct().ToList()
                End If
            End If
            GridView.BeginUpdate()
            GridView.Columns.Clear()
            For Each lCesta As String In lCesty
                Dim lInfo As List(Of PropertyInfo) = Popisy.Cesta(lTyp, lCesta)
                If lInfo Is Nothing Then Continue For
                Dim lPole As String = lCesta
                If GetType(XPObjectObneDor).IsAssignableFrom(lInfo.Last().PropertyType) Then lPole &= ".LogString"
                GridView.Columns.Add(New GridColumn(lPole, Popisy.Nadpis(lTyp, lCesta)))
            Next
            GridView.EndUpdate()
        End Sub

#End Region

#Region "Data"

        ''' <summary>Shows the current rows: the source's, the parent's focused object's collection, or the edit object's collection.</summary>
        Private Sub NastavData()
            _pravidla.Clear()
            Select Case _druh
                Case eDruh.Rodic
                    GridControl.DataSource = DataSource
                Case eDruh.DietaPanel
                    Dim lZoznam As IList = Nothing
                    Dim lObjekt As XPBaseObject = _rodic.AktivnyObjekt
                    If lObjekt IsNot Nothing Then
                        Try
                            lZoznam = TryCast(Popisy.Hodnota(lObjekt, _vlastnost), IList)
                        Catch ex As TargetInvocationException
                            lZoznam = Nothing
                        End Try
                    End If
                    Dim lKolekcia As XPCollection = TryCast(lZoznam, XPCollection)
                    If lKolekcia IsNot Nothing Then
                        lKolekcia.Reload()
                        If lKolekcia.ObjectType IsNot _typObjektu Then VytvorStlpce(lKolekcia.ObjectType, Nothing)
                    End If
                    DataSource = lZoznam
                    GridControl.DataSource = lZoznam
                Case eDruh.DietaEdit
                    Dim lKolekcia As XPCollection = TryCast(Popisy.Hodnota(_editObjekt, _vlastnost), XPCollection)
                    lKolekcia?.Reload()
                    DataSource = lKolekcia
                    GridControl.DataSource = lKolekcia
            End Select
            AktualizujStav()
        End Sub

        ''' <summary>Reads the rows again (and the rows of the panels that follow this one).</summary>
        Public Sub RefreshGrid()
            If _druh = eDruh.Rodic AndAlso TypeOf DataSource Is XPServerCollectionSource Then
                DirectCast(DataSource, XPServerCollectionSource).Reload()
            ElseIf _druh = eDruh.Rodic AndAlso TypeOf DataSource Is XPCollection Then
                DirectCast(DataSource, XPCollection).Reload()
                NastavData()
            ElseIf _druh <> eDruh.Ziadny Then
                NastavData()
            End If
            For Each lDieta As uPanelGrid In _deti
                lDieta.NastavData()
            Next
        End Sub

        Private Sub AktualizujStav()
            BarStaticItemPocet.Caption = "Záznamov: " & GridView.RowCount.ToString()
        End Sub

        Private Sub GridView_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles GridView.FocusedRowChanged
            Dim lObjekt As XPBaseObject = AktivnyObjekt
            If lObjekt IsNot Nothing Then _aktivnyOid = lObjekt.Oid
            For Each lDieta As uPanelGrid In _deti
                lDieta.NastavData()
            Next
        End Sub

        Private Sub GridView_ColumnFilterChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.ColumnFilterChanged
            AktualizujStav()
        End Sub

        ''' <summary>The icon of the first failing rule of the row whose property is the cell's (or the start of its path).</summary>
        Private Sub GridView_CustomCellError(ByVal sender As Object, ByVal e As CellErrorEventArgs) Handles GridView.CustomCellError
            Dim lObjekt As XPObjectObneDor = TryCast(e.Row, XPObjectObneDor)
            If lObjekt Is Nothing Then Exit Sub
            Dim lPravidla As List(Of ValidacnePravidlo) = Nothing
            If Not _pravidla.TryGetValue(lObjekt, lPravidla) Then
                lPravidla = lObjekt.Validuj()
                _pravidla(lObjekt) = lPravidla
            End If
            For Each lPravidlo As ValidacnePravidlo In lPravidla
                Dim lVlastnost As String = lPravidlo.PropertyName.TrimEnd("!"c)
                If e.FieldName = lVlastnost OrElse e.FieldName.StartsWith(lVlastnost & ".") Then
                    e.ErrorType = lPravidlo.TypChyby
                    e.ErrorText = lPravidlo.Sprava
                    Exit For
                End If
            Next
        End Sub

#End Region

#Region "Editing"

        Private Function MozeEditovat() As Boolean
            Return _editFormType IsNot Nothing AndAlso Not _zakazEdit AndAlso Not _vypniEdit AndAlso _druh <> eDruh.Ziadny
        End Function

        Private Sub NastavTlacidla()
            Dim lMoze As Boolean = _editFormType IsNot Nothing AndAlso Not _zakazEdit
            Dim lViditelnost As BarItemVisibility = If(_vypniEdit, BarItemVisibility.Never, BarItemVisibility.Always)
            For Each lPolozka As BarItem In {BarButtonItemNovy, BarButtonItemOprava, BarButtonItemZmazat}
                lPolozka.Enabled = lMoze
                If lPolozka.Visibility <> lViditelnost Then lPolozka.Visibility = lViditelnost
            Next
        End Sub

        ''' <summary>A new unit of work of the same class as the panel's session.</summary>
        Private Function NovyUow() As UnitOfWork
            If Uow IsNot Nothing AndAlso Uow.GetType().GetConstructor({GetType(AplikaciaData)}) IsNot Nothing Then
                Return DirectCast(Activator.CreateInstance(Uow.GetType(), oAplikaciaData), UnitOfWork)
            End If
            Return New UnitOfWorkSun(oAplikaciaData)
        End Function

        ''' <summary>The collection property of the object (in its own session) that the panel lists.</summary>
        Private Function KolekciaVlastnika(ByVal lVlastnik As XPBaseObject) As XPCollection
            Return TryCast(Popisy.Hodnota(lVlastnik, _vlastnost), XPCollection)
        End Function

        Private Function ZobrazEditForm(ByVal lParametre As EditDetailParametre) As _frmEditDetail
            Dim lForm As _frmEditDetail = DirectCast(Activator.CreateInstance(_editFormType, lParametre), _frmEditDetail)
            lForm.ShowDialog(FindForm())
            Return lForm
        End Function

        Public Sub NovyZaznam()
            If Not MozeEditovat() Then Exit Sub
            Dim lTyp As Type = _typObjektu
            If _druh = eDruh.DietaEdit Then
                Dim lObjekt = DirectCast(Activator.CreateInstance(lTyp, Uow), XPBaseObject)
                Dim lKolekcia As XPCollection = KolekciaVlastnika(_editObjekt)
                lKolekcia.Add(lObjekt)
                Using lForm = ZobrazEditForm(New EditDetailParametre(EditMod.NovyZaznam, lObjekt, lTyp, DirectCast(Uow, UnitOfWork), AplikaciaWin, True))
                    If lForm.DialogResult <> DialogResult.OK Then
                        lKolekcia.Remove(lObjekt)
                        lObjekt.Delete()
                    End If
                End Using
                RefreshGrid()
                AktivnyRowGriduOID = lObjekt.Oid
                Exit Sub
            End If
            Dim lNovyOid As Guid = Guid.Empty
            Using lUow As UnitOfWork = NovyUow()
                Dim lObjekt As XPBaseObject = Nothing
                If _druh = eDruh.DietaPanel Then
                    Dim lRodic As XPBaseObject = _rodic.AktivnyObjekt
                    If lRodic Is Nothing Then Exit Sub
                    lObjekt = DirectCast(Activator.CreateInstance(lTyp, lUow), XPBaseObject)
                    KolekciaVlastnika(DirectCast(lUow.GetObjectByKey(lRodic.GetType(), lRodic.Oid), XPBaseObject)).Add(lObjekt)
                End If
                Using lForm = ZobrazEditForm(New EditDetailParametre(EditMod.NovyZaznam, lObjekt, lTyp, lUow, AplikaciaWin, False))
                    If lForm.DialogResult = DialogResult.OK Then lNovyOid = lForm.EditObject.Oid
                End Using
            End Using
            If lNovyOid <> Guid.Empty Then
                RefreshGrid()
                AktivnyRowGriduOID = lNovyOid
            End If
        End Sub

        Public Sub OpravaZaznamu()
            If Not MozeEditovat() Then Exit Sub
            Dim lAktivny As XPBaseObject = AktivnyObjekt
            If lAktivny Is Nothing Then Exit Sub
            If _druh = eDruh.DietaEdit Then
                Using lForm = ZobrazEditForm(New EditDetailParametre(EditMod.OpravaZaznamu, lAktivny, lAktivny.GetType(), DirectCast(Uow, UnitOfWork), AplikaciaWin, True))
                End Using
                RefreshGrid()
                Exit Sub
            End If
            Dim lUlozene As Boolean
            Using lUow As UnitOfWork = NovyUow()
                Dim lObjekt = DirectCast(lUow.GetObjectByKey(lAktivny.GetType(), lAktivny.Oid), XPBaseObject)
                If lObjekt Is Nothing Then Exit Sub
                Using lForm = ZobrazEditForm(New EditDetailParametre(EditMod.OpravaZaznamu, lObjekt, lObjekt.GetType(), lUow, AplikaciaWin, False))
                    lUlozene = lForm.DialogResult = DialogResult.OK OrElse lForm.TrebaRefreshGridu
                End Using
            End Using
            If lUlozene Then
                RefreshGrid()
                AktivnyRowGriduOID = lAktivny.Oid
            End If
        End Sub

        Public Sub ZmazatZaznamy()
            If Not MozeEditovat() Then Exit Sub
            Dim lObjekty As List(Of XPBaseObject) = GridView.GetSelectedRows().Select(Function(i) TryCast(GridView.GetRow(i), XPBaseObject)).Where(Function(o) o IsNot Nothing).ToList()
            If lObjekty.Count = 0 Then Exit Sub
            Dim lOtazka As String = If(lObjekty.Count = 1, "Naozaj chcete zmazať označený záznam?", String.Format("Naozaj chcete zmazať {0} označené záznamy?", lObjekty.Count))
            If Not Info.Otazka(lOtazka) Then Exit Sub
            If _druh = eDruh.DietaEdit Then
                For Each lObjekt As XPBaseObject In lObjekty
                    lObjekt.Delete()
                Next
            Else
                Using lUow As UnitOfWork = NovyUow()
                    For Each lObjekt As XPBaseObject In lObjekty
                        TryCast(lUow.GetObjectByKey(lObjekt.GetType(), lObjekt.Oid), XPBaseObject)?.Delete()
                    Next
                    lUow.CommitChanges()
                End Using
            End If
            RefreshGrid()
        End Sub

        Private Sub BarButtonItemNovy_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemNovy.ItemClick
            NovyZaznam()
        End Sub

        Private Sub BarButtonItemOprava_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemOprava.ItemClick
            OpravaZaznamu()
        End Sub

        Private Sub BarButtonItemZmazat_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemZmazat.ItemClick
            ZmazatZaznamy()
        End Sub

        Private Sub BarButtonItemObnovit_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles BarButtonItemObnovit.ItemClick
            RefreshGrid()
        End Sub

        Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.DoubleClick
            OpravaZaznamu()
        End Sub

        Private Sub GridControl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles GridControl.MouseUp
            If e.Button = MouseButtons.Right Then BPopupMenuGrid.ShowPopup(Cursor.Position)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            If BarSubItemTlac.ItemLinks.Count = 0 Then BarSubItemTlac.Visibility = BarItemVisibility.Never
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then componentsGrid.Dispose()
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
