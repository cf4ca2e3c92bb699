' Validator for tDuZostatok balances with a single rule on Zostatok. The rule classifies the sign
' of the balance, giving it a message and error type, rather than rejecting input.
Imports ObneDor.Fw.Data

Public Class ValidatorDuZostatok
    Inherits ValidatorBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        PridajPravidlo(New ValidaciaZostatok(), Me)
    End Sub


    Public Class ValidaciaZostatok
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = "Zostatok"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Zostatok "
            ' This neutral message, with its trailing space, is replaced by whichever sign branch
            ' below matches.
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.None
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuZostatok As tDuZostatok
            ltDuZostatok = DirectCast(BussinessObjekt, tDuZostatok)

            ' Zero gives Information, a negative value gives Warning and a positive value gives
            ' User1. For example, -15 returns False with "Zostatok v mínuse".
            If ltDuZostatok.Zostatok = 0 Then
                Sprava = "Zostatok nula"
                TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information
                Return False
            End If

            If ltDuZostatok.Zostatok < 0 Then
                Sprava = "Zostatok v mínuse"
                TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning
                Return False
            End If


            If ltDuZostatok.Zostatok > 0 Then
                Sprava = "Zostatok v pluse"
                TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User1
                Return False
            End If

            ' Reached only when none of the three comparisons above holds.
            Return True
        End Function
    End Class

End Class
