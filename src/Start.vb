' Entry point: it builds the application data with automatic database start, wraps it in
' AplikaciaWinDu and starts it with frmMDI.
Option Strict On
Option Explicit On

Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Base
Module Start
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Sub Main()
        Dim dat As AplikaciaDataDu
        Dim app As AplikaciaWinDu

        dat = New AplikaciaDataDu(eAplikaciaTyp.DomaceUctovnictvo)
        dat.AutoDatabaseStart = New ObneDor.Fw.Base.DatabaseAutoStart("DomaceUctovnictvo", "DomaceUctovnictvo")
        app = New AplikaciaWinDu(dat)
        app.Start(New frmMDI)
    End Sub
End Module
