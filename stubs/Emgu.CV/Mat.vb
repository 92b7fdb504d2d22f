' Stand-in for Emgu.CV's Mat, which NuGet does not serve here. It holds only the members this
' project's callers use: a frame that wraps a Bitmap.
Imports System.Drawing

Namespace Emgu.CV

    Public Class Mat
        Implements IDisposable

        Public Sub New(bitmap As Bitmap)
            Me.Bitmap = bitmap
        End Sub

        Public ReadOnly Property Bitmap As Bitmap

        ''' <summary>An Image holding a copy of this frame's picture.</summary>
        Public Function ToImage(Of TColor, TDepth)(Optional tryShareData As Boolean = False) As Image(Of TColor, TDepth)
            Return New Image(Of TColor, TDepth)(Bitmap)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Bitmap?.Dispose()
        End Sub

    End Class

End Namespace
