' Covers the registration editor's buttons and text boxes, the auto-logout countdown, filling a
' combo box and grid from a table, and enabling the quality inputs for a product. Printing reads
' one merenje row, with its joined partner, driver, plate, product and operator names, into
' form-level print fields. It then picks the measurement type and computes the vlaga, primesa and
' hektolitar deductions into more form-level fields, before the report list and up to eight images
' are loaded. The deduction methods share no state with each other. Each overwrites its own
' percent and KG fields on every call.
Imports System.Data.SqlClient
Imports Emgu.CV
Imports Zuby.ADGV
Imports MySql.Data.MySqlClient
Imports System.Management
Imports System.Net.Mail
Imports Guna.UI2
Imports Microsoft.Reporting.WinForms
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Deletes the registration whose id is in tbRegistrationId once DialogBox returns True,
    ''' reloads the grid from Registration.getAllRegistration and clears the edit boxes. The
    ''' navigation buttons below are re-enabled whether or not the deletion went ahead.
    ''' </summary>
    Private Sub btnDeleteRegistration_Click(sender As Object, e As EventArgs) Handles btnDeleteRegistration.Click
        If DialogBox() Then
            Registration.deleteRegistration(tbRegistrationId.Text)

            adgRegistrations.DataSource = Registration.getAllRegistration
            tbNewRegistration.Clear()
            ' Clearing tbRegistrationId raises its TextChanged handler, which turns off the
            ' update, close and delete buttons.
            tbRegistrationId.Clear()
            adgRegistrations.ClearSelection()
            setTextBoxes(tbMRegistracija, registracijaFromDB)
        End If
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving. When newDataFromMeasure is set, it also goes back to the
    ''' first tab and empties tbMRegistracija.
    ''' </summary>
    Private Sub btnCloseRegistrationEdit_Click(sender As Object, e As EventArgs) Handles btnCloseRegistrationEdit.Click
        If newDataFromMeasure Then
            tcMain.SelectTab(0)
            tbNewRegistration.Clear()
            tbMRegistracija.Clear()
        End If
        ' Clearing both boxes fires their TextChanged handlers, which disable the edit buttons and
        ' unlock the grid.
        tbRegistrationId.Clear()
        tbNewRegistration.Clear()
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
        adgRegistrations.ClearSelection()
    End Sub

    ''' <summary>
    ''' A non-empty id means an existing registration is being edited, so upload is switched off.
    ''' The empty branch leaves upload as it is, and tbNewRegistration_TextChanged decides that.
    ''' </summary>
    Private Sub tbRegistrationId_TextChanged(sender As Object, e As EventArgs) Handles tbRegistrationId.TextChanged
        If tbRegistrationId.Text.Length > 0 Then
            btnUpdateRegistration.Enabled = True
            btnCloseRegistrationEdit.Enabled = True
            btnDeleteRegistration.Enabled = True
            btnUploadRegistration.Enabled = False
        Else
            btnCloseRegistrationEdit.Enabled = False
            btnUpdateRegistration.Enabled = False
            btnDeleteRegistration.Enabled = False
        End If
    End Sub

    Private Sub tbNewRegistration_TextChanged(sender As Object, e As EventArgs) Handles tbNewRegistration.TextChanged
        ' There are three cases. Text with no id is a new entry and may be uploaded. Text with an
        ' id is an edit, so the grid is locked and the selection cannot change mid-edit. No text
        ' resets both buttons and unlocks the grid.
        If tbNewRegistration.Text.Length > 0 And tbRegistrationId.Text.Length = 0 Then
            btnUploadRegistration.Enabled = True
        ElseIf tbNewRegistration.Text.Length > 0 Then
            btnCloseRegistrationEdit.Enabled = True
            adgRegistrations.Enabled = False
        Else
            btnCloseRegistrationEdit.Enabled = False
            btnUploadRegistration.Enabled = False
            adgRegistrations.Enabled = True
        End If
    End Sub

    Private Sub OsnovniPodaciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OsnovniPodaciToolStripMenuItem.Click
        ' Opens OsnovniPodaci modally, so this handler waits until that form is closed.
        OsnovniPodaci.ShowDialog()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the main window ends the whole application, including any open dialogs. Mono's
        ' Application.Exit raises FormClosing again, so that call is not repeated.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub


    ''' <summary>
    ''' While AutoLogout is on, each tick counts logOutSecond down by 2 and shows it as minutes and
    ''' seconds, so 90 becomes 01:30. At 30 or below the button turns red, and at 0 or below, with
    ''' AutoLogout still on, the application exits. With AutoLogout off the display still refreshes
    ''' but the count stays.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If AutoLogout = True Then
            logOutSecond -= 2
        End If

        lblSecond.Text = TimeSpan.FromSeconds(logOutSecond).ToString("mm\:ss")
        If logOutSecond <= 30 Then
            Guna2Button1.FillColor = Color.Red
        Else
            Guna2Button1.FillColor = Color.Black
        End If
        If logOutSecond <= 0 And AutoLogout = True Then
            Application.Exit()
        End If

    End Sub

    'funkcija koja slaze dataset u combobox ili datagrid
    Public Function setDataIntoControls(dataArray As DataTable, combobox As ComboBox, advancedDataGrid As AdvancedDataGridView, dataName As String)

        ' A Nothing table leaves both controls untouched.
        If dataArray IsNot Nothing Then

            Dim objDictionary As New Dictionary(Of String, String)()


            ' Column 0 of each row becomes the key and column 1 the shown text. A repeated key
            ' makes Dictionary.Add throw, and since that happens outside the Try blocks, the
            ' exception leaves this method.
            For Each kvp In dataArray.Rows

                objDictionary.Add(kvp(0), kvp(1))

            Next
            Try
                ' A BindingSource over the dictionary exposes KeyValuePair items, which is why
                ' DisplayMember and ValueMember are the property names Value and Key.
                combobox.DataSource = New BindingSource(objDictionary, Nothing)
                combobox.DisplayMember = "Value"
                combobox.ValueMember = "Key"


                combobox.AutoCompleteSource = AutoCompleteSource.ListItems

            Catch ex As Exception
                ' Any failure binding the combo box, including a Nothing combo box, only shows
                ' this message naming dataName, and the grid is still tried.
                MessageBox.Show("Nem sikerult beszurni " + dataName + " a comboboxba")
            End Try
            Try
                ' A failure here, such as a Nothing grid, is swallowed without a message.
                advancedDataGrid.DataSource = dataArray
            Catch ex As Exception
            End Try
        End If

    End Function
    ''' <summary>
    ''' Looks up the product named in tbMProduct in artikli and enables the quality labels and boxes
    ''' whose flag columns are set. If several rows share the name, the last row read wins. If none
    ''' matches, the loop never runs and the five flags keep the values from the previous call.
    ''' </summary>
    Public Sub extraMeasureDataController()
        Dim conn As New MySqlConnection(connSettingsDatabase)
        ' Open is outside the Try, so a connection failure leaves this method before any control
        ' is updated.
        conn.Open()
        Try
            Using cmd As New MySqlCommand("SELECT * FROM artikli WHERE Naziv=@naziv;", conn)
                cmd.Parameters.AddWithValue("@naziv", tbMProduct.Text)
                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    Do While reader.Read
                        ' The column text is converted to Boolean, so "True" or "1" enables the
                        ' check and "False" or "0" disables it. Empty text from a NULL column, or
                        ' any other text, throws. That jumps to the Catch, which turns every flag
                        ' off rather than leave another product's flags.
                        If reader("Aflatox").ToString() Then
                            isAflatoxin = True
                        Else
                            isAflatoxin = False
                        End If
                        If reader("Primesa").ToString() Then
                            isPrimesa = True
                        Else
                            isPrimesa = False
                        End If
                        If reader("Vlaga").ToString() Then
                            isVlaga = True
                        Else
                            isVlaga = False
                        End If
                        If reader("Temperature").ToString() Then
                            isTemperature = True
                        Else
                            isTemperature = False
                        End If
                        If reader("Hektolitar").ToString() Then
                            isHektolitar = True
                        Else
                            isHektolitar = False
                        End If
                    Loop
                End Using
            End Using
        Catch ex As Exception
            isAflatoxin = False
            isPrimesa = False
            isVlaga = False
            isTemperature = False
            isHektolitar = False
        End Try

        ' The labels and boxes follow the flags after both the success and the Catch path.
        tbAflatox.Enabled = isAflatoxin
        lblAflatox.Enabled = isAflatoxin
        lblPrimesa.Enabled = isPrimesa
        tbPrimesa.Enabled = isPrimesa
        lblVlaga.Enabled = isVlaga
        tbVlaga.Enabled = isVlaga
        lblTemperature.Enabled = isTemperature
        tbTemperatura.Enabled = isTemperature
        lblHektolitar.Enabled = isHektolitar
        tbHektolitar.Enabled = isHektolitar

        conn.Close()
    End Sub
    ''' <summary>
    ''' Loads measurement selectedMerenjeToPrint into the form-level print fields, then works out
    ''' the measurement type and the three deductions before loading the report list and images.
    ''' </summary>
    Private Sub btnPrintDocument_Click(sender As Object, e As EventArgs) Handles btnPrintDocument.Click

        ' The limits and flags are per-call locals. Any that are not read keep 0, empty text or
        ' False.
        Dim aflatoxinControl As Double
        Dim vlagaControl As Double
        Dim primesaControl As Double
        Dim hektolitarControl As Double
        Dim temperaturaControl As Double
        Dim type As String = ""

        Dim aflatoxinMinimum As Double
        Dim hektolitarMinimum As Double
        Dim primesaMinimum As Double
        Dim temperaturaMinimum As Double
        Dim vlagaMinimum As Double

        Dim isEmpty As Boolean
        Dim isLager As Boolean = False
        Dim isOtkup As Boolean = False
        Dim isProdaje As Boolean = False
        Dim isKupovina As Boolean = False
        Dim isUsluzno As Boolean = False
        ' Every lookup table sits in libratool_settings and is LEFT JOINed. A missing partner,
        ' driver, plate, product or operator therefore yields NULL columns, which ToString turns
        ' into empty text, rather than dropping the row.
        Dim sqlToData = "SELECT merenje.ID AS ID, " +
                        "libratool_settings.partneri.naziv AS Partner, " +
                        "libratool_settings.partneri.telefon AS partnertelefon, " +
                        "libratool_settings.partneri.jmbg AS partnerjmbg, " +
                        "libratool_settings.partneri.pib AS partnerpib, " +
                        "libratool_settings.partneri.brojgazdinstva AS partnerbrojgazdinstva, " +
                        "libratool_settings.partneri.id AS parntersifra, " +
                        "libratool_settings.vozaci.Ime AS ime, " +
                        "libratool_settings.registracija.Naziv AS registracija, " +
                        "libratool_settings.artikli.Naziv AS artikli, " +
                        "libratool_settings.artikli.kategorija AS kategorija, " +
                        "u1.Ime AS operator, " +
                        "u2.Ime AS operater2, " +
                        "merenje.Artikli AS SifraArtikla, " +
                        "merenje.PrazanMerenje AS prazanmerenje, " +
                        "merenje.Brutto AS brutto, " +
                        "merenje.Netto AS netto, " +
                        "merenje.Tara AS tara, " +
                        "merenje.PMerenje AS prvomerenje, " +
                        "merenje.DMerenje AS drugomerenje, " +
                        "merenje.zavrsen AS zavrsen, " +
                        "merenje.primesa AS primesa, " +
                        "merenje.aflatox AS aflatox, " +
                        "merenje.hektolitar AS hektolitar, " +
                        "merenje.temperatura AS temperatura, " +
                        "merenje.vlaga AS vlaga, " +
                        "merenje.aflatoxinControl AS aflatoxincontrol, " +
                        "merenje.hektolitarcontrol AS hektolitarcontrol, " +
                        "merenje.primesacontrol AS primesacontrol, " +
                        "merenje.vlagacontrol AS vlagacontrol, " +
                        "merenje.temperaturacontrol AS temperaturacontrol, " +
                        "merenje.aflatoxinMinControl AS aflatoxinmincontrol, " +
                        "merenje.hektolitarMinControl AS hektolitarmincontrol, " +
                        "merenje.primesaMinControl AS primesaminControl, " +
                        "merenje.vlagaMinControl AS vlagaminControl, " +
                        "merenje.temperaturaMinControl AS temperaturamincontrol, " +
                        "merenje.lager AS lager, " +
                        "merenje.otkup AS otkup, " +
                        "merenje.prodaje AS prodaje, " +
                        "merenje.kupovina AS kupovina, " +
                        "merenje.usluzno AS usluzno, " +
                        "merenje.napomena AS napomena " +
                        "FROM merenje " +
                        "LEFT JOIN libratool_settings.users AS u1 ON merenje.operater = u1.id " +
                        "LEFT JOIN libratool_settings.users AS u2 ON merenje.operater2 = u2.id " +
                        "LEFT JOIN libratool_settings.partneri ON merenje.Partner = libratool_settings.partneri.id " +
                        "LEFT JOIN libratool_settings.vozaci ON merenje.Vozac = libratool_settings.vozaci.id " +
                        "LEFT JOIN libratool_settings.registracija ON merenje.Registracija = libratool_settings.registracija.id " +
                        "LEFT JOIN libratool_settings.artikli ON merenje.Artikli = libratool_settings.artikli.id " +
                        "WHERE merenje.ID = @selectedMerenje " +
                        "AND Deleted IS NULL ORDER BY PMerenje DESC;"

        Dim conn As New MySqlConnection(connNormalDatabase)
        conn.Open()
        Try
            Using cmd As New MySqlCommand(sqlToData, conn)
                ' The query filters on a single ID. If no row comes back, the print fields keep
                ' the previous measurement's values and the locals stay at their defaults.
                cmd.Parameters.AddWithValue("@selectedMerenje", selectedMerenjeToPrint)

                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read

                        printPartner = reader("partner").ToString()
                        printPartnerTelefon = reader("partnertelefon").ToString()
                        printPartnerPIB = reader("partnerpib").ToString()
                        printPartnerBrojGazdinstvo = reader("partnerbrojgazdinstva").ToString()
                        printPartnerJMBG = reader("partnerjmbg").ToString()
                        printPartnerSifra = reader("parntersifra").ToString()
                        printVozac = reader("ime").ToString()
                        printRegistracija = reader("registracija").ToString()

                        printSifraArtikla = reader("SifraArtikla").ToString()
                        printRoba = reader("artikli").ToString()
                        printPrvoMerenjeD = reader("prvomerenje").ToString()
                        printPrvoMerenjeT = reader("brutto").ToString()
                        printDrugoMerenjeD = reader("drugomerenje").ToString()
                        printDrugoMerenjeT = reader("netto").ToString()

                        ' A quality value that was never measured is NULL and counts as 0.
                        printPrimesa = If(IsDBNull(reader("primesa")), 0, reader("primesa"))
                        printVlaga = If(IsDBNull(reader("vlaga")), 0, reader("vlaga"))
                        printAfla = If(IsDBNull(reader("aflatox")), 0, reader("aflatox"))
                        printTemperatura = reader("temperatura").ToString()
                        printNapomena = reader("napomena").ToString()
                        printHekto = If(IsDBNull(reader("hektolitar")), 0, reader("hektolitar"))

                        printTara = reader("tara").ToString()
                        printNetto = reader("netto")
                        printBrutto = reader("brutto")

                        printOperater = reader("operator").ToString()
                        printOperater2 = reader("operater2").ToString()

                        ' Unlike most text fields above, these limit, category and flag columns
                        ' are converted without a NULL check. A NULL throws and the Catch shows
                        ' the message. Locals read before the failing column keep their values,
                        ' later ones keep defaults, and the calculations below still run.
                        aflatoxinControl = reader("aflatoxincontrol")
                        vlagaControl = reader("vlagacontrol")
                        primesaControl = reader("primesacontrol")
                        hektolitarControl = reader("hektolitarcontrol")
                        temperaturaControl = reader("temperaturaControl")
                        type = reader("kategorija")

                        'minimum control
                        aflatoxinMinimum = reader("aflatoxinmincontrol")
                        vlagaMinimum = reader("vlagamincontrol")
                        primesaMinimum = reader("primesamincontrol")
                        temperaturaMinimum = reader("temperaturamincontrol")
                        hektolitarMinimum = reader("hektolitarmincontrol")

                        isEmpty = reader("prazanmerenje")
                        isLager = reader("lager")
                        isOtkup = reader("otkup")
                        isProdaje = reader("prodaje")
                        isKupovina = reader("kupovina")
                        isUsluzno = reader("usluzno")

                        printDocumentId = reader("ID").ToString()
                    End While
                End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        conn.Close()


        ' The first set flag in this order names the type. If none is set, printTipMerenje keeps
        ' whatever it held before.
        If isLager = True Then
            printTipMerenje = "Lager"
        ElseIf isOtkup = True Then
            printTipMerenje = "Otkup"
        ElseIf isProdaje = True Then
            printTipMerenje = "Prodaje"
        ElseIf isKupovina = True Then
            printTipMerenje = "Kupovina"
        ElseIf isUsluzno = True Then
            printTipMerenje = "Usluzno merenje"
        End If


        ' The parameter orders differ between the three calculations: the minimum and type swap
        ' places and netto moves. Check each signature before changing a call. Each writes its own
        ' percent and KG print fields.
        vlagaCalculation(vlagaControl, printVlaga, printNetto, vlagaMinimum, type)
        primesaCalculation(primesaControl, printPrimesa, printNetto, type, primesaMinimum)
        HektolitarCalculation(hektolitarControl, printHekto, hektolitarMinimum, type, printNetto)
        LoadVagarskaList(isEmpty, primesaControl, type)
        LoadImagesList(selectedMerenjeToPrint)

    End Sub

    ''' <summary>
    ''' Encodes up to eight images of the measurement as base64 JPEG and passes them as report
    ''' parameters image1 to image8. consumedImages is the slot number and, after the loop, the
    ''' first unused slot. With 3 images, slots 1 to 3 are set and the counter ends at 4. With 10
    ''' images, the ninth hits Exit For at 9, so the blanking loop does nothing.
    ''' </summary>
    Sub LoadImagesList(merenjeID As String)

        Dim images = MerenjeSlike.GetImagesOneId(merenjeID)
        Dim singleImage
        Dim consumedImages As Integer = 1
        For Each singleImage In images


            If consumedImages < 9 Then
                Dim ms As New MemoryStream()
                singleImage.ToBitmap.Save(ms, Imaging.ImageFormat.Jpeg)
                Dim byteImage() As Byte = ms.ToArray()
                Dim SigBase64 As String = Convert.ToBase64String(byteImage)

                Dim imageParam As New ReportParameter("image" + consumedImages.ToString(), SigBase64)

                RVVagarskaPotvrda.LocalReport.EnableExternalImages = True

                RVVagarskaPotvrda.LocalReport.SetParameters(imageParam)

                ' The report is refreshed after every parameter, so eight images cause eight
                ' refreshes.
                RVVagarskaPotvrda.RefreshReport()
            Else
                Exit For
            End If
            consumedImages += 1
        Next
        ' The slots this weighing does not fill are emptied, so no earlier weighing's picture stays.
        For i = consumedImages To 8
            RVVagarskaPotvrda.LocalReport.SetParameters(New ReportParameter("image" & i, ""))
            RVVagarskaPotvrda.RefreshReport()
        Next

    End Sub

    ''' <summary>
    ''' Works out the vlaga deduction as a percent of netto and as whole KG for kukuruz, psenica,
    ''' jecam, repice and suncokret; any other type gets 0. A positive percent adds weight and a
    ''' negative one subtracts it. Assigning the Double product to the Integer vlagaMinusKG rounds
    ''' to the nearest whole number, with halves going to the even one.
    ''' </summary>
    Sub vlagaCalculation(vlagaControl As Double, vlagaCurrent As Double, netto As Double, vlagaControlSecond As Double, type As String)
        Dim vlagaMinusPercent As Double = 0
        Dim vlagaMinusKG As Integer = 0

        If type = "kukuruz" Or type = "psenica" Or type = "jecam" Then
            ' Only vlaga above the control counts. Control 14, current 16 and netto 10000 give
            ' -200 KG and -2 percent. At or below the control both stay 0.
            If vlagaCurrent > vlagaControl Then
                vlagaMinusPercent = vlagaCurrent - vlagaControl
                vlagaMinusKG = (netto * (vlagaMinusPercent / -100))
                vlagaMinusPercent = vlagaMinusPercent * -1
            ElseIf vlagaCurrent < vlagaControl Then
                vlagaMinusKG = 0
            End If
        End If

        ' For repice, vlagaControlSecond is the lower bound. At or below it, including an
        ' unmeasured 0, the result is a flat +1 percent. Between it and the control the bonus is
        ' half the gap, and above the control the excess is subtracted in full.
        If type = "repice" Then
            If vlagaCurrent <= vlagaControlSecond Then
                If vlagaCurrent = 0 Then
                    vlagaMinusPercent = 1
                End If
                vlagaMinusPercent = 1
            ElseIf vlagaCurrent <= vlagaControl Then
                vlagaMinusPercent = (vlagaControl - vlagaCurrent) * 0.5
                ' Formatting with F2 and converting back rounds the half gap to two decimals; both
                ' steps use the current culture.
                vlagaMinusPercent = vlagaMinusPercent.ToString("F2")
            Else
                vlagaMinusPercent = vlagaCurrent - vlagaControl
                vlagaMinusPercent = -vlagaMinusPercent
            End If
            ' Example: control 8, lower bound 6, current 7 and netto 20000 give 0.5 percent and
            ' +100 KG.
            vlagaMinusKG = (netto * (vlagaMinusPercent / 100))
        End If

        ' For suncokret, excess above the control is subtracted, a value from the lower bound up
        ' to the control earns the gap, below the lower bound earns a flat 2 percent, and exactly
        ' the control gives 0. Control 9, lower 7, current 8 and netto 5000 give +1 percent and
        ' +50 KG.
        If type = "suncokret" Then
            If vlagaCurrent > vlagaControl Then
                vlagaMinusPercent = -(vlagaCurrent - vlagaControl)
            ElseIf vlagaCurrent >= vlagaControlSecond And vlagaCurrent < vlagaControl Then
                vlagaMinusPercent = vlagaControl - vlagaCurrent
            ElseIf vlagaCurrent < vlagaControlSecond Then
                vlagaMinusPercent = 2
            Else
                vlagaMinusPercent = 0
            End If
            vlagaMinusKG = (netto * (vlagaMinusPercent / 100))
        End If

        ' Only the percent is rounded here; the KG figure was already made whole on assignment.
        printVlagaMinusPercent = Math.Round(vlagaMinusPercent, 2)
        printVlagaMinusKG = vlagaMinusKG
    End Sub
    ''' <summary>
    ''' Computes the primesa deduction into printPrimesaMinusPercent and printPrimesaMinusKG. Types
    ''' not listed get 0.
    ''' </summary>
    Sub primesaCalculation(primesaControl As Double, primesaCurrent As Double, netto As Double, type As String, primesaControlMinimum As Double)
        Dim primesaMinusPercent As Double = 0
        Dim primesaMinusKG As Integer = 0

        If type = "psenica" Or type = "jecam" Or type = "suncokret" Or type = "kukuruz" Then
            ' Above the control, the negative excess is the percent: control 2, current 3.5 and
            ' netto 10000 give -1.5 and -150 KG.
            If primesaControl < primesaCurrent Then
                primesaMinusPercent = primesaControl - primesaCurrent
                primesaMinusKG = (netto * (primesaMinusPercent / 100))
            Else
                primesaMinusPercent = 0
                primesaMinusKG = 0
            End If
        End If
        ' For repice, only primesaControlMinimum sets the figure. At or below it the result is
        ' half the gap as a positive percent. Above it, both later branches give minimum minus
        ' current, so primesaControl does not change the result. Minimum 2 with current 1 gives
        ' 0.5; current 4 gives -2.
        If type = "repice" Then
            If primesaCurrent <= primesaControlMinimum Then
                primesaMinusPercent = (primesaControlMinimum - primesaCurrent) / 2
            ElseIf primesaCurrent > primesaControlMinimum And primesaCurrent < primesaControl Then
                primesaMinusPercent = primesaControlMinimum - primesaCurrent
            Else
                primesaMinusPercent = primesaControlMinimum - primesaCurrent
            End If
            primesaMinusKG = (netto * (primesaMinusPercent / 100))
        End If
        printPrimesaMinusPercent = Math.Round(primesaMinusPercent, 2)
        printPrimesaMinusKG = primesaMinusKG
    End Sub

    ''' <summary>
    ''' Computes the hektolitar deduction for psenica and jecam only, always zero or negative. The
    ''' percent is rounded to two decimals for printing, but the KG figure comes from the unrounded
    ''' value.
    ''' </summary>
    Sub HektolitarCalculation(hektolitarControl As Double, hektoCurrent As Double, hektolitarSecondControl As Double, type As String, netto As Double)
        Dim hektolitarMinusPercent As Double = 0
        Dim hektolitarMinusKG As Integer = 0
        ' liter69 is a fixed lower edge for the second psenica band, apart from the limits read
        ' from the measurement.
        Dim liter69 As Double = 69

        If type = "psenica" Then
            ' Below the control the penalty is double the gap plus 4: control 75 and current 73
            ' give -(4 + 4) = -8 percent. An unmeasured hektolitar reads as 0 and also lands here.
            If hektoCurrent < hektolitarControl Then
                hektolitarMinusPercent = -(((hektolitarControl - hektoCurrent) * 2) + 4)
            ElseIf hektoCurrent > liter69 AndAlso hektoCurrent < hektolitarSecondControl Then
                hektolitarMinusPercent = -(hektolitarSecondControl - hektoCurrent)
            Else
                hektolitarMinusPercent = 0
            End If
        ElseIf type = "jecam" Then
            ' Exactly 57 gives a fixed -3.5 percent. Below the control, each point beyond the
            ' first adds 1.5: control 60 and current 58 give -3.5 - 1.5 = -5.
            If hektoCurrent = 57 Then
                hektolitarMinusPercent = -3.5
            ElseIf hektoCurrent < hektolitarControl Then
                hektolitarMinusPercent = -3.5 - ((hektolitarControl - hektoCurrent - 1) * 1.5)
            ElseIf hektoCurrent < hektolitarSecondControl Then
                hektolitarMinusPercent = -(hektolitarSecondControl - hektoCurrent)
            Else
                hektolitarMinusPercent = 0
            End If
        End If
        printHektoMinusPercent = Math.Round(hektolitarMinusPercent, 2)
        ' Assigning to the Integer rounds to the nearest whole KG, with halves going to the even
        ' number.
        hektolitarMinusKG = netto * (hektolitarMinusPercent / 100)
        printHektoMinusKG = hektolitarMinusKG
    End Sub

End Class
