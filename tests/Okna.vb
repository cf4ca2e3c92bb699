Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports ObneDor.Fw.Base

''' <summary>
''' Runs the program's windows as a user meets them: the start chain of Start.Main, menu and tool-bar clicks, modal windows
''' filled in by a handler, and message boxes answered with their first button.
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

    ''' <summary>Clicks the menu or tool-bar item reached by these captions inside lOkno.</summary>
    Public Sub Klikni(ByVal lOkno As Control, ByVal ParamArray lCesta() As String)
        Polozka(lOkno, lCesta).PerformClick()
    End Sub

    ''' <summary>The menu or tool-bar item reached by these captions inside lOkno.</summary>
    Public Function Polozka(ByVal lOkno As Control, ByVal ParamArray lCesta() As String) As ToolStripItem
        Dim lPolozky As IEnumerable(Of ToolStripItem) = Pasy(lOkno).SelectMany(Function(p) p.Items.Cast(Of ToolStripItem)())
        Dim lPolozka As ToolStripItem = Nothing
        For Each lText As String In lCesta
            lPolozka = lPolozky.First(Function(p) p.Text = lText)
            If TypeOf lPolozka Is ToolStripDropDownItem Then lPolozky = DirectCast(lPolozka, ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripItem)()
        Next
        Return lPolozka
    End Function

    ''' <summary>Clicks with the left mouse button at lBod of lOvladac, as the mouse does: down, up, click.</summary>
    Public Sub KlikniMysou(ByVal lOvladac As Control, ByVal lBod As Point)
        Dim lArgs As New MouseEventArgs(MouseButtons.Left, 1, lBod.X, lBod.Y, 0)
        For Each lMetoda As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(Control).GetMethod(lMetoda, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lOvladac, {lArgs})
        Next
    End Sub

    ''' <summary>The first point of the nav bar that its hit info describes as lPodmienka says.</summary>
    Public Function BodNavBaru(ByVal lNavBar As DevExpress.XtraNavBar.NavBarControl, ByVal lPodmienka As Func(Of DevExpress.XtraNavBar.NavBarHitInfo, Boolean)) As Point
        For y As Integer = 0 To lNavBar.Height Step 2
            Dim lBod As New Point(40, y)
            If lPodmienka(lNavBar.CalcHitInfo(lBod)) Then Return lBod
        Next
        Throw New InvalidOperationException("Nav bar point not found")
    End Function

    ''' <summary>The rows a panel's grid shows.</summary>
    Public Function Riadky(ByVal lPanel As ObneDor.Fw.Win.uPanelGrid) As List(Of Object)
        Return Enumerable.Range(0, lPanel.GridView.RowCount).Select(Function(i) lPanel.GridView.GetRow(i)).ToList()
    End Function

    ''' <summary>The marker beside an editor as the user sees it: its type and text ("" when none).</summary>
    Public Function Znacka(ByVal f As ObneDor.Fw.Win._frmEditDetail, ByVal lEditor As Control) As String
        Dim lChyby = DirectCast(GetType(ObneDor.Fw.Win._frmEditDetail).GetField("_chyby", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), IDictionary)
        For Each lProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider In lChyby.Values
            If lProvider.GetError(lEditor) <> "" Then Return lProvider.GetErrorType(lEditor).ToString() & ":" & lProvider.GetError(lEditor)
        Next
        Return ""
    End Function

    ''' <summary>Clicks the nav-bar link with this caption where the bar draws it.</summary>
    Public Sub KlikniOdkaz(ByVal lNavBar As DevExpress.XtraNavBar.NavBarControl, ByVal lText As String)
        KlikniMysou(lNavBar, BodNavBaru(lNavBar, Function(h) h.Link IsNot Nothing AndAlso h.Link.Caption = lText))
    End Sub

    ''' <summary>Presses the button with this caption inside lOkno.</summary>
    Public Sub Stlac(ByVal lOkno As Control, ByVal lText As String)
        Tlacidla(lOkno).First(Function(b) b.Text = lText).PerformClick()
    End Sub

    Private Function Tlacidla(ByVal lOkno As Control) As IEnumerable(Of Button)
        Return lOkno.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is Button, {DirectCast(c, Button)}, Tlacidla(c)))
    End Function

    Private Function Pasy(ByVal lOkno As Control) As IEnumerable(Of ToolStrip)
        Return lOkno.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is ToolStrip, {DirectCast(c, ToolStrip)}, Pasy(c)))
    End Function

    ''' <summary>
    ''' Runs lAkcia; each window of type T it opens is handed to lObsluha, and every message box is answered with its first
    ''' button (OK or Yes). Returns the texts of the message boxes.
    ''' </summary>
    Public Function SOknom(Of T As Form)(ByVal lObsluha As Action(Of T), ByVal lAkcia As Action) As List(Of String)
        Dim lTexty As New List(Of String)
        Dim lObsluzene As New HashSet(Of Form)
        Dim lCasovac As New Timer With {.Interval = 100}
        AddHandler lCasovac.Tick, Sub()
                                      For Each lOkno As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If Not lObsluzene.Add(lOkno) Then Continue For
                                          If lOkno.GetType().Name = "MessageBoxForm" Then
                                              lTexty.Add(CStr(lOkno.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lOkno)))
                                              lOkno.Controls.OfType(Of Button)().First().PerformClick()
                                          ElseIf TypeOf lOkno Is T Then
                                              lObsluha(DirectCast(lOkno, T))
                                          End If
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

    ''' <summary>Runs lAkcia, answering its message boxes with their first button; returns their texts.</summary>
    Public Function Spravy(ByVal lAkcia As Action) As List(Of String)
        Return SOknom(Of Form)(Sub(f)
                               End Sub, lAkcia)
    End Function
End Module
