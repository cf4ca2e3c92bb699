' Validation rules for tDuDennik journal entries: Init registers the date, description, income,
' expense and monthly-payment rules with the base validator. Each rule names its property in
' PropertyName, and every Validacia call first resets Sprava and TypChyby through SetTypChyby,
' then casts the object to tDuDennik and returns False to flag that property. The income and
' expense rules share KontrolaVydajPrijem, which can replace the message and type with a Critical
' error. Those two rules and the monthly-payment rule return False whenever a value is present,
' using the User1, User2 or User3 types, so for them False marks a filled value rather than a
' missing one.
Imports ObneDor.Fw.Data

''' <summary>
''' Trieda slúži na nastavenie pravidiel pre zadanie údajov tDuDennik
''' </summary>
Public Class ValidatorDuDennik
    Inherits ValidatorBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
        ' Dennik
        PridajPravidlo(New ValidaciaDatum(), Me)
        PridajPravidlo(New ValidaciaPopis(), Me)
        PridajPravidlo(New ValidaciaPrijem(), Me)
        PridajPravidlo(New ValidaciaVydaj(), Me)
        PridajPravidlo(New ValidaciaOpakovanaUdalost(), Me)
    End Sub

    ''' <summary>
    ''' Kontrola príjmov a výdajov nuluje
    ''' Vynulovanie ostatnej položky
    ''' </summary>
    Public Shared Sub KontrolaVydajPrijem(ByVal polozka As tDuDennik, ByVal pravidlo As ValidacnePravidlo)
        ' Changes pravidlo only when both amounts are non-zero. For example, Vydaj 50 and Prijem
        ' 20 give the Critical message. If either amount is 0, the calling rule keeps what its
        ' SetTypChyby set.
        If polozka.Vydaj <> 0 And polozka.Prijem <> 0 Then
            pravidlo.Sprava = "Nesmiete zadať súčasne príjem aj výdavok"
            pravidlo.TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical
        End If
    End Sub

    Public Class ValidaciaDatum
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = tDuDennik.Fields.Datum.PropertyName
            SetTypChyby()
            ' Now is read once, when the rule is built in Init, so this default is the time of
            ' construction, not the time of validation.
            DefaultPropertyValue = Now
        End Sub
        Private Sub SetTypChyby()
            Sprava = "Dátum zápisu musí byť zadaný"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical

        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)
            ' Or does not short-circuit, so both checks always run; IsDate fails for any value
            ' that cannot be read as a date.
            If ltDuDennik.Datum.Equals(DBNull.Value) Or Not IsDate(ltDuDennik.Datum) Then
                Return False
            End If
            ' Year 1 is the default, unset Date value (0001-01-01), so a date that was never
            ' entered also fails.
            If ltDuDennik.Datum.Year = 1 Then ' bola zadana ina hodnota v XAF
                Return False
            End If
            Return True
        End Function
    End Class
    Public Class ValidaciaPopis
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            PropertyName = tDuDennik.Fields.Popis.PropertyName
            SetTypChyby()
            ' An empty default fails Validacia below, so a new entry stays flagged until a
            ' description is typed.
            DefaultPropertyValue = ""
        End Sub
        Private Sub SetTypChyby()
            Sprava = "Popis musí byť zadaný"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical

        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)
            ' Only Nothing and "" fail; text made only of spaces passes.
            If String.IsNullOrEmpty(ltDuDennik.Popis) Then
                Return False
            End If
            Return True
        End Function
    End Class
    ''Trieda slúži na odchytenie opakovanej udalosti
    Public Class ValidaciaOpakovanaUdalost
        Inherits ValidacnePravidlo

        Public Sub New()
            MyBase.New()
            ' The trailing "!" makes this name differ from the plain MesacnaPlatba property name.
            PropertyName = tDuDennik.Fields.MesacnaPlatba.PropertyName & "!"
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Mesačná platba"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User3
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)

            ' Any linked monthly payment flags the entry with the User3 "Mesačná platba" type.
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
            PropertyName = tDuDennik.Fields.Vydaj.PropertyName
            SetTypChyby()
        End Sub

        Private Sub SetTypChyby()
            Sprava = "Výdavok"
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User2
        End Sub

        Public Overrides Function Validacia(ByVal BussinessObjekt As ObneDor.Fw.Data.XPObjectObneDor) As Boolean
            ' The reset is needed here because KontrolaVydajPrijem may have left the Critical
            ' message from an earlier call.
            SetTypChyby()
            Dim ltDuDennik As tDuDennik
            ltDuDennik = DirectCast(BussinessObjekt, tDuDennik)
            'Kontrola vydaje ci nie je naplneny aj prijem
            ValidatorDuDennik.KontrolaVydajPrijem(ltDuDennik, Me)

            ' Vydaj 30 returns False with User2 "Výdavok"; Vydaj 0 returns True whatever Prijem
            ' holds.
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
            PropertyName = tDuDennik.Fields.Prijem.PropertyName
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
            'Kontrola prijmu ci nie je naplneny aj vydaj
            ValidatorDuDennik.KontrolaVydajPrijem(ltDuDennik, Me)
            ' Prijem 120 returns False with User1 "Príjem", or with Critical if Vydaj is also
            ' non-zero; Prijem 0 returns True.
            If ltDuDennik.Prijem <> 0 Then
                Return False
            End If
            Return True
        End Function
    End Class
End Class
