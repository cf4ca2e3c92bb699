' Part of the replacement for the maker's framework ObneDor.Fw (data side): filling a code list with rows and links.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace ObneDor.Fw.Data

    Public Class TabulkaCiselnika
        Private ReadOnly _lenChybajuce As Boolean
        Private ReadOnly _stlpce As String()
        Private ReadOnly _typ As Type
        Private ReadOnly _uow As UnitOfWork

        ''' <summary>
        ''' A code list of the class lTyp with the columns lStlpce; with lenChybajuce a row whose first column's value exists is not added again.
        ''' </summary>
        Public Sub New(ByVal lAplikaciaData As AplikaciaData, ByVal lenChybajuce As Boolean, ByVal lStlpce As String(), ByVal lTyp As Type, ByVal lUow As UnitOfWork)
            _lenChybajuce = lenChybajuce
            _stlpce = lStlpce
            _typ = lTyp
            _uow = lUow
        End Sub

        Public Sub PridajRiadok(ByVal ParamArray hodnoty() As String)
            If _lenChybajuce AndAlso Najdi(_typ, _stlpce(0), hodnoty(0)) IsNot Nothing Then Exit Sub

            Dim lRiadok As XPBaseObject = CType(Activator.CreateInstance(_typ, _uow), XPBaseObject)
            For i As Integer = 0 To _stlpce.Length - 1
                Dim lTypVlastnosti As Type = _typ.GetProperty(_stlpce(i)).PropertyType
                lRiadok.SetMemberValue(_stlpce(i), Convert.ChangeType(hodnoty(i), lTypVlastnosti, Globalization.CultureInfo.InvariantCulture))
            Next
            _uow.CommitChanges()
        End Sub

        ''' <summary>
        ''' Sets the reference lVlastnost of the row whose first column is lKluc to the object whose lPodla is lHodnota.
        ''' </summary>
        Public Sub PridajVazbu(ByVal lKluc As String, ByVal lVlastnost As String, ByVal lHodnota As String, ByVal lPodla As String)
            Dim lRiadok As XPBaseObject = CType(Najdi(_typ, _stlpce(0), lKluc), XPBaseObject)
            If lRiadok Is Nothing Then Exit Sub
            lRiadok.SetMemberValue(lVlastnost, Najdi(_typ.GetProperty(lVlastnost).PropertyType, lPodla, lHodnota))
            _uow.CommitChanges()
        End Sub

        Private Function Najdi(ByVal lTyp As Type, ByVal lVlastnost As String, ByVal lHodnota As String) As Object
            Return _uow.FindObject(lTyp, CriteriaOperator.Parse("[" & lVlastnost & "] = ?", lHodnota))
        End Function
    End Class

End Namespace
