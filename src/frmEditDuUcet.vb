Public Class frmEditDuUcet

	Sub New()

		' Tato metóda je požadovaná pre Windows Form designéra.
		InitializeComponent()

	End Sub

	Sub New(ByVal EDP As ObneDor.Fw.Win.EditDetailParametre)
		MyBase.New(EDP)
		' Pridaj ľubovoľný kód inicializácie za InitializeComponent()
		InitializeComponent()
		' Only this constructor binds the name field; the parameterless one leaves it unbound.
		InitProperties()

	End Sub

	Private Sub InitProperties()
		BindXpoTextEdit(BTextEditNazov, "Nazov")
		InitPanels()

	End Sub
End Class
