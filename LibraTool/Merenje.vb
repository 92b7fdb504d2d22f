' Reads weighing records from the merenje table, joined to the name tables in libratool_settings,
' and hands them back as DataTables. Each of the three functions runs one of the query strings
' above through a MySqlDataAdapter, using the module-level connection string connNormalDatabase.
' The functions have no declared return type, so they return Object: the filled DataTable on
' success, or Nothing when the query throws. The three queries differ only in the WHERE filter and
' in the columns they return.
Imports MySql.Data.MySqlClient

Module Merenje

    'Predefinisane sql komande 
    Public unlockedMeasureQueryString = "SELECT merenje.ID AS ID, libratool_settings.partneri.naziv AS Partner, libratool_settings.artikli.Naziv AS Roba, libratool_settings.registracija.Naziv AS Registracija, merenje.PMerenje AS 'Prvo merenje', merenje.prazanmerenje AS 'Prazan', merenje.zavrsen AS Zavrsen, libratool_settings.users.Ime AS Operator FROM merenje LEFT JOIN libratool_settings.users ON merenje.operater = libratool_settings.users.id LEFT JOIN libratool_settings.partneri ON merenje.Partner = libratool_settings.partneri.id LEFT JOIN libratool_settings.registracija ON merenje.Registracija = libratool_settings.registracija.id LEFT JOIN libratool_settings.artikli ON merenje.Artikli = libratool_settings.artikli.id WHERE (Zavrsen = False OR zavrsen IS null) AND Deleted IS null ORDER BY PMerenje DESC;"
    ''' <summary>
    ''' Finished records are those where Zavrsen is true and Deleted is null. This query has no
    ''' registration join, so it has no Registracija column.
    ''' </summary>
    Public lockedMeasureQueryString = "SELECT merenje.ID AS ID, libratool_settings.partneri.naziv AS Partner, libratool_settings.artikli.Naziv AS Roba, merenje.prazanmerenje AS PrazanMerenje ,merenje.PMerenje AS 'Prvo merenje', libratool_settings.users.Ime AS Operator FROM merenje LEFT JOIN libratool_settings.users ON merenje.operater = libratool_settings.users.id LEFT JOIN libratool_settings.partneri ON merenje.Partner = libratool_settings.partneri.id LEFT JOIN libratool_settings.artikli ON merenje.Artikli = libratool_settings.artikli.id WHERE Zavrsen = true AND Deleted IS null ORDER BY PMerenje DESC;"
    ''' <summary>
    ''' This query has no WHERE clause, so deleted records are included along with open and finished
    ''' ones.
    ''' </summary>
    Public allMeasureQueryString = "SELECT merenje.ID AS ID, libratool_settings.partneri.naziv AS Partner, libratool_settings.vozaci.Ime AS Ime, libratool_settings.registracija.Naziv AS Registracija, libratool_settings.artikli.naziv AS Artikli, libratool_settings.users.Ime AS Operator, merenje.PrazanMerenje AS PrazanMerenje, merenje.Brutto AS Brutto, merenje.Netto AS Netto, merenje.PMerenje AS PMerenje, merenje.DMerenje AS DMerenje, merenje.zavrsen AS Zavrsen FROM merenje LEFT JOIN libratool_settings.users ON merenje.operater = libratool_settings.users.id LEFT JOIN libratool_settings.partneri ON merenje.Partner = libratool_settings.partneri.id LEFT JOIN libratool_settings.vozaci ON merenje.Vozac = libratool_settings.vozaci.id LEFT JOIN libratool_settings.registracija ON merenje.Registracija = libratool_settings.registracija.id LEFT JOIN libratool_settings.artikli ON merenje.Artikli = libratool_settings.artikli.id ORDER BY PMerenje DESC;"

    'Funckije

    Public Function getAllMerenje()
        Dim conn As New MySqlConnection(connNormalDatabase)
        ' The connection is opened here by hand, unlike in the other two functions.
        conn.Open()
        Try
            'Izvršavanje komande na bazi
            Using command As New MySqlCommand(allMeasureQueryString, conn)

                'Spisak struktura
                Using adapter As New MySqlDataAdapter(command)

                    'Spisak slogova
                    Dim resultData As New DataTable()
                    ' The aliases in the query become the DataTable column names, such as 'Prvo
                    ' merenje'. Callers that read columns by name depend on them.
                    adapter.Fill(resultData)

                    'Povratna vrednost
                    getAllMerenje = resultData
                    ' Leaving here still runs Finally, so the connection is closed.
                    Exit Function
                End Using
            End Using

        Catch ex As Exception
            ' The error is shown to the user and the function returns Nothing.
            MessageBox.Show(ex.Message)
        Finally
            conn.Close()
        End Try
    End Function

    Public Function getUnlockedMerenje()
        Dim conn As New MySqlConnection(connNormalDatabase)
        Try
            'Izvršavanje komande na bazi
            Using command As New MySqlCommand(unlockedMeasureQueryString, conn)

                'Spisak struktura
                Using adapter As New MySqlDataAdapter(command)

                    'Spisak slogova
                    Dim resultData As New DataTable()
                    ' Fill opens the closed connection itself and closes it again afterwards.
                    adapter.Fill(resultData)

                    'Povratna vrednost
                    getUnlockedMerenje = resultData
                    Exit Function
                End Using
            End Using

        Catch ex As Exception

        End Try

        ' This line is reached only when the query throws, because a successful run leaves through
        ' Exit Function. The error is not shown, and the result is Nothing.
        conn.Close()
    End Function

    Function getLockedMerenje()
        Dim conn As New MySqlConnection(connNormalDatabase)
        Try
            'Izvršavanje komande na bazi
            Using command As New MySqlCommand(lockedMeasureQueryString, conn)

                'Spisak struktura
                Using adapter As New MySqlDataAdapter(command)

                    'Spisak slogova
                    Dim resultData As New DataTable()
                    adapter.Fill(resultData)

                    'Povratna vrednost
                    getLockedMerenje = resultData
                    Exit Function
                End Using
            End Using

        Catch ex As Exception

        End Try
        ' As in getUnlockedMerenje, this line is reached only after an exception, and the function
        ' returns Nothing.
        conn.Close()
    End Function

End Module
