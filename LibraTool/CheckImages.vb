' Grabs one frame from each camera listed in the settings and shows the first four in image boxes,
' with a circular progress bar covering the grid and buttons until loading finishes. getImages
' opens each camera off the UI thread with a five-second timeout, fills the box matching the
' camera's position in the list and advances the bar. Once the bar passes 90, its ValueChanged
' handler shows the controls again. The cameraCaptures list is shared state: each reload and each
' closing button disposes and empties it.
Imports Emgu.CV.UI
Imports Emgu.CV
Imports Emgu.CV.Structure


Public Class CheckImages

    ''' <summary>
    ''' Captures opened by getImages stay here, still open, until the next reload or a closing
    ''' button disposes them.
    ''' </summary>
    Private cameraCaptures As New List(Of Capture)

    Private Sub CheckImages_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If neither Form1 flag is set, both action buttons keep their designer state.
        If Form1.newMerenje Then
            btnLockMerenje.Enabled = False
            btnSendMerenje.Enabled = True
        ElseIf Form1.lockMerenje Then
            btnLockMerenje.Enabled = True
            btnSendMerenje.Enabled = False
        End If

        ' LoadingScreen must run before getImages so the controls stay hidden until the progress
        ' threshold is crossed.
        LoadingScreen()
        getImages()

    End Sub

    Private Sub Guna2Button1_Click(sender As Object, e As EventArgs) Handles Guna2Button1.Click


        LoadingScreen()
        getImages()
    End Sub


    'Sub kreiranje loading screna 

    Sub LoadingScreen()

        ' Resetting to 0 lets each reload cross the threshold again from the start.
        Guna2CircleProgressBar1.Value = 0
        Guna2CircleProgressBar1.Visible = True
        TableLayoutPanel1.Visible = False
        Guna2Button1.Visible = False
        Guna2Button1.Enabled = False
        btnLockMerenje.Visible = False
        btnSendMerenje.Visible = False
        Guna2Button2.Visible = False



    End Sub

    Private Sub Guna2CircleProgressBar1_ValueChanged(sender As Object, e As EventArgs) Handles Guna2CircleProgressBar1.ValueChanged
        ' The test is above 90 rather than 100 because increments are truncated to integers. With
        ' 3 cameras each step is CInt(33.33) = 33, so the bar stops at 99.
        If Guna2CircleProgressBar1.Value > 90 Then
            TableLayoutPanel1.Visible = True
            Guna2CircleProgressBar1.Visible = False

            btnLockMerenje.Visible = True
            btnSendMerenje.Visible = True

            Guna2Button2.Visible = True
            Guna2Button1.Visible = True
            Guna2Button1.Enabled = True

        End If
    End Sub

    Private Sub ImageBox1_Click(sender As Object, e As EventArgs) Handles ImageBox1.Click

        ' The dialog gets the same image instance that is shown here.
        FullViewImage.ImageBox1.Image = ImageBox1.Image
        FullViewImage.ShowDialog()


    End Sub

    Private Sub ImageBox2_Click(sender As Object, e As EventArgs) Handles ImageBox2.Click

        FullViewImage.ImageBox1.Image = ImageBox2.Image
        FullViewImage.ShowDialog()


    End Sub

    Private Sub ImageBox3_Click(sender As Object, e As EventArgs) Handles ImageBox3.Click

        FullViewImage.ImageBox1.Image = ImageBox3.Image
        FullViewImage.ShowDialog()

    End Sub

    Private Sub ImageBox4_Click(sender As Object, e As EventArgs) Handles ImageBox4.Click

        FullViewImage.ImageBox1.Image = ImageBox4.Image
        FullViewImage.ShowDialog()


    End Sub


    'Dodaj nov merenje
    Public Sub btnSendMerenje_Click(sender As Object, e As EventArgs) Handles btnSendMerenje.Click


        LoadingScreen()


        ' Form1's routine runs before the reload. getImages returns at its first Await, so the
        ' disposal and Close below finish before any frame arrives. Frames that come in later meet
        ' the Visible check in getImages.
        Form1.SendMerenjeForm()

        getImages()

        'Dispose kamere 
        For Each capture As Capture In cameraCaptures
            capture.Dispose()
        Next
        cameraCaptures.Clear()

        If ImageBox1.Image IsNot Nothing Then ImageBox1.Image.Dispose()
        If ImageBox2.Image IsNot Nothing Then ImageBox2.Image.Dispose()
        If ImageBox3.Image IsNot Nothing Then ImageBox3.Image.Dispose()
        If ImageBox4.Image IsNot Nothing Then ImageBox4.Image.Dispose()


        Me.Close()


    End Sub

    Private Sub btnLockMerenje_Click(sender As Object, e As EventArgs) Handles btnLockMerenje.Click


        LoadingScreen()

        Form1.UpdateMerenjeForm()

        getImages()

        'Dispose kamere 
        For Each capture As Capture In cameraCaptures
            capture.Dispose()
        Next
        cameraCaptures.Clear()

        If ImageBox1.Image IsNot Nothing Then ImageBox1.Image.Dispose()
        If ImageBox2.Image IsNot Nothing Then ImageBox2.Image.Dispose()
        If ImageBox3.Image IsNot Nothing Then ImageBox3.Image.Dispose()
        If ImageBox4.Image IsNot Nothing Then ImageBox4.Image.Dispose()


        Me.Close()


    End Sub

    ''' <summary>
    ''' Closes without calling into Form1 and without reloading.
    ''' </summary>
    Private Sub Guna2Button2_Click(sender As Object, e As EventArgs) Handles Guna2Button2.Click

        'Dispose kamere 
        For Each capture As Capture In cameraCaptures
            capture.Dispose()
        Next
        cameraCaptures.Clear()

        If ImageBox1.Image IsNot Nothing Then ImageBox1.Image.Dispose()
        If ImageBox2.Image IsNot Nothing Then ImageBox2.Image.Dispose()
        If ImageBox3.Image IsNot Nothing Then ImageBox3.Image.Dispose()
        If ImageBox4.Image IsNot Nothing Then ImageBox4.Image.Dispose()


        Me.Close()


    End Sub


    ''' <summary>
    ''' Callers get control back at the first Await, before any camera has opened. Images and
    ''' progress fill in later on the UI thread, while the form is shown; a camera that opens after
    ''' it closed is released at once.
    ''' </summary>
    Public Async Sub getImages()

        ' Releases the previous round's captures before the cameras are opened again.
        For Each capture As Capture In cameraCaptures
            capture.Dispose()
        Next
        cameraCaptures.Clear()

        Kamere.checkActiveCameras()

        Dim currentCamera As Integer = 0
        Dim cameraCount As Integer = My.Settings.CamerasArray.Count
        ' This is each camera's share of the bar, e.g. 100 / 4 = 25. With an empty list the loop
        ' never runs, so the bar stays at 0.
        Dim incrementValue As Double = 100 / cameraCount

        For Each cameraName As String In My.Settings.CamerasArray

            Dim cameraUrl As String = cameraName

            ' The entry's last character is the camera's ID; the rest is the capture URL.
            cameraUrl = cameraUrl.Remove(cameraUrl.Length - 1)
            Dim cameraTask As Task(Of Capture)
            Dim cameraCapture As Capture

            Try

                'Timeout na 5 sekundi hehehehe
                cameraTask = Task.Run(Function() New Capture(cameraUrl))
                Dim timeoutTask As Task = Task.Delay(5000)

                ' The Await resumes on the form's thread, so the image boxes can be set directly
                ' after it.
                Dim completedTask As Task = Await Task.WhenAny(cameraTask, timeoutTask)

                If completedTask Is cameraTask Then

                    ' Camera capture completed successfully
                    cameraCapture = cameraTask.Result
                    ' If the form was closed while waiting, this capture is released and the loop
                    ' ends. The remaining cameras are skipped and the bar is not advanced.
                    If Not Visible Then
                        cameraCapture.Dispose()
                        Exit Sub
                    End If

                    cameraCaptures.Add(cameraCapture)

                    ' Retrieve a color image from each camera
                    Dim colorImage As Image(Of Bgr, Byte) = cameraCapture.QueryFrame().ToImage(Of Bgr, Byte)(False)

                    ' The box is chosen by the camera's position in the settings list, not by how
                    ' many cameras succeeded. If camera 0 times out, camera 1 still goes to
                    ' ImageBox2 and ImageBox1 keeps its earlier image. From the fifth camera on,
                    ' the capture is kept but its frame is not shown.
                    Select Case currentCamera

                        Case 0

                            If ImageBox1.Image IsNot Nothing Then ImageBox1.Image.Dispose()
                            ImageBox1.Image = colorImage

                        Case 1

                            If ImageBox2.Image IsNot Nothing Then ImageBox2.Image.Dispose()
                            ImageBox2.Image = colorImage

                        Case 2

                            If ImageBox3.Image IsNot Nothing Then ImageBox3.Image.Dispose()
                            ImageBox3.Image = colorImage

                        Case 3

                            If ImageBox4.Image IsNot Nothing Then ImageBox4.Image.Dispose()
                            ImageBox4.Image = colorImage
                    End Select

                Else
                    ' A camera that opens after the timeout is released when it does.
                    cameraTask.ContinueWith(Sub(t) t.Result.Dispose())
                End If


            Catch ex As Exception


            End Try

            ' Both the counter and the bar advance after the Try, so a camera that failed or timed
            ' out still moves the slot and the progress on.
            currentCamera += 1
            Guna2CircleProgressBar1.Increment(CInt(incrementValue))

        Next


    End Sub






End Class
