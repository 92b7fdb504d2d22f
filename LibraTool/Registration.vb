' Adds, renames, deletes and lists entries of the registracija table, which is read and written
' only through its Naziv and ID columns here. Each function opens its own connection from
' connSettingsDatabase. Database errors appear in a message box and are not passed to the caller.
' getAllRegistration also stores the table it returns in GlobalisParameterek.registracijaFromDB,
' so later code can use it without another query.
Imports MySql.Data.MySqlClient
Module Registration
    ''' <summary>
    ''' Only index 0 of queryData, the name, is read. Any further elements are ignored, and the ID
    ''' comes from the table.
    ''' </summary>
    Public Function sendRegistration(queryData As String())

        Dim conn As New MySqlConnection(connSettingsDatabase)

        ' ovdje se salje u bazu 
        Dim query = "INSERT INTO registracija (Naziv) VALUES (@registracija);"
        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@registracija", queryData(0))
                    command.ExecuteNonQuery()

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        conn.Close()
    End Function
    ''' <summary>
    ''' queryData holds the ID at index 0 and the new name at index 1. An ID that matches no row
    ''' changes nothing and shows no message.
    ''' </summary>
    Public Function updateRegistration(queryData As String())

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "UPDATE registracija SET Naziv = @registracija WHERE ID=@id;"

        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@registracija", queryData(1))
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
    ''' queryData is the ID alone. An ID with no matching row deletes nothing and produces no
    ''' message.
    ''' </summary>
    Public Function deleteRegistration(queryData)

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "DELETE FROM registracija WHERE ID=@id;"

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
    ''' Fill opens and closes the connection itself, so it is not opened here. On error the function
    ''' returns Nothing and leaves registracijaFromDB as it was.
    ''' </summary>
    Public Function getAllRegistration()


        Dim conn As New MySqlConnection(connSettingsDatabase)
        Try
            Using command As New MySqlCommand("SELECT * FROM registracija", conn)
                Using adapter As New MySqlDataAdapter(command)
                    Dim dataTable As New DataTable

                    adapter.Fill(dataTable)

                    GlobalisParameterek.registracijaFromDB = dataTable
                    Return dataTable
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        conn.Close()
    End Function

End Module
