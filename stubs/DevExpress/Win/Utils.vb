' Stand-in for DevExpress DevExpress.Utils: appearance objects, key shortcuts and the small enums the designers set.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    ''' <summary>
    ''' FormatType here has only None, Numeric and DateTime, while DevExpress's enum also has
    ''' Custom.
    ''' </summary>
    Public Enum FormatType
        None
        Numeric
        DateTime
    End Enum

    ''' <summary>
    ''' HorzAlignment here has only Default, Center and Far, while DevExpress's enum also has Near.
    ''' </summary>
    Public Enum HorzAlignment
        [Default]
        Center
        Far
    End Enum

    ''' <summary>
    ''' Locations here has only Default and Left, while DevExpress's enum also has Top, Right and
    ''' Bottom.
    ''' </summary>
    Public Enum Locations
        [Default]
        Left
    End Enum

    ''' <summary>A key combination (stored only).</summary>
    Partial Public Class KeyShortcut
        Public Sub New()
            Me.New(Keys.None)
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public Property Key As Keys
        Public Overrides Function ToString() As String
            Return If(Key = Keys.None, "", Key.ToString())
        End Function
    End Class

    Partial Public Class AppearanceOptions
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
    End Class

    Partial Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    ''' <summary>Colours, font and text options of an element; setting a colour or font turns its Use* option on.</summary>
    Partial Public Class AppearanceObject
        Private _foreColor As Color = Color.Empty
        Private _backColor As Color = Color.Empty
        Private _font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property Image As Image

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value : Options.UseForeColor = True
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value : Options.UseBackColor = True
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value : Options.UseFont = value IsNot Nothing
            End Set
        End Property
    End Class

    Partial Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

End Namespace

Namespace DevExpress.Utils

    ''' <summary>How a value is shown: FormatType and a .NET format string ("C", "ddd dd.MM.yyyy", or a composite "{0:N2}").</summary>
    Partial Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                Return DirectCast(value, IFormattable).ToString(FormatString, Globalization.CultureInfo.CurrentCulture)
            End If
            Return value.ToString()
        End Function
    End Class

End Namespace
