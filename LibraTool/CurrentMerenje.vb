' Shows one weighing record, chosen by Form1.CurrentMerenjeId, in this form's labels when the form
' loads. GetDataFromCurrentMerenje opens a MySQL connection from
' GlobalisParameterek.connNormalDatabase and runs one parameterized SELECT that resolves ids
' through lookup tables in libratool_settings. It then copies the row's fields into the labels, so
' CurrentMerenjeId must hold the wanted id before the form is shown.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Linq.Expressions
Imports LibraTool.Form1

Public Class CurrentMerenje

    ''' <summary>
    ''' The record is re-read on every load, so the labels reflect the database at that moment.
    ''' </summary>
    Private Sub CurrentMerenje_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        GetDataFromCurrentMerenje()


    End Sub

    Public Function GetDataFromCurrentMerenje()
        Dim connDB As MySqlConnection = New MySqlConnection(GlobalisParameterek.connNormalDatabase)
        Dim queryStringselect As String


        ' LEFT JOINs keep the weighing row even when a lookup id has no match. prodaje = 1 maps to
        ' 'PRODAJE', and any other value, including NULL, maps to 'OTKUP'.
        queryStringselect = "SELECT libratool_settings.artikli.naziv as roba, " &
                            "libratool_settings.partneri.naziv as partner, " &
                            "libratool_settings.users.Ime as operator, " &
                            "libratool_settings.vozaci.Ime as vozac, " &
                            "libratool_settings.registracija.Naziv as registracija, " &
                            "brutto as brutto, pmerenje as pmerenje, " &
                            "IF(prodaje = 1, 'PRODAJE', 'OTKUP') as tipmerenje " &
                            "FROM merenje " &
                            "LEFT JOIN libratool_settings.artikli ON merenje.artikli = libratool_settings.artikli.id " &
                            "LEFT JOIN libratool_settings.partneri ON merenje.partner = libratool_settings.partneri.id " &
                            "LEFT JOIN libratool_settings.users ON merenje.operater = libratool_settings.users.id " &
                            "LEFT JOIN libratool_settings.registracija ON merenje.registracija = libratool_settings.registracija.id " &
                            "LEFT JOIN libratool_settings.vozaci ON merenje.Vozac = libratool_settings.vozaci.id " &
                            "WHERE merenje.id = @id"
        connDB.Open()

        ' An error while querying or reading is shown, and the labels keep their previous text. A
        ' failed Open above is not caught.
        Try
            Using sqlCM As New MySqlCommand(queryStringselect, connDB)

                sqlCM.Parameters.AddWithValue("@id", Form1.CurrentMerenjeId)

                ' Execute your SELECT statement here and read the results
                Dim sqlReader As MySqlDataReader = sqlCM.ExecuteReader()
                ' If no row has this id, the loop body never runs and the labels keep their
                ' designer text.
                While sqlReader.Read()
                    ' Read the data from the SELECT statement. A missing partner, driver, article,
                    ' operator or plate comes back NULL and shows as empty text.
                    Partner.Text = sqlReader("partner").ToString()
                    ' Unlike the other fields, brutto, tipmerenje and pmerenje are assigned
                    ' without ToString, so they rely on implicit conversion to String. A NULL in
                    ' one of them throws and ends in the Catch.
                    KG.Text = sqlReader("brutto")
                    Driver.Text = sqlReader("vozac").ToString()
                    Roba.Text = sqlReader("roba").ToString()
                    TipMerenje.Text = sqlReader("tipmerenje")
                    Vreme.Text = sqlReader("pmerenje")
                    Operater.Text = sqlReader("operator").ToString()
                    Registracija.Text = sqlReader("registracija").ToString()

                End While
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try



        ' The Catch takes every exception, so this line is also reached after a failed query or
        ' read.
        connDB.Close()
        Dim ggg As Integer = 0
        ggg = Form1.CurrentMerenjeId
    End Function

End Class
