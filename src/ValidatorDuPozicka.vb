' Validation rules for tDuPozicka loans: Init registers only the start-date rule with the base
' validator. Each nested rule follows the same pattern as the journal rules: reset the message and
' error type, cast the object, and return False to flag the property.
Imports ObneDor.Fw.Data

''' <summary>
''' Trieda slúži na nastavenie pravidiel pre zadanie údajov tDuPozicka
''' </summary>
Public Class ValidatorDuPozicka
    Inherits ValidatorBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' Pozricka
        PridajPravidlo(New ValidaciaDatum(), Me)
    End Sub

    Public Class ValidaciaDatum
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = tDuPozicka.Fields.DatumZaciatok.PropertyName
            SetTypChyby()
            ' Now is taken once, when the rule is constructed, not at each validation.
            DefaultPropertyValue = Now
        End Sub
        Private Sub SetTypChyby()
            Sprava = "Dátum pôžičky musí byť zadaný"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical

        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuPozicka As tDuPozicka
            ltDuPozicka = DirectCast(BussinessObjekt, tDuPozicka)
            ' Or does not short-circuit, so both the DBNull test and IsDate are always evaluated.
            If ltDuPozicka.DatumZaciatok.Equals(DBNull.Value) Or Not IsDate(ltDuPozicka.DatumZaciatok) Then
                Return False
            End If
            ' For a Date, Nothing is its default value, 0001-01-01 00:00:00, so a start date that
            ' was never set fails here.
            If ltDuPozicka.DatumZaciatok = Nothing Then
                Return False
            End If
            Return True
        End Function
    End Class
    Public Class ValidaciaOpakovanaUdalost
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            ' The name is written as a literal rather than taken from the Fields metadata, so
            ' renaming the property does not update it.
            PropertyName = "MesacnaPlatba!"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Mesačná platba"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User3
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ' DirectCast needs the object to be a tDuDennik; any other type throws
            ' InvalidCastException.
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)

            If ltDuDennik.MesacnaPlatba IsNot Nothing Then
                Return False
            End If

            Return True
        End Function
    End Class
    Public Class ValidaciaVydaj
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            ' A literal name again, and it also needs a tDuDennik object.
            PropertyName = "Vydaj"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Výdavok"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User2
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)

            ' There is no combined income and expense check here, so the message always stays
            ' "Výdavok"/User2 when Vydaj is non-zero.
            If ltDuDennik.Vydaj <> 0 Then
                Return False
            End If
            Return True
        End Function
    End Class

    Public Class ValidaciaPrijem
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = "Prijem"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Príjem"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User1
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)
            ' Prijem 40 gives False with User1; Prijem 0 gives True.
            If ltDuDennik.Prijem <> 0 Then
                Return False
            End If
            Return True
        End Function
    End Class
End Class
