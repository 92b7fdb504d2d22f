' Reads camera records from the settings database, turns them into a saved list of capture
' entries, shows frames on the ImageShow form and stores one JPEG frame per camera against a
' measurement. getAllCameras fills the shared camerasFromDB table. checkActiveCameras rebuilds
' My.Settings.CamerasArray from that table and sets activeCameras. viewLocalCameras and
' sendImagesToDB read only that collection, so the calls must run in this order.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data

Imports System.Net.Http

Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports Emgu.CV.Structure
Imports Emgu.CV
Imports System.Drawing.Imaging

Module Kamere

    Public activeCameras As Integer
    ''' <summary>
    ''' Fill opens and closes the connection itself. On any error the exception is swallowed,
    ''' camerasFromDB keeps its earlier value and the function returns Nothing.
    ''' </summary>
    Function getAllCameras()
        Dim connSettingsDatabase As MySqlConnection = New MySqlConnection(GlobalisParameterek.connSettingsDatabase)

        Dim selectQuery As String = "SELECT * FROM kamere"

        Try
            Using selectCommand As MySqlCommand = New MySqlCommand(selectQuery, connSettingsDatabase)
                Using adapter As MySqlDataAdapter = New MySqlDataAdapter(selectCommand)
                    Dim dataTable As DataTable = New DataTable()
                    adapter.Fill(dataTable)
                    camerasFromDB = dataTable
                    Return dataTable

                End Using
            End Using
        Catch ex As Exception

        End Try


        connSettingsDatabase.Close()
    End Function
    Function checkActiveCameras()

        ' Replacing the collection before the loop drops cameras that are no longer in the table.
        My.Settings.CamerasArray = New System.Collections.Specialized.StringCollection()
        My.Settings.Save()

        ' camerasFromDB must already be filled; if getAllCameras never succeeded, it is Nothing
        ' and the loop throws.
        For Each c In camerasFromDB.Rows

            Dim camID = c(0)


            Dim camLink = c(2).ToString


            Try



                ' The ID goes after the link, so link 0 with ID 3 becomes 03; later code splits
                ' off one trailing character, which holds only for one-character IDs.
                My.Settings.CamerasArray.Add(camLink & camID)

            Catch ex As Exception

            End Try


        Next

        ' activeCameras is the number of entries added, not the number of cameras that answer.
        activeCameras = My.Settings.CamerasArray.Count

    End Function


    Function viewLocalCameras()
        ImageShow.tlImages.AutoScroll = False


        Dim aktualisKamera = 0

        For Each kamera In My.Settings.CamerasArray
            ' The entry's last character is the camera's ID; the rest is the capture source.
            kamera = kamera.Remove(kamera.Length - 1)


            Using capture As New Capture(kamera)

                Dim imageBox As New Emgu.CV.UI.ImageBox()
                imageBox.SizeMode = PictureBoxSizeMode.Zoom
                imageBox.Dock = DockStyle.Fill
                imageBox.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right


                imageBox.Image = capture.QueryFrame().ToImage(Of Bgr, Byte)()
                ' aktualisKamera is the entry's position, so only the first four entries reach
                ' ImageBox1 to ImageBox4, each with a fresh frame; later entries are opened and
                ' read but not shown.
                If aktualisKamera = 0 Then

                    ImageShow.ImageBox1.Image = capture.QueryFrame().ToImage(Of Bgr, Byte)()
                ElseIf aktualisKamera = 1 Then
                    ImageShow.ImageBox2.Image = capture.QueryFrame().ToImage(Of Bgr, Byte)()

                ElseIf aktualisKamera = 2 Then

                    ImageShow.ImageBox3.Image = capture.QueryFrame().ToImage(Of Bgr, Byte)()

                ElseIf aktualisKamera = 3 Then
                    ImageShow.ImageBox4.Image = capture.QueryFrame().ToImage(Of Bgr, Byte)()

                End If


                aktualisKamera = aktualisKamera + 1

            End Using



        Next
    End Function
    Function sendImagesToDB(merenjeID As Integer)
        Dim conn As MySqlConnection = New MySqlConnection(connNormalDatabase)
        Dim insertQuery As String = "INSERT INTO merenjeslike (ImageFile, MerenjeId, CameraID) VALUES (@ImageFile, @MerenjeId, @CameraID)"

        ' A connection failure here reaches the caller. A camera without a picture or a failed
        ' insert is reported, and the other cameras are still stored; a camera list that was never
        ' saved stores nothing.
        conn.Open()
        Try
            For Each kamera In My.Settings.CamerasArray
                Try


                    Using capture As New Capture(kamera.Remove(kamera.Length - 1))
                        Dim frame As Mat = capture.QueryFrame()



                        Dim fileContent As Byte() = MatToByteArray(frame)

                        Using insertCommand As MySqlCommand = New MySqlCommand(insertQuery, conn)
                            Using insertAdapter As MySqlDataAdapter = New MySqlDataAdapter(insertCommand)

                                insertCommand.Parameters.AddWithValue("@ImageFile", fileContent)
                                insertCommand.Parameters.AddWithValue("@MerenjeId", merenjeID)
                                ' Last is the entry's trailing character, so the stored CameraID
                                ' is the one-character ID appended by checkActiveCameras.
                                insertCommand.Parameters.AddWithValue("@CameraID", kamera.Last)


                                insertCommand.ExecuteNonQuery()


                            End Using


                        End Using
                    End Using
                Catch ex As Exception
                    MessageBox.Show("Kamera - " & ex.Message)
                End Try
            Next
        Catch ex As Exception

        End Try


        conn.Close()
    End Function
    Private Function MatToByteArray(ByVal mat As Mat) As Byte()
        Using stream As New MemoryStream()
            ' The Mat is turned into a Bitmap and encoded as JPEG in memory, and ToArray returns
            ' just the written bytes.
            mat.Bitmap.Save(stream, ImageFormat.Jpeg)
            Return stream.ToArray()
        End Using
    End Function




End Module
