' Stand-in for DevExpress DevExpress.XtraBars.Helpers: skins as a few colour schemes, offered in a sub-menu or a gallery.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraBars.Helpers

    ''' <summary>
    ''' Lists the colour schemes in a bar sub-menu or a gallery; choosing one sets its back and fore colours on every open
    ''' window and its controls (editable boxes, grids and buttons keep their own colours).
    ''' </summary>
    Partial Public Class SkinHelper

        Private Shared ReadOnly Schemes As (Name As String, Back As Color, Fore As Color)() = {
            ("Classic", SystemColors.Control, SystemColors.ControlText),
            ("Blue", Color.FromArgb(214, 227, 242), Color.FromArgb(21, 66, 139)),
            ("Green", Color.FromArgb(221, 236, 214), Color.FromArgb(32, 80, 32)),
            ("Sand", Color.FromArgb(241, 231, 208), Color.FromArgb(94, 62, 22)),
            ("Dark", Color.FromArgb(62, 64, 68), Color.FromArgb(232, 232, 232))}

        ''' <summary>Adds one button per scheme to the sub-menu (raising its LinkAdded); a click applies the scheme.</summary>
        Public Shared Sub InitSkinPopupMenu(subItem As BarSubItem)
            For Each s In Schemes
                Dim scheme = s
                Dim item As New BarButtonItem With {.Caption = scheme.Name, .Glyph = Swatch(scheme.Back, scheme.Fore, 16, 16)}
                AddHandler item.ItemClick, Sub() Apply(scheme.Back, scheme.Fore)
                subItem.Manager?.Items.Add(item)
                subItem.ItemLinks.Add(item)
            Next
        End Sub

        ''' <summary>Fills the gallery with one tile per scheme, painted in its colours; a click applies the scheme.</summary>
        Public Shared Sub InitSkinGallery(gallery As GalleryControl, useDefaultCustomization As Boolean, useDefaultSkinImages As Boolean)
            Dim client = gallery.Client
            client.Controls.Clear()
            For Each s In Schemes
                Dim scheme = s
                Dim tile As New Button With {.Size = New Size(140, 70), .FlatStyle = FlatStyle.Flat, .BackColor = scheme.Back,
                    .ForeColor = scheme.Fore, .Text = If(gallery.Gallery.ShowItemText, scheme.Name, ""), .Margin = New Padding(8)}
                AddHandler tile.Click, Sub() Apply(scheme.Back, scheme.Fore)
                client.Controls.Add(tile)
            Next
        End Sub

        Private Shared Function Swatch(back As Color, fore As Color, w As Integer, h As Integer) As Bitmap
            Dim bmp As New Bitmap(w, h)
            Using g = Graphics.FromImage(bmp), b As New SolidBrush(back), f As New SolidBrush(fore)
                g.FillRectangle(f, 0, 0, w, h)
                g.FillRectangle(b, 1, 1, w - 2, h - 2)
                g.FillRectangle(f, w \ 4, h \ 2, w \ 2, 2)
            End Using
            Return bmp
        End Function

        Private Shared Sub Apply(back As Color, fore As Color)
            ToolStripManager.Renderer = New StripRenderer(back)
            For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                Paint(f, back, fore)
                f.Invalidate(True)
            Next
        End Sub

        Private Shared Sub Paint(c As Control, back As Color, fore As Color)
            If TypeOf c Is TextBoxBase OrElse TypeOf c Is ListControl OrElse TypeOf c Is DataGridView OrElse TypeOf c Is UpDownBase OrElse
               TypeOf c Is DateTimePicker OrElse TypeOf c Is ButtonBase OrElse TypeOf c Is GalleryControlClient Then Return
            c.BackColor = back
            c.ForeColor = fore
            If TypeOf c Is ToolStrip Then
                Dim strip = DirectCast(c, ToolStrip)
                strip.RenderMode = ToolStripRenderMode.ManagerRenderMode
                For Each i As ToolStripItem In strip.Items
                    i.ForeColor = fore
                Next
            End If
            For Each child As Control In c.Controls
                Paint(child, back, fore)
            Next
        End Sub
        ''' <summary>Paints menu, tool and status strips in the scheme's back colour (drop-downs keep theirs).</summary>
        Private Class StripRenderer
            Inherits ToolStripProfessionalRenderer

            Private ReadOnly _back As Color

            Public Sub New(back As Color)
                _back = back
            End Sub

            Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
                If TypeOf e.ToolStrip Is ToolStripDropDown Then
                    MyBase.OnRenderToolStripBackground(e)
                Else
                    Using b As New SolidBrush(_back)
                        e.Graphics.FillRectangle(b, e.AffectedBounds)
                    End Using
                End If
            End Sub
        End Class
    End Class

End Namespace
