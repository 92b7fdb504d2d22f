' Stand-in for Emgu.CV.UI.ImageBox, which NuGet does not serve here. It holds only the members this
' project's callers use: a PictureBox whose Image is an Emgu IImage, and the designers'
' FunctionalMode (kept, no menus or zoom). The box shows its own copy of the picture, so callers
' may Dispose the IImage they set.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Emgu.CV.UI

    Public Class ImageBox
        Inherits PictureBox

        Public Enum FunctionalModeOption
            Minimum
            RightClickMenu
        End Enum

        Private _image As IImage

        Public Property FunctionalMode As FunctionalModeOption = FunctionalModeOption.RightClickMenu

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Shadows Property Image As IImage
            Get
                Return _image
            End Get
            Set(value As IImage)
                _image = value
                Dim shown As Bitmap = Nothing
                Try
                    If value?.Bitmap IsNot Nothing Then shown = New Bitmap(value.Bitmap)
                Catch ex As ArgumentException
                    ' An already disposed picture shows as empty.
                End Try
                Dim old = MyBase.Image
                MyBase.Image = shown
                old?.Dispose()
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Dim old = MyBase.Image
                MyBase.Image = Nothing
                old?.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
