' Part of the replacement for the maker's framework ObneDor.Fw (data side): validators and their rules.
Imports DevExpress.XtraEditors.DXErrorProvider

Namespace ObneDor.Fw.Data

    Public MustInherit Class ValidacnePravidlo
        ''' <summary>The property checked; a trailing "!" means the reference itself.</summary>
        Public Property PropertyName As String
        Public Property Sprava As String
        Public Property TypChyby As ErrorType
        ''' <summary>The value a new object starts with, when not Nothing.</summary>
        Public Property DefaultPropertyValue As Object

        Public MustOverride Function Validacia(ByVal BussinessObjekt As XPObjectObneDor) As Boolean

        Friend Function Kopia() As ValidacnePravidlo
            Return DirectCast(MemberwiseClone(), ValidacnePravidlo)
        End Function
    End Class

    Public Class ValidatorBase
        Public ReadOnly Property Pravidla As New List(Of ValidacnePravidlo)

        Public Overridable Sub Init()
        End Sub

        Public Sub PridajPravidlo(ByVal lPravidlo As ValidacnePravidlo, ByVal lValidator As ValidatorBase)
            lValidator.Pravidla.Add(lPravidlo)
        End Sub

        ''' <summary>
        ''' Copies of the rules the object fails, with the message and type each one set while checking.
        ''' </summary>
        Public Function Validuj(ByVal lObjekt As XPObjectObneDor) As List(Of ValidacnePravidlo)
            Dim lChyby As New List(Of ValidacnePravidlo)
            For Each lPravidlo As ValidacnePravidlo In Pravidla
                If Not lPravidlo.Validacia(lObjekt) Then lChyby.Add(lPravidlo.Kopia())
            Next
            Return lChyby
        End Function
    End Class

    ''' <summary>
    ''' Keeps one validator per class: the first one registered of each validator type, initialised once.
    ''' </summary>
    Public Class ValidatorGlobal
        Private Shared ReadOnly _validatory As New Dictionary(Of Type, ValidatorBase)

        Public Shared Function PridajValidator(ByVal lValidator As ValidatorBase) As ValidatorBase
            SyncLock _validatory
                Dim lExistujuci As ValidatorBase = Nothing
                If _validatory.TryGetValue(lValidator.GetType(), lExistujuci) Then Return lExistujuci
                lValidator.Init()
                _validatory(lValidator.GetType()) = lValidator
                Return lValidator
            End SyncLock
        End Function
    End Class

End Namespace
