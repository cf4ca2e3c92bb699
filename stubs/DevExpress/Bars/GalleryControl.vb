' Stand-in for DevExpress DevExpress.XtraBars.Ribbon: a gallery control whose client area holds clickable tiles.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraBars.Ribbon

    Partial Public Class GalleryControlGallery
        Public Property AllowFilter As Boolean = True
        ''' <summary>True shows each tile's caption.</summary>
        Public Property ShowItemText As Boolean
    End Class

    ''' <summary>A gallery: its GalleryControlClient shows the tiles (see SkinHelper.InitSkinGallery).</summary>
    Partial Public Class GalleryControl
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Gallery As New GalleryControlGallery
        Public Property DesignGalleryGroupIndex As Integer
        Public Property DesignGalleryItemIndex As Integer

        ''' <summary>The client area, made on first use when the designer gave none.</summary>
        Friend Property Client As GalleryControlClient
            Get
                If _client Is Nothing Then
                    Controls.Add(New GalleryControlClient With {.GalleryControl = Me})
                End If
                Return _client
            End Get
            Set(value As GalleryControlClient)
                _client = value
            End Set
        End Property
        Private _client As GalleryControlClient

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The scrolling area of a gallery in which the tiles flow.</summary>
    Partial Public Class GalleryControlClient
        Inherits FlowLayoutPanel

        Private _gallery As GalleryControl

        Public Property GalleryControl As GalleryControl
            Get
                Return _gallery
            End Get
            Set(value As GalleryControl)
                _gallery = value
                If value IsNot Nothing Then value.Client = Me
                Dock = DockStyle.Fill
                AutoScroll = True
            End Set
        End Property
    End Class

End Namespace
