' Wraps one MySQL connection, held in connM and built from application settings, and runs
' caller-supplied SQL text over it. openConnection has to run first, because every query method
' builds its command on connM. Reads return a DataTable, and GetImage turns the image_blob column
' of the first row into an Emgu BGR image. Failures are caught and shown in message boxes instead
' of being thrown, so the caller gets Nothing as the result.
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class DatabaseControl
    Public connM As MySqlConnection
    ''' <summary>
    ''' These are read once when the instance is created, so later changes to the settings only take
    ''' effect on a new DatabaseControl.
    ''' </summary>
    Dim serverIp As String = My.Settings.my_sql_server_ip
    Dim serverPort As String = My.Settings.my_sql_server_port
    Dim database As String = My.Settings.my_sql_database

    Function openConnection()


        ' Each call builds a fresh connection object and replaces connM, so the query methods use
        ' whichever connection was opened most recently.
        connM = New MySqlConnection("server=" & serverIp & ";database=" & database & ";user=" & secrets.sqlUser & ";port=" & serverPort & ";password=" & secrets.sqlPassword & ";")
        Try
            connM.Open()
            MessageBox.Show("Sikerult")
        Catch ex As Exception
            connM.Close()

            MessageBox.Show(ex.Message)
        End Try
    End Function


    Function closeConnection()
        Try
            ' If openConnection never ran, connM is Nothing, and the resulting
            ' NullReferenceException is what the message box shows.
            connM.Close()
            MessageBox.Show("Megszakitottad")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Function getData(queryString)
        Try
            Using command As New MySqlCommand(queryString, connM)
                Using Adapter As New MySqlDataAdapter(command)
                    Dim dt As New DataTable

                    ' Fill opens the connection itself when it is closed and restores that state
                    ' afterwards, so this read works once connM exists, even if it is not open.
                    Adapter.Fill(dt)
                    Return dt

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.message)
        End Try

    End Function
    ''' <summary>
    ''' This works the same as getData except that errors are swallowed without a dialog, and the
    ''' result is then Nothing.
    ''' </summary>
    Function RefreshData(queryString)
        Try
            Using command As New MySqlCommand(queryString, connM)
                Using Adapter As New MySqlDataAdapter(command)
                    Dim dt As New DataTable

                    Adapter.Fill(dt)
                    Return dt

                End Using
            End Using
        Catch ex As Exception

        End Try

    End Function
    Function sendDataToLockedMeasure(queryString)
        Try
            Using command As New MySqlCommand(queryString, connM)
                Using adapter As New MySqlDataAdapter(command)
                    ' Unlike Fill, ExecuteNonQuery needs connM already open. The confirmation
                    ' appears whenever no exception occurs, even if no rows were affected.
                    command.ExecuteNonQuery()
                    MessageBox.Show("Adatok beszurva")

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    Function globalUpdateQuery(queryString)
        Try
            Using command As New MySqlCommand(queryString, connM)
                Using adapter As New MySqlDataAdapter(command)
                    command.ExecuteNonQuery()
                    MessageBox.Show("Adatok Megvaltoztatva")

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Function
    Function RemoveUnlockedMeasure(queryString)
        Try
            Using command As New MySqlCommand(queryString, connM)
                Using adapter As New MySqlDataAdapter(command)
                    command.ExecuteNonQuery()
                    MessageBox.Show("Adatok torolve")

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Function

    Function GetImage(queryString)
        Dim imageBuff() As Byte = Nothing


        Try
            Using command As New MySqlCommand(queryString, connM)
                Using reader As MySqlDataReader = command.ExecuteReader
                    If reader.Read Then

                        ' Only the first row is read. A DBNull in image_blob fails the conversion
                        ' to a byte array and lands in the Catch.
                        imageBuff = reader.Item("image_blob")
                    End If

                End Using
            End Using
            If imageBuff IsNot Nothing Then
                Using ms As New MemoryStream(imageBuff)

                    ' The conversion runs inside the Using while the stream is still open, which
                    ' Image.FromStream needs for the image to stay readable. The Emgu image keeps its
                    ' own copy, so the intermediate image is released.
                    Using stmImage As Image = Image.FromStream(ms)
                        Dim emguImage As Emgu.CV.Image(Of Emgu.CV.Structure.Bgr, Byte) = New Emgu.CV.Image(Of Emgu.CV.Structure.Bgr, Byte)(stmImage)
                        Return emguImage
                    End Using
                End Using
            End If
            ' This is reached only when the query returned no row, so the function ends with
            ' Nothing.
            MessageBox.Show("Nincs kep")

        Catch ex As Exception
            MessageBox.Show("Idaig lement")
            MessageBox.Show(ex.Message)

        End Try

    End Function
End Class
