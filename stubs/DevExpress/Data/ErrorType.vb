' Stand-in for DevExpress: the error types of DXErrorProvider, kept here so that the data side can name them without the editors.
Namespace DevExpress.XtraEditors.DXErrorProvider
    Public Enum ErrorType
        None
        Information
        Warning
        Critical
        User1
        User2
        User3
    End Enum
End Namespace
