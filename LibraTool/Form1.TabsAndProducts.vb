' Drives the main tab control and the product tab of the main form. On a tab change, edit fields
' are reset and the matching navigation button is highlighted. When the shared flag
' newDataFromMeasure is True, tabs 1 to 4 lock navigation. Product limits are read from text boxes
' as Doubles, packed into one positional array and passed either to the shared upload routine or
' to Products.updateProduct. After that the grid is reloaded from Products.getAllProducts and
' navigation is unlocked. Double-clicking a grid row loads that product from the MySQL artikli
' table into the same fields, and a filled tbProductId switches the buttons from add mode to edit
' mode.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Management
Imports Emgu.CV
Imports Emgu.CV.Structure
Imports Emgu.CV.UI
Imports Guna.UI2.WinForms
Imports MySql.Data.MySqlClient
Imports System.Net.Http
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every tab change. It first wipes every edit field on the product, partner, driver
    ''' and registration tabs, so switching tabs abandons any unsaved edit. Clearing tbProductId
    ''' also fires tbProductId_TextChanged, which turns the product edit buttons off. The history
    ''' grids are re-enabled here and disabled again only for tabs 5 and 6, so they stay usable on
    ''' tabs 0 to 4.
    ''' </summary>
    Private Sub tcMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcMain.SelectedIndexChanged
        adgUnlockedMeasureHistory.Enabled = True
        adgLockedMeasureHistory.Enabled = True
        tbNewPartner.Clear()
        tbPartnerId.Clear()
        tbPartnerPhone.Clear()
        txtParnterPIB.Clear()
        tbNewDriver.Clear()
        tbDriverId.Clear()
        tbNewProductName.Clear()
        tbProductId.Clear()
        tbNewRegistration.Clear()
        tbRegistrationId.Clear()
        ' Limit boxes are reset to 0 rather than emptied. The Integer 0 is converted implicitly to
        ' the text "0", the same value clearEveryProductTextbox writes.
        tbAflatoxControl.Text = 0
        tbMinAflatoxControl.Text = 0
        tbHektoControl.Text = 0
        tbMinHektoControl.Text = 0
        tbVlagaControl.Text = 0
        tbMinVlagaControl.Text = 0
        tbPrimesaControl.Text = 0
        tbMinPrimesaControl.Text = 0
        tbTemperatureControl.Text = 0
        tbMinTemperatureControl.Text = 0
        tbPartnerBrojGazdinstva.Clear()
        tbPartnerJmbg.Clear()

        cbAflatoxin.Checked = False
        cbVlaga.Checked = False
        cbPrimesa.Checked = False
        cbHekto.Checked = False
        cbTemperature.Checked = False

        ' Each branch paints the selected tab's button black with white text and checks it, and
        ' dims and unchecks the other four navigation buttons. The mapping is 0 measure, 1
        ' products, 2 partners, 3 drivers, 4 registrations.
        If tcMain.SelectedIndex = 0 Then
            btnToMeasureTab.FillColor = Color.Black
            btnToMeasureTab.ForeColor = Color.White
            btnToMeasureTab.Checked = True

            btnToProductsTab.ForeColor = Color.DimGray
            btnToProductsTab.FillColor = Color.Transparent
            btnToProductsTab.Checked = False

            btnToPartnersTab.ForeColor = Color.DimGray
            btnToPartnersTab.FillColor = Color.Transparent
            btnToPartnersTab.Checked = False

            btnToDriversTab.ForeColor = Color.DimGray
            btnToDriversTab.FillColor = Color.Transparent
            btnToDriversTab.Checked = False

            btnToRegistrationsTab.ForeColor = Color.DimGray
            btnToRegistrationsTab.FillColor = Color.Transparent
            btnToRegistrationsTab.Checked = False

            ' Selecting the measure tab is where newDataFromMeasure is cleared, so the lock in the
            ' branches below applies only while the flag stays set.
            newDataFromMeasure = False
        ElseIf tcMain.SelectedIndex = 1 Then
            btnToMeasureTab.ForeColor = Color.DimGray
            btnToMeasureTab.FillColor = Color.Transparent
            btnToMeasureTab.Checked = False

            btnToProductsTab.FillColor = Color.Black
            btnToProductsTab.ForeColor = Color.White
            btnToProductsTab.Checked = True

            btnToDriversTab.ForeColor = Color.DimGray
            btnToDriversTab.FillColor = Color.Transparent
            btnToDriversTab.Checked = False

            btnToRegistrationsTab.ForeColor = Color.DimGray
            btnToRegistrationsTab.FillColor = Color.Transparent
            btnToRegistrationsTab.Checked = False

            btnToPartnersTab.ForeColor = Color.DimGray
            btnToPartnersTab.FillColor = Color.Transparent
            btnToPartnersTab.Checked = False

            ' With the flag set, every navigation button (including this tab's own and
            ' btnToMeasures) and the camera-image button are disabled, and btnCloseEdit is
            ' enabled. btnUploadProduct_Click and btnUpdateProduct_Click switch navigation back
            ' on.
            If newDataFromMeasure = True Then
                btnCloseEdit.Enabled = True

                ' Set rest of buttons disabled
                btnToMeasureTab.Enabled = False
                btnToDriversTab.Enabled = False
                btnToMeasures.Enabled = False
                btnToPartnersTab.Enabled = False
                btnToProductsTab.Enabled = False
                btnToRegistrationsTab.Enabled = False
                btnViewCameraImages.Enabled = False

            End If

        ElseIf tcMain.SelectedIndex = 2 Then
            btnToPartnersTab.FillColor = Color.Black
            btnToPartnersTab.ForeColor = Color.White
            btnToPartnersTab.Checked = True

            btnToMeasureTab.FillColor = Color.Transparent
            btnToMeasureTab.ForeColor = Color.DimGray
            btnToMeasureTab.Checked = False

            btnToProductsTab.FillColor = Color.Transparent
            btnToProductsTab.ForeColor = Color.DimGray
            btnToProductsTab.Checked = False

            btnToDriversTab.FillColor = Color.Transparent
            btnToDriversTab.ForeColor = Color.DimGray
            btnToDriversTab.Checked = False

            btnToRegistrationsTab.FillColor = Color.Transparent
            btnToRegistrationsTab.ForeColor = Color.DimGray
            btnToRegistrationsTab.Checked = False

            ' Same lock as on the products tab, but btnClosePartnerEdit is enabled instead of
            ' btnCloseEdit.
            If newDataFromMeasure = True Then
                btnClosePartnerEdit.Enabled = True

                ' Set rest of buttons disabled
                btnToMeasureTab.Enabled = False
                btnToDriversTab.Enabled = False
                btnToMeasures.Enabled = False
                btnToPartnersTab.Enabled = False
                btnToProductsTab.Enabled = False
                btnToRegistrationsTab.Enabled = False
                btnViewCameraImages.Enabled = False

            End If

        ElseIf tcMain.SelectedIndex = 3 Then
            btnToDriversTab.FillColor = Color.Black
            btnToDriversTab.ForeColor = Color.White
            btnToDriversTab.Checked = True

            btnToMeasureTab.FillColor = Color.Transparent
            btnToMeasureTab.ForeColor = Color.DimGray
            btnToMeasureTab.Checked = False

            btnToProductsTab.FillColor = Color.Transparent
            btnToProductsTab.ForeColor = Color.DimGray
            btnToProductsTab.Checked = False

            btnToPartnersTab.FillColor = Color.Transparent
            btnToPartnersTab.ForeColor = Color.DimGray
            btnToPartnersTab.Checked = False

            btnToRegistrationsTab.FillColor = Color.Transparent
            btnToRegistrationsTab.ForeColor = Color.DimGray
            btnToRegistrationsTab.Checked = False

            ' Same lock again, enabling btnCloseDriverEdit.
            If newDataFromMeasure = True Then
                btnCloseDriverEdit.Enabled = True

                ' Set rest of buttons disabled
                btnToMeasureTab.Enabled = False
                btnToDriversTab.Enabled = False
                btnToMeasures.Enabled = False
                btnToPartnersTab.Enabled = False
                btnToProductsTab.Enabled = False
                btnToRegistrationsTab.Enabled = False
                btnViewCameraImages.Enabled = False

            End If

        ElseIf tcMain.SelectedIndex = 4 Then
            btnToRegistrationsTab.FillColor = Color.Black
            btnToRegistrationsTab.ForeColor = Color.White
            btnToRegistrationsTab.Checked = True

            btnToMeasureTab.FillColor = Color.Transparent
            btnToMeasureTab.ForeColor = Color.DimGray
            btnToMeasureTab.Checked = False

            btnToProductsTab.FillColor = Color.Transparent
            btnToProductsTab.ForeColor = Color.DimGray
            btnToProductsTab.Checked = False

            btnToPartnersTab.FillColor = Color.Transparent
            btnToPartnersTab.ForeColor = Color.DimGray
            btnToPartnersTab.Checked = False

            btnToDriversTab.FillColor = Color.Transparent
            btnToDriversTab.ForeColor = Color.DimGray
            btnToDriversTab.Checked = False

            ' Same lock for registrations, enabling btnCloseRegistrationEdit.
            If newDataFromMeasure = True Then
                btnCloseRegistrationEdit.Enabled = True

                ' Set rest of buttons disabled
                btnToDriversTab.Enabled = False
                btnToMeasureTab.Enabled = False
                btnToMeasures.Enabled = False
                btnToPartnersTab.Enabled = False
                btnToProductsTab.Enabled = False
                btnToRegistrationsTab.Enabled = False
                btnViewCameraImages.Enabled = False
            End If

        ElseIf tcMain.SelectedIndex = 5 Or tcMain.SelectedIndex = 6 Then
            ' Tabs 5 and 6 disable both measure-history grids. Moving to any other tab re-enables
            ' them at the top of this handler.
            adgUnlockedMeasureHistory.Enabled = False
            adgLockedMeasureHistory.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Saves a new product from the form fields. A limit box that is empty or holds no number
    ''' counts as 0.
    ''' </summary>
    Private Sub btnUploadProduct_Click(sender As Object, e As EventArgs) Handles btnUploadProduct.Click
        ' The values go to the upload routine as one positional array. Index 0 is the name.
        ' Indexes 1 to 5 are the flags for aflatoxin, primesa, vlaga, temperature and hekto, as 1
        ' or 0. Indexes 6 to 10 are the upper limits for aflatox, vlaga, primesa, temperature and
        ' hekto, and 11 is newProductCategory. Indexes 12 to 16 are the lower limits for aflatox,
        ' vlaga, primesa, hekto and temperature. The three groups use different orders, so any
        ' change here must be matched by the code that reads the array.
        Dim tempAflatoxControl As Double
        Dim tempVlagaControl As Double
        Dim tempPrimesaControl As Double
        Dim tempTemperatureControl As Double
        Dim tempHektoControl As Double

        ' Lower limits are clamped at zero when the array is built, while upper limits pass
        ' through unchanged. For example, a lower vlaga of -2.5 is sent as 0 and 0.8 is sent as
        ' 0.8, but an upper vlaga of -2.5 stays -2.5.
        Dim tempMinAflatoxControl As Double
        Dim tempMinVlagaControl As Double
        Dim tempMinPrimesaControl As Double
        Dim tempMinTemperatureControl As Double
        Dim tempMinHektoControl As Double

        ' ConvertToDouble takes either a dot or a comma as the decimal separator.
        tempAflatoxControl = GlobalisParameterek.ConvertToDouble(tbAflatoxControl.Text)           ' Upper aflatox control
        tempVlagaControl = GlobalisParameterek.ConvertToDouble(tbVlagaControl.Text)
        tempPrimesaControl = GlobalisParameterek.ConvertToDouble(tbPrimesaControl.Text)
        tempTemperatureControl = GlobalisParameterek.ConvertToDouble(tbTemperatureControl.Text)
        tempHektoControl = GlobalisParameterek.ConvertToDouble(tbHektoControl.Text)

        tempMinAflatoxControl = GlobalisParameterek.ConvertToDouble(tbMinAflatoxControl.Text)            ' Lower aflatox control
        tempMinVlagaControl = GlobalisParameterek.ConvertToDouble(tbMinVlagaControl.Text)
        tempMinPrimesaControl = GlobalisParameterek.ConvertToDouble(tbMinPrimesaControl.Text)
        tempMinTemperatureControl = GlobalisParameterek.ConvertToDouble(tbMinTemperatureControl.Text)
        tempMinHektoControl = GlobalisParameterek.ConvertToDouble(tbMinHektoControl.Text)


        ' Sve izmjere su u parametrima!
        GlobalisParameterek.globalUploadButton({tbNewProductName.Text,
                                               If(cbAflatoxin.Checked, 1, 0),
                                               If(cbPrimesa.Checked, 1, 0),
                                               If(cbVlaga.Checked, 1, 0),
                                               If(cbTemperature.Checked, 1, 0),
                                               If(cbHekto.Checked, 1, 0),
                                               tempAflatoxControl,
                                               tempVlagaControl,
                                               tempPrimesaControl,
                                               tempTemperatureControl,
                                               tempHektoControl,
                                               GlobalisParameterek.newProductCategory,
                                               If(tempMinAflatoxControl > 0, tempMinAflatoxControl, 0),
                                               If(tempMinVlagaControl > 0, tempMinVlagaControl, 0),
                                               If(tempMinPrimesaControl > 0, tempMinPrimesaControl, 0),
                                               If(tempMinHektoControl > 0, tempMinHektoControl, 0),
                                               If(tempMinTemperatureControl > 0, tempMinTemperatureControl, 0)},
                                               AddressOf Products.sendProduct, adgProducts,
                                               tcMain, tbNewProductName
                                              )

        ' The grid is rebound to a fresh Products.getAllProducts result rather than edited in
        ' place.
        adgProducts.DataSource = Products.getAllProducts()  ' Update DGV

        ' Update textbox for tbMProduct (autocomplete)
        GlobalisParameterek.setTextBoxes(tbMProduct, artikliFromDB)

        ' Clear checkbox selection
        cbAflatoxin.Checked = False
        cbPrimesa.Checked = False
        cbVlaga.Checked = False
        cbTemperature.Checked = False
        cbHekto.Checked = False

        clearEveryProductTextbox()

        ' Re-enables every navigation button and the camera-image button, undoing the lock that
        ' tcMain_SelectedIndexChanged applies when newDataFromMeasure is True. This runs whether
        ' or not the lock was set.
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets the product name and all ten limit boxes to the state a tab change leaves them in:
    ''' name empty, limits "0". Checkboxes and tbProductId are not touched, so callers reset those
    ''' themselves.
    ''' </summary>
    Public Sub clearEveryProductTextbox()
        tbNewProductName.Clear()
        tbAflatoxControl.Text = 0
        tbHektoControl.Text = 0
        tbTemperatureControl.Text = 0
        tbPrimesaControl.Text = 0
        tbVlagaControl.Text = 0

        tbMinAflatoxControl.Text = 0
        tbMinVlagaControl.Text = 0
        tbMinHektoControl.Text = 0
        tbMinPrimesaControl.Text = 0
        tbMinTemperatureControl.Text = 0
    End Sub

    ''' <summary>
    ''' Loads a product into the edit fields on double-click. The ID comes from the "Sifra" cell of
    ''' the first selected row, not from e.RowIndex, so the grid's selection decides which product
    ''' opens.
    ''' </summary>
    Private Sub adgProducts_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles adgProducts.CellDoubleClick
        Dim odabraniArtikalCmndString As String = "SELECT * FROM artikli where ID = @id;"

        ' The connection is created outside the Try and closed after it, so Close runs on both the
        ' success path and the error path.
        Dim odabraniArtikalConn As New MySql.Data.MySqlClient.MySqlConnection(connSettingsDatabase)

        ' An error is shown, and the edit is emptied so that no mix of two products' fields can be
        ' saved.
        Try
            odabraniArtikalConn.Open()

            Using odabraniArtikalCmnd As New MySql.Data.MySqlClient.MySqlCommand(odabraniArtikalCmndString, odabraniArtikalConn)
                ' If no row is selected, SelectedRows(0) throws, and the Catch shows the message
                ' and empties the fields.
                odabraniArtikalCmnd.Parameters.AddWithValue("@id", adgProducts.SelectedRows(0).Cells("Sifra").Value.ToString)
                Using odabraniArtikalReader As MySql.Data.MySqlClient.MySqlDataReader = odabraniArtikalCmnd.ExecuteReader
                    ' With one matching row the loop runs once. With none, the fields keep their
                    ' previous values, and with several rows the last one wins.
                    While odabraniArtikalReader.Read
                        ' Writing tbProductId first fires tbProductId_TextChanged, which enables
                        ' update, delete and close-edit and disables upload before the remaining
                        ' fields are filled.
                        tbProductId.Text = odabraniArtikalReader.Item("ID")
                        tbNewProductName.Text = odabraniArtikalReader.Item("Naziv")
                        ' The flag columns are converted implicitly to Boolean, so a stored 1
                        ' checks the box and 0 clears it. A NULL flag raises an
                        ' InvalidCastException, which the Catch handles.
                        cbAflatoxin.Checked = odabraniArtikalReader.Item("Aflatox")
                        cbPrimesa.Checked = odabraniArtikalReader.Item("Primesa")
                        cbVlaga.Checked = odabraniArtikalReader.Item("Vlaga")
                        cbTemperature.Checked = odabraniArtikalReader.Item("Temperature")
                        cbHekto.Checked = odabraniArtikalReader.Item("Hektolitar")
                        'UpperSet
                        tbAflatoxControl.Text = odabraniArtikalReader.Item("AflatoxControl")
                        tbVlagaControl.Text = odabraniArtikalReader.Item("VlagaControl")
                        tbPrimesaControl.Text = odabraniArtikalReader.Item("PrimesaControl")
                        tbTemperatureControl.Text = odabraniArtikalReader.Item("TemperaturaControl")
                        tbHektoControl.Text = odabraniArtikalReader.Item("HektolitarControl")
                        'LowerSet
                        tbMinAflatoxControl.Text = odabraniArtikalReader.Item("aflatoxmincontrol")
                        tbMinVlagaControl.Text = odabraniArtikalReader.Item("VlagaMinControl")
                        tbMinPrimesaControl.Text = odabraniArtikalReader.Item("primesamincontrol")
                        tbMinHektoControl.Text = odabraniArtikalReader.Item("hektolitarmincontrol")
                        tbMinTemperatureControl.Text = odabraniArtikalReader.Item("temperaturamincontrol")
                    End While
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Clearing tbProductId fires tbProductId_TextChanged, which turns update, delete and
            ' close-edit off.
            tbProductId.Clear()
            clearEveryProductTextbox()
        End Try

        odabraniArtikalConn.Close()
    End Sub

    ''' <summary>
    ''' Saves the edited product under the id in tbProductId. The array is the upload array with the
    ''' id prepended, so every other value sits one index later: name at 1, flags 2 to 6, upper
    ''' limits 7 to 11, category 12 and lower limits 13 to 17. The same group orders and the same
    ''' zero clamp on lower limits apply.
    ''' </summary>
    Private Sub btnUpdateProduct_Click(sender As Object, e As EventArgs) Handles btnUpdateProduct.Click
        Dim tempAflatoxControl As Double
        Dim tempVlagaControl As Double
        Dim tempPrimesaControl As Double
        Dim tempTemperatureControl As Double
        Dim tempHektoControl As Double

        Dim tempMinAflatoxControl As Double
        Dim tempMinVlagaControl As Double
        Dim tempMinPrimesaControl As Double
        Dim tempMinTemperatureControl As Double
        Dim tempMinHektoControl As Double

        tempAflatoxControl = GlobalisParameterek.ConvertToDouble(tbAflatoxControl.Text)          ' Upper aflatox control
        tempVlagaControl = GlobalisParameterek.ConvertToDouble(tbVlagaControl.Text)
        tempPrimesaControl = GlobalisParameterek.ConvertToDouble(tbPrimesaControl.Text)
        tempTemperatureControl = GlobalisParameterek.ConvertToDouble(tbTemperatureControl.Text)
        tempHektoControl = GlobalisParameterek.ConvertToDouble(tbHektoControl.Text)

        tempMinAflatoxControl = GlobalisParameterek.ConvertToDouble(tbMinAflatoxControl.Text)            ' Lower aflatox control
        tempMinVlagaControl = GlobalisParameterek.ConvertToDouble(tbMinVlagaControl.Text)
        tempMinPrimesaControl = GlobalisParameterek.ConvertToDouble(tbMinPrimesaControl.Text)
        tempMinTemperatureControl = GlobalisParameterek.ConvertToDouble(tbMinTemperatureControl.Text)
        tempMinHektoControl = GlobalisParameterek.ConvertToDouble(tbMinHektoControl.Text)

        ' Sve izmjere su u parametrima!
        Products.updateProduct({tbProductId.Text,
                                tbNewProductName.Text,
                                If(cbAflatoxin.Checked, 1, 0),
                                If(cbPrimesa.Checked, 1, 0),
                                If(cbVlaga.Checked, 1, 0),
                                If(cbTemperature.Checked, 1, 0),
                                If(cbHekto.Checked, 1, 0),
                                tempAflatoxControl,
                                tempVlagaControl,
                                tempPrimesaControl,
                                tempTemperatureControl,
                                tempHektoControl,
                                GlobalisParameterek.newProductCategory,
                                If(tempMinAflatoxControl > 0, tempMinAflatoxControl, 0),
                                If(tempMinVlagaControl > 0, tempMinVlagaControl, 0),
                                If(tempMinPrimesaControl > 0, tempMinPrimesaControl, 0),
                                If(tempMinHektoControl > 0, tempMinHektoControl, 0),
                                If(tempMinTemperatureControl > 0, tempMinTemperatureControl, 0)}
                                        )

        ' The grid is rebound to a fresh product list and its selection is cleared.
        adgProducts.DataSource = Products.getAllProducts()

        adgProducts.ClearSelection()

        ' Clearing the id fires tbProductId_TextChanged, which disables update, delete and
        ' close-edit. That handler does not re-enable btnUploadProduct.
        tbProductId.Clear()

        cbAflatoxin.Checked = False
        cbPrimesa.Checked = False
        cbVlaga.Checked = False
        cbTemperature.Checked = False
        cbHekto.Checked = False

        clearEveryProductTextbox()

        ' Same navigation unlock as after an upload.
        btnToDriversTab.Enabled = True
        btnToMeasureTab.Enabled = True
        btnToMeasures.Enabled = True
        btnToPartnersTab.Enabled = True
        btnToProductsTab.Enabled = True
        btnToRegistrationsTab.Enabled = True
        btnViewCameraImages.Enabled = True
    End Sub

    ''' <summary>
    ''' Any non-empty tbProductId counts as edit mode: update, close-edit and delete are enabled and
    ''' upload is disabled. An empty id disables the three edit buttons and leaves btnUploadProduct
    ''' in whatever state it already had.
    ''' </summary>
    Private Sub tbProductId_TextChanged(sender As Object, e As EventArgs) Handles tbProductId.TextChanged
        If tbProductId.Text.Length > 0 Then
            btnUpdateProduct.Enabled = True
            btnCloseEdit.Enabled = True
            btnDeleteProduct.Enabled = True
            btnUploadProduct.Enabled = False
        Else
            btnCloseEdit.Enabled = False
            btnUpdateProduct.Enabled = False
            btnDeleteProduct.Enabled = False
        End If
    End Sub

End Class
