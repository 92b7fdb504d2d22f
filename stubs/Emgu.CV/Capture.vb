' Stand-in for Emgu.CV's Capture (3.x shape), which NuGet does not serve here. It holds only the
' members this project's callers use. The cameras are devices, so this is a plain stand-in: the
' source names a still-image file on this machine, which is read afresh as the camera's picture on
' every QueryFrame. No such file, or not an image: QueryFrame returns Nothing, like a camera that
' does not answer.
Imports System.Drawing
Imports System.IO

Namespace Emgu.CV

    Public Class Capture
        Implements IDisposable

        Private ReadOnly _path As String
        Private _disposed As Boolean

        Public Sub New(source As String)
            _path = source
            ' A file: URI is taken as the local path it names.
            Dim uri As Uri = Nothing
            If source IsNot Nothing AndAlso Uri.TryCreate(source, UriKind.Absolute, uri) AndAlso uri.IsFile Then _path = uri.LocalPath
        End Sub

        ''' <summary>A fresh Mat holding the picture, or Nothing when there is none.</summary>
        Public Function QueryFrame() As Mat
            If _disposed OrElse String.IsNullOrEmpty(_path) OrElse Not File.Exists(_path) Then Return Nothing
            Try
                ' Read through a copy so the file is never held open or locked.
                Using ms As New MemoryStream(File.ReadAllBytes(_path)), img = Image.FromStream(ms)
                    Return New Mat(New Bitmap(img))
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _disposed = True
        End Sub

    End Class

End Namespace
