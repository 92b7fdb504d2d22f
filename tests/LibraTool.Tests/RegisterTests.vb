Imports LibraTool

' The registers on Form1's tabs: products (with their quality checks, limits, crop category and the
' deduction simulation), partners, drivers and plates; and the tab switching between them.
<Collection("LibraTool")>
Public Class RegisterTests

    ''' <summary>Selects the row the way the user's first click does, then runs the grid's
    ''' double-click handler.</summary>
    Private Shared Sub DoubleClickRow(f As Form1, grid As DataGridView, row As Integer)
        ' The current cell is in column 1, the same column the event args report.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        ' The handler name is built from the grid's Name, so this works only for grids whose
        ' handler is named after them.
        CallPrivate(f, grid.Name & "_CellDoubleClick", grid, New DataGridViewCellEventArgs(1, row))
    End Sub

    Private Shared Function Settings(table As String) As DataTable
        ' Ordering by ID keeps Rows(0) and Rows(1) in insertion order, which the later index
        ' checks rely on.
        Return Sql("SELECT * FROM libratool_settings." & table & " ORDER BY ID")
    End Function

    <Fact>
    Public Sub AProductIsAddedEditedUpdatedClosedAndDeletedOnlyOnYes()
        Dim f = Admin()
        f.btnToProductsTab.PerformClick()
        f.tbNewProductName.Text = "Psenica ozima"
        ' A name that maps to a crop category shows an icon on the name box.
        Assert.NotNull(f.tbNewProductName.IconRight)
        ' Checking moisture enables only the two moisture limits; the hectolitre limits stay
        ' disabled.
        f.cbVlaga.Checked = True
        Assert.True(f.tbVlagaControl.Enabled And f.tbMinVlagaControl.Enabled)
        Assert.False(f.tbHektoControl.Enabled Or f.tbMinHektoControl.Enabled)
        f.tbVlagaControl.Text = "14"
        ' A negative minimum is typed here, and the row below shows it stored as 0.
        f.tbMinVlagaControl.Text = "-2"
        f.btnUploadProduct.PerformClick()
        Dim row = Settings("artikli").Rows.Cast(Of DataRow).Single()
        ' The category "psenica" comes from the product name, not from any field set in this test.
        Assert.Equal({"Psenica ozima", True, False, 14.0, 0.0, "psenica"}, {row("Naziv"), row("Vlaga"), row("Hektolitar"), row("VlagaControl"), row("VlagaMinControl"), row("Kategorija")})
        Assert.Contains("Psenica ozima", f.tbMProduct.AutoCompleteCustomSource.Cast(Of String))
        ' The grid shows the upper moisture limit with a percent sign.
        Assert.Equal("14%", f.adgProducts.Rows(0).Cells("Vlaga Gornja Granica").FormattedValue)
        ' After saving, the form resets: the name is empty, the limit goes back to "0" and
        ' moisture is unchecked.
        Assert.Equal({"", "0", "False"}, {f.tbNewProductName.Text, f.tbVlagaControl.Text, f.cbVlaga.Checked.ToString})

        ' Double-clicking loads the row into the edit fields and locks the grid and the upload
        ' button until the edit ends.
        DoubleClickRow(f, f.adgProducts, 0)
        Assert.Equal({row("ID").ToString, "Psenica ozima", "14"}, {f.tbProductId.Text, f.tbNewProductName.Text, f.tbVlagaControl.Text})
        Assert.True(f.cbVlaga.Checked)
        Assert.False(f.adgProducts.Enabled Or f.btnUploadProduct.Enabled)
        Assert.True(f.btnUpdateProduct.Enabled And f.btnDeleteProduct.Enabled And f.btnCloseEdit.Enabled)
        f.tbNewProductName.Text = "Kukuruz"
        f.tbVlagaControl.Text = "15"
        ' An empty minimum is saved as 0, the same as the negative one above.
        f.tbMinVlagaControl.Text = ""
        f.btnUpdateProduct.PerformClick()
        row = Settings("artikli").Rows(0)
        ' Renaming to Kukuruz also recomputes the stored category.
        Assert.Equal({"Kukuruz", 15.0, 0.0, "kukuruz"}, {row("Naziv"), row("VlagaControl"), row("VlagaMinControl"), row("Kategorija")})
        Assert.True(f.adgProducts.Enabled)

        DoubleClickRow(f, f.adgProducts, 0)
        ' Closing the edit clears the loaded ID and name, re-enables the grid and disables the
        ' three edit buttons.
        f.btnCloseEdit.PerformClick()
        Assert.Equal({"", ""}, {f.tbProductId.Text, f.tbNewProductName.Text})
        Assert.True(f.adgProducts.Enabled)
        Assert.False(f.btnUpdateProduct.Enabled Or f.btnDeleteProduct.Enabled Or f.btnCloseEdit.Enabled)

        DoubleClickRow(f, f.adgProducts, 0)
        ' The same prompt shows each time. No keeps the row and Yes deletes it, so the count goes
        ' from 1 to 0.
        For Each answer In {DialogResult.No, DialogResult.Yes}
            Using d As New Dialogs(answer)
                f.btnDeleteProduct.PerformClick()
                Assert.Equal({"Sigurno brises?"}, d.Texts)
            End Using
            Assert.Equal(If(answer = DialogResult.No, 1, 0), Settings("artikli").Rows.Count)
        Next
        ' The grid is reloaded after the delete.
        Assert.Equal(0, f.adgProducts.Rows.Count)

        ' A row that cannot be read is reported and leaves no half-loaded edit.
        f.tbNewProductName.Text = "Soja"
        f.btnUploadProduct.PerformClick()
        ' A NULL limit makes the saved row unreadable by the edit loader.
        Sql("UPDATE libratool_settings.artikli SET VlagaControl = NULL")
        Using d As New Dialogs()
            DoubleClickRow(f, f.adgProducts, 0)
            ' Exactly one message reports the unreadable row.
            Assert.Single(d.Texts)
        End Using
        ' No field keeps part of the row that failed to load.
        Assert.Equal({"", ""}, {f.tbProductId.Text, f.tbNewProductName.Text})
    End Sub

    <Theory>
    <InlineData("Kukorica", "kukuruz")>
    <InlineData("Buza", "psenica")>
    <InlineData("napraforgo", "suncokret")>
    <InlineData("Uljana repce", "repice")>
    <InlineData("Arpa", "jecam")>
    <InlineData("Kukuruz psenica", "kukuruz")>
    <InlineData("Soja", "NULL")>
    Public Sub TheNameSetsTheCropCategoryAndItsIcon(name As String, category As String)
        ' A Form1 that has not logged in is enough, because setting the name alone sets the global
        ' category.
        Using f As New Form1
            f.tbNewProductName.Text = name
            ' Matching ignores case ("napraforgo" is lower case). A name that matches two crops
            ' gives kukuruz here, and an unknown name gives the text "NULL".
            Assert.Equal(category, GlobalisParameterek.newProductCategory)
            ' Only names with a real category get an icon.
            Assert.Equal(category <> "NULL", f.tbNewProductName.IconRight IsNot Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub TheSimulationShowsTheDeductionsOnTenTonnesAndAnEmptyBoxCountsAsZero()
        Dim f = Admin()
        f.btnToProductsTab.PerformClick()
        f.tbNewProductName.Text = "Kukuruz"
        f.tbVlagaControl.Text = "14"
        f.tbPrimesaControl.Text = "2"
        ' The simulation runs on 10000 kg. Moisture 16 against a limit of 14 is 2 over, giving −2
        ' % and −200 kg. Impurity 3 against 2 gives −1 % and −100 kg.
        f.tbSimulacijaVlaga.Text = "16"
        f.tbSimulacijaPrimesa.Text = "3"
        f.btnSimulacija.PerformClick()
        Dim labels = {f.lblSimulacijaVlagaPercent, f.lblSimulacijaPrimesaPercent, f.lblSimulacijaHektolitarPercent,
                      f.lblSimulacijaVlagaKG, f.lblSimulacijaPrimesaKG, f.lblSimulacijaHektolitarKG}
        ' The hectolitre box was left unset, so it reports 0 % and 0 kg.
        Assert.Equal("-2%|-1%|0%|-200 kg|-100 kg|0 kg", String.Join("|", labels.Select(Function(l) l.Text)))
        ' An empty box counts as 0 moisture, which is under the limit, so moisture deducts nothing
        ' while impurity keeps its −100 kg.
        f.tbSimulacijaVlaga.Text = ""
        f.btnSimulacija.PerformClick()
        Assert.Equal("0%|-1%|0%|0 kg|-100 kg|0 kg", String.Join("|", labels.Select(Function(l) l.Text)))
    End Sub

    <Fact>
    Public Sub APartnerIsAddedEditedUpdatedClosedAndDeletedOnlyOnYes()
        Dim f = Admin()
        ' A partner that already exists makes the new one row 1 and shows that the autocomplete
        ' keeps ID order.
        Sql("INSERT INTO libratool_settings.partneri (Naziv) VALUES ('Stari')")
        f.btnToPartnersTab.PerformClick()
        f.tbNewPartner.Text = "Agro doo"
        f.tbPartnerPhone.Text = "021555"
        For Each ch In "010199080001234"
            ' Each character goes in as a WM_CHAR message (&H102) through the box's WndProc, so
            ' its key filtering runs. Fifteen digits are typed and the first 13 are kept.
            CallPrivate(f.tbPartnerJmbg, "WndProc", Message.Create(f.tbPartnerJmbg.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
        Next
        f.tbPartnerBrojGazdinstva.Text = "77"
        f.txtParnterPIB.Text = "123456789"
        f.btnUploadPartner.PerformClick()
        Dim row = Settings("partneri").Rows(1)
        ' The stored JMBG is the 13 digits the box kept, not the 15 that were typed.
        Assert.Equal({"Agro doo", "021555", "0101990800012", "77", "123456789"}, {row("Naziv"), row("Telefon"), row("jmbg"), row("brojgazdinstva"), row("pib")})
        Assert.Equal(2, f.adgPartners.Rows.Count)
        Assert.Equal({"Stari", "Agro doo"}, f.tbMPartner.AutoCompleteCustomSource.Cast(Of String))

        f.adgPartners.ClearSelection()
        ' A double-click with no row (−1, −1) loads nothing into the edit fields.
        CallPrivate(f, "adgPartners_CellDoubleClick", f.adgPartners, New DataGridViewCellEventArgs(-1, -1))
        Assert.Equal("", f.tbPartnerId.Text)
        DoubleClickRow(f, f.adgPartners, 1)
        Assert.Equal({row("ID").ToString, "Agro doo", "021555", "0101990800012", "77", "123456789"},
                     {f.tbPartnerId.Text, f.tbNewPartner.Text, f.tbPartnerPhone.Text, f.tbPartnerJmbg.Text, f.tbPartnerBrojGazdinstva.Text, f.txtParnterPIB.Text})
        ' While a partner is in edit, the grid and the upload button are locked.
        Assert.False(f.adgPartners.Enabled Or f.btnUploadPartner.Enabled)
        f.tbNewPartner.Text = "Agro plus"
        f.txtParnterPIB.Text = "987654321"
        f.btnUpdatePartner.PerformClick()
        row = Settings("partneri").Rows(1)
        Assert.Equal({"Agro plus", "987654321"}, {row("Naziv"), row("pib")})
        ' The measure tab's autocomplete follows the rename.
        Assert.Equal({"Stari", "Agro plus"}, f.tbMPartner.AutoCompleteCustomSource.Cast(Of String))
        Assert.True(f.adgPartners.Enabled)

        DoubleClickRow(f, f.adgPartners, 1)
        f.btnClosePartnerEdit.PerformClick()
        ' Closing the edit clears the loaded ID and every partner field checked here.
        Assert.Equal({"", "", "", ""}, {f.tbPartnerId.Text, f.tbNewPartner.Text, f.tbPartnerJmbg.Text, f.txtParnterPIB.Text})
        Assert.True(f.adgPartners.Enabled)

        DoubleClickRow(f, f.adgPartners, 1)
        ' No keeps both partners and Yes deletes the edited one, leaving only "Stari".
        For Each answer In {DialogResult.No, DialogResult.Yes}
            Using d As New Dialogs(answer)
                f.btnDeletePartner.PerformClick()
                Assert.Equal({"Sigurno brises?"}, d.Texts)
            End Using
            Assert.Equal(If(answer = DialogResult.No, 2, 1), Settings("partneri").Rows.Count)
        Next
        Assert.Equal({"Stari"}, f.tbMPartner.AutoCompleteCustomSource.Cast(Of String))
    End Sub

    ''' <summary>Drivers and plates: the same register with one name each.</summary>
    <Theory>
    <InlineData("Driver", "btnUploadVozac", "tbMVozac", "vozaci", "Ime")>
    <InlineData("Registration", "btnUploadRegistration", "tbMRegistracija", "registracija", "Naziv")>
    Public Sub ADriverOrPlateIsAddedEditedUpdatedClosedAndDeletedOnlyOnYes(part As String, upload As String, measureField As String, table As String, column As String)
        Dim f = Admin()
        ' Controls are found anywhere in the form's tree by name, and Single fails if none or
        ' several match.
        Dim c = Function(name As String) f.Controls.Find(name, True).Single()
        ' Names are built from part: "Driver" gives tbNewDriver, tbDriverId and adgDrivers.
        Dim tbNew = c("tbNew" & part), tbId = c("tb" & part & "Id"), grid = CType(c("adg" & part & "s"), DataGridView)
        ' names is a function, so each call reads the autocomplete list as it is at that moment.
        Dim names = Function() CType(c(measureField), TextBox).AutoCompleteCustomSource.Cast(Of String).ToArray()
        Sql($"INSERT INTO libratool_settings.{table} ({column}) VALUES ('Prvi')")
        ' This gives btnToDriversTab or btnToRegistrationsTab.
        CType(c("btnTo" & part & "sTab"), Button).PerformClick()
        tbNew.Text = "Marko"
        CType(c(upload), Button).PerformClick()
        ' The table keeps insertion order, and the measure tab's autocomplete lists the same two
        ' names.
        Assert.Equal({"Prvi", "Marko"}, Settings(table).Rows.Cast(Of DataRow).Select(Function(r) r(column)))
        Assert.Equal({"Prvi", "Marko"}, names())
        Assert.Equal({2, ""}, {grid.Rows.Count, tbNew.Text})

        grid.ClearSelection()
        ' A double-click with no selected row leaves the ID empty.
        CallPrivate(f, grid.Name & "_CellDoubleClick", grid, New DataGridViewCellEventArgs(-1, -1))
        Assert.Equal("", tbId.Text)
        DoubleClickRow(f, grid, 1)
        Assert.Equal({Settings(table).Rows(1)("ID").ToString, "Marko"}, {tbId.Text, tbNew.Text})
        ' Editing locks the grid and the upload button.
        Assert.False(grid.Enabled Or c(upload).Enabled)
        tbNew.Text = "Marko M"
        CType(c("btnUpdate" & part), Button).PerformClick()
        Assert.Equal("Marko M", Settings(table).Rows(1)(column))
        Assert.Equal({"Prvi", "Marko M"}, names())

        DoubleClickRow(f, grid, 1)
        ' This gives btnCloseDriverEdit or btnCloseRegistrationEdit.
        CType(c("btnClose" & part & "Edit"), Button).PerformClick()
        Assert.Equal({"", ""}, {tbId.Text, tbNew.Text})
        Assert.True(grid.Enabled)

        DoubleClickRow(f, grid, 1)
        ' No keeps both rows and Yes deletes the edited one.
        For Each answer In {DialogResult.No, DialogResult.Yes}
            Using d As New Dialogs(answer)
                CType(c("btnDelete" & part), Button).PerformClick()
                Assert.Equal({"Sigurno brises?"}, d.Texts)
            End Using
            Assert.Equal(If(answer = DialogResult.No, 2, 1), Settings(table).Rows.Count)
        Next
        ' After the delete, only the first name remains in the autocomplete.
        Assert.Equal({"Prvi"}, names())
    End Sub

    ''' <summary>Each register write that the database refuses (here: its table is gone) is
    ''' reported instead of passing for saved.</summary>
    <Fact>
    Public Sub RegisterWritesThatTheDatabaseRefusesAreReported()
        FreshDatabase()
        ' The drivers table is kept, and none of the calls below writes to it.
        Sql("DROP TABLE libratool_settings.artikli, libratool_settings.partneri, libratool_settings.registracija, libratool_settings.osnovnipodaci")
        Using d As New Dialogs()
            Products.sendProduct(Enumerable.Repeat("0", 17).ToArray())
            Products.updateProduct(Enumerable.Repeat("0", 18).ToArray())
            Partneri.sendPartner(New String(3) {})
            Partneri.updatePartner(New String(5) {})
            Partneri.deletePartner("1")
            Registration.sendRegistration({"SU-1"})
            Registration.updateRegistration({"1", "SU-2"})
            OsnovniPodaci_controller.sendComport("COM3")
            ' Eight calls are made, and each one must leave a message that ends with the
            ' database's "doesn't exist" error.
            Assert.Equal(8, d.Texts.Where(Function(t) t.EndsWith("doesn't exist")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingTabsClearsEveryTabsFieldsAndHighlightsItsButton()
        Dim f = Admin()
        f.btnToPartnersTab.PerformClick()
        f.tbNewPartner.Text = "Agro"
        f.tbPartnerJmbg.Text = "123"
        f.txtParnterPIB.Text = "456"
        f.tbNewDriver.Text = "Marko"
        f.cbVlaga.Checked = True
        f.tbVlagaControl.Text = "14"
        f.btnToProductsTab.PerformClick()
        ' The products button is index 1 in tcMain.
        Assert.Equal(1, f.tcMain.SelectedIndex)
        ' The switch cleared the fields of the partners, drivers and products tabs, not only the
        ' tab that was left; the moisture limit returns to "0".
        Assert.Equal({"", "", "", "", "0"}, {f.tbNewPartner.Text, f.tbPartnerJmbg.Text, f.txtParnterPIB.Text, f.tbNewDriver.Text, f.tbVlagaControl.Text})
        Assert.False(f.cbVlaga.Checked Or f.tbVlagaControl.Enabled)
        Dim buttons = {f.btnToMeasureTab, f.btnToProductsTab, f.btnToPartnersTab, f.btnToDriversTab, f.btnToRegistrationsTab}
        ' Button i opens tab i, and only that button is checked with a black fill while the others
        ' turn transparent.
        For i = 0 To 4
            buttons(i).PerformClick()
            Assert.Equal(i, f.tcMain.SelectedIndex)
            Assert.Equal(buttons.Select(Function(b, j) j = i), buttons.Select(Function(b) b.Checked))
            Assert.Equal(buttons.Select(Function(b, j) If(j = i, Color.Black, Color.Transparent)), buttons.Select(Function(b) b.FillColor))
        Next
    End Sub

    ''' <summary>A new name left in a measure field opens its register locked to it (tbMLeave);
    ''' saving or closing there returns to the measure tab and frees the navigation; closing drops
    ''' the name, and a saved name is known afterwards.</summary>
    <Fact>
    Public Sub SavingOrClosingARegisterOpenedFromTheMeasureScreenReturnsThere()
        Dim f = Admin()
        ' Each entry lists the measure field, its Leave handler, the save button, the close
        ' button, the register table and the register's new-name box.
        Dim registers = {({"tbMPartner", "tbMPartner_Leave", "btnUploadPartner", "btnClosePartnerEdit", "partneri", "tbNewPartner"}),
                         ({"tbMProduct", "tbMProduct_Leave", "btnUploadProduct", "btnCloseEdit", "artikli", "tbNewProductName"}),
                         ({"tbMVozac", "tbMVozac_Leave", "btnUploadVozac", "btnCloseDriverEdit", "vozaci", "tbNewDriver"}),
                         ({"tbMRegistracija", "tbMRegistracija_Leave", "btnUploadRegistration", "btnCloseRegistrationEdit", "registracija", "tbNewRegistration"})}
        For Each r In registers
            Dim field = CType(f.Controls.Find(r(0), True).Single(), TextBox)
            ' The first pass saves the name and the second closes without saving.
            For Each button In {r(2), r(3)}
                ' Substring(3, 5) gives "Uploa" for the save button and "Close" for the close
                ' button, so the names are "Novi Uploa" and "Novi Close".
                field.Text = "Novi " & button.Substring(3, 5)
                ' An unknown name on Leave opens the register away from the measure tab.
                CallPrivate(f, r(1), field, EventArgs.Empty)
                Assert.NotEqual(0, f.tcMain.SelectedIndex)
                ' The measure field's text is copied into the register's new-name box.
                Assert.Equal(field.Text, f.Controls.Find(r(5), True).Single().Text)
                ' The measure button stays disabled until the register is saved or closed.
                Assert.False(f.btnToMeasureTab.Enabled, r(0))
                CType(f.Controls.Find(button, True).Single(), Button).PerformClick()
                ' Both saving and closing return to tab 0 and re-enable the navigation.
                Assert.True(f.tcMain.SelectedIndex = 0, button)
                Assert.True(f.btnToMeasureTab.Enabled And f.btnToPartnersTab.Enabled, button)
            Next
            ' The close pass came last and dropped the name from the field.
            Assert.Equal("", field.Text)
            ' The saved name is now known and no longer opens the register.
            field.Text = "Novi Uploa"
            ' "Novi Uploa" was saved on the first pass, so leaving with it now stays on tab 0.
            CallPrivate(f, r(1), field, EventArgs.Empty)
            Assert.True(f.tcMain.SelectedIndex = 0, r(0))
            ' The table name is part of both strings, so a failure shows which table's count is
            ' not 1.
            Assert.Equal(r(4) & " 1", r(4) & " " & Sql($"SELECT COUNT(*) FROM libratool_settings.{r(4)}").Rows(0)(0))
        Next
    End Sub
End Class
