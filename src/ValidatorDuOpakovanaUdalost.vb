' Validator for tDuMesacnaPlatba monthly payments with a single rule on Suma. The rule returns
' False in every case except a non-zero sum whose Typ is neither income nor expense. It sets a
' different message and error type for each case.
Imports ObneDor.Fw.Data

Public Class ValidatorDuOpakovanaUdalost
    Inherits ValidatorBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        PridajPravidlo(New ValidaciaSuma(), Me)
    End Sub
    Public Class ValidaciaSuma
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = "Suma"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Suma by mala byť vyplnená"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuMesacnaPlatba As tDuMesacnaPlatba
            ltDuMesacnaPlatba = DirectCast(BussinessObjekt, tDuMesacnaPlatba)
            ' A zero sum is tested first, so it gets the Warning even when Typ is Príjem or
            ' Výdavok.
            If ltDuMesacnaPlatba.Suma = 0 Then
                Return False
            End If
            ' A filled income payment gets the User1 type and a filled expense gets User2, so
            ' these returns mark the kind of payment rather than an error.
            If ltDuMesacnaPlatba.Typ = AplikaciaWinDu.eTypPlatby.Príjem Then
                Sprava = "Príjem"
                TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User1
                Return False
            End If
            If ltDuMesacnaPlatba.Typ = AplikaciaWinDu.eTypPlatby.Výdavok Then
                Sprava = "Výdaj"
                TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User2
                Return False
            End If
            Return True
        End Function
    End Class

End Class
