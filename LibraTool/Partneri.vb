' Inserts, updates, deletes and lists rows of the partner table, each function with its own
' connection from connSettingsDatabase. Values arrive as positional string arrays whose layout
' depends on the function: the insert carries no ID, while the update puts the ID at index 0 and
' shifts the other fields up by one. Database errors are shown in a message box and not passed to
' the caller. getAllPartners also keeps the table it returns in
' GlobalisParameterek.partneriFromDB.
Imports MySql.Data.MySqlClient
Module Partneri
    ''' <summary>
    ''' queryData layout: 0 name, 1 telefon, 2 jmbg, 3 brojgazdinstva. pib is not part of this
    ''' insert.
    ''' </summary>
    Public Function sendPartner(queryData As String())

        Dim conn As New MySqlConnection(connSettingsDatabase)

        ' ovdje se salje u bazu 
        Dim query = "INSERT INTO Partneri (Naziv, Telefon, jmbg, brojgazdinstva) VALUES (@partner, @telefon, @jmbg, @brojgazdinstva);"
        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@partner", queryData(0))
                    command.Parameters.AddWithValue("@telefon", queryData(1))
                    command.Parameters.AddWithValue("@jmbg", queryData(2))
                    command.Parameters.AddWithValue("@brojgazdinstva", queryData(3))
                    command.ExecuteNonQuery()

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        conn.Close()
    End Function

    ''' <summary>
    ''' queryData layout: 0 ID, 1 name, 2 telefon, 3 jmbg, 4 brojgazdinstva, 5 pib. An ID that
    ''' matches no row changes nothing and raises no error.
    ''' </summary>
    Public Function updatePartner(queryData As String())

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "UPDATE partneri SET Naziv = @partner, Telefon = @telefon, jmbg = @jmbg, brojgazdinstva = @brojgazdinstva, pib = @pib WHERE ID=@id;"

        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@partner", queryData(1))
                    command.Parameters.AddWithValue("@telefon", queryData(2))
                    command.Parameters.AddWithValue("@jmbg", queryData(3))
                    command.Parameters.AddWithValue("@brojgazdinstva", queryData(4))
                    command.Parameters.AddWithValue("@pib", queryData(5))
                    command.Parameters.AddWithValue("@id", queryData(0))
                    command.ExecuteNonQuery()

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        conn.Close()
    End Function

    ''' <summary>
    ''' queryData is the ID alone. Deleting an ID that has no row affects nothing and shows no
    ''' message.
    ''' </summary>
    Public Function deletePartner(queryData)

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "DELETE FROM partneri WHERE ID=@id;"

        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@id", queryData)
                    command.ExecuteNonQuery()


                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        conn.Close()
    End Function

    ''' <summary>
    ''' Fill opens and closes the connection itself because it is handed a closed one. The same
    ''' DataTable is returned and stored in partneriFromDB, so a change through one reference shows
    ''' in the other. On error nothing is stored and Nothing is returned.
    ''' </summary>
    Public Function getAllPartners()

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Try
            Using command As New MySqlCommand("SELECT * FROM partneri", conn)
                Using adapter As New MySqlDataAdapter(command)
                    Dim dataTable As New DataTable

                    adapter.Fill(dataTable)

                    GlobalisParameterek.partneriFromDB = dataTable
                    Return dataTable
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        conn.Close()
    End Function

End Module
