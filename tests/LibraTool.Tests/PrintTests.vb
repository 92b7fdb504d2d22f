Imports System.IO
Imports LibraTool

' Printing a closed weighing (Štampaj on the weighing page, shown on the print tab): the weighing
' slip, the confirmation with the weighing's pictures and the delivery note, each a ReportViewer
' with its embedded .rdlc.
<Collection("LibraTool")>
Public Class PrintTests

    <Fact>
    Public Sub StampajFillsTheSlipTheConfirmationAndTheDeliveryNote()
        ' Each test starts from a fresh database, so the first weighing that ClosedWeighing
        ' inserts gets ID 1 and the second gets ID 2.
        FreshDatabase()
        ' A finished weighing with 15.5 % moisture and two pictures is the one that gets printed;
        ' its ID also ends every register name it made.
        Dim id = ClosedWeighing("kukuruz", False, 15.5, pictures:=2)
        ' An unfinished weighing stays in the unlocked grid, and selecting it must not enable
        ' Štampaj.
        Dim open = ClosedWeighing("kukuruz", False, 0, pictures:=0, zavrsen:=False)
        Dim f = LogIn("0000", "1234")

        Click(f, f.adgUnlockedMeasureHistory, "adgUnlockedMeasureHistory_CellClick", open)
        Assert.False(f.btnPrintDocument.Enabled)
        ' A click that leaves no locked row selected (a ctrl-click) leaves Štampaj off.
        f.adgLockedMeasureHistory.ClearSelection()
        ' The event args point at row 0, but nothing is selected, so the handler finds no locked
        ' row to print.
        CallPrivate(f, "adgLockedMeasureHistory_CellClick", f.adgLockedMeasureHistory, New DataGridViewCellEventArgs(0, 0))
        Assert.False(f.btnPrintDocument.Enabled)
        ' An empty list means Štampaj showed no message while it filled the three reports.
        Assert.Empty(Print(f, id))

        ' Expected deductions on the 10000 kg net: 15.5 − 14.5 gives −1 % and −100 kg, and 3.5 −
        ' 2.5 gives −1 % and −100 kg. Together that is −200, which leaves 9800.
        Dim list = f.RVVagarskaList.LocalReport.GetParameters()
        Dim potvrda = f.RVVagarskaPotvrda.LocalReport.GetParameters()
        Dim otpremnica = f.RVOtpremnica.LocalReport.GetParameters()
        ' The company header, the logo as Base64 of the stored bytes, the serial number and the
        ' partner name must be the same in all three reports.
        For Each p In {list, potvrda, otpremnica}
            Assert.Equal("Silos doo", p("NazivFirma").Values(0))
            Assert.Equal("Glavna 1", p("AdresaFirma").Values(0))
            Assert.Equal("123456789", p("PIB").Values(0))
            Assert.Equal(Convert.ToBase64String(Logo), p("logo").Values(0))
            Assert.Equal(id & "-25", p("RedniBroj").Values(0))
            Assert.Equal("Agro " & id, p("NazivPartnera").Values(0))
        Next
        ' Limits of 14.5 % moisture and 2.5 % impurity on 10000 kg take 1 % each.
        Assert.Equal({"Senta", "Otkup", "Pera", "SU-" & id, "Kukuruz " & id, "30000", "20000", "10000", "30000", "20000",
                      "15.5", "-1", "-100", "3.5", "2.5", "-1", "-100", "-200", "9800", "admin"},
                     {"GradFirma", "TipMerenje", "VozacIme", "Registracija", "Roba", "Brutto", "Tara", "Netto", "PMerenjeKG", "DMerenjeKG",
                      "CurrentVlaga", "VlagaMinusPercent", "VlagaMinusKG", "CurrentPrimesa", "PrimesaControl", "PrimesaMinusPercent",
                      "PrimesaMinusKG", "UkupnoBonifikacija", "UkupnoNetto", "operater"}.Select(Function(n) list(n).Values(0)))
        ' The confirmation carries the three weights and both measure times, formatted as
        ' day.month.year with seconds.
        Assert.Equal({"30000", "20000", "10000", "01.07.2025 08:00:00", "01.07.2025 09:30:00"},
                     {"Brutto", "Tara", "Netto", "PMerenje", "DMerenje"}.Select(Function(n) potvrda(n).Values(0)))
        ' With a crop category set, the note stays empty even though the weighing has one.
        Assert.Empty(potvrda("Napomena").Values)
        ' Two pictures were stored, so only the first two image parameters hold text.
        Assert.Equal({True, True, False}, {"image1", "image2", "image3"}.Select(Function(n) potvrda(n).Values.FirstOrDefault() <> ""))
        ' The second picture decodes back to an image 48 pixels wide, which is the bitmap width
        ' ClosedWeighing saved.
        Assert.Equal(48, Image.FromStream(New MemoryStream(Convert.FromBase64String(potvrda("image2").Values(0)))).Width)
        ' The partner's PIB, JMBG and farm number carry the ID suffix given in ClosedWeighing, and
        ' the document date has no time part.
        Assert.Equal({"Senta", CStr(id), "PIB" & id, "JMBG" & id, "BG" & id, CStr(id), "10000", "01.07.2025"},
                     {"GradFirma", "SifraPartnera", "PIBPartnera", "JMBGPartnera", "BrojGazdinstvaParntera", "SifraArtikla",
                      "Netto", "DatumDokumenta"}.Select(Function(n) otpremnica(n).Values(0)))

        ' After printing, the main tabs show index 5 with the slip tab selected, and both the slip
        ' and confirmation tabs are present.
        Assert.Equal(5, f.tcMain.SelectedIndex)
        Assert.Same(f.TabPage6, f.TabControl1.SelectedTab)
        Assert.True(f.TabControl1.TabPages.Contains(f.TabPage7))
        Assert.True(f.RVVagarskaList.Enabled)
    End Sub

    <Fact>
    Public Sub ANullCategoryPrintsOnlyTheConfirmationWithTheNote()
        FreshDatabase()
        ' "NULL" here is the category text itself, which the products register also uses for a
        ' name with no crop.
        Dim id = ClosedWeighing("NULL", False, 15.5, pictures:=0)
        Dim f = LogIn("0000", "1234")
        Assert.Empty(Print(f, id))
        ' Without a category, the weighing's note reaches the confirmation.
        Assert.Equal("Napomena " & id, f.RVVagarskaPotvrda.LocalReport.GetParameters()("Napomena").Values(0))
        Assert.Empty(f.RVVagarskaList.LocalReport.GetParameters()("NazivPartnera").Values)
        ' The slip tab is removed, the confirmation tab is selected and the slip viewer is
        ' disabled.
        Assert.False(f.TabControl1.TabPages.Contains(f.TabPage6))
        Assert.Same(f.TabPage7, f.TabControl1.SelectedTab)
        Assert.False(f.RVVagarskaList.Enabled)
    End Sub

    <Fact>
    Public Sub AnEmptyFirstPassPrintedAfterAnotherSlipShowsItsOwnTotalsAndNoPicture()
        FreshDatabase()
        Dim full = ClosedWeighing("kukuruz", False, 15.5, pictures:=1)
        ' The second weighing is an empty first pass at 12 % moisture, which is under the 14.5 %
        ' limit, so it has no moisture deduction.
        Dim empty = ClosedWeighing("kukuruz", True, 12, pictures:=0)
        Dim f = LogIn("0000", "1234")
        Print(f, full)
        Assert.Empty(Print(f, empty))
        Dim list = f.RVVagarskaList.LocalReport.GetParameters()
        ' For an empty first pass the two weights swap: the first measure is 20000 and the second
        ' is 30000. Only impurity deducts (−100), which leaves 9900.
        Assert.Equal({"20000", "30000", "-100", "-100", "9900"},
                     {"PMerenjeKG", "DMerenjeKG", "PrimesaMinusKG", "UkupnoBonifikacija", "UkupnoNetto"}.Select(Function(n) list(n).Values(0)))
        ' The confirmation as its viewer draws it (the lines of its last RefreshReport).
        Dim shown As List(Of String) = f.RVVagarskaPotvrda.GetType().GetField("_lines", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.RVVagarskaPotvrda)
        ' RefreshReport writes "name: " followed by the joined values, so "image1: " is the line
        ' of an empty picture. The earlier slip's picture must not remain.
        Assert.Contains("image1: ", shown)
    End Sub

    <Fact>
    Public Sub AQualityValueNeverMeasuredPrintsAsZero()
        FreshDatabase()
        Dim id = ClosedWeighing("kukuruz", False, 15.5, pictures:=0)
        ' Every weighing loses its moisture value, not only this one.
        Sql($"UPDATE {DbName()}.merenje SET Vlaga = NULL")
        Dim f = LogIn("0000", "1234")
        Assert.Empty(Print(f, id))
        Dim list = f.RVVagarskaList.LocalReport.GetParameters()
        ' A NULL moisture prints as 0 with no moisture deduction. Impurity still takes 100 kg,
        ' which leaves 9900.
        Assert.Equal({"0", "0", "-100", "9900"}, {"CurrentVlaga", "VlagaMinusKG", "PrimesaMinusKG", "UkupnoNetto"}.Select(Function(n) list(n).Values(0)))
    End Sub

    ' 1x1 PNG stored as the company logo.
    Private Shared ReadOnly Logo As Byte() = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAYAAAAfFcSJAAAADUlEQVR42mP8z8DwHwAFBQIAX8jx0gAAAABJRU5ErkJggg==")

    ''' <summary>Company data with the logo, then a weighing (Otkup) of 30000 / 20000 kg (net 10000)
    ''' with its own new partner, driver, plate and product of the given category (limits 14.5 %
    ''' moisture, 2.5 % impurity), all with the weighing's ID (the tables start empty), the admin
    ''' as both operators and the given number of pictures; returns its ID.</summary>
    Private Shared Function ClosedWeighing(kategorija As String, prazan As Boolean, vlaga As Double, pictures As Integer, Optional zavrsen As Boolean = True) As Integer
        ' The single company row (ID 1) is overwritten on every call, with the logo bytes bound as
        ' @p0.
        Sql("UPDATE libratool_settings.osnovnipodaci SET naziv = 'Silos doo', adresa = 'Glavna 1', pib = '123456789', grad = 'Senta', logo = @p0 WHERE ID = 1", Logo)
        ' n is counted before the insert. The second call in a test gives 1 + 1 = 2.
        Dim n = CInt(Sql($"SELECT COUNT(*) + 1 FROM {DbName()}.merenje").Rows(0)(0))
        ' Suffixing the partner fields with n lets each test tell one weighing's partner from
        ' another.
        Sql("INSERT INTO libratool_settings.partneri (Naziv, Telefon, jmbg, brojgazdinstva, pib) VALUES (@p0, '021', @p1, @p2, @p3)", "Agro " & n, "JMBG" & n, "BG" & n, "PIB" & n)
        Sql("INSERT INTO libratool_settings.vozaci (Ime) VALUES ('Pera')")
        Sql("INSERT INTO libratool_settings.registracija (Naziv) VALUES (@p0)", "SU-" & n)
        Sql("INSERT INTO libratool_settings.artikli (Naziv, Kategorija) VALUES (@p0, @p1)", "Kukuruz " & n, kategorija)
        ' @p0 is used as the partner, driver, plate and product ID, so the weighing points at the
        ' rows inserted just above only while their IDs equal n.
        Sql($"INSERT INTO {DbName()}.merenje (Partner, Vozac, Registracija, Artikli, PrazanMerenje, Brutto, Tara, Netto, PMerenje, DMerenje, Zavrsen, " &
            "Vlaga, Primesa, Hektolitar, Aflatox, operater, operater2, Napomena, vlagacontrol, primesacontrol, lager, otkup, prodaje) " &
            "VALUES (@p0, @p0, @p0, @p0, @p1, 30000, 20000, 10000, '2025-07-01 08:00', '2025-07-01 09:30', @p2, @p3, 3.5, 70, 0, 1, 1, @p4, 14.5, 2.5, 0, 1, 0)",
            n, prazan, zavrsen, vlaga, "Napomena " & n)
        ' With zero pictures the loop does not run. Otherwise the pictures take camera IDs 1 to
        ' pictures.
        For i = 1 To pictures
            ' Each picture is a blank 48×36 bitmap saved as JPEG.
            Using b As New Bitmap(48, 36), ms As New MemoryStream
                b.Save(ms, Imaging.ImageFormat.Jpeg)
                Sql($"INSERT INTO {DbName()}.merenjeslike (ImageFile, MerenjeId, CameraID) VALUES (@p0, @p1, @p2)", ms.ToArray(), n, i)
            End Using
        Next
        Return n
    End Function

    ''' <summary>Clicks the weighing's row in the grid the way the form's CellClick gets it.</summary>
    Private Shared Sub Click(f As Form1, grid As DataGridView, handler As String, id As Integer)
        ' Single throws when the ID is missing from the grid or appears twice.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id)
        ' Setting CurrentCell first makes the handler see the row as selected, as a user's click
        ' leaves it.
        grid.CurrentCell = row.Cells(0)
        CallPrivate(f, handler, grid, New DataGridViewCellEventArgs(0, row.Index))
    End Sub

    ''' <summary>Goes to the weighing page (where Štampaj is), selects the closed weighing and
    ''' presses Štampaj; returns the messages shown.</summary>
    Private Shared Function Print(f As Form1, id As Integer) As List(Of String)
        ' Štampaj sits on the weighing page, so the tab is switched before the row is chosen.
        f.btnToMeasureTab.PerformClick()
        Click(f, f.adgLockedMeasureHistory, "adgLockedMeasureHistory_CellClick", id)
        Assert.True(f.btnPrintDocument.Enabled)
        ' The Dialogs scope collects the text of every message shown while Štampaj runs.
        Using d As New Dialogs()
            f.btnPrintDocument.PerformClick()
            Return d.Texts
        End Using
    End Function
End Class
