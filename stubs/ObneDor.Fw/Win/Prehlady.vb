' Part of the replacement for the maker's framework ObneDor.Fw (window side): printed reports with their preview, and pivot overviews.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.Data.Filtering.Helpers
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>The layouts shipped with the program: Layouts/&lt;name&gt;.xml beside it.</summary>
    Friend Module Rozlozenia
        Public Function Nacitaj(ByVal lNazov As String) As XElement
            Dim lSubor As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Layouts", lNazov & ".xml")
            Return If(File.Exists(lSubor), XDocument.Load(lSubor).Root, Nothing)
        End Function

        ''' <summary>A value as text: numbers with two decimals, dates, a reference as its LogString.</summary>
        Public Function Text(ByVal lHodnota As Object) As String
            If lHodnota Is Nothing Then Return ""
            If TypeOf lHodnota Is Decimal OrElse TypeOf lHodnota Is Double Then Return Convert.ToDecimal(lHodnota).ToString("N2")
            If TypeOf lHodnota Is DateTime Then Return If(CDate(lHodnota) = DateTime.MinValue, "", CDate(lHodnota).ToString("d.M.yyyy"))
            If TypeOf lHodnota Is Boolean Then Return If(CBool(lHodnota), "áno", "nie")
            If TypeOf lHodnota Is XPObjectObneDor Then Return DirectCast(lHodnota, XPObjectObneDor).LogString
            Return lHodnota.ToString()
        End Function
    End Module

    ''' <summary>
    ''' A printed report with its preview. With a layout Layouts/&lt;name&gt;.xml that has a Group, it lists the objects of the given
    ''' class (sorted by the group's Sort), each with its Field values and the rows of its Detail collection in the panel's visible
    ''' columns, with their sums; else it prints the panel's rows in its visible columns. The layout's Title heads the report.
    ''' </summary>
    Public Class ReportPrehladBase

        Private Enum eRiadok
            Nadpis
            Skupina
            Hlavicka
            Data
            Sucet
            Medzera
        End Enum

        Private Class Riadok
            Public Druh As eRiadok
            Public Bunky As String()
            Public Vpravo As Boolean()
        End Class

        Private ReadOnly _volajuce As Form
        Private ReadOnly _uow As Session
        Private ReadOnly _typ As Type
        Private ReadOnly _panel As uPanelGrid
        Private ReadOnly _nazov As String
        Private ReadOnly _riadky As New List(Of Riadok)
        Private ReadOnly _pismo As New Font("Arial", 8)
        Private ReadOnly _pismoTucne As New Font("Arial", 8, FontStyle.Bold)
        Private ReadOnly _pismoNadpis As New Font("Arial", 14, FontStyle.Bold)
        Private _titul As String
        Private _sirky As Single()
        Private _naSirku As Boolean
        Private _pozicia As Integer
        Private _strana As Integer

        Public Sub New(ByVal lVolajuce As Form, ByVal lUow As Session, ByVal lTyp As Type, ByVal lPanel As uPanelGrid, ByVal lNazov As String, ByVal lNazovPanela As String, ByVal lNazovFormulara As String)
            _volajuce = lVolajuce
            _uow = lUow
            _typ = lTyp
            _panel = lPanel
            _nazov = lNazov
        End Sub

        Public Sub New(ByVal lVolajuce As Form, ByVal lUow As Session, ByVal lPanel As uPanelGrid, ByVal lNazov As String, ByVal lNazovPanela As String, ByVal lNazovFormulara As String)
            Me.New(lVolajuce, lUow, Nothing, lPanel, lNazov, lNazovPanela, lNazovFormulara)
        End Sub

        Public Sub ShowPreviewReport()
            PripravRiadky()
            Using lDokument As New PrintDocument With {.DocumentName = _titul}
                AddHandler lDokument.BeginPrint, Sub()
                                                     _pozicia = 0
                                                     _strana = 0
                                                 End Sub
                AddHandler lDokument.PrintPage, Sub(s, e) e.HasMorePages = KresliStranu(e.Graphics, e.MarginBounds)
                If lDokument.PrinterSettings.IsValid Then
                    lDokument.DefaultPageSettings.Landscape = _naSirku
                    Using lNahlad As New PrintPreviewDialog With {.Document = lDokument, .Text = "Náhľad tlače - " & _titul, .WindowState = FormWindowState.Maximized}
                        lNahlad.ShowDialog(_volajuce)
                    End Using
                Else
                    ZobrazNahladBezTlaciarne()
                End If
            End Using
        End Sub

#Region "Content"

        Private Sub PripravRiadky()
            Dim lRozlozenie As XElement = Rozlozenia.Nacitaj(_nazov)
            _titul = If(lRozlozenie?.Attribute("Title")?.Value, _panel.FindForm()?.Text)
            _riadky.Clear()
            _riadky.Add(New Riadok With {.Druh = eRiadok.Nadpis, .Bunky = {_titul}})
            _riadky.Add(New Riadok With {.Druh = eRiadok.Medzera})
            Dim lStlpce = _panel.ViditelneStlpce()
            Dim lHlavicka As New Riadok With {.Druh = eRiadok.Hlavicka, .Bunky = lStlpce.Select(Function(c) c.Caption).ToArray()}
            Dim lSkupina As XElement = lRozlozenie?.Element("Group")
            Dim lSpolu As Decimal?() = New Decimal?(lStlpce.Count - 1) {}
            If lSkupina IsNot Nothing AndAlso _typ IsNot Nothing Then
                Dim lDetail As XElement = lRozlozenie.Element("Detail")
                Dim lSession As Session = If(_uow, _panel.Uow)
                For Each lObjekt As Object In Zorad(New XPCollection(lSession, _typ).Cast(Of Object)(), lSkupina.Attribute("Sort")?.Value)
                    Dim lPolia = lSkupina.Elements("Field").Select(Function(f) f.Value).ToList()
                    _riadky.Add(New Riadok With {.Druh = eRiadok.Skupina, .Bunky = {Rozlozenia.Text(Popisy.Hodnota(lObjekt, lPolia(0)))}})
                    _riadky.Add(New Riadok With {.Druh = eRiadok.Data, .Bunky = {String.Join("     ", lPolia.Skip(1).Select(
                        Function(p) Popisy.Nadpis(_typ, p) & ": " & Rozlozenia.Text(Popisy.Hodnota(lObjekt, p))))}})
                    Dim lKolekcia As XPCollection = TryCast(Popisy.Hodnota(lObjekt, lDetail.Attribute("Collection").Value), XPCollection)
                    lKolekcia.Reload()
                    _riadky.Add(lHlavicka)
                    Dim lSucty = PridajTabulku(Zorad(lKolekcia.Cast(Of Object)(), lDetail.Attribute("Sort")?.Value), lStlpce)
                    For i As Integer = 0 To lSucty.Length - 1
                        If lSucty(i).HasValue Then lSpolu(i) = lSpolu(i).GetValueOrDefault() + lSucty(i).Value
                    Next
                    _riadky.Add(New Riadok With {.Druh = eRiadok.Medzera})
                Next
                _riadky.Add(lHlavicka)
                PridajSucet("Spolu za všetky obdobia", lSpolu, lStlpce.Count)
            Else
                _riadky.Add(lHlavicka)
                PridajTabulku(_panel.ViditelneRiadky(), lStlpce)
            End If
            VypocitajSirky(lStlpce.Count, lStlpce.Select(Function(c) c.FieldName).ToList())
        End Sub

        Private Shared Function Zorad(ByVal lObjekty As IEnumerable(Of Object), ByVal lPodla As String) As List(Of Object)
            If String.IsNullOrEmpty(lPodla) Then Return lObjekty.ToList()
            Return lObjekty.OrderBy(Function(o) Popisy.Hodnota(o, lPodla), Comparer(Of Object).Default).ToList()
        End Function

        ''' <summary>Adds the rows in the columns and a sum row of the number columns; returns those sums.</summary>
        Private Function PridajTabulku(ByVal lObjekty As IEnumerable(Of Object), ByVal lStlpce As List(Of DevExpress.XtraGrid.Columns.GridColumn)) As Decimal?()
            Dim lSucty As Decimal?() = New Decimal?(lStlpce.Count - 1) {}
            Dim lVpravo As Boolean() = New Boolean(lStlpce.Count - 1) {}
            For Each lObjekt As Object In lObjekty
                Dim lBunky As String() = New String(lStlpce.Count - 1) {}
                For i As Integer = 0 To lStlpce.Count - 1
                    Dim lHodnota As Object = Popisy.Hodnota(lObjekt, lStlpce(i).FieldName)
                    lBunky(i) = Rozlozenia.Text(lHodnota)
                    If TypeOf lHodnota Is Decimal Then
                        lSucty(i) = lSucty(i).GetValueOrDefault() + CDec(lHodnota)
                        lVpravo(i) = True
                    End If
                Next
                _riadky.Add(New Riadok With {.Druh = eRiadok.Data, .Bunky = lBunky, .Vpravo = lVpravo})
            Next
            PridajSucet("Spolu", lSucty, lStlpce.Count)
            Return lSucty
        End Function

        Private Sub PridajSucet(ByVal lText As String, ByVal lSucty As Decimal?(), ByVal lPocet As Integer)
            Dim lBunky As String() = lSucty.Select(Function(s) If(s.HasValue, s.Value.ToString("N2"), "")).ToArray()
            If lPocet > 0 AndAlso lBunky(0) = "" Then lBunky(0) = lText
            _riadky.Add(New Riadok With {.Druh = eRiadok.Sucet, .Bunky = lBunky, .Vpravo = lSucty.Select(Function(s) s.HasValue).ToArray()})
        End Sub

        ''' <summary>Column widths from the widest text of each column; landscape when they don't fit an upright A4.</summary>
        Private Sub VypocitajSirky(ByVal lPocet As Integer, ByVal lPolia As List(Of String))
            _sirky = New Single(lPocet - 1) {}
            Using lBitmap As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(lBitmap)
                g.PageUnit = GraphicsUnit.Display
                For Each lRiadok In _riadky.Where(Function(r) r.Druh = eRiadok.Hlavicka OrElse ((r.Druh = eRiadok.Data OrElse r.Druh = eRiadok.Sucet) AndAlso r.Bunky.Length = lPocet))
                    For i As Integer = 0 To lPocet - 1
                        _sirky(i) = Math.Max(_sirky(i), Math.Min(250, g.MeasureString(lRiadok.Bunky(i), _pismoTucne).Width + 8))
                    Next
                Next
            End Using
            _naSirku = _sirky.Sum() > 727
        End Sub

#End Region

#Region "Pages"

        ''' <summary>Draws the rows from the current position onto one page; True when rows are left for the next page.</summary>
        Private Function KresliStranu(ByVal g As Graphics, ByVal lOkraje As Rectangle) As Boolean
            _strana += 1
            Dim lMierka As Single = Math.Min(1.0F, lOkraje.Width / Math.Max(1.0F, _sirky.Sum()))
            Dim y As Single = lOkraje.Top
            Dim lPata As Single = lOkraje.Bottom - _pismo.GetHeight(g) - 4
            Dim lHlavicka As Riadok = Nothing
            Dim lFormat As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            Dim lPrva As Boolean = True
            While _pozicia < _riadky.Count
                Dim lRiadok As Riadok = _riadky(_pozicia)
                If lRiadok.Druh = eRiadok.Hlavicka Then lHlavicka = lRiadok
                Dim lPismo As Font = If(lRiadok.Druh = eRiadok.Nadpis, _pismoNadpis, If(lRiadok.Druh = eRiadok.Data, _pismo, _pismoTucne))
                Dim lVyska As Single = lPismo.GetHeight(g) + If(lRiadok.Druh = eRiadok.Skupina, 6, 2)
                ' A month heading goes to the next page unless its figures and column heads fit below it.
                If y + lVyska * If(lRiadok.Druh = eRiadok.Skupina, 4, 1) > lPata AndAlso Not lPrva Then Exit While
                If lPrva AndAlso lRiadok.Druh = eRiadok.Data AndAlso _pozicia > 0 Then
                    lHlavicka = _riadky.Take(_pozicia).LastOrDefault(Function(r) r.Druh = eRiadok.Hlavicka)
                    If lHlavicka IsNot Nothing AndAlso lRiadok.Bunky.Length = _sirky.Length Then y += KresliRiadok(g, lHlavicka, lOkraje.Left, y, lMierka, _pismoTucne, lFormat)
                End If
                lPrva = False
                y += KresliRiadok(g, lRiadok, lOkraje.Left, y, lMierka, lPismo, lFormat)
                _pozicia += 1
            End While
            g.DrawString(String.Format("{0}     Strana {1}     Vytlačené {2:d.M.yyyy H:mm}", _titul, _strana, DateTime.Now), _pismo, Brushes.Gray, lOkraje.Left, lPata + 4)
            Return _pozicia < _riadky.Count
        End Function

        Private Function KresliRiadok(ByVal g As Graphics, ByVal lRiadok As Riadok, ByVal x As Single, ByVal y As Single, ByVal lMierka As Single, ByVal lPismo As Font, ByVal lFormat As StringFormat) As Single
            Dim lVyska As Single = lPismo.GetHeight(g) + 2
            Select Case lRiadok.Druh
                Case eRiadok.Medzera
                    Return lVyska
                Case eRiadok.Nadpis, eRiadok.Skupina
                    If lRiadok.Druh = eRiadok.Skupina Then y += 4
                    g.DrawString(lRiadok.Bunky(0), lPismo, Brushes.Black, x, y)
                    Return lVyska + If(lRiadok.Druh = eRiadok.Skupina, 4, 0)
            End Select
            If lRiadok.Bunky.Length <> _sirky.Length Then
                g.DrawString(lRiadok.Bunky(0), lPismo, Brushes.Black, x, y)
                Return lVyska
            End If
            Dim lX As Single = x
            For i As Integer = 0 To _sirky.Length - 1
                Dim lSirka As Single = _sirky(i) * lMierka
                lFormat.Alignment = If(lRiadok.Vpravo IsNot Nothing AndAlso lRiadok.Vpravo(i), StringAlignment.Far, StringAlignment.Near)
                g.DrawString(lRiadok.Bunky(i), lPismo, Brushes.Black, New RectangleF(lX + 2, y, lSirka - 4, lVyska), lFormat)
                lX += lSirka
            Next
            If lRiadok.Druh = eRiadok.Hlavicka OrElse lRiadok.Druh = eRiadok.Sucet Then
                Dim lCiaraY As Single = If(lRiadok.Druh = eRiadok.Hlavicka, y + lVyska - 1, y)
                g.DrawLine(Pens.Black, x, lCiaraY, lX, lCiaraY)
            End If
            Return lVyska
        End Function

        ''' <summary>Without a printer (the print system refuses page settings then), the pages are drawn on A4 images and shown in a window.</summary>
        Private Sub ZobrazNahladBezTlaciarne()
            Dim lStrany As New List(Of Bitmap)
            Dim lVelkost As Size = If(_naSirku, New Size(1169, 827), New Size(827, 1169))
            _pozicia = 0
            _strana = 0
            Dim lDalsia As Boolean = True
            While lDalsia
                Dim lStrana As New Bitmap(lVelkost.Width, lVelkost.Height)
                lStrana.SetResolution(100, 100)
                Using g As Graphics = Graphics.FromImage(lStrana)
                    g.Clear(Color.White)
                    g.PageUnit = GraphicsUnit.Pixel
                    lDalsia = KresliStranu(g, New Rectangle(50, 50, lVelkost.Width - 100, lVelkost.Height - 100))
                End Using
                lStrany.Add(lStrana)
            End While
            Using lOkno As New Form With {.Text = "Náhľad tlače - " & _titul, .WindowState = FormWindowState.Maximized, .ShowInTaskbar = False, .Size = New Size(900, 700)}
                Dim lPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
                For Each lStrana As Bitmap In lStrany
                    lPanel.Controls.Add(New PictureBox With {.Image = lStrana, .Size = lStrana.Size, .Margin = New Padding(20), .BorderStyle = BorderStyle.FixedSingle})
                Next
                Dim lStav As New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft,
                                             .Text = String.Format("  {0} – strán: {1}  (tlačiareň nie je nainštalovaná)", _titul, lStrany.Count)}
                lOkno.Controls.Add(lPanel)
                lOkno.Controls.Add(lStav)
                lOkno.ShowDialog(_volajuce)
            End Using
            For Each lStrana As Bitmap In lStrany
                lStrana.Dispose()
            Next
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' An overview window (an MDI child of the calling window) summing a data field of DataSource's objects over row fields and
    ''' column fields, with totals. The layout Layouts/&lt;name&gt;.xml names them:
    ''' &lt;Pivot&gt;&lt;Row&gt;path&lt;/Row&gt;...&lt;Column&gt;path&lt;/Column&gt;...&lt;Data&gt;path&lt;/Data&gt;&lt;Filter&gt;criteria&lt;/Filter&gt;&lt;/Pivot&gt;.
    ''' </summary>
    Public Class PivotPrehladBase
        Inherits bXtraForm

        Private ReadOnly _volajuce As bXtraForm
        Private ReadOnly _nazov As String
        Private ReadOnly _mriezka As New DevExpress.XtraGrid.SettlingDataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                             .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.CellSelect,
                                                             .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .BackgroundColor = SystemColors.Window}
        Private _riadky As New List(Of String)
        Private _stlpce As New List(Of String)
        Private _data As String
        Private _filter As CriteriaOperator

        Public Sub New(ByVal lVolajuceOkno As bXtraForm, ByVal lUow As UnitOfWorkSun, ByVal lNazov As String, ByVal lNazovRodica As String, ByVal lNazovOkna As String)
            MyBase.New(lVolajuceOkno.AplikaciaWin)
            _volajuce = lVolajuceOkno
            uow = lUow
            _nazov = lNazov
            Text = lNazovOkna
            Size = New Size(800, 500)
            Controls.Add(_mriezka)
        End Sub

        Public ReadOnly Property uow As UnitOfWorkSun

        ''' <summary>The objects summed: a list or list source.</summary>
        Public Property DataSource As Object

        ''' <summary>Reads the layout: row, column and data fields and the filter.</summary>
        Public Overridable Sub PripravData()
            Dim lRozlozenie As XElement = Rozlozenia.Nacitaj(_nazov)
            If lRozlozenie Is Nothing Then Throw New FileNotFoundException("Chýba rozloženie prehľadu " & _nazov, _nazov & ".xml")
            _riadky = lRozlozenie.Elements("Row").Select(Function(e) e.Value.Trim()).ToList()
            _stlpce = lRozlozenie.Elements("Column").Select(Function(e) e.Value.Trim()).ToList()
            _data = lRozlozenie.Element("Data").Value.Trim()
            _filter = CriteriaOperator.Parse(If(lRozlozenie.Element("Filter")?.Value, ""))
        End Sub

        ''' <summary>Computes the sums and shows the window among the calling window's MDI children.</summary>
        Public Sub ShowPivot()
            PripravData()
            Napln()
            MdiParent = If(_volajuce.IsMdiContainer, _volajuce, _volajuce.MdiParent)
            Show()
        End Sub

        Private Sub Napln()
            Dim lObjekty As IList = If(TypeOf DataSource Is System.ComponentModel.IListSource, DirectCast(DataSource, System.ComponentModel.IListSource).GetList(), DirectCast(DataSource, IList))
            Dim lTyp As Type = Popisy.TypZdroja(DataSource)
            Dim lHodnotiaci As ExpressionEvaluator = If(_filter Is Nothing, Nothing, New ExpressionEvaluator(_filter))
            Dim lSucty As New Dictionary(Of String, Dictionary(Of String, Decimal))
            Dim lKluceRiadkov As New Dictionary(Of String, String())
            Dim lKluceStlpcov As New SortedSet(Of String)
            For Each lObjekt As Object In lObjekty
                If lHodnotiaci IsNot Nothing AndAlso Not lHodnotiaci.Fit(lObjekt) Then Continue For
                Dim lRiadok As String() = _riadky.Select(Function(p) Kluc(Popisy.Hodnota(lObjekt, p))).ToArray()
                Dim lKlucRiadku As String = String.Join(vbTab, lRiadok)
                Dim lKlucStlpca As String = String.Join(" ", _stlpce.Select(Function(p) Kluc(Popisy.Hodnota(lObjekt, p))))
                lKluceRiadkov(lKlucRiadku) = lRiadok
                lKluceStlpcov.Add(lKlucStlpca)
                If Not lSucty.ContainsKey(lKlucRiadku) Then lSucty(lKlucRiadku) = New Dictionary(Of String, Decimal)
                Dim lBunka As Dictionary(Of String, Decimal) = lSucty(lKlucRiadku)
                lBunka(lKlucStlpca) = If(lBunka.ContainsKey(lKlucStlpca), lBunka(lKlucStlpca), 0D) + Convert.ToDecimal(If(Popisy.Hodnota(lObjekt, _data), 0D))
            Next

            _mriezka.Columns.Clear()
            For Each lPole As String In _riadky
                _mriezka.Columns.Add(lPole, Popisy.Nadpis(lTyp, lPole))
            Next
            For Each lStlpec As String In lKluceStlpcov
                _mriezka.Columns(_mriezka.Columns.Add("S" & lStlpec, lStlpec)).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            _mriezka.Columns(_mriezka.Columns.Add("Spolu", "Spolu")).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            For Each lStlpec As DataGridViewColumn In _mriezka.Columns
                lStlpec.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            Dim lZoradene = lKluceRiadkov.Keys.OrderBy(Function(k) k, StringComparer.CurrentCulture).ToList()
            Dim lSkupiny = lZoradene.GroupBy(Function(k) lKluceRiadkov(k)(0)).ToList()
            For Each lSkupina In lSkupiny
                For Each lKluc As String In lSkupina
                    PridajRiadok(lKluceRiadkov(lKluc), {lKluc}, lSucty, lKluceStlpcov, False)
                Next
                If _riadky.Count > 1 Then
                    Dim lPopis As String() = New String(_riadky.Count - 1) {}
                    lPopis(0) = lSkupina.Key & " spolu"
                    PridajRiadok(lPopis, lSkupina.ToArray(), lSucty, lKluceStlpcov, True)
                End If
            Next
            Dim lCelkom As String() = New String(Math.Max(0, _riadky.Count - 1)) {}
            If lCelkom.Length > 0 Then lCelkom(0) = "Celkom"
            PridajRiadok(lCelkom, lZoradene.ToArray(), lSucty, lKluceStlpcov, True)
        End Sub

        Private Shared Function Kluc(ByVal lHodnota As Object) As String
            Dim lText As String = Rozlozenia.Text(lHodnota)
            Return If(lText = "", "(nezadané)", lText)
        End Function

        ''' <summary>A row with the given captions and, per column and in total, the sum of the given row keys.</summary>
        Private Sub PridajRiadok(ByVal lPopis As String(), ByVal lKluce As String(), ByVal lSucty As Dictionary(Of String, Dictionary(Of String, Decimal)),
                                 ByVal lStlpce As SortedSet(Of String), ByVal lTucne As Boolean)
            Dim lBunky As New List(Of Object)(lPopis)
            Dim lSpolu As Decimal = 0D
            For Each lStlpec As String In lStlpce
                Dim lSucet As Decimal = lKluce.Sum(Function(k) If(lSucty(k).ContainsKey(lStlpec), lSucty(k)(lStlpec), 0D))
                lSpolu += lSucet
                lBunky.Add(If(lSucet = 0D, "", lSucet.ToString("N2")))
            Next
            lBunky.Add(lSpolu.ToString("N2"))
            Dim lIndex As Integer = _mriezka.Rows.Add(lBunky.ToArray())
            If lTucne Then _mriezka.Rows(lIndex).DefaultCellStyle.Font = New Font(_mriezka.Font, FontStyle.Bold)
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            uow?.Dispose()
        End Sub
    End Class

End Namespace
