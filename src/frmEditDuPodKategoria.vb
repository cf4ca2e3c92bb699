' Detail edit form built on _frmEditDetail that binds one text field to "Nazov", then calls
' InitPanels.
Imports ObneDor.Fw.Base
Imports ObneDor.Fw.Win

Public Class frmEditDuPodKategoria
    Inherits ObneDor.Fw.Win._frmEditDetail

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Sub New(ByVal EDP As EditDetailParametre)
        MyBase.New(EDP)

        InitializeComponent()
        ' Binding runs only in this constructor and after InitializeComponent; the parameterless
        ' constructor never binds.
        InitProperties()

    End Sub

    Private Sub InitProperties()

        BindXpoTextEdit(BTextEditNazov, "Nazov")

        InitPanels()
    End Sub


End Class
