Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports ObneDor.Fw.Base

''' <summary>
''' Runs the program's windows as a user meets them: the start chain of Start.Main, and message boxes answered with their first button.
''' </summary>
Public Module Okna
    ''' <summary>
    ''' Starts the program as Start.Main does (AplikaciaDataDu, AplikaciaWinDu, frmMDI), runs lAkcia once the main window is shown, then ends it.
    ''' </summary>
    Public Sub SpustiProgram(ByVal lAkcia As Action(Of frmMDI))
        Dim lData As New AplikaciaDataDu(eAplikaciaTyp.DomaceUctovnictvo)
        lData.AutoDatabaseStart = New DatabaseAutoStart("DomaceUctovnictvo", "DomaceUctovnictvo")
        Dim lMdi As New frmMDI
        Dim lChyba As ExceptionDispatchInfo = Nothing
        AddHandler lMdi.Shown, Sub() lMdi.BeginInvoke(New Action(Sub()
                                                                     Try
                                                                         lAkcia(lMdi)
                                                                     Catch ex As Exception
                                                                         lChyba = ExceptionDispatchInfo.Capture(ex)
                                                                     End Try
                                                                     lMdi.Close()
                                                                 End Sub))
        Call New AplikaciaWinDu(lData).Start(lMdi)
        lChyba?.Throw()
    End Sub

    ''' <summary>
    ''' Runs lAkcia, answering every message box it opens with its first button (OK or Yes); returns their texts.
    ''' </summary>
    Public Function Spravy(ByVal lAkcia As Action) As List(Of String)
        Dim lTexty As New List(Of String)
        Dim lCasovac As New Timer With {.Interval = 100}
        AddHandler lCasovac.Tick, Sub()
                                      For Each lOkno As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If lOkno.GetType().Name <> "MessageBoxForm" Then Continue For
                                          lTexty.Add(CStr(lOkno.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lOkno)))
                                          lOkno.Controls.OfType(Of Button)().First().PerformClick()
                                      Next
                                  End Sub
        lCasovac.Start()
        Try
            lAkcia()
        Finally
            lCasovac.Stop()
        End Try
        Return lTexty
    End Function
End Module
