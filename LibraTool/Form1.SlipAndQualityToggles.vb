' LoadVagarskaList turns the values already stored in the GlobalisParameterek print fields into
' ReportViewer parameters and fills three local reports: RVVagarskaPotvrda, RVOtpremnica and,
' unless kategorija is the text "NULL", RVVagarskaList. It also reads the logo from the
' osnovnipodaci table and passes it to all three reports as base64 text, then refreshes them. The
' callers must fill the print fields first, because this method only reads them, apart from
' printUkupnoMinusKG and the four company fields, which it writes. The five CheckedChanged
' handlers enable or disable a pair of text boxes for each quality check box.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' prazanMerenje swaps which of tara and brutto is shown as the first and second measurement.
    ''' kategorija is compared with the literal text "NULL", not with Nothing, and that text hides
    ''' the first print tab. primesaControl reaches the reports only as the PrimesaControl
    ''' parameter.
    ''' </summary>
    Public Sub LoadVagarskaList(prazanMerenje As Boolean, primesaControl As Double, kategorija As String)
        ' The calculations give a deduction as negative kilograms and a bonus as positive ones, so
        ' the total is their sum with the net. For example, a net of 10000 with -200, -50 and 0 kg
        ' gives 9750. UkupnoBonifikacija further down is the same sum without the net, -250 there.
        GlobalisParameterek.printUkupnoMinusKG = GlobalisParameterek.printNetto + GlobalisParameterek.printVlagaMinusKG + GlobalisParameterek.printPrimesaMinusKG + GlobalisParameterek.printHektoMinusKG
        ' The viewers are switched to print layout before any parameter is set. The RefreshReport
        ' calls at the end of the method draw them again with the final values.
        Me.RVVagarskaList.RefreshReport()
        Me.RVVagarskaList.SetDisplayMode(DisplayMode.PrintLayout)
        Me.RVVagarskaPotvrda.RefreshReport()
        Me.RVVagarskaPotvrda.SetDisplayMode(DisplayMode.PrintLayout)
        Me.RVOtpremnica.RefreshReport()
        Me.RVOtpremnica.SetDisplayMode(DisplayMode.PrintLayout)

        ' The company name, city, address and PIB are read again on every call and stored in the
        ' shared print fields. Each must not be Nothing, because .ToString is called on them when
        ' the parameters are built below.
        GlobalisParameterek.printNaziv = Login.GetOsnovni("naziv")
        GlobalisParameterek.printGrad = Login.GetOsnovni("grad")
        GlobalisParameterek.printAdresa = Login.GetOsnovni("adresa")
        GlobalisParameterek.printPIB = Login.GetOsnovni("pib")

        ' These hold the kilograms shown as the first and second measurement. Which weight goes
        ' where depends on prazanMerenje.
        Dim replacebrutto As String
        Dim replacetara As String
        ' Each ReportParameter name must match a parameter declared in the report that receives
        ' it. Values are passed as strings, so numbers go through CStr or ToString.
        Dim NazivFirmaRep As New ReportParameter("NazivFirma", GlobalisParameterek.printNaziv.ToString)
        Dim AdresaFirmaRep As New ReportParameter("AdresaFirma", GlobalisParameterek.printAdresa.ToString)
        Dim PIBRep As New ReportParameter("PIB", GlobalisParameterek.printPIB.ToString)
        ' The serial number is the selected weighing number plus the two-digit year of its first
        ' weighing, so a slip reprinted in a later year keeps its number.
        Dim RedniBroj As New ReportParameter("RedniBroj", CStr(GlobalisParameterek.selectedMerenjeToPrint) + "-" + Format(GlobalisParameterek.printPrvoMerenjeD, "yy"))
        Dim NazivPartnera As New ReportParameter("NazivPartnera", GlobalisParameterek.printPartner)
        Dim RegistracijaRep As New ReportParameter("Registracija", GlobalisParameterek.printRegistracija)
        Dim RobaRep As New ReportParameter("Roba", GlobalisParameterek.printRoba)
        Dim SifraArtikla As New ReportParameter("SifraArtikla", CStr(GlobalisParameterek.printSifraArtikla))
        Dim BruttoRep As New ReportParameter("Brutto", GlobalisParameterek.printBrutto)
        Dim NettoRep As New ReportParameter("Netto", CStr(GlobalisParameterek.printNetto))
        ' PMerenje and DatumDokumenta both come from the first-weighing date. One includes the
        ' time to the second and the other gives only the day, so the delivery note date is the
        ' day of the first weighing.
        Dim PMerenjeRep As New ReportParameter("PMerenje", Format(GlobalisParameterek.printPrvoMerenjeD, "dd.MM.yyyy HH:mm:ss"))
        Dim DatumDokumentaRep As New ReportParameter("DatumDokumenta", Format(GlobalisParameterek.printPrvoMerenjeD, "dd.MM.yyyy"))
        ' The second-weighing timestamp uses the same day.month.year hour:minute:second pattern as
        ' the first.
        Dim DMerenjeRep As New ReportParameter("DMerenje", Format(GlobalisParameterek.printDrugoMerenjeD, "dd.MM.yyyy HH:mm:ss"))
        Dim VlagaMinusPercent As New ReportParameter("VlagaMinusPercent", CStr(GlobalisParameterek.printVlagaMinusPercent))
        Dim VlagaMinusKG As New ReportParameter("VlagaMinusKG", CStr(GlobalisParameterek.printVlagaMinusKG))
        Dim TelefonPartnera As New ReportParameter("PartnerTelefon", GlobalisParameterek.printPartnerTelefon)
        Dim SifraPartnera As New ReportParameter("SifraPartnera", GlobalisParameterek.printPartnerSifra)
        Dim PIBPartnera As New ReportParameter("PIBPartnera", GlobalisParameterek.printPartnerPIB)
        Dim BrojGazdinstvaParntera As New ReportParameter("BrojGazdinstvaParntera", GlobalisParameterek.printPartnerBrojGazdinstvo)
        Dim JMBGPartnera As New ReportParameter("JMBGPartnera", GlobalisParameterek.printPartnerJMBG)
        Dim VozacIme As New ReportParameter("VozacIme", GlobalisParameterek.printVozac)
        Dim PrimesaMinusPercent As New ReportParameter("PrimesaMinusPercent", CStr(GlobalisParameterek.printPrimesaMinusPercent))
        Dim PrimesaMinusKG As New ReportParameter("PrimesaMinusKG", CStr(GlobalisParameterek.printPrimesaMinusKG))
        Dim UkupnoNetto As New ReportParameter("UkupnoNetto", CStr(GlobalisParameterek.printUkupnoMinusKG))
        Dim grad As New ReportParameter("GradFirma", GlobalisParameterek.printGrad.ToString)
        Dim Primesa As New ReportParameter("CurrentPrimesa", CStr(GlobalisParameterek.printPrimesa))
        Dim Vlaga As New ReportParameter("CurrentVlaga", CStr(GlobalisParameterek.printVlaga))
        Dim Hekto As New ReportParameter("CurrentHektolitar", CStr(GlobalisParameterek.printHekto))
        ' Double.ToString follows the current culture. On a machine that uses a decimal comma, 2.5
        ' is sent as "2,5".
        Dim PrimesaControlRep As New ReportParameter("PrimesaControl", primesaControl.ToString)
        Dim Afla As New ReportParameter("CurrentAflatoxin", CStr(GlobalisParameterek.printAfla))
        Dim HektoMinusPercent As New ReportParameter("HektolitarMinusPercent", GlobalisParameterek.printHektoMinusPercent.ToString)
        Dim HektoMinusKG As New ReportParameter("HektolitarMinusKG", GlobalisParameterek.printHektoMinusKG.ToString)
        Dim TipMerenje As New ReportParameter("TipMerenje", GlobalisParameterek.printTipMerenje)
        Dim NapomenaRep As New ReportParameter("Napomena", GlobalisParameterek.printNapomena)
        Dim UkupnoBonifikacija As New ReportParameter("UkupnoBonifikacija", CStr(GlobalisParameterek.printVlagaMinusKG + GlobalisParameterek.printPrimesaMinusKG + GlobalisParameterek.printHektoMinusKG))
        ' These three start empty and are given names and values in the If below, before any
        ' report receives them.
        Dim PmerenjeKG As New ReportParameter
        Dim DmerenjeKG As New ReportParameter
        Dim TaraRep As New ReportParameter
        Dim OperaterRep As New ReportParameter("operater", GlobalisParameterek.printOperater)
        Dim OperaterRep2 As New ReportParameter("operater2", GlobalisParameterek.printOperater2)

        ' The confirmation gets the header, the partner, both timestamps, both operators and the
        ' registration here. Its weights are set after the measurement branch.
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(NazivFirmaRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(AdresaFirmaRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(PIBRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(RedniBroj)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(RobaRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(VozacIme)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(NazivPartnera)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(PMerenjeRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(DMerenjeRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(OperaterRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(OperaterRep2)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(RegistracijaRep)
        ' The note goes to the confirmation only in the "NULL" case. RVVagarskaList gets it in
        ' both of its own branches.
        If kategorija = "NULL" Then Me.RVVagarskaPotvrda.LocalReport.SetParameters(NapomenaRep)

        ' The delivery note gets the company city and the partner identifiers, but only the net
        ' weight. It gets no brutto, tara or quality values. Its logo is added near the end.
        Me.RVOtpremnica.LocalReport.SetParameters(NazivFirmaRep)
        Me.RVOtpremnica.LocalReport.SetParameters(AdresaFirmaRep)
        Me.RVOtpremnica.LocalReport.SetParameters(PIBRep)
        Me.RVOtpremnica.LocalReport.SetParameters(grad)
        Me.RVOtpremnica.LocalReport.SetParameters(NazivPartnera)
        Me.RVOtpremnica.LocalReport.SetParameters(SifraPartnera)
        Me.RVOtpremnica.LocalReport.SetParameters(PIBPartnera)
        Me.RVOtpremnica.LocalReport.SetParameters(JMBGPartnera)
        Me.RVOtpremnica.LocalReport.SetParameters(BrojGazdinstvaParntera)
        Me.RVOtpremnica.LocalReport.SetParameters(SifraArtikla)
        Me.RVOtpremnica.LocalReport.SetParameters(NettoRep)
        Me.RVOtpremnica.LocalReport.SetParameters(RobaRep)
        Me.RVOtpremnica.LocalReport.SetParameters(RedniBroj)
        Me.RVOtpremnica.LocalReport.SetParameters(DatumDokumentaRep)


        ' Normal order: with brutto 25000 and tara 9000, PMerenjeKG is 25000 and DMerenjeKG is
        ' 9000. With prazanMerenje true, the order is reversed to 9000 then 25000. Tara is the
        ' same in both cases.
        If prazanMerenje = False Then

            replacebrutto = (GlobalisParameterek.printBrutto)
            replacetara = (GlobalisParameterek.printTara)
            PmerenjeKG = New ReportParameter("PMerenjeKG", replacebrutto)
            DmerenjeKG = New ReportParameter("DMerenjeKG", replacetara)
            TaraRep = New ReportParameter("Tara", GlobalisParameterek.printTara)
        Else
            replacebrutto = GlobalisParameterek.printTara
            replacetara = GlobalisParameterek.printBrutto
            PmerenjeKG = New ReportParameter("PMerenjeKG", replacebrutto)
            DmerenjeKG = New ReportParameter("DMerenjeKG", replacetara)
            TaraRep = New ReportParameter("Tara", GlobalisParameterek.printTara)
        End If

        ' The confirmation receives Brutto, Netto and Tara but not PMerenjeKG or DMerenjeKG, so
        ' the prazanMerenje swap does not change what it shows.
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(BruttoRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(NettoRep)
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(TaraRep)

        'ako je prazna potvrda i kategorija NULL sklanjam prvi tab
        If kategorija = "NULL" Then
            ' SelectTab uses a zero-based index, so 5 opens the sixth tab. RVVagarskaList gets no
            ' parameters in this case but is still given the logo and refreshed below.
            tcMain.SelectTab(5)
            HidePrintTab0_ShowTab1()
            Me.RVVagarskaList.Enabled = False

        End If
        ' This condition is the exact opposite of the one above, so only one of the two blocks
        ' runs.
        If kategorija <> "NULL" Then
            tcMain.SelectTab(5)
            ShowBothPrintTabs()

            Me.RVVagarskaList.Enabled = True
            ' The two branches send the same parameter set to the weighing slip. They differ in the
            ' measurement kilograms built above.
            If prazanMerenje = False Then
                ' These reassign the values already set before the first measurement branch.
                ' PmerenjeKG and DmerenjeKG built there are used unchanged.
                replacebrutto = (GlobalisParameterek.printBrutto)
                replacetara = (GlobalisParameterek.printTara)
                Me.RVVagarskaList.LocalReport.SetParameters(OperaterRep)
                Me.RVVagarskaList.LocalReport.SetParameters(OperaterRep2)
                Me.RVVagarskaList.LocalReport.SetParameters(NazivPartnera)
                Me.RVVagarskaList.LocalReport.SetParameters(RegistracijaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(RobaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(BruttoRep)
                Me.RVVagarskaList.LocalReport.SetParameters(NettoRep)
                Me.RVVagarskaList.LocalReport.SetParameters(TaraRep)
                Me.RVVagarskaList.LocalReport.SetParameters(PMerenjeRep)
                Me.RVVagarskaList.LocalReport.SetParameters(DMerenjeRep)
                Me.RVVagarskaList.LocalReport.SetParameters(VlagaMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(VlagaMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(TelefonPartnera)
                Me.RVVagarskaList.LocalReport.SetParameters(VozacIme)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(UkupnoNetto)
                Me.RVVagarskaList.LocalReport.SetParameters(UkupnoBonifikacija)
                Me.RVVagarskaList.LocalReport.SetParameters(grad)
                Me.RVVagarskaList.LocalReport.SetParameters(Primesa)
                Me.RVVagarskaList.LocalReport.SetParameters(Vlaga)
                Me.RVVagarskaList.LocalReport.SetParameters(Hekto)
                Me.RVVagarskaList.LocalReport.SetParameters(PmerenjeKG)
                Me.RVVagarskaList.LocalReport.SetParameters(DmerenjeKG)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaControlRep)
                Me.RVVagarskaList.LocalReport.SetParameters(Afla)
                Me.RVVagarskaList.LocalReport.SetParameters(HektoMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(HektoMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(TipMerenje)
                Me.RVVagarskaList.LocalReport.SetParameters(NapomenaRep)

                ' The header parameters come last here but first in the other branch. Each
                ' SetParameters call sets values by parameter name, so the order of the calls does
                ' not change the result.
                Me.RVVagarskaList.LocalReport.SetParameters(NazivFirmaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(AdresaFirmaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(PIBRep)
                Me.RVVagarskaList.LocalReport.SetParameters(RedniBroj)

            Else

                ' These rebuild the three parameters with the same values as the earlier
                ' prazanMerenje branch, so the slip shows tara first and brutto second.
                replacebrutto = (GlobalisParameterek.printTara)
                replacetara = (GlobalisParameterek.printBrutto)
                PmerenjeKG = New ReportParameter("PMerenjeKG", replacebrutto)
                DmerenjeKG = New ReportParameter("DMerenjeKG", replacetara)
                TaraRep = New ReportParameter("Tara", GlobalisParameterek.printTara)


                Me.RVVagarskaList.LocalReport.SetParameters(OperaterRep)
                Me.RVVagarskaList.LocalReport.SetParameters(OperaterRep2)
                Me.RVVagarskaList.LocalReport.SetParameters(NazivFirmaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(PIBRep)
                Me.RVVagarskaList.LocalReport.SetParameters(RedniBroj)
                Me.RVVagarskaList.LocalReport.SetParameters(AdresaFirmaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(NazivPartnera)
                Me.RVVagarskaList.LocalReport.SetParameters(RegistracijaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(RobaRep)
                Me.RVVagarskaList.LocalReport.SetParameters(BruttoRep)
                Me.RVVagarskaList.LocalReport.SetParameters(NettoRep)
                Me.RVVagarskaList.LocalReport.SetParameters(TaraRep)
                Me.RVVagarskaList.LocalReport.SetParameters(PMerenjeRep)
                Me.RVVagarskaList.LocalReport.SetParameters(DMerenjeRep)
                Me.RVVagarskaList.LocalReport.SetParameters(VlagaMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(VlagaMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(TelefonPartnera)
                Me.RVVagarskaList.LocalReport.SetParameters(VozacIme)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(UkupnoNetto)
                Me.RVVagarskaList.LocalReport.SetParameters(UkupnoBonifikacija)
                Me.RVVagarskaList.LocalReport.SetParameters(grad)
                Me.RVVagarskaList.LocalReport.SetParameters(Primesa)
                Me.RVVagarskaList.LocalReport.SetParameters(Vlaga)
                Me.RVVagarskaList.LocalReport.SetParameters(Hekto)
                Me.RVVagarskaList.LocalReport.SetParameters(PmerenjeKG)
                Me.RVVagarskaList.LocalReport.SetParameters(DmerenjeKG)
                Me.RVVagarskaList.LocalReport.SetParameters(PrimesaControlRep)
                Me.RVVagarskaList.LocalReport.SetParameters(Afla)
                Me.RVVagarskaList.LocalReport.SetParameters(HektoMinusPercent)
                Me.RVVagarskaList.LocalReport.SetParameters(HektoMinusKG)
                Me.RVVagarskaList.LocalReport.SetParameters(TipMerenje)
                Me.RVVagarskaList.LocalReport.SetParameters(NapomenaRep)
            End If
        End If
        ' A separate connection string from GlobalisParameterek is used for the logo lookup. The
        ' connection is opened here and closed only after the row has been read.
        Dim conn As New MySqlConnection(GlobalisParameterek.connSettingsDatabase)
        conn.Open()
        Dim dt As DataTable = New DataTable()
        Dim query As String = "SELECT logo FROM osnovnipodaci WHERE ID=@ID"
        Dim logoString As String

        Using cmd As MySqlCommand = New MySqlCommand(query, conn)
            ' The ID is fixed at 1, so the logo always comes from that single osnovnipodaci row.
            cmd.Parameters.AddWithValue("@ID", 1)

            Using adapter As MySqlDataAdapter = New MySqlDataAdapter(cmd)
                adapter.Fill(dt)
            End Using

        End Using

        ' The empty string stays as the value when there is no row, the column is DBNull, or the
        ' byte array has length zero. The reports then receive an empty logo parameter.
        logoString = ""
        ' Get the logo bytes and convert to base64
        If dt.Rows.Count > 0 Then
            Dim row As DataRow = dt.Rows(0)
            If Not IsDBNull(row("logo")) Then
                ' The column value is cast straight to a byte array, so the logo column must hold
                ' binary data.
                Dim logoBytes() As Byte = CType(row("logo"), Byte())
                If logoBytes.Length > 0 Then
                    ' Base64 produces 4 characters for every 3 bytes, rounded up. A 1000-byte logo
                    ' becomes 1336 characters.
                    logoString = Convert.ToBase64String(logoBytes)
                End If
            End If
        End If
        conn.Close()
        Dim logoRep = New ReportParameter("logo", logoString)

        ' The same logo parameter is set on all three reports, including the disabled
        ' RVVagarskaList.
        Me.RVVagarskaPotvrda.LocalReport.SetParameters(logoRep)
        Me.RVVagarskaList.LocalReport.SetParameters(logoRep)
        Me.RVOtpremnica.LocalReport.SetParameters(logoRep)


        ' All three viewers are refreshed together so they render with the parameters set above.
        Me.RVVagarskaList.RefreshReport()
        Me.RVVagarskaPotvrda.RefreshReport()
        Me.RVOtpremnica.RefreshReport()
    End Sub
    ''' <summary>
    ''' CheckState is converted implicitly to Boolean. Unchecked (0) gives False, and Checked or
    ''' Indeterminate gives True. The control box and its Min box are always enabled or disabled
    ''' together.
    ''' </summary>
    Private Sub cbAflatoxin_CheckedChanged(sender As Object, e As EventArgs) Handles cbAflatoxin.CheckedChanged
        Me.tbAflatoxControl.Enabled = Me.cbAflatoxin.CheckState
        Me.tbMinAflatoxControl.Enabled = Me.cbAflatoxin.CheckState
    End Sub

    ''' <summary>
    ''' This uses the same CheckState-to-Enabled rule as cbAflatoxin, for the two cbVlaga text
    ''' boxes.
    ''' </summary>
    Private Sub cbVlaga_CheckedChanged(sender As Object, e As EventArgs) Handles cbVlaga.CheckedChanged
        Me.tbVlagaControl.Enabled = Me.cbVlaga.CheckState
        Me.tbMinVlagaControl.Enabled = Me.cbVlaga.CheckState
    End Sub

    ''' <summary>
    ''' The cbPrimesa state enables both of its limit boxes, or neither of them.
    ''' </summary>
    Private Sub cbPrimesa_CheckedChanged(sender As Object, e As EventArgs) Handles cbPrimesa.CheckedChanged
        Me.tbPrimesaControl.Enabled = Me.cbPrimesa.CheckState
        Me.tbMinPrimesaControl.Enabled = Me.cbPrimesa.CheckState
    End Sub

    ''' <summary>
    ''' The same paired rule applies to the cbTemperature boxes. An indeterminate check still
    ''' enables them.
    ''' </summary>
    Private Sub cbTemperature_CheckedChanged(sender As Object, e As EventArgs) Handles cbTemperature.CheckedChanged
        Me.tbTemperatureControl.Enabled = Me.cbTemperature.CheckState
        Me.tbMinTemperatureControl.Enabled = Me.cbTemperature.CheckState
    End Sub

    ''' <summary>
    ''' The cbHekto state controls tbHektoControl and tbMinHektoControl together.
    ''' </summary>
    Private Sub cbHekto_CheckedChanged(sender As Object, e As EventArgs) Handles cbHekto.CheckedChanged
        Me.tbHektoControl.Enabled = Me.cbHekto.CheckState
        Me.tbMinHektoControl.Enabled = Me.cbHekto.CheckState
    End Sub

End Class
