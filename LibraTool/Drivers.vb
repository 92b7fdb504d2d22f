' Handles adding, renaming, deleting and listing rows of the vozaci table, using the
' settings-database connection string. Each function opens its own connection, runs one
' parameterized statement and, when that statement fails, shows the error in a message box instead
' of passing it to the caller. The write functions return no value. getAllDrivers returns the
' loaded table and also stores it in GlobalisParameterek.vozaciFromDB.
Imports MySql.Data.MySqlClient

Module Drivers
    Public Function sendDriver(queryData() As String)
        Dim connSettingsDatabase As New MySqlConnection(GlobalisParameterek.connSettingsDatabase)
        Dim query As String = "INSERT INTO vozaci (Ime) VALUES (@ime);"

        ' Open sits outside the Try, so a failure to connect reaches the caller as an exception
        ' rather than a message box.
        connSettingsDatabase.Open()
        Try
            Using cmd As New MySqlCommand(query, connSettingsDatabase)
                Using adapter As New MySqlDataAdapter(cmd)
                    ' The name is read from the first element. An empty array makes this throw
                    ' inside the Try, so it is shown as a message.
                    cmd.Parameters.AddWithValue("@ime", queryData(0))

                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        connSettingsDatabase.Close()

    End Function


    Public Function updateDriver(queryData() As String)
        Dim connSettingsDatabase As New MySqlConnection(GlobalisParameterek.connSettingsDatabase)
        Dim query As String = "UPDATE vozaci SET Ime = @ime WHERE ID=@id;"

        connSettingsDatabase.Open()
        Try
            Using cmd As New MySqlCommand(query, connSettingsDatabase)
                Using adapter As New MySqlDataAdapter(cmd)
                    ' Expects the ID at index 0 and the new name at index 1. For example, {"5",
                    ' "Marko"} renames the row with ID 5 to Marko.
                    cmd.Parameters.AddWithValue("@ime", queryData(1))
                    cmd.Parameters.AddWithValue("@id", queryData(0))

                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        connSettingsDatabase.Close()

    End Function


    Public Function deleteDriver(queryData)
        Dim connSettingsDatabase As New MySqlConnection(GlobalisParameterek.connSettingsDatabase)
        Dim query As String = "DELETE FROM vozaci WHERE ID=@id;"

        connSettingsDatabase.Open()
        Try
            Using cmd As New MySqlCommand(query, connSettingsDatabase)
                Using adapter As New MySqlDataAdapter(cmd)
                    ' queryData is untyped, so whatever value the caller passes is bound directly
                    ' as the ID.
                    cmd.Parameters.AddWithValue("@id", queryData)

                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        connSettingsDatabase.Close()

    End Function


    ''' <summary>
    ''' Fill opens and closes the connection on its own, so no Open call precedes it. If the query
    ''' fails, the error is shown and Nothing is returned.
    ''' </summary>
    Public Function getAllDrivers()
        Dim connSettingsDatabase As New MySqlConnection(GlobalisParameterek.connSettingsDatabase)


        Try
            Using cmd As New MySqlCommand("SELECT * FROM vozaci", connSettingsDatabase)
                Using adapter As New MySqlDataAdapter(cmd)
                    Dim dtDrivers As New DataTable
                    adapter.Fill(dtDrivers)

                    ' Every successful load replaces the shared table that other code reads.
                    GlobalisParameterek.vozaciFromDB = dtDrivers

                    Return dtDrivers
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Reached only after an error, because a successful load returns from inside the Using
        ' blocks.
        connSettingsDatabase.Close()
    End Function
End Module
