' Handles the product, partner, driver and registration editing tabs of the main form. The
' TextChanged handlers switch each tab between add mode (no id) and edit mode (id filled from a
' grid double-click). The click handlers then write through Products, Partneri, Drivers and
' Registration, rebind the grid and pass the measure-screen textbox and its list to setTextBoxes.
' The shared flag newDataFromMeasure marks an edit started from the measure screen, so Close
' returns to tab 0. Every action except Close on the product tab ends by re-enabling all tab
' navigation buttons.
Imports MySql.Data.MySqlClient
Imports Emgu.CV
Imports Emgu.CV.Structure
Imports System.Drawing.Drawing2D
Imports System.Linq.Expressions
Imports System.Math

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' An empty product id means add mode, so only Upload is enabled. A name with an id means a row
    ''' is being edited, so the grid is locked to stop the selection changing mid-edit. An empty
    ''' name disables Close and Upload and unlocks the grid.
    ''' </summary>
    Private Sub tbNewProductName_TextChanged(sender As Object, e As EventArgs) Handles tbNewProductName.TextChanged
        If tbNewProductName.Text.Length > 0 And tbProductId.Text.Length = 0 Then
            btnUploadProduct.Enabled = True
        ElseIf tbNewProductName.Text.Length > 0 Then

            btnCloseEdit.Enabled = True
            adgProducts.Enabled = False
        Else
            btnCloseEdit.Enabled = False
            btnUploadProduct.Enabled = False
            adgProducts.Enabled = True
        End If

        ' The name is lowercased and checked against keyword pairs, and the first matching branch
        ' wins. For example, "Kukuruz hibrid" contains "kukuruz", so it gets the corn icon and
        ' category "kukuruz". A name containing both "buza" and "repce" gets "psenica" because
        ' that branch is tested earlier.
        If (tbNewProductName.Text.ToLower() = "kukuruz" Or tbNewProductName.Text.ToLower() = "kukorica" Or tbNewProductName.Text.ToLower.Contains("kukuruz") Or tbNewProductName.Text.ToLower.Contains("kukorica")) Then
            tbNewProductName.IconRight = My.Resources.corn
            newProductCategory = "kukuruz"
        ElseIf (tbNewProductName.Text.ToLower() = "buza" Or tbNewProductName.Text.ToLower() = "psenica" Or tbNewProductName.Text.ToLower.Contains("buza") Or tbNewProductName.Text.ToLower.Contains("psenica")) Then
            tbNewProductName.IconRight = My.Resources.wheat_grains
            newProductCategory = "psenica"
        ElseIf (tbNewProductName.Text.ToLower() = "napraforgo" Or tbNewProductName.Text.ToLower() = "suncokret" Or tbNewProductName.Text.ToLower.Contains("napraforgo") Or tbNewProductName.Text.ToLower.Contains("suncokret")) Then
            tbNewProductName.IconRight = My.Resources.flower__1_
            newProductCategory = "suncokret"
        ElseIf (tbNewProductName.Text.ToLower() = "repce" Or tbNewProductName.Text.ToLower() = "repice" Or tbNewProductName.Text.ToLower.Contains("repce") Or tbNewProductName.Text.ToLower.Contains("repice")) Then
            tbNewProductName.IconRight = My.Resources.flower
            newProductCategory = "repice"
        ElseIf (tbNewProductName.Text.ToLower() = "arpa" Or tbNewProductName.Text.ToLower() = "jecam" Or tbNewProductName.Text.ToLower.Contains("arpa") Or tbNewProductName.Text.ToLower.Contains("jecam")) Then
            tbNewProductName.IconRight = My.Resources.barley1
            newProductCategory = "jecam"
        Else
            tbNewProductName.IconRight = Nothing
            ' Unmatched names store the literal text "NULL", not Nothing.
            newProductCategory = "NULL"
        End If
    End Sub

    ''' <summary>
    ''' Ends a product edit. If the edit came from the measure screen, it first returns to tab 0 and
    ''' also clears tbMProduct there.
    ''' </summary>
    Private Sub btnCloseEdit_Click(sender As Object, e As EventArgs) Handles btnCloseEdit.Click

        If newDataFromMeasure Then
            tcMain.SelectTab(0)
            tbNewProductName.Clear()
            tbMProduct.Clear()
        End If

        ' Clearing the name fires tbNewProductName_TextChanged with empty text, which disables
        ' Close and Upload and unlocks the grid.
        tbNewProductName.Clear()
        tbProductId.Clear()
        adgProducts.ClearSelection()

        cbAflatoxin.Checked = False
        cbPrimesa.Checked = False
        cbVlaga.Checked = False
        cbTemperature.Checked = False
        cbHekto.Checked = False

        ' The flag is reset after the check above, so later closes stay on this tab.
        newDataFromMeasure = False
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
        clearEveryProductTextbox()

    End Sub

    ''' <summary>
    ''' The row is deleted only if the user confirms, with tbProductId's text as the key. The
    ''' navigation buttons are re-enabled even when the answer is No.
    ''' </summary>
    Private Sub btnDeleteProduct_Click(sender As Object, e As EventArgs) Handles btnDeleteProduct.Click

        If DialogBox() Then
            Products.deleteProduct(tbProductId.Text)

            ' The grid is rebound to a fresh list so the deleted row disappears.
            adgProducts.DataSource = Products.getAllProducts()

            tbNewProductName.Clear()
            tbProductId.Clear()

            adgProducts.ClearSelection()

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
    ''' Shows a Yes/No confirmation and maps the answer to True or False. Each delete handler in
    ''' this file uses it as its guard.
    ''' </summary>
    Function DialogBox()
        Dim choiceResult As DialogResult = MessageBox.Show("Sigurno brises?", "Brisanje", MessageBoxButtons.YesNo)
        If choiceResult = DialogResult.Yes Then
            Return True
        ElseIf choiceResult = DialogResult.No Then
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only the partner name is required. Phone, JMBG, farm number and PIB are inserted exactly as
    ''' typed, including empty strings.
    ''' </summary>
    Private Sub btnUploadPartner_Click(sender As Object, e As EventArgs) Handles btnUploadPartner.Click
        If tbNewPartner.Text.Count > 0 Then

            Dim newPartner As String = tbNewPartner.Text
            Dim newPartnerPhone As String = tbPartnerPhone.Text
            Dim newPartnerJmbg As String = tbPartnerJmbg.Text
            Dim newPartnerBrojGazdinstva As String = tbPartnerBrojGazdinstva.Text
            Dim newPartnerPib As String = txtParnterPIB.Text

            Try

                ' The Using block disposes the connection when the insert finishes or throws. The
                ' values go in as command parameters rather than being joined into the SQL text.
                Using conn As New MySqlConnection(connSettingsDatabase)
                    conn.Open()
                    Dim cmd As New MySqlCommand("INSERT INTO partneri (naziv,telefon,jmbg,brojgazdinstva,pib) VALUES (@naziv,@telefon,@jmbg,@brojgazdinstva,@pib)", conn)
                    cmd.Parameters.AddWithValue("@naziv", newPartner)
                    cmd.Parameters.AddWithValue("@telefon", newPartnerPhone)
                    cmd.Parameters.AddWithValue("@jmbg", newPartnerJmbg)
                    cmd.Parameters.AddWithValue("@brojgazdinstva", newPartnerBrojGazdinstva)
                    cmd.Parameters.AddWithValue("@pib", newPartnerPib)
                    cmd.ExecuteNonQuery()

                End Using

            Catch ex As Exception
                ' An exception is only shown in a message box, so the steps below run even after a
                ' failed insert.
                MsgBox(ex.Message)
            End Try


            ' The grid is rebound from the database, then tbMPartner and partneriFromDB go to
            ' setTextBoxes, as after each partner update and delete.
            adgPartners.DataSource = Partneri.getAllPartners()

            setTextBoxes(tbMPartner, partneriFromDB)

            ' Clearing the name fires tbNewPartner_TextChanged with empty text, which disables
            ' Upload and unlocks the grid for the next entry.
            tbNewPartner.Clear()
            tbPartnerPhone.Clear()
            tbPartnerJmbg.Clear()
            tbPartnerBrojGazdinstva.Clear()
            txtParnterPIB.Clear()
            btnToDriversTab.Enabled = True
            btnToMeasureTab.Enabled = True
            btnToMeasures.Enabled = True
            btnToPartnersTab.Enabled = True
            btnToProductsTab.Enabled = True
            btnToRegistrationsTab.Enabled = True
            btnViewCameraImages.Enabled = True
            ' Like globalUploadButton: a partner added from the measure screen returns there.
            If newDataFromMeasure Then tcMain.SelectTab(0)

        Else
            MessageBox.Show("Mora se uneti partner ime.")
        End If
    End Sub

    Private Sub adgPartners_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles adgPartners.CellDoubleClick
        ' Order matters. Setting the id first puts its handler into edit mode (Update/Delete on,
        ' Upload off), so the name handler that fires next sees an id and locks the grid. Indexes
        ' 0-5 assume the columns id, name, phone, JMBG, farm number, PIB. With no row selected, such
        ' as a header double-click after a refresh, nothing is loaded.
        If adgPartners.SelectedCells.Count = 0 Then Return
        tbPartnerId.Text = adgPartners.SelectedCells(0).Value.ToString
        tbNewPartner.Text = adgPartners.SelectedCells(1).Value.ToString
        tbPartnerPhone.Text = adgPartners.SelectedCells(2).Value.ToString
        tbPartnerJmbg.Text = adgPartners.SelectedCells(3).Value.ToString
        tbPartnerBrojGazdinstva.Text = adgPartners.SelectedCells(4).Value.ToString
        txtParnterPIB.Text = adgPartners.SelectedCells(5).Value.ToString


    End Sub

    Private Sub btnUpdatePartner_Click(sender As Object, e As EventArgs) Handles btnUpdatePartner.Click
        ' Array order is id, name, phone, JMBG, farm number, PIB, the same order the double-click
        ' reads from the grid columns. updatePartner receives it by position, and no confirmation
        ' is asked.
        Dim partner As String() = {tbPartnerId.Text, tbNewPartner.Text, tbPartnerPhone.Text, tbPartnerJmbg.Text, tbPartnerBrojGazdinstva.Text, txtParnterPIB.Text}
        Partneri.updatePartner(partner)

        adgPartners.DataSource = Partneri.getAllPartners()
        adgPartners.ClearSelection()
        ' Clearing the id first fires tbPartnerId_TextChanged and turns off Update, Delete and
        ' Close. Clearing the name then unlocks the grid.
        tbPartnerId.Clear()
        tbNewPartner.Clear()
        tbPartnerPhone.Clear()
        tbPartnerJmbg.Clear()
        txtParnterPIB.Clear()
        tbPartnerBrojGazdinstva.Clear()

        setTextBoxes(tbMPartner, partneriFromDB)
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True

    End Sub

    ''' <summary>
    ''' Same confirm, delete, rebind pattern as products. It also clears every partner field and
    ''' puts the cursor back in the name box for the next entry.
    ''' </summary>
    Private Sub btnDeletePartner_Click(sender As Object, e As EventArgs) Handles btnDeletePartner.Click
        If DialogBox() Then
            Partneri.deletePartner(tbPartnerId.Text)

            adgPartners.DataSource = Partneri.getAllPartners()
            tbNewPartner.Clear()
            tbPartnerId.Clear()
            tbPartnerBrojGazdinstva.Clear()
            tbPartnerJmbg.Clear()
            tbPartnerPhone.Clear()
            txtParnterPIB.Clear()
            adgPartners.ClearSelection()
            tbNewPartner.Focus()

            ' The measure-screen partner box is refreshed only when a delete happened.
            setTextBoxes(tbMPartner, partneriFromDB)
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
    ''' Cancels a partner edit without saving. Like the product Close, it returns to tab 0 and
    ''' clears tbMPartner when newDataFromMeasure is set. Unlike the product Close, it does not
    ''' reset that flag.
    ''' </summary>
    Private Sub btnClosePartnerEdit_Click(sender As Object, e As EventArgs) Handles btnClosePartnerEdit.Click

        If newDataFromMeasure Then
            tcMain.SelectTab(0)
            tbNewPartner.Clear()
            tbMPartner.Clear()
        End If

        tbPartnerId.Clear()
        tbNewPartner.Clear()
        tbPartnerBrojGazdinstva.Clear()
        tbPartnerJmbg.Clear()
        tbPartnerPhone.Clear()
        txtParnterPIB.Clear()

        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
        adgPartners.ClearSelection()

    End Sub

    ''' <summary>
    ''' A non-empty id means edit mode: Update, Delete and Close are on and Upload is off. Clearing
    ''' the id does not turn Upload back on. tbNewPartner_TextChanged does that on the next name
    ''' change made with no id.
    ''' </summary>
    Private Sub tbPartnerId_TextChanged(sender As Object, e As EventArgs) Handles tbPartnerId.TextChanged
        If tbPartnerId.Text.Length > 0 Then
            btnUpdatePartner.Enabled = True
            btnClosePartnerEdit.Enabled = True
            btnDeletePartner.Enabled = True
            btnUploadPartner.Enabled = False
        Else
            btnClosePartnerEdit.Enabled = False
            btnUpdatePartner.Enabled = False
            btnDeletePartner.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same three-way rule as the product name: add mode, locked edit mode, or empty.
    ''' </summary>
    Private Sub tbNewPartner_TextChanged(sender As Object, e As EventArgs) Handles tbNewPartner.TextChanged
        If tbNewPartner.Text.Length > 0 And tbPartnerId.Text.Length = 0 Then
            btnUploadPartner.Enabled = True
        ElseIf tbNewPartner.Text.Length > 0 Then

            btnClosePartnerEdit.Enabled = True
            adgPartners.Enabled = False
        Else
            btnClosePartnerEdit.Enabled = False
            btnUploadPartner.Enabled = False
            adgPartners.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' globalUploadButton receives the driver name as a one-element array and a lambda that passes
    ''' it on to Drivers.sendDriver. Afterwards this handler rebinds the grid and refreshes tbMVozac
    ''' itself.
    ''' </summary>
    Private Sub btnUploadVozac_Click(sender As Object, e As EventArgs) Handles btnUploadVozac.Click

        globalUploadButton({tbNewDriver.Text}, Sub(f) Drivers.sendDriver(f), adgDrivers, tcMain, tbNewDriver)
        adgDrivers.DataSource = Drivers.getAllDrivers()
        setTextBoxes(tbMVozac, vozaciFromDB)
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub

    ''' <summary>
    ''' Column 0 is the driver id and column 1 the name. Setting the id first puts the tab into edit
    ''' mode before the name handler runs.
    ''' </summary>
    Private Sub adgDrivers_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles adgDrivers.CellDoubleClick
        If adgDrivers.SelectedCells.Count = 0 Then Return
        tbDriverId.Text = adgDrivers.SelectedCells(0).Value.ToString
        tbNewDriver.Text = adgDrivers.SelectedCells(1).Value.ToString
    End Sub

    Private Sub btnUpdateDriver_Click(sender As Object, e As EventArgs) Handles btnUpdateDriver.Click
        ' Positional array of id and name, matching the grid columns read on double-click.
        Dim driver As String() = {tbDriverId.Text, tbNewDriver.Text}
        Drivers.updateDriver(driver)
        adgDrivers.DataSource = Drivers.getAllDrivers()
        ' Both the measure-screen driver box and the grid are refreshed before the fields are
        ' cleared.
        setTextBoxes(tbMVozac, vozaciFromDB)
        adgDrivers.ClearSelection()
        tbDriverId.Clear()
        tbNewDriver.Clear()
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub
    ''' <summary>
    ''' Deletes only after confirmation. The navigation buttons are re-enabled whatever the answer.
    ''' </summary>
    Private Sub btnDeleteDriver_Click(sender As Object, e As EventArgs) Handles btnDeleteDriver.Click
        If DialogBox() Then
            Drivers.deleteDriver(tbDriverId.Text)
            adgDrivers.DataSource = Drivers.getAllDrivers()
            tbNewDriver.Clear()
            tbDriverId.Clear()
            adgDrivers.ClearSelection()
            setTextBoxes(tbMVozac, vozaciFromDB)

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
    ''' Cancels a driver edit. When the edit came from the measure screen, it returns to tab 0 and
    ''' clears tbMVozac as well.
    ''' </summary>
    Private Sub btnCloseDriverEdit_Click(sender As Object, e As EventArgs) Handles btnCloseDriverEdit.Click

        If newDataFromMeasure Then
            tcMain.SelectTab(0)
            tbNewDriver.Clear()
            tbMVozac.Clear()
        End If

        tbDriverId.Clear()
        tbNewDriver.Clear()
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
        adgDrivers.ClearSelection()
    End Sub

    ''' <summary>
    ''' Mirrors tbPartnerId_TextChanged: an id means edit mode, and Upload stays off until a name
    ''' change is made with no id.
    ''' </summary>
    Private Sub tbDriverId_TextChanged(sender As Object, e As EventArgs) Handles tbDriverId.TextChanged
        If tbDriverId.Text.Length > 0 Then
            btnUpdateDriver.Enabled = True
            btnCloseDriverEdit.Enabled = True
            btnDeleteDriver.Enabled = True
            btnUploadVozac.Enabled = False
        Else
            btnCloseDriverEdit.Enabled = False
            btnUpdateDriver.Enabled = False
            btnDeleteDriver.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors tbNewPartner_TextChanged for drivers. With an id loaded, the grid is locked until
    ''' the name is cleared.
    ''' </summary>
    Private Sub tbNewDriver_TextChanged(sender As Object, e As EventArgs) Handles tbNewDriver.TextChanged
        If tbNewDriver.Text.Length > 0 And tbDriverId.Text.Length = 0 Then
            btnUploadVozac.Enabled = True
        ElseIf tbNewDriver.Text.Length > 0 Then

            btnCloseDriverEdit.Enabled = True
            adgDrivers.Enabled = False
        Else
            btnCloseDriverEdit.Enabled = False
            btnUploadVozac.Enabled = False
            adgDrivers.Enabled = True
        End If
    End Sub

    Private Sub btnUploadRegistration_Click(sender As Object, e As EventArgs) Handles btnUploadRegistration.Click
        ' Registration upload goes through the same globalUploadButton path as drivers, with
        ' Registration.sendRegistration as the send action.
        globalUploadButton({tbNewRegistration.Text}, Sub(f) Registration.sendRegistration(f), adgRegistrations, tcMain, tbNewRegistration)

        ' getAllRegistration is called without parentheses, which Visual Basic allows for a call
        ' with no arguments.
        adgRegistrations.DataSource = Registration.getAllRegistration

        setTextBoxes(tbMRegistracija, registracijaFromDB)

        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub
    ''' <summary>
    ''' Column 0 is the registration id and column 1 its text, loaded in that order so edit mode is
    ''' set before the text changes.
    ''' </summary>
    Private Sub adgRegistrations_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles adgRegistrations.CellDoubleClick
        If adgRegistrations.SelectedCells.Count = 0 Then Return
        tbRegistrationId.Text = adgRegistrations.SelectedCells(0).Value.ToString
        tbNewRegistration.Text = adgRegistrations.SelectedCells(1).Value.ToString
    End Sub
    Private Sub btnUpdateRegistration_Click(sender As Object, e As EventArgs) Handles btnUpdateRegistration.Click
        ' Positional array of id and text passed to updateRegistration, with no confirmation
        ' asked.
        Dim registrationData As String() = {tbRegistrationId.Text, tbNewRegistration.Text}
        Registration.updateRegistration(registrationData)
        adgRegistrations.DataSource = Registration.getAllRegistration
        adgRegistrations.ClearSelection()
        tbRegistrationId.Clear()
        tbNewRegistration.Clear()
        ' tbMRegistracija and registracijaFromDB go to setTextBoxes after the grid is rebound.
        setTextBoxes(tbMRegistracija, registracijaFromDB)
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub

End Class
