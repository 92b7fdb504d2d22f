''' <summary>
''' Shows a current frame from each saved camera, rebuilding the camera list on load and grabbing
''' new frames on refresh.
''' </summary>
Public Class ImageShow
    Private Sub ImageShow_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        tlImages.Invalidate()

    End Sub

    Dim DatabaseControl = New DatabaseControl
    Private Sub ImageShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This runs first because it fills the list that viewLocalCameras reads.
        checkActiveCameras()
        viewLocalCameras()
    End Sub

    Private Sub btnRefreshImages_Click(sender As Object, e As EventArgs) Handles btnRefreshImages.Click
        viewLocalCameras()
    End Sub

    Private Sub tlImages_Paint(sender As Object, e As PaintEventArgs) Handles tlImages.Paint

    End Sub
End Class
