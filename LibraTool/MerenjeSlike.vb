Imports MySql.Data.MySqlClient
Imports System.IO
Imports Emgu.CV
Imports Emgu.CV.Structure

''' <summary>
''' Gallery of the camera pictures saved with the weighings (table merenjeslike). The left list
''' holds every weighing that has pictures, newest first; choosing one shows its pictures, and a
''' click on a picture opens it in FullViewImage.
''' </summary>
Public Class MerenjeSlike

    Private Sub MerenjeSlike_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DisplayMember and ValueMember are set before DataSource, so SelectedValue is already the
        ' ID when the first SelectedIndexChanged arrives.
        lbMerenja.DisplayMember = "Naziv"
        lbMerenja.ValueMember = "MerenjeId"
        lbMerenja.DataSource = getDataFromNormal("SELECT MerenjeId, CONCAT('Merenje ', MerenjeId, ' (', COUNT(*), ')') AS Naziv FROM merenjeslike GROUP BY MerenjeId ORDER BY MerenjeId DESC;")
    End Sub

    Private Sub lbMerenja_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbMerenja.SelectedIndexChanged
        If lbMerenja.SelectedValue Is Nothing OrElse TypeOf lbMerenja.SelectedValue Is DataRowView Then Exit Sub

        Dim stareSlike = flpSlike.Controls.OfType(Of PictureBox)().ToList()
        flpSlike.Controls.Clear()
        For Each staraSlika In stareSlike
            If staraSlika.Image IsNot Nothing Then staraSlika.Image.Dispose()
            staraSlika.Dispose()
        Next

        For Each slika In GetImagesOneId(lbMerenja.SelectedValue.ToString)
            Dim pbSlika As New PictureBox
            pbSlika.Size = New Size(320, 240)
            pbSlika.SizeMode = PictureBoxSizeMode.Zoom
            pbSlika.Cursor = Cursors.Hand
            pbSlika.Image = slika.ToBitmap()
            pbSlika.Tag = slika
            AddHandler pbSlika.Click, AddressOf pbSlika_Click
            flpSlike.Controls.Add(pbSlika)
        Next
    End Sub

    Private Sub pbSlika_Click(sender As Object, e As EventArgs)
        FullViewImage.ImageBox1.Image = CType(sender, PictureBox).Tag
        FullViewImage.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the pictures of one weighing in the order they were saved. Each stored JPEG is
    ''' decoded the same way as DatabaseControl.GetImage; a picture that fails to decode is skipped,
    ''' and any database error gives the pictures read so far.
    ''' </summary>
    Public Function GetImagesOneId(merenjeID As String) As List(Of Emgu.CV.Image(Of Bgr, Byte))
        Dim slike As New List(Of Emgu.CV.Image(Of Bgr, Byte))
        Dim conn As New MySqlConnection(connNormalDatabase)

        Try
            conn.Open()
            Using command As New MySqlCommand("SELECT ImageFile FROM merenjeslike WHERE MerenjeId=@merenjeId ORDER BY ID;", conn)
                command.Parameters.AddWithValue("@merenjeId", merenjeID)
                Using reader As MySqlDataReader = command.ExecuteReader
                    While reader.Read
                        If IsDBNull(reader.Item("ImageFile")) Then Continue While
                        Dim imageBuff() As Byte = reader.Item("ImageFile")
                        Try
                            Using ms As New MemoryStream(imageBuff)
                                Using stmImage As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
                                    ' The copy into a new Bitmap keeps the picture usable after
                                    ' the stream is closed.
                                    slike.Add(New Emgu.CV.Image(Of Bgr, Byte)(New Bitmap(stmImage)))
                                End Using
                            End Using
                        Catch ex As Exception
                        End Try
                    End While
                End Using
            End Using
        Catch ex As Exception
        End Try
        conn.Close()

        Return slike
    End Function

End Class
