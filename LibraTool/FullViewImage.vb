' Shows an Emgu CV image and prints it: the print button builds a landscape print document,
' attaches printImageFromPictureBox as its page handler and opens a preview that calls that
' handler to draw the image.
Imports System.Drawing.Printing
Imports Emgu.CV
Imports Emgu.CV.Structure
Public Class FullViewImage
    Private Sub ImageBox1_Click(sender As Object, e As EventArgs) Handles ImageBox1.Click

    End Sub

    Private Sub FullViewImage_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Guna2Button1_Click(sender As Object, e As EventArgs) Handles Guna2Button1.Click
        Dim printDocument As New PrintDocument
        Dim pageSetup As New PageSettings()
        pageSetup.Landscape = True
        printDocument.DefaultPageSettings = pageSetup

        AddHandler printDocument.PrintPage, AddressOf printImageFromPictureBox
        printDocument.PrinterSettings.DefaultPageSettings.Landscape = True

        Using printpreview As New PrintPreviewDialog
            printpreview.Document = printDocument
            printpreview.ShowDialog()
        End Using
        ' Disposed only after the preview dialog closes, because the preview renders pages from
        ' this document while it is open.
        printDocument.Dispose()
    End Sub
    Public Sub printImageFromPictureBox(sender As Object, e As PrintPageEventArgs)
        If Me.ImageBox1.Image IsNot Nothing Then
            ' Expects a Bgr, Byte image; any other image type makes this cast throw.
            Dim image As Emgu.CV.Image(Of Bgr, Byte) = CType(ImageBox1.Image, Emgu.CV.Image(Of Bgr, Byte))
            Using bitmap As Bitmap = image.ToBitmap()
                ' Draws at the page's top-left corner at the bitmap's own size, without scaling to
                ' fit the page.
                e.Graphics.DrawImage(bitmap, 0, 0)
            End Using
        End If
        ' Everything prints on one page, even when no image is loaded.
        e.HasMorePages = False
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub exitButton_Click(sender As Object, e As EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub
End Class
