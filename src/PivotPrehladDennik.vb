' Specializes PivotPrehladBase by binding its DataSource to a server-side collection of tDuDennik
' records read through the unit of work. Data preparation is left to the base class.
Option Strict On
Option Explicit On

Imports ObneDor.Fw
Imports ObneDor.Fw.Base
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win
Imports DevExpress.Xpo
Imports DevExpress.XtraLayout


Friend Class PivotPrehladDennik
    Inherits PivotPrehladBase

    Public Sub New(ByVal volacieokno As bXtraForm, ByVal luow As UnitOfWorkSun, _
                   ByVal lname As String, ByVal lParentFormName As String, ByVal lNazovOkna As String)
        MyBase.New(volacieokno, luow, lname, lParentFormName, lNazovOkna)

        ' This runs after MyBase.New, so Me.uow is whatever the base constructor set up.
        Me.DataSource = New XPServerCollectionSourceSun(Me.uow, GetType(tDuDennik))

    End Sub

    Public Overrides Sub PripravData()
        MyBase.PripravData()

    End Sub

End Class
