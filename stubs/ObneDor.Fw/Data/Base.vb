' Part of the replacement for the maker's framework ObneDor.Fw (base side): application kinds, database start settings and small helpers.
Imports System.IO

Namespace ObneDor.Fw.Base

    Public Enum eAplikaciaTyp
        DomaceUctovnictvo
    End Enum

    ''' <summary>
    ''' The database the program opens at its start: a name and the name of its data file.
    ''' </summary>
    Public Class DatabaseAutoStart
        Public Sub New(ByVal lNazov As String, ByVal lDatabaza As String)
            Nazov = lNazov
            Databaza = lDatabaza
        End Sub

        Public ReadOnly Property Nazov As String
        Public ReadOnly Property Databaza As String
    End Class

    Public Class PomocneFunkcie
        Private Shared ReadOnly Mesiace As String() = {"Január", "Február", "Marec", "Apríl", "Máj", "Jún", "Júl", "August", "September", "Október", "November", "December"}

        Public Shared Function NazovMesiacaSk(ByVal mesiac As Integer) As String
            Return Mesiace(mesiac - 1)
        End Function
    End Class

    Public Class Systemove
        ''' <summary>
        ''' True only inside a forms designer, never when the program runs.
        ''' </summary>
        Public Shared ReadOnly Property IsDesignMode As Boolean
            Get
                Return System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime
            End Get
        End Property
    End Class

    Public Class Subory
        ''' <summary>
        ''' The date of the program file, as d.M.yyyy.
        ''' </summary>
        Public Shared Function ProgramVerziaDatum(ByVal cesta As String) As String
            Return File.GetLastWriteTime(cesta).ToString("d.M.yyyy")
        End Function
    End Class

End Namespace
