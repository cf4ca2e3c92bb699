' Stand-in for DevExpress DevExpress.XtraEditors.DXErrorProvider: error icons beside editors (over WinForms ErrorProvider), icons per ErrorType.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevExpress.XtraEditors.DXErrorProvider

    Partial Public Class GetErrorIconEventArgs
        Inherits EventArgs
        Public Sub New(errorType As ErrorType)
            Me.ErrorType = errorType
        End Sub
        Public ReadOnly Property ErrorType As ErrorType
        ''' <summary>The icon to show for ErrorType; left Nothing, the default of the type is used.</summary>
        Public Property ErrorIcon As Image
    End Class

    Public Delegate Sub GetErrorIconEventHandler(e As GetErrorIconEventArgs)

    ''' <summary>Shows an icon with a tooltip text beside a control; the icon is the one of the error's type.</summary>
    Partial Public Class DXErrorProvider
        Inherits Component

        ''' <summary>Raised (for every provider) to let the program supply the icon of an error type.</summary>
        Public Shared Event GetErrorIcon As GetErrorIconEventHandler

        Private Shared ReadOnly _iconCache As New Dictionary(Of Image, Icon)
        Private ReadOnly _providers As New Dictionary(Of ErrorType, ErrorProvider)
        Private ReadOnly _errors As New Dictionary(Of Control, KeyValuePair(Of String, ErrorType))

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub New(parentControl As ContainerControl)
            Me.ContainerControl = parentControl
        End Sub

        ''' <summary>
        ''' The container is only stored here: this stub has no DataSource or DataMember binding, so
        ''' no bound controls in the container are ever checked. The DevExpress provider uses its
        ''' container to find the controls bound to its data source and show their errors.
        ''' </summary>
        Public Property ContainerControl As ContainerControl

        ''' <summary>The image of an error type: from the GetErrorIcon event, else a system icon (Nothing for None).</summary>
        Public Shared Function GetErrorImage(errorType As ErrorType) As Image
            If errorType = ErrorType.None Then Return Nothing
            Dim e As New GetErrorIconEventArgs(errorType)
            RaiseEvent GetErrorIcon(e)
            If e.ErrorIcon IsNot Nothing Then Return e.ErrorIcon
            Return DefaultIcon(errorType).ToBitmap()
        End Function

        Private Shared Function DefaultIcon(errorType As ErrorType) As Icon
            Select Case errorType
                Case ErrorType.Critical : Return SystemIcons.Error
                Case ErrorType.Warning : Return SystemIcons.Warning
                Case Else : Return SystemIcons.Information
            End Select
        End Function

        Private Shared Function IconOf(errorType As ErrorType) As Icon
            Dim e As New GetErrorIconEventArgs(errorType)
            RaiseEvent GetErrorIcon(e)
            If e.ErrorIcon Is Nothing Then Return DefaultIcon(errorType)
            SyncLock _iconCache
                Dim ico As Icon = Nothing
                If Not _iconCache.TryGetValue(e.ErrorIcon, ico) Then
                    Using bmp As New Bitmap(e.ErrorIcon, 16, 16)
                        ico = Icon.FromHandle(bmp.GetHicon())
                    End Using
                    _iconCache(e.ErrorIcon) = ico
                End If
                Return ico
            End SyncLock
        End Function

        Public Sub SetError(control As Control, errorText As String)
            SetError(control, errorText, ErrorType.Critical)
        End Sub

        ''' <summary>Shows errorText with the icon of errorType beside control; empty text or ErrorType.None removes it.</summary>
        Public Sub SetError(control As Control, errorText As String, errorType As ErrorType)
            For Each p In _providers.Values
                p.SetError(control, "")
            Next
            _errors.Remove(control)
            If String.IsNullOrEmpty(errorText) OrElse errorType = ErrorType.None Then Return
            _errors(control) = New KeyValuePair(Of String, ErrorType)(errorText, errorType)
            Dim p2 As ErrorProvider = Nothing
            If Not _providers.TryGetValue(errorType, p2) Then
                p2 = New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink, .Icon = IconOf(errorType)}
                _providers(errorType) = p2
            End If
            p2.SetError(control, errorText)
        End Sub

        Public Function GetError(control As Control) As String
            Dim v As KeyValuePair(Of String, ErrorType)
            Return If(_errors.TryGetValue(control, v), v.Key, "")
        End Function

        Public Function GetErrorType(control As Control) As ErrorType
            Dim v As KeyValuePair(Of String, ErrorType)
            Return If(_errors.TryGetValue(control, v), v.Value, ErrorType.None)
        End Function

        Public Sub ClearErrors()
            For Each p In _providers.Values
                p.Clear()
            Next
            _errors.Clear()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each p In _providers.Values
                    p.Dispose()
                Next
                _providers.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
