' Part of the replacement for the maker's framework ObneDor.Fw (data side): bringing a data file up to the version the program needs.
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.DXErrorProvider

Namespace ObneDor.Fw.Data

    Public Enum eDruhKonverzie
        Iné
    End Enum

    ''' <summary>
    ''' Runs the structure update, the first filling of a new data file, the data every start needs, then each version step
    ''' above the stored version up to PotrebnaVerzia, and stores the version reached.
    ''' </summary>
    Public Class Konverzie
        Public Sub New(ByVal lAplikaciaData As AplikaciaData, ByVal lPotrebnaVerzia As Integer)
            oAplikaciaData = lAplikaciaData
            PotrebnaVerzia = lPotrebnaVerzia
        End Sub

        Protected ReadOnly Property oAplikaciaData As AplikaciaData
        Public ReadOnly Property PotrebnaVerzia As Integer
        Public Property AktualnaVerziaDat As Integer
        Public Property JeChybaPriKonverze As Boolean

        Public Sub Konvertuj()
            Dim lUow As New UnitOfWorkSun(oAplikaciaData)
            Dim lVerzia As VerziaDat = lUow.FindObject(Of VerziaDat)(Nothing)
            If lVerzia IsNot Nothing Then AktualnaVerziaDat = lVerzia.Cislo

            AktualizujStrukturu()
            If lVerzia Is Nothing Then InicializaciaDat()
            CoVytvorPoradie()

            For i As Integer = AktualnaVerziaDat + 1 To PotrebnaVerzia
                Dim lKonverzia As KonverzBase = RozhodniVerziuKonverzie(i)
                If lKonverzia IsNot Nothing Then lKonverzia.Konvertuj()
            Next

            If lVerzia Is Nothing Then lVerzia = New VerziaDat(lUow)
            lVerzia.Cislo = Math.Max(AktualnaVerziaDat, PotrebnaVerzia)
            lUow.CommitChanges()
            AktualnaVerziaDat = lVerzia.Cislo
        End Sub

        Public Overridable Sub AktualizujStrukturu()
            Call New UnitOfWorkSun(oAplikaciaData).UpdateSchema()
        End Sub

        Public Overridable Sub InicializaciaDat()
        End Sub

        Public Overridable Sub CoVytvorPoradie()
        End Sub

        Public Overridable Function RozhodniVerziuKonverzie(ByVal akeCislo As Integer) As KonverzBase
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' One version step: its rules run in order; a rule that fails with a Critical type stops the conversion with its message.
    ''' </summary>
    Public Class KonverzBase
        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            oAplikaciaData = lAplikaciaData
        End Sub

        Protected ReadOnly Property oAplikaciaData As AplikaciaData
        Public ReadOnly Property Pravidla As New List(Of KonverznePravidlo)

        Public Overridable Sub InicializaciaPravidiel()
        End Sub

        Public Sub PridajPravidlo(ByVal lPravidlo As KonverznePravidlo, ByVal lKonverzia As KonverzBase)
            lKonverzia.Pravidla.Add(lPravidlo)
        End Sub

        Public Sub Konvertuj()
            InicializaciaPravidiel()
            For Each lPravidlo As KonverznePravidlo In Pravidla
                If lPravidlo.Validacia() AndAlso Not lPravidlo.Konvertuj() AndAlso lPravidlo.TypChyby = ErrorType.Critical Then
                    Throw New InvalidOperationException(lPravidlo.Sprava)
                End If
            Next
        End Sub
    End Class

    Public MustInherit Class KonverznePravidlo
        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            oAplikaciaData = lAplikaciaData
        End Sub

        Protected ReadOnly Property oAplikaciaData As AplikaciaData
        Public Property Druh As eDruhKonverzie
        Public Property Sprava As String
        Public Property TypChyby As ErrorType

        Public ReadOnly Property KonvertorName As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        Public MustOverride Function Validacia() As Boolean
        Public MustOverride Function Konvertuj() As Boolean
    End Class

    ''' <summary>
    ''' The version of the data file, one row.
    ''' </summary>
    Public Class VerziaDat
        Inherits XPObjectObneDor

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Private _cislo As Integer
        Public Property Cislo As Integer
            Get
                Return _cislo
            End Get
            Set(ByVal value As Integer)
                SetPropertyValue("Cislo", _cislo, value)
            End Set
        End Property
    End Class

End Namespace
