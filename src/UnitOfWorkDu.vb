''' <summary>
''' Unit of work for this program's data; it adds nothing of its own, and both constructors only
''' pass their arguments on to UnitOfWorkSun.
''' </summary>
Public Class UnitOfWorkDu
    Inherits ObneDor.Fw.Data.UnitOfWorkSun

    Public Sub New(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        MyBase.New(lAplikaciaData)
    End Sub

    Public Sub New(ByVal layer As DevExpress.Xpo.IDataLayer, ByVal ParamArray disposeOnDisconnect() As IDisposable)
        MyBase.New(layer, disposeOnDisconnect)
    End Sub
End Class
