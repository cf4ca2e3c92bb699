''' <summary>
''' Edit form whose parameterized constructor binds BTextEditNazov to the edited object's Nazov
''' property, then sets UPanelGridPodkategorie to edit its PodKategorie collection through
''' frmEditDuPodKategoria.
''' </summary>
Public Class frmEditDuHlavnaKategoria

#Region " Konstruktory "

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal EDP As ObneDor.Fw.Win.EditDetailParametre)
        MyBase.New(EDP)
        InitializeComponent()
        ' Runs after InitializeComponent so the controls it binds already exist; the parameterless
        ' constructor skips this binding.
        InitProperties()
    End Sub
#End Region

#Region " Metody "
    Private Sub InitProperties()
        BindXpoTextEdit(BTextEditNazov, "Nazov")
        InitPanels()
    End Sub

    Public Overrides Sub InitPanels()
        UPanelGridPodkategorie.InitAsChildEdit(EditObject, "PodKategorie", GetType(frmEditDuPodKategoria), Me.AplikaciaWin)
    End Sub

#End Region

End Class
