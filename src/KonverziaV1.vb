''' <summary>
''' Defines a conversion built on KonverzBase that registers one nested rule during rule
''' initialization. The rule is marked critical, with a message built from KonvertorName, and both
''' its Validacia and Konvertuj return True.
''' </summary>
Public Class KonverziaV1
    Inherits ObneDor.Fw.Data.KonverzBase

    Public Sub New(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        MyBase.New(lAplikaciaData)
    End Sub

    Public Overrides Sub InicializaciaPravidiel()
        MyBase.InicializaciaPravidiel()

        ' The rule is added only when base initialization left the list empty, so a repeat call
        ' adds no duplicate.
        If Me.Pravidla.Count = 0 Then
            PridajPravidlo(New KonverznePravidloZmena1(oAplikaciaData), Me)
        End If
    End Sub

    Public Class KonverznePravidloZmena1
        Inherits ObneDor.Fw.Data.KonverznePravidlo

        Public Sub New(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
            MyBase.New(lAplikaciaData)
            Druh = ObneDor.Fw.Data.eDruhKonverzie.Iné
            Sprava = String.Format("Konverzie {0} na tabulke neprebehla", KonvertorName)
            TypChyby = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical
        End Sub

        Public Overrides Function Validacia() As Boolean
            Return True
        End Function

        Public Overrides Function Konvertuj() As Boolean
            Return True

        End Function
    End Class
End Class
