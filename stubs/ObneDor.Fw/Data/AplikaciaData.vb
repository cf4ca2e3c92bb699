' Part of the replacement for the maker's framework ObneDor.Fw (data side): the program's metadata, folders, database and current user.
Imports System.IO
Imports DevExpress.Xpo
Imports ObneDor.Fw.Base

Namespace ObneDor.Fw.Data

    Public Class AplikaciaData
        Public Sub New(ByVal lTyp As eAplikaciaTyp)
            Typ = lTyp
        End Sub

        Public ReadOnly Property Typ As eAplikaciaTyp
        Public Property NazovAplikacie As String
        Public Property SkratkaAplikacie As String
        Public Property SetupFile As String
        Public Property HistoriaXml As String
        Public Property UpgradeXml As String
        Public Property WwwDownload As String
        Public Property AutoDatabaseStart As DatabaseAutoStart
        Public ReadOnly Property Cesty As New Cesty(Me)
        Public Property AktualneDatoveProstredie As DatoveProstredie
        Public Property DataLayer As IDataLayer
        Public Property AktualnyUzivatel As Uzivatel

        ''' <summary>
        ''' Opens (or creates) the data file of AutoDatabaseStart in the per-user data folder and reads the current user.
        ''' </summary>
        Public Sub OtvorDatabazu()
            Directory.CreateDirectory(Cesty.Data)
            AktualneDatoveProstredie = New DatoveProstredie(AutoDatabaseStart.Databaza, Path.Combine(Cesty.Data, AutoDatabaseStart.Databaza & ".xml"))
            DataLayer = XpoDefault.GetDataLayer(AktualneDatoveProstredie.Subor, DevExpress.Xpo.DB.AutoCreateOption.DatabaseAndSchema)

            Dim lUow As New UnitOfWorkSun(Me)
            lUow.UpdateSchema()
            AktualnyUzivatel = lUow.FindObject(Of Uzivatel)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[Meno] = ?", Environment.UserName))
            If AktualnyUzivatel Is Nothing Then
                AktualnyUzivatel = New Uzivatel(lUow) With {.Meno = Environment.UserName, .Heslo = ""}
                lUow.CommitChanges()
            End If
        End Sub
    End Class

    Public Class Cesty
        Private ReadOnly _data As AplikaciaData

        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            _data = lAplikaciaData
        End Sub

        ''' <summary>The program's folder.</summary>
        Public ReadOnly Property Adresar As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
            End Get
        End Property

        ''' <summary>The per-user folder of the data files.</summary>
        Public ReadOnly Property Data As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _data.SkratkaAplikacie)
            End Get
        End Property
    End Class

    Public Class DatoveProstredie
        Public Sub New(ByVal lDatabaza As String, ByVal lSubor As String)
            Databaza = lDatabaza
            Subor = lSubor
        End Sub

        Public ReadOnly Property Databaza As String
        Public ReadOnly Property Subor As String
    End Class

    ''' <summary>
    ''' The program's user; a non-empty Heslo is asked for at the start.
    ''' </summary>
    Public Class Uzivatel
        Inherits XPObjectObneDor

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Private _meno As String
        Public Property Meno As String
            Get
                Return _meno
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Meno", _meno, value)
            End Set
        End Property

        Private _heslo As String
        Public Property Heslo As String
            Get
                Return _heslo
            End Get
            Set(ByVal value As String)
                SetPropertyValue("Heslo", _heslo, value)
            End Set
        End Property
    End Class

    Public Class UnitOfWorkSun
        Inherits UnitOfWork

        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            MyBase.New(lAplikaciaData.DataLayer)
            AplikaciaData = lAplikaciaData
        End Sub

        Public Sub New(ByVal layer As IDataLayer, ByVal ParamArray disposeOnDisconnect() As IDisposable)
            MyBase.New(layer, disposeOnDisconnect)
        End Sub

        Public ReadOnly Property AplikaciaData As AplikaciaData
    End Class

End Namespace
