Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' Edits the company's basic data, the row with ID 1 of osnovnipodaci. Login prints name, PIB,
''' address and city from that row, and the reports take the logo from it as Base64 of the stored
''' bytes.
''' </summary>
Public Class OsnovniPodaci

    ' The image file's bytes as stored in the Logo column; Nothing while there is no logo.
    Dim logoBytes() As Byte

    Private Sub OsnovniPodaci_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbComPort.Items.Clear()
        cbComPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        getOsnovniPodaci()
    End Sub

    ''' <summary>
    ''' Makes sure the row with ID 1 exists. An existing row is left untouched.
    ''' </summary>
    Public Sub LoadOsnovniPodaci()
        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "INSERT IGNORE INTO osnovnipodaci (ID, Naziv, PIB, Adresa, ComPort, Grad) VALUES (@id, @naziv, @pib, @adresa, @comport, @grad);"

        Try
            conn.Open()
            Using command As New MySqlCommand(query, conn)
                command.Parameters.AddWithValue("@id", 1)
                command.Parameters.AddWithValue("@naziv", "")
                command.Parameters.AddWithValue("@pib", "")
                command.Parameters.AddWithValue("@adresa", "")
                command.Parameters.AddWithValue("@comport", "")
                command.Parameters.AddWithValue("@grad", "")
                command.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
        conn.Close()
    End Sub

    ''' <summary>
    ''' Fills the fields from the row with ID 1. Without the row the fields keep what they hold.
    ''' </summary>
    Public Sub getOsnovniPodaci()
        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim dt As New DataTable

        Try
            Using command As New MySqlCommand("SELECT * FROM osnovnipodaci WHERE ID=@id;", conn)
                command.Parameters.AddWithValue("@id", 1)
                Using adapter As New MySqlDataAdapter(command)
                    adapter.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
        End Try
        conn.Close()

        If dt.Rows.Count = 0 Then Exit Sub

        Dim red As DataRow = dt.Rows(0)
        tbNaziv.Text = red("Naziv").ToString
        tbPIB.Text = red("PIB").ToString
        tbAdresa.Text = red("Adresa").ToString
        tbGrad.Text = red("Grad").ToString
        cbComPort.Text = red("ComPort").ToString

        logoBytes = Nothing
        pbLogo.Image = Nothing
        If Not IsDBNull(red("Logo")) Then
            Try
                pbLogo.Image = BytesToImage(red("Logo"))
                logoBytes = red("Logo")
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub btnLogo_Click(sender As Object, e As EventArgs) Handles btnLogo.Click
        If ofdLogo.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Try
            Dim fileBytes() As Byte = File.ReadAllBytes(ofdLogo.FileName)
            ' Decoding first rejects a file that is not an image before it can be saved.
            pbLogo.Image = BytesToImage(fileBytes)
            logoBytes = fileBytes
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSacuvaj_Click(sender As Object, e As EventArgs) Handles btnSacuvaj.Click
        ' The row may be missing when the login skipped the database setup.
        LoadOsnovniPodaci()

        Dim logo As Object = DBNull.Value
        If logoBytes IsNot Nothing Then logo = logoBytes

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "UPDATE osnovnipodaci SET Naziv=@naziv, PIB=@pib, Adresa=@adresa, Grad=@grad, Logo=@logo WHERE ID=@id;"
        Try
            conn.Open()
            Using command As New MySqlCommand(query, conn)
                command.Parameters.AddWithValue("@naziv", tbNaziv.Text)
                command.Parameters.AddWithValue("@pib", tbPIB.Text)
                command.Parameters.AddWithValue("@adresa", tbAdresa.Text)
                command.Parameters.AddWithValue("@grad", tbGrad.Text)
                command.Parameters.AddWithValue("@logo", logo)
                command.Parameters.AddWithValue("@id", 1)
                command.ExecuteNonQuery()
            End Using
            conn.Close()

            OsnovniPodaci_controller.sendComport(cbComPort.Text)
        Catch ex As Exception
            conn.Close()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' The picture is copied into a new Bitmap so it no longer needs the stream it was read from.
    ''' </summary>
    Private Function BytesToImage(imageBytes() As Byte) As Image
        Using ms As New MemoryStream(imageBytes)
            Using stmImage As Image = Image.FromStream(ms)
                Return New Bitmap(stmImage)
            End Using
        End Using
    End Function

End Class
