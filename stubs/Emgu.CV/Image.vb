' Stand-in for Emgu.CV's Image(Of TColor, TDepth) and IImage, which NuGet does not serve here. It
' holds only the members this project's callers use: an image that wraps its own copy of a Bitmap
' (the colour and depth type arguments only label it).
Imports System.Drawing

Namespace Emgu.CV

    Public Interface IImage
        Inherits IDisposable
        ReadOnly Property Bitmap As Bitmap
    End Interface

    Public Class Image(Of TColor, TDepth)
        Implements IImage

        ''' <summary>Copies the picture, so the source (and any stream behind it) may go away.</summary>
        Public Sub New(bitmap As Bitmap)
            _bitmap = New Bitmap(bitmap)
        End Sub

        Private _bitmap As Bitmap

        Public ReadOnly Property Bitmap As Bitmap Implements IImage.Bitmap
            Get
                Return _bitmap
            End Get
        End Property

        ''' <summary>A new Bitmap copy of the picture.</summary>
        Public Function ToBitmap() As Bitmap
            If _bitmap Is Nothing Then Throw New ObjectDisposedException(Me.GetType().Name)
            Return New Bitmap(_bitmap)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _bitmap?.Dispose()
            _bitmap = Nothing
        End Sub

    End Class

End Namespace
