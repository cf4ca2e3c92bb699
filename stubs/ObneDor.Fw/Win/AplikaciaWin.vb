' Part of the replacement for the maker's framework ObneDor.Fw (window side): the application object, its version and the parameters of grid and edit forms.
Imports System.Reflection
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data

Namespace ObneDor.Fw.Win

    ''' <summary>
    ''' The running program: opens the database, prepares the data and runs the main window.
    ''' </summary>
    Public Class AplikaciaWin
        Private Shared _program As Assembly

        Public Sub New(ByVal lAplikaciaData As AplikaciaData)
            AplikaciaData = lAplikaciaData
            _program = [GetType]().Assembly
        End Sub

        Public ReadOnly Property AplikaciaData As AplikaciaData

        ''' <summary>The main window of the running program.</summary>
        Public Shared Property MainForm As bMDIMain

        Public Overridable Sub Start(ByVal mdi As bMDIMain)
            AplikaciaData.OtvorDatabazu()
            InicializujData()
            mdi.AplikaciaWin = Me
            MainForm = mdi
            Application.Run(mdi)
        End Sub

        ''' <summary>Prepares the data after the database is open; the program adds its own steps.</summary>
        Public Overridable Sub InicializujData()
        End Sub

        Public Class Verzia
            ''' <summary>The program's version, e.g. "1.0.0": of the assembly of its application class, else of the entry assembly.</summary>
            Public Shared Function Projekt() As String
                Dim lAssembly As Assembly = If(_program, If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly()))
                Return lAssembly.GetName().Version.ToString(3)
            End Function
        End Class
    End Class

    Public Enum EditMod
        NovyZaznam
        OpravaZaznamu
    End Enum

    ''' <summary>Parameters a grid form can be opened with.</summary>
    Public Class GridFormParametre
    End Class

    ''' <summary>
    ''' What an edit form works on: the mode, the object (Nothing for a new one of ObjectType), the unit of work, and
    ''' whether that unit of work belongs to a calling edit form (then saving leaves the commit to the caller).
    ''' </summary>
    Public Class EditDetailParametre
        Public Sub New(ByVal lEditMod As EditMod, ByVal lEditObject As XPBaseObject, ByVal lObjectType As Type, ByVal lUow As UnitOfWork,
                       ByVal lAplikaciaWin As AplikaciaWin, ByVal lVnoreny As Boolean)
            EditMod = lEditMod
            EditObject = lEditObject
            ObjectType = lObjectType
            Uow = lUow
            AplikaciaWin = lAplikaciaWin
            Vnoreny = lVnoreny
        End Sub

        Public ReadOnly Property EditMod As EditMod
        Public ReadOnly Property EditObject As XPBaseObject
        Public ReadOnly Property ObjectType As Type
        Public ReadOnly Property Uow As UnitOfWork
        Public ReadOnly Property AplikaciaWin As AplikaciaWin
        Public ReadOnly Property Vnoreny As Boolean
    End Class

End Namespace
