''' <summary>
''' Windows-side application object for the home accounting program, built on the framework's
''' AplikaciaWin. Start shows a splash window and hands it to the main MDI window before the base
''' startup runs. InicializujData runs the base initialization and binds each entity type to its
''' edit and grid forms. It then runs KonverzieDu over the application data and subscribes to the
''' shared DXErrorProvider.GetErrorIcon event. The handler for that event maps three user error
''' types to icons cached in this instance.
''' </summary>
Public Class AplikaciaWinDu
    Inherits ObneDor.Fw.Win.AplikaciaWin

    ''' <summary>
    ''' Images are read from resources once per instance and reused on every icon request.
    ''' </summary>
    Private _iconPlus As Image = My.Resources.plus
    Private _iconMinus As Image = My.Resources.minus
    Private _iconOpakovanaUdalost As Image = My.Resources.OpakovanePlatby_16x16

    Public Sub New(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        MyBase.New(lAplikaciaData)
    End Sub

    Public Overloads Sub Start(ByVal HlavneOknoMDI As ObneDor.Fw.Win.bMDIMain)
        ' SplashScreen already displays the window, so it is visible while the base startup runs.
        HlavneOknoMDI.Splash = SplashScreen()
        MyBase.Start(HlavneOknoMDI)
    End Sub

    Public Overrides Sub InicializujData()
        MyBase.InicializujData()
        InicializujEditForm()

        'Vykonanie konverzii
        Dim lKonverzie As New KonverzieDu(AplikaciaData)
        ' Conversions run only after the base initialization and form bindings are in place.
        lKonverzie.Konvertuj()

        'Vlastne ikony pre Error hlasky
        AddHandler DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.GetErrorIcon, AddressOf DXErrorProvider_GetErrorIcon
    End Sub

    Private Sub DXErrorProvider_GetErrorIcon(ByVal e As DevExpress.XtraEditors.DXErrorProvider.GetErrorIconEventArgs)
        ' Error types other than User1, User2 and User3 leave e.ErrorIcon as it came in.
        If e.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User1 Then
            e.ErrorIcon = _iconPlus
        End If
        If e.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User2 Then
            e.ErrorIcon = _iconMinus
        End If
        If e.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.User3 Then
            e.ErrorIcon = _iconOpakovanaUdalost
        End If

    End Sub

    Private Sub InicializujEditForm()
        'Naviazanie objektu s nazvom EditFormu
        tDuDennik.EditForm = GetType(frmEditDuDennik)
        tDuDennik.GridForm = GetType(frmGridDuDennik)

        tDuPreddefinovana.EditForm = GetType(frmEditDuPreddefinovane)
        tDuPreddefinovana.GridForm = GetType(frmGridDuPreddefinovane)

        tDuOsoba.EditForm = GetType(frmEditDuOsoba)
        tDuOsoba.GridForm = GetType(frmGridDuOsoby)

        tDuKategoria.EditForm = GetType(frmEditDuHlavnaKategoria)
        tDuKategoria.GridForm = GetType(frmGridDuKategoria)

        tDuPodKategoria.EditForm = GetType(frmEditDuPodKategoria)
        ' Subcategories reuse the same grid form as main categories.
        tDuPodKategoria.GridForm = GetType(frmGridDuKategoria)

        tDuUcet.EditForm = GetType(frmEditDuUcet)
        tDuUcet.GridForm = GetType(frmGridDuUcet)

        tDuMesacnaPlatba.EditForm = GetType(frmEditDuMesacnaPlatba)
        tDuMesacnaPlatba.GridForm = GetType(frmGridDuMesacnePlatby)

        tDuPozicka.EditForm = GetType(frmEditDuPozicka)
        tDuPozicka.GridForm = GetType(frmGridDuPozicka)
    End Sub
    ''' <summary>
    ''' Income is 1 and expense is -1.
    ''' </summary>
    Public Enum eTypPlatby
        Príjem = 1
        Výdavok = -1
    End Enum

    Public Enum eTypPozicky
        Prijatá = 0
        Poskytnutá = 1
    End Enum

    Public Shared Function SplashScreen(Optional ByVal Text As String = "") As frmSplash
        'Zobraz okno
        Dim lSplash As New frmSplash
        lSplash.Zobraz()
        Return lSplash
    End Function


End Class
