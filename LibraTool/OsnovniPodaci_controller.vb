' Writes and reads the serial port name kept in the ComPort column of the osnovnipodaci row with
' ID 1. It also shows that table's IDs in message boxes. Each function opens its own connection
' from connSettingsDatabase for a single command.
Imports MySql.Data.MySqlClient

Module OsnovniPodaci_controller

    ''' <summary>
    ''' The basic-data form calls this after its own UPDATE succeeds. An error while the command
    ''' runs is shown here and not thrown, so that form still closes afterwards.
    ''' </summary>
    Public Function sendComport(comport As String)
        Dim conn As New MySqlConnection(connSettingsDatabase)

        ' ovdje se salje u bazu 
        Dim query = "UPDATE osnovnipodaci SET comport=@comport WHERE id=1;"
        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@comport", comport)

                    command.ExecuteNonQuery()

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        conn.Close()

    End Function

    ''' <summary>
    ''' Names the libratool_settings schema explicitly and shows each row's ID in a separate message
    ''' box. Read errors are swallowed without a message.
    ''' </summary>
    Public Function setBasicOsnovni()
        Dim conn As New MySqlConnection(connSettingsDatabase)

        conn.Open()
        Try
            Using command As New MySqlCommand("SELECT * FROM libratool_settings.osnovnipodaci", conn)

                Using reader As MySqlDataReader = command.ExecuteReader()

                    Do While reader.Read()

                        MessageBox.Show(reader.Item("ID"))


                    Loop
                End Using
            End Using
        Catch ex As Exception
        End Try
        conn.Close()
    End Function

    ''' <summary>
    ''' Reads from libratool_settings regardless of the database named in the connection string. A
    ''' NULL ComPort gives an empty string, because ToString on DBNull yields one. The Finally block
    ''' closes the connection even on the early Return from inside the Using blocks.
    ''' </summary>
    Public Function getComports()



        Dim conn As New MySqlConnection(connSettingsDatabase)

        Dim comports = ""

        conn.Open()
        Try
            Using command As New MySqlCommand("SELECT ComPort FROM libratool_settings.osnovnipodaci WHERE ID=1;", conn)

                Using reader As MySqlDataReader = command.ExecuteReader()

                    If reader.Read() Then
                        comports = reader.Item("ComPort").ToString
                        Return comports

                    End If
                End Using
            End Using
        Catch ex As Exception
        Finally
            conn.Close()
        End Try


    End Function

End Module
