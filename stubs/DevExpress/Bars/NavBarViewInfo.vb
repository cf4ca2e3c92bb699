' Stand-in for DevExpress DevExpress.XtraNavBar.ViewInfo: the view kinds a nav bar can be given (one look here).
Namespace DevExpress.XtraNavBar.ViewInfo

    Partial Public Class BaseViewInfoRegistrator
    End Class

    Partial Public Class SkinExplorerBarViewInfoRegistrator
        Inherits BaseViewInfoRegistrator
    End Class

End Namespace
