Imports System.IO
Imports LibraTool

' The weighing screen: live weight, first and second weighing (with and without a camera), the
' quality deductions, delete, details, the product and register fields, the Kamere, Izmena,
' Galerija and Analitika buttons, the title bar and the moisture fields.
<Collection("LibraTool")>
Public Class WeighingTests

    ''' <summary>Fresh databases holding partner Agro, driver Marko, plate SU-123, the products
    ''' Psenica (moisture, impurity, hectolitre; limits 14, 2, 72/76) and Kukuruz (moisture only),
    ''' the given rows and camera; the admin logged in, with scale 2 configured.</summary>
    Private Shared Function Weighbridge(Optional rows As String = Nothing, Optional values As Object() = Nothing, Optional camera As String = Nothing) As Form1
        ' IDVaga is saved before login so that Form1 treats scale 2 as its own, and Weigh's
        ' default tipVaga matches it.
        SaveSetting("LibraTool", "Settings", "IDVaga", "2")
        FreshDatabase()
        ' Psenica has the Primesa, Vlaga and Hektolitar flags set, and Kukuruz has only Vlaga.
        ' Both have Aflatox and Temperature at 0. The control columns copy into each weighing as
        ' its limits: moisture 14, impurity 2, hectolitre 72 and minimum 76.
        Sql("INSERT INTO libratool_settings.partneri (Naziv) VALUES ('Agro'); " &
            "INSERT INTO libratool_settings.vozaci (Ime) VALUES ('Marko'); " &
            "INSERT INTO libratool_settings.registracija (Naziv) VALUES ('SU-123'); " &
            "INSERT INTO libratool_settings.artikli (Naziv, Aflatox, Primesa, Vlaga, Temperature, Hektolitar, VlagaControl, PrimesaControl, HektolitarControl, HektolitarMinControl, Kategorija) " &
            "VALUES ('Psenica', 0, 1, 1, 0, 1, 14, 2, 72, 76, 'psenica'), ('Kukuruz', 0, 0, 1, 0, 0, 14, 2, 0, 0, 'kukuruz')")
        ' Every "merenje" in the given SQL gets the yearly database prefix, so callers write plain
        ' table names, and the values fill @p0, @p1 and so on in order.
        If rows IsNot Nothing Then Sql(rows.Replace("merenje", DbName() & ".merenje"), If(values, {}))
        ' In these tests a camera's ConnectionUrl is a file path, usually the PNG made by Camera.
        If camera IsNot Nothing Then Sql("INSERT INTO libratool_settings.kamere (Naziv, ConnectionUrl) VALUES ('Ulaz', @p0)", camera)
        ' Logging in comes last so that Form1's load sees every row inserted above.
        Return LogIn("0000", "1234")
    End Function

    ''' <summary>The scale logger writes the weight of scale 2; the next TimerVaga tick shows it.</summary>
    Private Shared Sub Weigh(kg As Double, Optional tipVaga As Integer = 2, Optional minutesAgo As Integer = 0)
        ' Rows for another scale, or older rows, are not shown as the live weight, which
        ' TheLiveWeightShowsTheLatestRowOfTheConfiguredScale checks with an 11-minute-old row and
        ' a scale 1 row.
        Sql($"INSERT INTO {DbName()}.logvaga (tipvaga, vreme, tezina) VALUES (@p0, @p1, @p2)", tipVaga, Date.Now.AddMinutes(-minutesAgo), kg)
        Pump(700)
    End Sub

    ''' <summary>
    ''' Picks the purchase type and names that exist in the Weighbridge data, with readings over the
    ''' wheat limits: moisture 16 against 14, impurity 3 against 2, and hectolitre 74, which lies
    ''' between 72 and the minimum of 76.
    ''' </summary>
    Private Shared Sub FillMeasure(f As Form1, Optional product As String = "Psenica")
        f.rbOtkup.Checked = True
        f.tbMPartner.Text = "Agro"
        f.tbMVozac.Text = "Marko"
        f.tbMProduct.Text = product
        f.tbMRegistracija.Text = "SU-123"
        f.tbVlaga.Text = "16"
        f.tbPrimesa.Text = "3"
        f.tbHektolitar.Text = "74"
    End Sub

    Private Shared Function Row(query As String) As DataRow
        ' Replacing "merenje" also rewrites "merenjeslike" to its prefixed name, which the picture
        ' queries rely on. Only the first row of the result is returned.
        Return Sql(query.Replace("merenje", DbName() & ".merenje")).Rows(0)
    End Function

    Private Shared Function Camera() As String
        ' Writes a 6x4 PNG into a new random folder under the temp path and returns its path. The
        ' tests use this file as a camera and expect that size back from the stored pictures.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim png = Path.Combine(folder, "ulaz.png")
        Using b As New Bitmap(6, 4)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Return png
    End Function

    ''' <summary>Runs the action on the form of type T once it is shown and nothing is open over
    ''' it; a message box over it (Mono's "No printers are installed." over the print preview)
    ''' gets OK first. For a dialog opened from a Dialogs answer: the Dialogs timer does not tick
    ''' while its answer runs.</summary>
    Private Shared Function Answer(Of T As Form)(action As Action(Of T)) As Timer
        ' Polls every 50 ms on the UI thread. The caller disposes the returned timer, which also
        ' stops the polling if the form never appeared.
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick, Sub()
                                  ' Only visible instances count, so a hidden default instance of
                                  ' T is not taken.
                                  Dim shown = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                  If shown Is Nothing Then Return
                                  ' The last visible open form is taken as the one on top. Setting
                                  ' DialogResult on a modal form closes it, and the next tick
                                  ' checks again.
                                  Dim top = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Visible)
                                  If top IsNot shown Then
                                      top.DialogResult = DialogResult.OK
                                      Return
                                  End If
                                  ' The timer stops before the action runs, because the action may
                                  ' open its own modal dialog, inside which the timer would keep
                                  ' ticking.
                                  poll.Stop()
                                  action(shown)
                              End Sub
        poll.Start()
        Return poll
    End Function

    ''' <summary>The cameras that CheckImages holds open.</summary>
    Private Shared Function Captures() As IList
        ' Reads the private cameraCaptures field of the default CheckImages instance by
        ' reflection, and the camera tests expect this list to be empty once the dialog has
        ' closed.
        Return GetType(CheckImages).GetField("cameraCaptures", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Forms.CheckImages)
    End Function

    ''' <summary>Waits inside a dialog until CheckImages has loaded its pictures.</summary>
    Private Shared Sub WaitForPictures(c As CheckImages)
        ' Waits at most 100 rounds of 50 ms, about five seconds, and stops as soon as Guna2Button2
        ' is visible. After the limit it returns without failing, leaving the test's own asserts
        ' to catch a slow load.
        For i = 1 To 100
            If c.Guna2Button2.Visible Then Exit For
            Pump(50)
        Next
    End Sub

    <Fact>
    Public Sub TheLiveWeightShowsTheLatestRowOfTheConfiguredScale()
        Dim f = Weighbridge()
        ' The 11-minute-old row and the scale 1 row must both be ignored, so the field stays 0
        ' until a current scale 2 row arrives.
        Weigh(30000, minutesAgo:=11)
        Weigh(9999, tipVaga:=1)
        Assert.Equal("0", f.tbMeasureWeight.Text)
        Weigh(20000)
        Assert.Equal("20000", f.tbMeasureWeight.Text)
    End Sub

    <Fact>
    Public Sub OnACommaDecimalMachineLimitsReadingsAndWeightKeepTheirFractions()
        ' A Serbian machine writes its numbers as "14,5", which the database does not take as text.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' sr-Latn-RS uses a comma as its decimal separator, and the test expects every fraction
        ' below to reach the database unchanged.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("sr-Latn-RS")
        Try
            Dim f = Weighbridge()
            Using d As New Dialogs()
                f.btnToProductsTab.PerformClick()
                f.tbNewProductName.Text = "Jecam"
                f.cbVlaga.Checked = True
                ' The limit is typed with a comma, as the culture expects, while 12.5 and 16.5
                ' below use a point, and both forms must end up as the same numbers.
                f.tbVlagaControl.Text = "14,5"
                f.btnUploadProduct.PerformClick()
                ' Row index 2 is the new product, after the two seeded ones. The current cell is
                ' set to match the event arguments passed to the handler.
                f.adgProducts.CurrentCell = f.adgProducts.Rows(2).Cells(1)
                CallPrivate(f, "adgProducts_CellDoubleClick", f.adgProducts, New DataGridViewCellEventArgs(1, 2))
                f.tbMinVlagaControl.Text = "12.5"
                f.btnUpdateProduct.PerformClick()
                f.btnToMeasureTab.PerformClick()
                FillMeasure(f, "Jecam")
                f.tbVlaga.Text = "16.5"
                ' OnLeave runs the field's normalization, the same step that
                ' MoistureFieldsNormalizeTheirNumberAndEnterMovesToTheNextEnabledField checks.
                CallPrivate(f.tbVlaga, "OnLeave", EventArgs.Empty)
                Weigh(20000.5)
                f.btnSendWeightData.PerformClick()
                ' No dialog means that neither the product update nor the weighing was refused.
                Assert.Empty(d.Texts)
            End Using
            Dim m = Row("SELECT * FROM merenje")
            ' The saved row keeps the fraction of the weight, of the reading and of both limits
            ' taken from the new product.
            Assert.Equal(New Object() {20000.5, 16.5, 14.5, 12.5}, New Object() {m("Brutto"), m("Vlaga"), m("vlagacontrol"), m("vlagamincontrol")})
        Finally
            ' The culture is restored in Finally so that a failed assert does not leave later
            ' tests on comma decimals.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub TheFirstWeighingRefusesAMissingTypeAZeroWeightAndUnknownNames()
        Dim f = Weighbridge()
        For Each rb In {f.rbOtkup, f.rbProdaja, f.rbLager, f.rbKupovina, f.rbUsluzno}
            rb.Checked = False
        Next
        Using d As New Dialogs()
            ' With no type chosen, the first press stops at the type message. After lager is
            ' chosen, the live weight is 0 and then empty, and each of those presses gives the
            ' zero-weight message.
            f.btnSendWeightData.PerformClick()
            f.rbLager.Checked = True
            f.btnSendWeightData.PerformClick()
            f.tbMeasureWeight.Text = ""
            f.btnSendWeightData.PerformClick()
            Assert.Equal({"Odaberite: otkup ili prodaja za ovo merenje.", "Težina ne može biti nula.", "Težina ne može biti nula."}, d.Texts)
        End Using
        Weigh(20000)
        ' Names that match no row give one message per field and then the general fill-in message,
        ' all from one press.
        f.tbMPartner.Text = "Nema"
        f.tbMVozac.Text = "Nema"
        f.tbMProduct.Text = "Nema"
        f.tbMRegistracija.Text = "Nema"
        Using d As New Dialogs()
            f.btnSendWeightData.PerformClick()
            Assert.Equal({"Morate uneti važećeg partnera.", "Morate uneti važećeg vozača.", "Morate uneti važećeg roba.",
                          "Morate uneti važećeg registracija.", "Molimo te da popuniš sva polja"}, d.Texts)
        End Using
        ' An enabled quality field left empty is not filled in.
        FillMeasure(f)
        ' tbVlaga is enabled for Psenica, so leaving it empty blocks the save with only the
        ' general message.
        f.tbVlaga.Text = ""
        Using d As New Dialogs()
            f.btnSendWeightData.PerformClick()
            Assert.Equal({"Molimo te da popuniš sva polja"}, d.Texts)
        End Using
        ' COUNT(*) comes back as a Long, hence 0L, and none of the refused presses saved a row.
        Assert.Equal(0L, Row("SELECT COUNT(*) FROM merenje")(0))
    End Sub

    <Fact>
    Public Sub TheFirstWeighingWithoutACameraIsSavedWithItsLimitsAndTheFormResets()
        Dim f = Weighbridge()
        FillMeasure(f)
        f.tbNapomena.Text = "prva tura"
        ' The weight 20000.5 has a fraction, which shows that the weight is stored without
        ' rounding.
        Weigh(20000.5)
        Using d As New Dialogs()
            f.btnSendWeightData.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        Dim m = Row("SELECT * FROM merenje")
        ' The first weighing stores the live weight as Brutto with Tara 0, along with the typed
        ' readings and the product's limits copied into the row.
        Assert.Equal(New Object() {20000.5, 0.0, 16.0, 3.0, 74.0, 14.0, 2.0, 72.0, 76.0},
                     New Object() {m("Brutto"), m("Tara"), m("Vlaga"), m("Primesa"), m("Hektolitar"), m("vlagacontrol"), m("primesacontrol"), m("hektolitarcontrol"), m("hektolitarmincontrol")})
        ' Each foreign key is 1 because each name matched the only seeded row of its table.
        Assert.Equal(New Object() {1, 1, 1, 1}, New Object() {m("Partner"), m("Vozac"), m("Registracija"), m("Artikli")})
        Assert.True(m("otkup"))
        Assert.False(m("Zavrsen"))
        Assert.Equal("prva tura", m("Napomena"))
        Assert.Equal(1, f.adgUnlockedMeasureHistory.Rows.Count)
        Assert.Equal(0, f.adgLockedMeasureHistory.Rows.Count)
        ' After saving, the quality fields go back to 0, the note is cleared and no type stays
        ' selected.
        Assert.Equal({"0", "0", ""}, {f.tbVlaga.Text, f.tbPrimesa.Text, f.tbNapomena.Text})
        Assert.False(f.rbOtkup.Checked)

        ' An empty truck's weight is its tara.
        FillMeasure(f)
        ' With the empty-truck box checked, the same live weight goes to Tara, Brutto stays 0, and
        ' the box is cleared after saving.
        f.cbIsEmptyMeasure.Checked = True
        Using d As New Dialogs()
            f.btnSendWeightData.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        m = Row("SELECT * FROM merenje WHERE ID = 2")
        Assert.Equal(New Object() {0.0, 20000.5}, New Object() {m("Brutto"), m("Tara")})
        Assert.True(m("PrazanMerenje"))
        Assert.False(f.cbIsEmptyMeasure.Checked)
        Assert.Equal(2, f.adgUnlockedMeasureHistory.Rows.Count)

        ' Limits that cannot be read are reported, and no earlier product's limits are used.
        Sql("ALTER TABLE libratool_settings.artikli DROP COLUMN TemperaturaMinControl")
        FillMeasure(f, "Kukuruz")
        Using d As New Dialogs()
            f.btnSendWeightData.PerformClick()
            Assert.StartsWith("Unknown column", d.Texts.Single())
        End Using
        Assert.Equal(0.0, Row("SELECT hektolitarcontrol FROM merenje WHERE ID = 3")(0))
    End Sub

    <Fact>
    Public Sub TheSecondWeighingClosesTheSelectedOneWithItsDeductions()
        ' Wheat, netto 12000: moisture 16 over 14 is -2%, impurity 3 over 2 is -1%, hectolitre 74
        ' under 76 is -2%, so 12000 - 240 - 120 - 240.
        Dim f = Weighbridge("INSERT INTO merenje (Partner, Vozac, Registracija, Artikli, PrazanMerenje, Brutto, Tara, PMerenje, Zavrsen, Vlaga, Primesa, Hektolitar, vlagacontrol, primesacontrol, hektolitarcontrol, hektolitarmincontrol) " &
                            "VALUES (1, 1, 1, 1, 0, 20000, 0, NOW(), 0, 16, 3, 74, 14, 2, 72, 76)")
        ' 8000 is the second weighing, so netto is 20000 - 8000 = 12000 before deductions.
        Weigh(8000)
        f.adgUnlockedMeasureHistory.Rows(0).Selected = True
        Using d As New Dialogs()
            f.btnSetMeasureLock.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        Dim m = Row("SELECT * FROM merenje")
        Assert.True(m("Zavrsen"))
        ' 11400 = 12000 - 240 - 120 - 240, the three deductions from the comment above.
        Assert.Equal(New Object() {20000.0, 8000.0, 12000.0, 11400.0}, New Object() {m("Brutto"), m("Tara"), m("Netto"), m("nettobonkg")})
        ' operater2 records who closed the weighing, here the admin with ID 1.
        Assert.Equal(1, m("operater2"))
        Assert.Equal(0, f.adgUnlockedMeasureHistory.Rows.Count)
        Assert.Equal(1, f.adgLockedMeasureHistory.Rows.Count)
    End Sub

    <Fact>
    Public Sub ASecondWeighingWithoutQualityClosesAndOneThatCannotReadOrCloseItsRowIsReported()
        ' Row 1 has a NULL Brutto, while rows 2 and 3 have a brutto of 20000 and no quality
        ' readings.
        Dim f = Weighbridge("INSERT INTO merenje (Partner, Artikli, PrazanMerenje, Brutto, Tara, Netto, PMerenje, Zavrsen) VALUES " &
                            "(1, 1, 0, NULL, 0, 0, NOW(), 0), (1, 1, 0, 20000, 0, 0, NOW(), 0), (1, 1, 0, 20000, 0, 0, NOW(), 0)")
        Weigh(8000)
        ' Selects the unlocked grid row with the given ID, presses the lock button and returns all
        ' dialog texts joined by "|".
        Dim lock = Function(id As Integer)
                       f.adgUnlockedMeasureHistory.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id).Selected = True
                       Using d As New Dialogs()
                           f.btnSetMeasureLock.PerformClick()
                           Return String.Join("|", d.Texts)
                       End Using
                   End Function
        ' Reading the NULL Brutto fails with a DBNull conversion message, and row 1 stays open.
        Assert.Contains("DBNull", lock(1))
        ' Moisture, impurity and hectolitre never measured (NULL) deduct nothing.
        Assert.Equal("", lock(2))
        ' Without operater2 the closing update fails, so row 3 stays open with nettobonkg 0.
        Sql($"ALTER TABLE {DbName()}.merenje DROP COLUMN operater2")
        Assert.StartsWith("Unknown column", lock(3))
        Assert.Equal(New Object() {False, True, False}, Sql($"SELECT Zavrsen FROM {DbName()}.merenje ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
        Assert.Equal(New Object() {12000.0, 0.0}, Sql($"SELECT nettobonkg FROM {DbName()}.merenje WHERE ID > 1 ORDER BY ID").Rows.Cast(Of DataRow).Select(Function(r) r(0)))
    End Sub

    ''' <summary>The first weighing is brutto, or tara when the truck came in empty; the second
    ''' one closes it with netto = |second - first| and the smaller one as tara.</summary>
    <Theory>
    <InlineData(0, 8000, 1, 20000)>
    <InlineData(8000, 0, 0, 20000)>
    Public Sub TheSecondWeighingTakesTheSmallerWeightAsTara(brutto As Integer, tara As Integer, empty As Integer, second As Integer)
        ' The values fill @p0 to @p2 as PrazanMerenje, Brutto and Tara. In the second case the
        ' first weighing, 8000, was stored as brutto but is smaller than 20000, so the two swap
        ' and netto is still 12000. Product 2 with moisture 0 deducts nothing.
        Dim f = Weighbridge("INSERT INTO merenje (Partner, Artikli, PrazanMerenje, Brutto, Tara, PMerenje, Zavrsen, Vlaga, Primesa, Hektolitar) VALUES (1, 2, @p0, @p1, @p2, NOW(), 0, 0, 0, 0)", {empty, brutto, tara})
        Weigh(second)
        f.adgUnlockedMeasureHistory.Rows(0).Selected = True
        Using d As New Dialogs()
            f.btnSetMeasureLock.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        Dim m = Row("SELECT * FROM merenje")
        Assert.Equal(New Object() {20000.0, 8000.0, 12000.0}, New Object() {m("Brutto"), m("Tara"), m("Netto")})
    End Sub

    <Theory>
    <InlineData("kukuruz", 16, 14, 0, 3, 2, 0, 70, 72, 76, -400, -200, 0)>
    <InlineData("psenica", 16, 14, 0, 3, 2, 0, 70, 72, 76, -400, -200, -1600)>
    <InlineData("psenica", 13, 14, 0, 2, 2, 0, 74, 72, 76, 0, 0, -400)>
    <InlineData("jecam", 16, 14, 0, 3, 2, 0, 58, 60, 62, -400, -200, -1000)>
    <InlineData("jecam", 14, 14, 0, 1, 2, 0, 57, 60, 62, 0, 0, -700)>
    <InlineData("suncokret", 7, 8, 6, 3, 2, 0, 0, 0, 0, 200, -200, 0)>
    <InlineData("suncokret", 5, 8, 6, 1, 2, 0, 0, 0, 0, 400, 0, 0)>
    <InlineData("repice", 8, 9, 7, 1, 3, 2, 0, 0, 0, 100, 100, 0)>
    <InlineData("repice", 10, 9, 7, 4, 3, 2, 0, 0, 0, -200, -400, 0)>
    <InlineData("NULL", 20, 14, 0, 9, 2, 0, 50, 72, 76, 0, 0, 0)>
    Public Sub DeductionsFollowTheCropCategory(category As String, vlaga As Integer, vlagaControl As Integer, vlagaMin As Integer,
                                               primesa As Integer, primesaControl As Integer, primesaMin As Integer,
                                               hekto As Integer, hektoControl As Integer, hektoMin As Integer,
                                               vlagaKg As Integer, primesaKg As Integer, hektoKg As Integer)
        ' Each calculation works on 20000 kg and leaves its result in a GlobalisParameterek field,
        ' which is read after the form is disposed. For example, kukuruz moisture 16 over 14 gives
        ' -400 and impurity 3 over 2 gives -200, wheat hectolitre 74 under 76 gives -400 and 70
        ' gives -1600, and category NULL deducts nothing.
        Using f As New Form1
            ' The argument orders differ: vlagaCalculation takes weight before min and category,
            ' primesaCalculation takes category before min, and HektolitarCalculation takes min
            ' and category before the weight.
            f.vlagaCalculation(vlagaControl, vlaga, 20000, vlagaMin, category)
            f.primesaCalculation(primesaControl, primesa, 20000, category, primesaMin)
            f.HektolitarCalculation(hektoControl, hekto, hektoMin, category, 20000)
        End Using
        Assert.Equal(New Double() {vlagaKg, primesaKg, hektoKg}, New Double() {GlobalisParameterek.printVlagaMinusKG, GlobalisParameterek.printPrimesaMinusKG, GlobalisParameterek.printHektoMinusKG})
    End Sub

    <Fact>
    Public Sub WithACameraCheckImagesShowsThePictureAndSavesItWithTheWeighing()
        Dim png = Camera()
        Dim f = Weighbridge(camera:=png)
        FillMeasure(f)
        Weigh(20000)
        ' Odustani closes without saving.
        Using d As New Dialogs(New Action(Of Form)(Sub(x As Form)
                                                       WaitForPictures(x)
                                                       CType(x, CheckImages).Guna2Button2.PerformClick()
                                                   End Sub))
            f.btnSendWeightData.PerformClick()
            Assert.Equal({"Slike za merenje"}, d.Texts)
        End Using
        Assert.Equal(0L, Row("SELECT COUNT(*) FROM merenje")(0))

        ' A click on the picture shows it in FullViewImage and its print preview; Unos saves.
        FillMeasure(f)
        ' shown and nested are filled inside the nested dialogs and checked only after they have
        ' closed.
        Dim shown As Size
        Dim nested As New List(Of String)
        Using d As New Dialogs(New Action(Of Form)(Sub(x As Form)
                                                       Dim c = CType(x, CheckImages)
                                                       WaitForPictures(c)
                                                       ' Answer starts before the click that opens
                                                       ' FullViewImage modally, so its timer finds the
                                                       ' viewer once the viewer's modal loop runs.
                                                       Using Answer(Of FullViewImage)(Sub(v)
                                                                                          nested.Add(v.Text)
                                                                                          shown = v.ImageBox1.Image.Bitmap.Size
                                                                                          ' The print preview opens modally from Guna2Button1,
                                                                                          ' and Answer's polling answers any message box over
                                                                                          ' it with OK before the action closes the preview.
                                                                                          Using Answer(Of PrintPreviewDialog)(Sub(p)
                                                                                                                                  nested.Add(p.Text)
                                                                                                                                  p.Close()
                                                                                                                              End Sub)
                                                                                              v.Guna2Button1.PerformClick()
                                                                                          End Using
                                                                                          v.exitButton.PerformClick()
                                                                                      End Sub)
                                                           ' Calling OnClick on the picture box is what opens
                                                           ' FullViewImage.
                                                           CallPrivate(c.ImageBox1, "OnClick", EventArgs.Empty)
                                                       End Using
                                                       c.btnSendMerenje.PerformClick()
                                                   End Sub))
            f.btnSendWeightData.PerformClick()
            Assert.Equal({"Slike za merenje"}, d.Texts)
        End Using
        ' Once the dialog is closed, CheckImages must have emptied its capture list.
        Pump(300)
        Assert.Empty(Captures())
        Assert.Equal(2, nested.Count)
        Assert.Equal("Slika", nested(0))
        ' The viewer shows the camera file at its full 6x4 size.
        Assert.Equal(New Size(6, 4), shown)
        Assert.Equal(20000.0, Row("SELECT Brutto FROM merenje")(0))
        Dim slika = Row("SELECT * FROM merenjeslike")
        ' The picture belongs to weighing 1 and to camera 1, the only camera configured.
        Assert.Equal(New Object() {1, 1}, New Object() {slika("MerenjeId"), slika("CameraID")})
        ' ImageFile holds encoded image bytes that decode back to the 6x4 file.
        Using ms As New MemoryStream(CType(slika("ImageFile"), Byte())), b As New Bitmap(ms)
            Assert.Equal(New Size(6, 4), b.Size)
        End Using

        ' The second weighing goes through CheckImages' Zavrsi and stores its picture too.
        Weigh(8000)
        ' Row 0 is the weighing just saved, now closed by weighing 8000.
        f.adgUnlockedMeasureHistory.Rows(0).Selected = True
        Dim sendable = True
        Using d As New Dialogs(New Action(Of Form)(Sub(x As Form)
                                                       Dim c = CType(x, CheckImages)
                                                       WaitForPictures(c)
                                                       ' When CheckImages is opened to close a weighing,
                                                       ' Unos is disabled and only Zavrsi applies.
                                                       sendable = c.btnSendMerenje.Enabled
                                                       c.btnLockMerenje.PerformClick()
                                                   End Sub))
            f.btnSetMeasureLock.PerformClick()
            Assert.Equal({"Slike za merenje"}, d.Texts)
        End Using
        Assert.False(sendable)
        Pump(300)
        Assert.Empty(Captures())
        Assert.Equal(12000.0, Row("SELECT Netto FROM merenje")(0))
        ' Weighing 1 now has two pictures, one from each weighing.
        Assert.Equal(2L, Row("SELECT COUNT(*) FROM merenjeslike WHERE MerenjeId = 1")(0))
    End Sub

    <Fact>
    Public Sub ACameraWithoutAPictureIsReportedAndTheOthersAreStored()
        ' The first camera points to a file that does not exist. The second, Izlaz, gets a real
        ' PNG and becomes camera ID 2.
        Dim f = Weighbridge(camera:=Path.Combine(Path.GetTempPath(), "nema.png"))
        Sql("INSERT INTO libratool_settings.kamere (Naziv, ConnectionUrl) VALUES ('Izlaz', @p0)", Camera())
        ' getAllCameras and checkActiveCameras are called before sendImagesToDB so that it works
        ' on the two configured cameras.
        Kamere.getAllCameras()
        Kamere.checkActiveCameras()
        Try
            Using d As New Dialogs()
                Kamere.sendImagesToDB(7)
                ' Only the camera without a file is reported, once, with a "Kamera - " message,
                ' and the other picture is still stored for weighing 7.
                Assert.StartsWith("Kamera - ", d.Texts.Single())
            End Using
            Assert.Equal(New Object() {7, 2}, Row("SELECT MerenjeId, CameraID FROM merenjeslike").ItemArray)
        Finally
            ' CamerasArray is a shared setting filled by the calls above, so it is cleared even
            ' when an assert fails, which keeps later tests from seeing these cameras.
            Global.LibraTool.My.MySettings.Default.CamerasArray.Clear()
        End Try
    End Sub

    <Fact>
    Public Sub TheKamereButtonShowsThePicturesOnlyWhenACameraIsSet()
        Dim f = Weighbridge(camera:=Camera())
        Dim buttons As Boolean() = Nothing
        Using d As New Dialogs(New Action(Of Form)(Sub(x As Form)
                                                       Dim c = CType(x, CheckImages)
                                                       WaitForPictures(c)
                                                       ' Opened from the Kamere button, CheckImages shows
                                                       ' the picture while both of its save buttons stay
                                                       ' disabled.
                                                       buttons = {c.btnSendMerenje.Enabled, c.btnLockMerenje.Enabled, c.ImageBox1.Image IsNot Nothing}
                                                       c.Guna2Button2.PerformClick()
                                                   End Sub))
            f.btnViewCameraImages.PerformClick()
            Assert.Equal({"Slike za merenje"}, d.Texts)
        End Using
        Assert.Equal({False, False, True}, buttons)
        Forms.ImageShow.Show()
        Assert.NotNull(Forms.ImageShow.ImageBox1.Image)
        Forms.ImageShow.Close()
        ' With no camera rows the button opens nothing, so no dialog text is recorded.
        Sql("DELETE FROM libratool_settings.kamere")
        Using d As New Dialogs()
            f.btnViewCameraImages.PerformClick()
            Pump(200)
            Assert.Empty(d.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteFlagsTheSelectedWeighingAndItLeavesTheGrids()
        ' Row 1 is open and row 2 is closed, so each grid starts with one row.
        Dim f = Weighbridge("INSERT INTO merenje (Partner, Brutto, PMerenje, Zavrsen) VALUES (1, 20000, NOW(), 0), (1, 15000, NOW(), 1)")
        Using d As New Dialogs()
            f.adgUnlockedMeasureHistory.Rows(0).Selected = True
            f.btnDelete.PerformClick()
            ' Delete sets the Deleted flag rather than removing the row, and the grid reload
            ' leaves the flagged row out.
            Assert.True(Row("SELECT Deleted FROM merenje WHERE ID = 1")(0))
            Assert.Equal(0, f.adgUnlockedMeasureHistory.Rows.Count)
            f.adgLockedMeasureHistory.Rows(0).Selected = True
            f.btnDelete.PerformClick()
            Assert.Empty(d.Texts)
        End Using
        Assert.True(Row("SELECT Deleted FROM merenje WHERE ID = 2")(0))
        Assert.Equal(0, f.adgLockedMeasureHistory.Rows.Count)
    End Sub

    <Fact>
    Public Sub DoubleClickingAnOpenWeighingShowsItsDetails()
        ' The second row has partner 9, which does not exist, and an earlier time. prodaje 1 shows
        ' as PRODAJE and 0 as OTKUP, and operater 1 shows as the admin's name.
        Dim f = Weighbridge("INSERT INTO merenje (Partner, Vozac, Registracija, Artikli, Brutto, PMerenje, Zavrsen, operater, prodaje) VALUES (1, 1, 1, 2, 20000, NOW(), 0, 1, 1), (9, 1, 1, 2, 15000, NOW() - INTERVAL 1 HOUR, 0, 1, 0)")
        Dim shown As String() = Nothing
        Dim details = Function(row As Integer)
                          f.adgUnlockedMeasureHistory.Rows(row).Selected = True
                          Using d As New Dialogs(New Action(Of Form)(Sub(x As Form)
                                                                         Dim c = CType(x, CurrentMerenje)
                                                                         shown = {c.Partner.Text, c.KG.Text, c.Driver.Text, c.Roba.Text, c.Registracija.Text, c.TipMerenje.Text, c.Operater.Text}
                                                                         c.Close()
                                                                     End Sub))
                              ' The grid's OnCellDoubleClick is called with the row's index and
                              ' opens CurrentMerenje modally, and the Dialogs action reads the
                              ' labels and then closes the form.
                              CallPrivate(f.adgUnlockedMeasureHistory, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, row))
                              Assert.Equal({"Merenje info"}, d.Texts)
                          End Using
                          Return shown
                      End Function
        Assert.Equal({"Agro", "20000", "Marko", "Kukuruz", "SU-123", "PRODAJE", "admin"}, details(0))
        ' Partner 9 does not exist.
        Assert.Equal({"", "15000", "Marko", "Kukuruz", "SU-123", "OTKUP", "admin"}, details(1))
    End Sub

    <Fact>
    Public Sub TheProductEnablesExactlyItsQualityFields()
        Dim f = Weighbridge()
        Dim fields = {f.tbVlaga, f.tbPrimesa, f.tbHektolitar, f.tbAflatox, f.tbTemperatura}
        f.tbMProduct.Text = "Psenica"
        ' Psenica enables moisture, impurity and hectolitre, while Aflatox and temperature stay
        ' disabled because its Aflatox and Temperature flags are 0.
        Assert.Equal({True, True, True, False, False}, fields.Select(Function(t) t.Enabled))
        f.tbMProduct.Text = "Kukuruz"
        Assert.Equal({True, False, False, False, False}, fields.Select(Function(t) t.Enabled))
    End Sub

    <Fact>
    Public Sub ARoleOneUserHasNeitherAnalitikaNorTheSettings()
        FreshDatabase()
        ' The new user has role 1 and PIN 5555, and LogIn gets no answers because only the admin's
        ' 0000 forces a PIN change.
        Sql("INSERT INTO libratool_settings.users (Ime, Pin, Role) VALUES ('vagar', '5555', 1)")
        Dim f = LogIn("5555")
        Assert.False(f.ToAnalitika.Visible)
        Assert.False(f.settingsButton.Visible)
    End Sub

    <Fact>
    Public Sub TheTitleBarButtonsHoverResizeOpenTheSettingsAndExit()
        Dim f = Weighbridge()
        For Each b In {f.exitButton, f.windowStateButton, f.minimizeButton, f.settingsButton}
            CallPrivate(b, "OnMouseEnter", EventArgs.Empty)
            ' Every title-bar button uses the same hover color and returns to transparent when the
            ' mouse leaves.
            Assert.Equal(Color.FromArgb(70, 70, 70), b.BackColor)
            CallPrivate(b, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.Transparent, b.BackColor)
        Next
        ' The window state alternates between the working area and the bounds it had before.
        ' Form1_Load maximized; the state is module-wide, so a form loaded earlier in this run
        ' may have left it restored.
        Dim area = Screen.FromControl(f).WorkingArea
        ' Starting from maximized, presses alternate between restoring the remembered bounds and
        ' maximizing to the working area.
        If Not TitleBar.isMaximized Then f.windowStateButton.PerformClick()
        Assert.Equal(area, f.Bounds)
        f.windowStateButton.PerformClick()
        ' Bounds set by hand while restored are the ones that the next maximize remembers and the
        ' press after it restores.
        Dim small As New Rectangle(40, 30, 900, 600)
        f.Bounds = small
        f.windowStateButton.PerformClick()
        Assert.Equal(area, f.Bounds)
        f.windowStateButton.PerformClick()
        Assert.Equal(small, f.Bounds)
        Using d As New Dialogs()
            f.settingsButton.PerformClick()
            ' settingsButton opens Osnovni podaci as a dialog.
            Assert.Equal({"Osnovni podaci"}, d.Texts)
        End Using
        ' Application.Exit asks every form to close and ends the message loop.
        Dim reason As CloseReason = CloseReason.None
        ' FormClosing records why Form1 closed, and only ApplicationExitCall shows that the exit
        ' button went through Application.Exit.
        AddHandler f.FormClosing, Sub(sender, e) reason = e.CloseReason
        f.exitButton.PerformClick()
        TakeQuitMessage()
        Assert.Equal(CloseReason.ApplicationExitCall, reason)
    End Sub

    <Fact>
    Public Sub MoistureFieldsNormalizeTheirNumberAndEnterMovesToTheNextEnabledField()
        Dim f = Weighbridge()
        ' The expected text uses the current culture's separator, so the test passes on machines
        ' with either a point or a comma.
        Dim sep = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        For Each typed In {"12,5", "12.5"}
            f.tbVlaga.Text = typed
            CallPrivate(f.tbVlaga, "OnLeave", EventArgs.Empty)
            ' Both "12,5" and "12.5" become 12.5, written with the culture's separator.
            Assert.Equal("12" & sep & "5", f.tbVlaga.Text)
        Next
        f.tbPrimesa.Text = "1.234,5"
        CallPrivate(f.tbPrimesa, "OnLeave", EventArgs.Empty)
        ' A number with both a group mark and a decimal mark, "1.234,5", is not taken, and the
        ' field falls back to 0.
        Assert.Equal("0", f.tbPrimesa.Text)

        f.tbMProduct.Text = "Psenica"
        f.tbVlaga.Focus()
        CallPrivate(f.tbVlaga, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        ' With Psenica, Enter moves from moisture to impurity. With Kukuruz, impurity and
        ' hectolitre are disabled, so Enter skips to the note and from there to the send button.
        Assert.Same(f.tbPrimesa, f.ActiveControl)
        f.tbMProduct.Text = "Kukuruz"
        f.tbVlaga.Focus()
        CallPrivate(f.tbVlaga, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Same(f.tbNapomena, f.ActiveControl)
        CallPrivate(f.tbNapomena, "OnKeyUp", New KeyEventArgs(Keys.Enter))
        Assert.Same(f.btnSendWeightData, f.ActiveControl)
    End Sub
End Class
