' Partial persistent class on XpoDu; it can only be created with a UnitOfWorkDu session.
Partial Public Class tDuOpakovanaUdalost
    Inherits XpoDu

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

End Class
