' Part of the replacement for the maker's framework ObneDor.Fw (window side): the base of the program's windows and of its MDI main window.
Imports System.Windows.Forms
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>
    ''' A window of the program, knowing the application object it belongs to.
    ''' </summary>
    Public Class bXtraForm
        Inherits Form

        Public Sub New()
        End Sub

        Public Sub New(ByVal lAplikaciaWin As AplikaciaWin)
            AplikaciaWin = lAplikaciaWin
        End Sub

        Public Sub New(ByVal lAplikaciaWin As AplikaciaWin, ByVal lGridFormParametre As GridFormParametre)
            Me.New(lAplikaciaWin)
        End Sub

        Public Property AplikaciaWin As AplikaciaWin

        Public ReadOnly Property AplikaciaData As AplikaciaData
            Get
                Return AplikaciaWin?.AplikaciaData
            End Get
        End Property

        ''' <summary>Whether the window takes the newer layout; kept as set.</summary>
        Public Property LayNewPouzit As Boolean
    End Class

    ''' <summary>
    ''' The MDI main window: its children are shown as tabs by BXtraTabbedMdiManagerMain.
    ''' </summary>
    Public Class bMDIMain
        Inherits bXtraForm

        Public Sub New()
            IsMdiContainer = True
            BXtraTabbedMdiManagerMain = New DevExpress.XtraTabbedMdi.XtraTabbedMdiManager()
            BXtraTabbedMdiManagerMain.MdiParent = Me
        End Sub

        ''' <summary>The splash window, closed by the main window once it is shown.</summary>
        Public Property Splash As Form

        ''' <summary>
        ''' Not raised for a main window closed while loading (Application.Exit from Load when the password is refused), as in .NET;
        ''' Mono raises it, and a handler's DoEvents then takes the quit message, so the program would run on without a window.
        ''' </summary>
        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            If Not IsDisposed Then MyBase.OnShown(e)
        End Sub

        Protected Friend WithEvents BXtraTabbedMdiManagerMain As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    End Class

End Namespace
