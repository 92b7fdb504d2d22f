Imports MySql.Data.MySqlClient

Partial Public Class EditMeasure
    Private Sub EditMeasure_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        getMeasures()
    End Sub

    ''' <summary>
    ''' Clearing the columns also drops all rows, so calling this again reloads the grid without
    ''' duplicating data.
    ''' </summary>
    Private Sub getMeasures()
        Dim connNormal As New MySqlConnection(GlobalisParameterek.connNormalDatabase)

        With AdvancedDataGridView1
            .AutoGenerateColumns = False  ' Disable auto-generation of columns to manually create them
            .Columns.Clear()
            ' Rows.Add below fills cells by position, so this column order must match the order of
            ' its values.
            .Columns.Add("id", "ID")
            .Columns.Add("partner", "Partner")
            .Columns.Add("vozac", "Vozac")
            .Columns.Add("registracija", "Registracija")
            .Columns.Add("artikal", "Artikal")
        End With

        Try
            ' Open the connection
            connNormal.Open()

            ' Create command and reader inside the try block
            Dim cmdRead As New MySqlCommand(Merenje.allMeasureQueryString, connNormal)
            Dim reader As MySqlDataReader = cmdRead.ExecuteReader()

            ' Read data and populate DataGridView
            While reader.Read()
                ' Query fields map to grid columns by position: "Ime" fills vozac and "Artikli"
                ' fills artikal. The query must return all five fields.
                AdvancedDataGridView1.Rows.Add(
                    reader("ID"),
                    reader("Partner"),
                    reader("Ime"),
                    reader("Registracija"),
                    reader("Artikli")
                )
            End While
        Catch ex As Exception
            ' Handle exceptions, e.g., display an error message
            MessageBox.Show("Hiba történt az adatok lekérésekor: " & ex.Message)
        Finally
            ' Close the connection inside the finally block to ensure it gets closed
            connNormal.Close()
        End Try
    End Sub

    Private Sub AdvancedDataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles AdvancedDataGridView1.CellContentClick

    End Sub
End Class
