' Part of the replacement for the maker's framework ObneDor.Fw (window side): the framework's controls, built on the DevExpress stand-ins.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Namespace ObneDor.Fw.Win

    Public Class bTextEdit
        Inherits TextEdit

        ''' <summary>Whether the editor remembers its last value for the next record; kept as set.</summary>
        Public Property HodnotaAutomatickyPamatat As Boolean
    End Class

    Public Class bDateEdit
        Inherits DateEdit

        ''' <summary>Whether the editor remembers its last value for the next record; kept as set.</summary>
        Public Property HodnotaAutomatickyPamatat As Boolean

        Private Sub bDateEdit_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles Me.ButtonClick
            If e.Button.Kind = ButtonPredefines.Clear Then EditValue = Nothing
        End Sub
    End Class

    Public Class bCalcEdit
        Inherits CalcEdit

        Private Sub bCalcEdit_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles Me.ButtonClick
            If e.Button.Kind = ButtonPredefines.Clear Then EditValue = 0D
        End Sub
    End Class

    Public Class bSpinEdit
        Inherits SpinEdit
    End Class

    Public Class bPictureEdit
        Inherits PictureEdit
    End Class

    Public Class bLabelControl
        Inherits LabelControl
    End Class

    Public Class bSimpleButton
        Inherits SimpleButton
    End Class

    Public Class bLayoutControl
        Inherits DevExpress.XtraLayout.LayoutControl
    End Class

    Public Class bChartControl
        Inherits DevExpress.XtraCharts.ChartControl
    End Class

    Public Class bGalleryControl
        Inherits DevExpress.XtraBars.Ribbon.GalleryControl
    End Class

    Public Class bBarManager
        Inherits DevExpress.XtraBars.BarManager

        Public Sub New()
        End Sub

        Public Sub New(ByVal lContainer As IContainer)
            MyBase.New(lContainer)
        End Sub
    End Class

    Public Class bNavBarControl
        Inherits DevExpress.XtraNavBar.NavBarControl
    End Class

    Public Class bTimer
        Inherits System.Windows.Forms.Timer
    End Class

    ''' <summary>The functions a lookup offers besides choosing (its buttons); set by the designer.</summary>
    Public Class LookUpEditFunkcie
    End Class

    Public Class bLookUpEdit
        Inherits LookUpEdit

        Private Sub bLookUpEdit_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles Me.ButtonClick
            If e.Button.Kind = ButtonPredefines.Clear Then EditValue = Nothing
            If e.Button.Kind = ButtonPredefines.Ellipsis Then Ciselnik.Otvor(Me)
        End Sub

        Private Sub bLookUpEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.F3 Then Ciselnik.Otvor(Me)
        End Sub
    End Class

    Public Class bGridLookUpEdit
        Inherits GridLookUpEdit

        Private Sub bGridLookUpEdit_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles Me.ButtonClick
            If e.Button.Kind = ButtonPredefines.Clear Then EditValue = Nothing
            If e.Button.Kind = ButtonPredefines.Ellipsis Then Ciselnik.Otvor(Me)
        End Sub

        Private Sub bGridLookUpEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.F3 Then Ciselnik.Otvor(Me)
        End Sub
    End Class

    ''' <summary>
    ''' A lookup whose buttons tagged EditMod.NovyZaznam / EditMod.OpravaZaznamu open the edit form of the looked-up class
    ''' (its Shared field EditForm) in the unit of work of the lookup's list, and then choose the saved object.
    ''' </summary>
    Public Class bLookUpEditXno
        Inherits LookUpEdit

        Public Event BeforeEditFormShowDialog(ByRef EditForm As _frmEditDetail)

        Public Property Funkcie As LookUpEditFunkcie

        Private Sub bLookUpEditXno_ButtonClick(ByVal sender As Object, ByVal e As ButtonPressedEventArgs) Handles Me.ButtonClick
            If e.Button.Kind = ButtonPredefines.Clear Then
                EditValue = Nothing
            ElseIf TypeOf e.Button.Tag Is EditMod Then
                OtvorEditForm(DirectCast(e.Button.Tag, EditMod))
            ElseIf e.Button.Kind = ButtonPredefines.Ellipsis Then
                Ciselnik.Otvor(Me)
            End If
        End Sub

        Private Sub bLookUpEditXno_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Keys.F3 Then Ciselnik.Otvor(Me)
        End Sub

        Private Sub OtvorEditForm(ByVal lMod As EditMod)
            Dim lZoznam As XPCollection = TryCast(Properties.DataSource, XPCollection)
            If lZoznam Is Nothing Then Exit Sub
            Dim lObjekt As XPBaseObject = TryCast(EditValue, XPBaseObject)
            If lMod = EditMod.OpravaZaznamu AndAlso lObjekt Is Nothing Then Exit Sub
            Dim lTypFormu As Type = FormTriedy(lZoznam.ObjectType, "EditForm")
            If lTypFormu Is Nothing Then Exit Sub
            Dim lRodic As _frmEditDetail = TryCast(FindForm(), _frmEditDetail)
            Dim lParametre As New EditDetailParametre(lMod, If(lMod = EditMod.NovyZaznam, Nothing, lObjekt), lZoznam.ObjectType,
                                                      DirectCast(lZoznam.Session, UnitOfWork), lRodic?.AplikaciaWin, True)
            Using lForm As _frmEditDetail = DirectCast(Activator.CreateInstance(lTypFormu, lParametre), _frmEditDetail)
                RaiseEvent BeforeEditFormShowDialog(lForm)
                If lForm.ShowDialog(FindForm()) = DialogResult.OK Then
                    If Not lZoznam.Contains(lForm.EditObject) Then lZoznam.Add(lForm.EditObject)
                    EditValue = lForm.EditObject
                ElseIf lMod = EditMod.NovyZaznam Then
                    lForm.EditObject.Delete()
                End If
            End Using
        End Sub

        ''' <summary>A form of a persistent class: its Shared field EditForm (the edit form) or GridForm (the code list).</summary>
        Friend Shared Function FormTriedy(ByVal lTyp As Type, ByVal lNazovPola As String) As Type
            Dim lPole = lTyp.GetField(lNazovPola, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.FlattenHierarchy)
            Return If(lPole Is Nothing, Nothing, TryCast(lPole.GetValue(Nothing), Type))
        End Function
    End Class

    ''' <summary>
    ''' The code list a lookup opens by its "..." button or F3: the GridForm of the looked-up class, shown as a dialog over
    ''' the edit form; when it closes, the lookup's list is read again, with what was added or changed there.
    ''' </summary>
    Friend Module Ciselnik
        Friend Sub Otvor(ByVal lLookup As LookUpEditBase)
            Dim lZdroj As Object = lLookup.Properties.DataSource
            Dim lZoznam As XPCollection = TryCast(lZdroj, XPCollection)
            Dim lTyp As Type = If(lZoznam IsNot Nothing, lZoznam.ObjectType, TryCast(lZdroj, XPServerCollectionSource)?.ObjectType)
            If lTyp Is Nothing Then Exit Sub
            Dim lTypFormu As Type = bLookUpEditXno.FormTriedy(lTyp, "GridForm")
            If lTypFormu Is Nothing Then Exit Sub
            Dim lRodic As bXtraForm = TryCast(lLookup.FindForm(), bXtraForm)
            Using lForm As Form = DirectCast(Activator.CreateInstance(lTypFormu, lRodic?.AplikaciaWin, New GridFormParametre()), Form)
                lForm.ShowDialog(lRodic)
            End Using
            If lZoznam IsNot Nothing Then lZoznam.Reload() Else DirectCast(lZdroj, XPServerCollectionSource).Reload()
            lLookup.RefreshItems()
        End Sub
    End Module

End Namespace
