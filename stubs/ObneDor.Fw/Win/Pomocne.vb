' Part of the replacement for the maker's framework ObneDor.Fw (window side): messages, text window, number formats, system information, remote help and the update check.
Imports System.Configuration
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>Messages to the user.</summary>
    Public Class Info
        Public Shared Sub Vystraha(ByVal lText As String)
            MessageBox.Show(lText, "Upozornenie", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        Public Shared Sub Oznam(ByVal lText As String)
            MessageBox.Show(lText, "Oznam", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        Public Shared Function Otazka(ByVal lText As String) As Boolean
            Return MessageBox.Show(lText, "Otázka", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        End Function

        ''' <summary>A window showing a longer text that can be read and copied.</summary>
        Public Shared Sub ZobrazitText(ByVal lNadpis As String, ByVal lText As String)
            Using lOkno As New Form With {.Text = lNadpis, .ClientSize = New Size(560, 380), .StartPosition = FormStartPosition.CenterParent,
                                          .MinimizeBox = False, .ShowInTaskbar = False}
                Dim lTextBox As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False,
                                                  .Dock = DockStyle.Fill, .Text = lText.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf),
                                                  .Font = New Font(FontFamily.GenericMonospace, 9)}
                Dim lZavriet As New Button With {.Text = "Zavrieť", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                lOkno.Controls.Add(lTextBox)
                lOkno.Controls.Add(lZavriet)
                lOkno.AcceptButton = lZavriet
                lOkno.CancelButton = lZavriet
                lTextBox.Select(0, 0)
                lOkno.ShowDialog()
            End Using
        End Sub
    End Class

    ''' <summary>Number formats of editors.</summary>
    Public Class SpolFun
        ''' <summary>The format of a number with the given count of decimal places, e.g. "N2".</summary>
        Public Shared Function NastavFormatCisla(ByVal lDesatinneMiesta As Integer) As String
            Return "N" & lDesatinneMiesta.ToString()
        End Function

        ''' <summary>Shows and edits the editor's value in the given format.</summary>
        Public Shared Sub nastavFormat(ByVal lEditor As DevExpress.XtraEditors.TextEdit, ByVal lFormat As String, ByVal lTyp As DevExpress.Utils.FormatType)
            lEditor.Properties.DisplayFormat.FormatType = lTyp
            lEditor.Properties.DisplayFormat.FormatString = lFormat
            lEditor.Properties.EditFormat.FormatType = lTyp
            lEditor.Properties.EditFormat.FormatString = lFormat
        End Sub
    End Class

    ''' <summary>A description of the program, its folders, its database and the system it runs on.</summary>
    Public Class SystemoveInfo
        Public Shared Function Vrat(ByVal lAplikaciaData As AplikaciaData) As String
            Dim sb As New StringBuilder
            Dim lMono As Type = Type.GetType("Mono.Runtime")
            Dim lRuntime As String = ".NET Framework " & Environment.Version.ToString()
            If lMono IsNot Nothing Then
                lRuntime = "Mono " & CStr(lMono.GetMethod("GetDisplayName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing))
            End If
            sb.AppendLine("Program:            " & lAplikaciaData.NazovAplikacie)
            sb.AppendLine("Verzia:             " & AplikaciaWin.Verzia.Projekt())
            sb.AppendLine("Dátum verzie:       " & ObneDor.Fw.Base.Subory.ProgramVerziaDatum(Application.ExecutablePath))
            sb.AppendLine("Spustený súbor:     " & Application.ExecutablePath)
            sb.AppendLine()
            sb.AppendLine("Adresár programu:   " & lAplikaciaData.Cesty.Adresar)
            sb.AppendLine("Adresár dát:        " & lAplikaciaData.Cesty.Data)
            If lAplikaciaData.AktualneDatoveProstredie IsNot Nothing Then
                sb.AppendLine("Databáza:           " & lAplikaciaData.AktualneDatoveProstredie.Databaza)
                sb.AppendLine("Dátový súbor:       " & lAplikaciaData.AktualneDatoveProstredie.Subor)
            End If
            sb.AppendLine()
            sb.AppendLine("Používateľ:         " & Environment.UserName)
            sb.AppendLine("Počítač:            " & Environment.MachineName)
            sb.AppendLine("Operačný systém:    " & Environment.OSVersion.ToString())
            sb.AppendLine("64-bitový systém:   " & If(Environment.Is64BitOperatingSystem, "áno", "nie"))
            sb.AppendLine("Runtime:            " & lRuntime)
            sb.AppendLine("Jazyk:              " & If(Globalization.CultureInfo.CurrentCulture.Name = "", "invariantný", Globalization.CultureInfo.CurrentCulture.Name))
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>The settings of the program's own .config: the one beside the assembly of its application data, also when a host runs it.</summary>
    Friend Module Nastavenia
        Public Function Citaj(ByVal lAplikaciaData As AplikaciaData, ByVal lKluc As String) As String
            Return ConfigurationManager.OpenExeConfiguration(lAplikaciaData.GetType().Assembly.Location).AppSettings.Settings(lKluc)?.Value
        End Function
    End Module

    Public Enum eVzdialenaPomoc
        TeamViewer
    End Enum

    ''' <summary>
    ''' Starts the remote-support program whose path is the setting "VzdialenaPomoc" of the program's .config
    ''' (a relative path is taken from the program's folder).
    ''' </summary>
    Public Class VzdialenaPomoc
        Private ReadOnly _aplikaciaData As AplikaciaData

        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            _aplikaciaData = lAplikaciaData
        End Sub

        Public Sub Spust(ByVal lTyp As eVzdialenaPomoc)
            Dim lCesta As String = Nastavenia.Citaj(_aplikaciaData, "VzdialenaPomoc")
            If Not String.IsNullOrEmpty(lCesta) AndAlso Not Path.IsPathRooted(lCesta) Then lCesta = Path.Combine(_aplikaciaData.Cesty.Adresar, lCesta)
            If String.IsNullOrEmpty(lCesta) OrElse Not File.Exists(lCesta) Then
                Info.Vystraha(String.Format("Program vzdialenej pomoci ({0}) sa nenašiel.{1}{2}", lTyp, Environment.NewLine, lCesta))
                Exit Sub
            End If
            Process.Start(New ProcessStartInfo(lCesta) With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(lCesta)})
        End Sub
    End Class

    ''' <summary>
    ''' The update check: reads UpgradeXml from WwwDownload (the setting "WwwDownload" of the program's .config replaces it),
    ''' a file &lt;Aktualizacia&gt;&lt;Verzia&gt;1.1.0&lt;/Verzia&gt;&lt;Subor&gt;SETUP_DU_FULL.exe&lt;/Subor&gt;&lt;/Aktualizacia&gt;,
    ''' and compares its version with the program's.
    ''' </summary>
    Public Class AktualizaciaZWebu
        Implements IDisposable

        Private ReadOnly _aplikaciaWin As AplikaciaWin
        Private _webClient As New WebClient With {.Encoding = Encoding.UTF8}
        Private _novaVerzia As Version
        Private _subor As String

        Public Sub New(ByVal lAplikaciaWin As AplikaciaWin)
            _aplikaciaWin = lAplikaciaWin
        End Sub

        Public ReadOnly Property WwwDownload As String
            Get
                Dim lNastavenie As String = Nastavenia.Citaj(_aplikaciaWin.AplikaciaData, "WwwDownload")
                Return If(String.IsNullOrEmpty(lNastavenie), _aplikaciaWin.AplikaciaData.WwwDownload, lNastavenie)
            End Get
        End Property

        Private ReadOnly Property Adresa As String
            Get
                Return WwwDownload.TrimEnd("/"c) & "/" & _aplikaciaWin.AplikaciaData.UpgradeXml
            End Get
        End Property

        ''' <summary>Reads the newest version from the web; with lZobrazitChybu an unreachable server is reported at once.</summary>
        Public Function KontrolaAktualizacie(ByVal lZobrazitChybu As Boolean) As Boolean
            _novaVerzia = Nothing
            Try
                Dim lXml As XDocument = XDocument.Parse(_webClient.DownloadString(Adresa))
                _novaVerzia = New Version(lXml.Root.Element("Verzia").Value.Trim())
                _subor = lXml.Root.Element("Subor")?.Value.Trim()
            Catch ex As Exception
                If lZobrazitChybu Then Info.Vystraha(String.Format("Informácie o aktualizácii sa nepodarilo načítať z {0}.{1}{2}", Adresa, Environment.NewLine, ex.Message))
                Return False
            End Try
            Return JeNovsia()
        End Function

        Private Function JeNovsia() As Boolean
            Return _novaVerzia IsNot Nothing AndAlso _novaVerzia > New Version(AplikaciaWin.Verzia.Projekt())
        End Function

        ''' <summary>Tells the result of the check: a newer version with its download, or (with lAjAktualna) that the program is up to date.</summary>
        Public Sub ZobrazFormAktualizacie(ByVal lAjAktualna As Boolean)
            If _novaVerzia Is Nothing Then Exit Sub
            If JeNovsia() Then
                Dim lStiahnut As String = WwwDownload.TrimEnd("/"c) & "/" & _subor
                Info.ZobrazitText("Aktualizácia programu", String.Format(
                    "Je k dispozícii nová verzia programu {0}: {1}{5}Vaša verzia: {2}{5}{5}Na stiahnutie: {3}{5}{4}",
                    _aplikaciaWin.AplikaciaData.NazovAplikacie, _novaVerzia.ToString(), AplikaciaWin.Verzia.Projekt(), _subor, lStiahnut, Environment.NewLine))
            ElseIf lAjAktualna Then
                Info.Oznam(String.Format("Máte aktuálnu verziu programu ({0}).", AplikaciaWin.Verzia.Projekt()))
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _webClient?.Dispose()
            _webClient = Nothing
        End Sub
    End Class

End Namespace
