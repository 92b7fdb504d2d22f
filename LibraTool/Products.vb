' Stores product definitions in the artikli table: which quality measurements a product uses, a
' lower and an upper limit for each, and a category. Writes take positional string arrays, convert
' the limit fields with ConvertToDouble, and show database errors in a message box instead of
' throwing. getAllProducts reads through queryAllProducts, which reshapes the columns for display,
' and caches the result in GlobalisParameterek.artikliFromDB. getProductsControlValues copies one
' product's ten limits into the module's public fields, which keep them until the next lookup
' replaces them.
Imports MySql.Data.MySqlClient
Module Products
    ''' <summary>
    ''' Flag columns holding 1 or 0 become DA or NE. Any other value, NULL included, gives NULL
    ''' because the CASE has no ELSE. Limit columns get spaced display headers written as quoted
    ''' aliases. kategorija reads Nema both when it is SQL NULL and when it holds the text 'NULL'.
    ''' </summary>
    Private queryAllProducts = "SELECT ID as Sifra, naziv as Naziv, CASE WHEN aflatox = 1 THEN 'DA' WHEN aflatox = 0 THEN 'NE' END AS Aflatox, CASE WHEN primesa = 1 THEN 'DA' WHEN primesa = 0 THEN 'NE' END AS Primesa, CASE WHEN vlaga = 1 THEN 'DA' WHEN vlaga = 0 THEN 'NE' END AS Vlaga, CASE WHEN temperature = 1 THEN 'DA' WHEN temperature = 0 THEN 'NE' END AS Temperature, CASE WHEN hektolitar = 1 THEN 'DA' WHEN hektolitar = 0 THEN 'NE' END AS Hektolitar, aflatoxmincontrol as 'Aflatoxin Donja Granica', aflatoxcontrol as 'Aflatoxin Gornja Granica', vlagamincontrol as 'Vlaga Donja Granica', vlagacontrol as 'Vlaga Gornja Granica', primesamincontrol as 'Primesa Donja Granica', primesacontrol as 'Primesa Gornja Granica', temperaturamincontrol as 'Temp Donja Granica', TemperaturaControl as 'Temp Gornja Granica', hektolitarmincontrol as 'Hekto Donja Granica', hektolitarcontrol as 'Hekto Gornja Granica', CASE WHEN kategorija IS NULL OR kategorija = 'NULL' THEN 'Nema' ELSE kategorija END AS kategorija FROM artikli;"
    ''' <summary>
    ''' queryData needs 17 elements. Index 0 is the name. Indexes 1 to 5 hold the flags for aflatox,
    ''' primesa, vlaga, temperature and hektolitar. Indexes 6 to 10 hold the upper limits for
    ''' aflatox, vlaga, primesa, temperatura and hektolitar. Index 11 is the category. Indexes 12 to
    ''' 16 hold the lower limits for aflatox, vlaga, primesa, hektolitar and temperatura. The lower
    ''' limits put hektolitar before temperatura, unlike the upper ones. The limits are text in this
    ''' machine's culture, such as "14,5", and go to the database as numbers through ConvertToDouble.
    ''' </summary>
    Public Function sendProduct(queryData As String())


        Dim conn As New MySqlConnection(connSettingsDatabase)

        ' ovdje se salje u bazu 
        Dim query = "INSERT INTO artikli (Naziv, Aflatox, Primesa, Vlaga, Temperature, Hektolitar, AflatoxControl, VlagaControl, PrimesaControl, TemperaturaControl, HektolitarControl, kategorija, AflatoxMinControl, VlagaMinControl, PrimesaMinControl, HektolitarMinControl, TemperaturaMinControl) VALUES (@artikla, @aflatox, @primesa, @vlaga, @temperature, @hektolitar, @aflatoxcontrol, @vlagacontrol, @primesacontrol, @temperaturacontrol, @hektolitarcontrol, @productCategory, @aflatoxmincontrol, @vlagamincontrol, @primesamincontrol, @hektolitarmincontrol, @temperaturamincontrol);"
        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@artikla", queryData(0))
                    command.Parameters.AddWithValue("@aflatox", queryData(1))
                    command.Parameters.AddWithValue("@primesa", queryData(2))
                    command.Parameters.AddWithValue("@vlaga", queryData(3))
                    command.Parameters.AddWithValue("@temperature", queryData(4))
                    command.Parameters.AddWithValue("@hektolitar", queryData(5))
                    ' If ConvertToDouble throws on text it cannot read, that happens before
                    ' ExecuteNonQuery. The Catch below shows the error and no row is inserted.
                    command.Parameters.AddWithValue("@aflatoxcontrol", ConvertToDouble(queryData(6)))
                    command.Parameters.AddWithValue("@vlagacontrol", ConvertToDouble(queryData(7)))
                    command.Parameters.AddWithValue("@primesacontrol", ConvertToDouble(queryData(8)))
                    command.Parameters.AddWithValue("@temperaturacontrol", ConvertToDouble(queryData(9)))
                    command.Parameters.AddWithValue("@hektolitarcontrol", ConvertToDouble(queryData(10)))
                    command.Parameters.AddWithValue("@productCategory", queryData(11))
                    command.Parameters.AddWithValue("@aflatoxmincontrol", ConvertToDouble(queryData(12)))
                    command.Parameters.AddWithValue("@vlagamincontrol", ConvertToDouble(queryData(13)))
                    command.Parameters.AddWithValue("@primesamincontrol", ConvertToDouble(queryData(14)))
                    command.Parameters.AddWithValue("@hektolitarmincontrol", ConvertToDouble(queryData(15)))
                    command.Parameters.AddWithValue("@temperaturamincontrol", ConvertToDouble(queryData(16)))
                    command.ExecuteNonQuery()

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        conn.Close()
    End Function

    ''' <summary>
    ''' queryData has 18 elements: the ID at index 0, then sendProduct's layout shifted up by one.
    ''' The name is at 1, the flags at 2 to 6, the upper limits at 7 to 11, the category at 12 and
    ''' the lower limits at 13 to 17. Among the lower limits, hektolitar (16) again comes before
    ''' temperatura (17).
    ''' </summary>
    Public Function updateProduct(queryData As String())
        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "UPDATE artikli SET Naziv = @artikla, Aflatox = @aflatox, Primesa = @primesa, Vlaga = @vlaga, Temperature = @temperature, Hektolitar = @hektolitar, AflatoxControl = @aflatoxcontrol, VlagaControl = @vlagacontrol, PrimesaControl = @primesacontrol, TemperaturaControl = @temperaturacontrol, HektolitarControl = @hektolitarcontrol, kategorija = @productCategory, AflatoxMinControl = @aflatoxmincontrol, VlagaMinControl = @vlagamincontrol, PrimesaMinControl = @primesamincontrol, HektolitarMinControl = @hektolitarmincontrol, TemperaturaMinControl = @temperaturamincontrol WHERE ID=@id;"

        conn.Open()
        Try
            Using command As New MySqlCommand(query, conn)

                Using adapter As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@artikla", queryData(1))
                    command.Parameters.AddWithValue("@aflatox", queryData(2))
                    command.Parameters.AddWithValue("@primesa", queryData(3))
                    command.Parameters.AddWithValue("@vlaga", queryData(4))
                    command.Parameters.AddWithValue("@temperature", queryData(5))
                    command.Parameters.AddWithValue("@hektolitar", queryData(6))
                    ' As in sendProduct, a conversion failure here stops the update before it
                    ' runs, and the row keeps all of its old values.
                    command.Parameters.AddWithValue("@aflatoxcontrol", ConvertToDouble(queryData(7)))
                    command.Parameters.AddWithValue("@vlagacontrol", ConvertToDouble(queryData(8)))
                    command.Parameters.AddWithValue("@primesacontrol", ConvertToDouble(queryData(9)))
                    command.Parameters.AddWithValue("@temperaturacontrol", ConvertToDouble(queryData(10)))
                    command.Parameters.AddWithValue("@hektolitarcontrol", ConvertToDouble(queryData(11)))
                    command.Parameters.AddWithValue("@productCategory", queryData(12))
                    command.Parameters.AddWithValue("@aflatoxmincontrol", ConvertToDouble(queryData(13)))
                    command.Parameters.AddWithValue("@vlagamincontrol", ConvertToDouble(queryData(14)))
                    command.Parameters.AddWithValue("@primesamincontrol", ConvertToDouble(queryData(15)))
                    command.Parameters.AddWithValue("@hektolitarmincontrol", ConvertToDouble(queryData(16)))
                    command.Parameters.AddWithValue("@temperaturamincontrol", ConvertToDouble(queryData(17)))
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
    ''' queryData is the product ID alone. The row is removed by ID, not by name, so other products
    ''' that share the name stay.
    ''' </summary>
    Public Function deleteProduct(queryData)
        Dim conn As New MySqlConnection(connSettingsDatabase)
        Dim query = "DELETE FROM artikli WHERE ID=@id;"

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
    ''' The returned table uses the aliases from queryAllProducts, such as Sifra, the DA/NE flag
    ''' text and the spaced limit headers, instead of the artikli column names. Code reading it must
    ''' use those aliases. On error nothing is cached and Nothing is returned.
    ''' </summary>
    Public Function getAllProducts()

        Dim conn As New MySqlConnection(connSettingsDatabase)
        Try
            Using command As New MySqlCommand(queryAllProducts, conn)
                Using adapter As New MySqlDataAdapter(command)
                    Dim dataTable As New DataTable

                    adapter.Fill(dataTable)

                    GlobalisParameterek.artikliFromDB = dataTable
                    Return dataTable
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        conn.Close()
    End Function

    ''' <summary>
    ''' Upper limits of the product last loaded by getProductsControlValues. They are declared
    ''' without a type, so they hold Object: a number from the database, 0 after a failed lookup, or
    ''' DBNull from a NULL column.
    ''' </summary>
    Public aflatoxControl
    Public vlagaControl
    Public primesaControl
    Public temperaturaControl
    Public hektolitarControl

    ''' <summary>
    ''' Lower limits, filled in the same lookup and under the same rules as the upper ones above.
    ''' </summary>
    Public aflatoxMinControl
    Public vlagaMinControl
    Public primesaMinControl
    Public temperaturaMinControl
    Public hektolitarMinControl

    ''' <summary>
    ''' Looks up by name rather than ID. If several rows share the name, the last row read wins; if
    ''' none match, the module fields are left unchanged. Values are assigned exactly as read, so a
    ''' NULL column leaves DBNull in the field. A failed lookup is shown and sets every field to 0,
    ''' so no earlier product's limits remain.
    ''' </summary>
    Public Function getProductsControlValues(productName)
        Dim conn As New MySqlConnection(connSettingsDatabase)


        conn.Open()
        Try
            ' The SELECT lists the lower limits in a different order from the assignments below.
            ' This does not matter, because each value is read by column name rather than
            ' position.
            Using command As New MySqlCommand("SELECT AflatoxControl, VlagaControl, PrimesaControl, TemperaturaControl, HektolitarControl, AflatoxMinControl, PrimesaMinControl, HektolitarMinControl, VlagaMinControl, TemperaturaMinControl FROM artikli WHERE naziv=@naziv", conn)
                command.Parameters.AddWithValue("@naziv", productName)
                Using reader As MySqlDataReader = command.ExecuteReader()

                    ' Every matching row writes over the same ten fields, so only the values of
                    ' the final row read are kept.
                    Do While reader.Read()

                        aflatoxControl = reader.Item("AflatoxControl")
                        vlagaControl = reader.Item("VlagaControl")
                        primesaControl = reader.Item("PrimesaControl")
                        temperaturaControl = reader.Item("TemperaturaControl")
                        hektolitarControl = reader.Item("HektolitarControl")

                        aflatoxMinControl = reader.Item("AflatoxMinControl")
                        vlagaMinControl = reader.Item("VlagaMinControl")
                        primesaMinControl = reader.Item("PrimesaMinControl")
                        hektolitarMinControl = reader.Item("HektolitarMinControl")
                        temperaturaMinControl = reader.Item("TemperaturaMinControl")

                    Loop
                End Using
            End Using
        Catch ex As Exception
            ' An error in the middle of a row can leave some fields already holding that row's
            ' values. Writing 0 to all ten makes the set uniform again.
            MessageBox.Show(ex.Message)
            aflatoxControl = 0
            vlagaControl = 0
            primesaControl = 0
            temperaturaControl = 0
            hektolitarControl = 0
            aflatoxMinControl = 0
            vlagaMinControl = 0
            primesaMinControl = 0
            hektolitarMinControl = 0
            temperaturaMinControl = 0
        End Try
        conn.Close()
    End Function
End Module
