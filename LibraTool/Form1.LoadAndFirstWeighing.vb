' Sets up the borderless main window and records the first weighing of a measurement. On load it
' reads the settings file and database, then stores measurements, drivers and registrations in
' shared GlobalisParameterek fields. It binds these to the history grids and lookup text boxes,
' hides admin buttons for users without role 2, and can start a moisture-meter reader on a COM
' port named in the registry. SendMerenjeForm checks the entry fields, builds a positional string
' array, sends it, attaches camera images to the new record, rebinds both history grids and clears
' the inputs. The two print-tab helpers depend on page references that the load handler stores
' first.
Imports MySql.Data.MySqlClient
Imports Emgu.CV
Imports Emgu.CV.Structure
Imports Emgu.CV.UI
Imports Guna.UI2.WinForms
Imports Microsoft.Reporting.WinForms
Imports Newtonsoft.Json

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public currentComport As Integer = 1
    ''' <summary>
    ''' Declared without a type, so it holds an Object. SendMerenjeForm puts it in slot 5 or slot 17
    ''' of the measurement array, depending on cbIsEmptyMeasure.
    ''' </summary>
    Dim currentWeight = 0
    Dim logOutSecond = 0
    Dim backgroundColorHex As String = "#122620"
    Dim primaryColorHex As String = "#D6AD60"
    Dim buttonBackgroundHex As String = "#F4EBD0"
    Dim backgroundColor As Color = ColorTranslator.FromHtml(backgroundColorHex)

    Dim DatabaseControl As New DatabaseControl
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to the reader's events. It stays Nothing unless the
    ''' load handler creates a reader for a known meter name.
    ''' </summary>
    Private WithEvents nedvessegMero As INedvessegMero
    Dim LeftPanelOpened = False
    ''' <summary>
    ''' Starts True to match the load handler, which checks RightDockChecked and shows RightPanel.
    ''' </summary>
    Dim RightPanelOpened = True
    Public lockMerenje = False
    Public newMerenje = False

    Public viewImages = False

    Private ZatvarajAplikacija As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GlobalisParameterek.Logovanje("START applikacija")
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        TitleBar.ChangeWindowState(Me.Handle)

        tbPartnerJmbg.MaxLength = 13
        logOutSecond = 300
        Me.Text = "LibraTool v " & My.Application.Info.Version.ToString()
        labelVersion.Text = "LibraTool v" & My.Application.Info.Version.ToString()
        btnToMeasureTab.FillColor = Color.Black
        btnToMeasureTab.ForeColor = Color.White
        btnToMeasureTab.Checked = True

        adgUnlockedMeasureHistory.Refresh()
        adgUnlockedMeasureHistory.ClearSelection()
        adgUnlockedMeasureHistory.EnableHeadersVisualStyles = False
        adgUnlockedMeasureHistory.AdvancedColumnHeadersBorderStyle.All = DataGridViewAdvancedCellBorderStyle.None

        adgLockedMeasureHistory.EnableHeadersVisualStyles = False
        adgLockedMeasureHistory.ClearSelection()

        adgLockedMeasureHistory.Refresh()

        adgProducts.EnableHeadersVisualStyles = False
        adgProducts.ClearSelection()
        adgProducts.Refresh()

        adgPartners.EnableHeadersVisualStyles = False
        adgPartners.ClearSelection()
        adgPartners.Refresh()

        adgDrivers.EnableHeadersVisualStyles = False
        adgDrivers.ClearSelection()
        adgDrivers.Refresh()

        adgRegistrations.EnableHeadersVisualStyles = False
        adgRegistrations.ClearSelection()
        adgRegistrations.Refresh()

        lblCurrentOperator.Text = Login.GetUser("username")
        lblCurrentOperator.ForeColor = Color.White

        Login.Hide()
        btnToMeasureTab.BorderColor = Color.Black
        btnToProductsTab.BorderColor = Color.Transparent
        btnToPartnersTab.BorderColor = Color.Transparent
        btnToDriversTab.BorderColor = Color.Transparent
        btnToRegistrationsTab.BorderColor = Color.Transparent

        ' The settings file and database are prepared before any query below, because every fetch
        ' that follows reads from them.
        GlobalisParameterek.LoadSettingsFile()
        GlobalisParameterek.CreateOrLoadDatabase()

        ' Either fetch can come back as Nothing, and the checks below then show an error instead
        ' of binding that grid.
        GlobalisParameterek.merenjeFromDB = Merenje.getUnlockedMerenje()
        GlobalisParameterek.zavrsenMerenjeFromDB = Merenje.getLockedMerenje()
        Partneri.getAllPartners()
        Products.getAllProducts()
        Kamere.getAllCameras()

        GlobalisParameterek.vozaciFromDB = GlobalisParameterek.getDataFromSettings("SELECT * FROM vozaci;")
        GlobalisParameterek.registracijaFromDB = GlobalisParameterek.getDataFromSettings("SELECT * FROM registracija;")


        If GlobalisParameterek.merenjeFromDB IsNot Nothing Then
            adgUnlockedMeasureHistory.DataSource = GlobalisParameterek.merenjeFromDB
        Else
            MessageBox.Show("Lezaratalan meresek lekereseben hiba lepett fel")
        End If

        If GlobalisParameterek.zavrsenMerenjeFromDB IsNot Nothing Then
            adgLockedMeasureHistory.DataSource = GlobalisParameterek.zavrsenMerenjeFromDB
        Else
            MessageBox.Show("Lezart meresek lekereseben hiba lepett fel")
        End If
        ' An unbound grid also has zero rows, so locking stays disabled both when there is nothing
        ' to lock and when the fetch failed.
        If adgUnlockedMeasureHistory.Rows.Count <= 0 Then
            btnSetMeasureLock.Enabled = False
        End If

        adgUnlockedMeasureHistory.ClearSelection()
        adgLockedMeasureHistory.ClearSelection()

        RightDockChecked.Checked = True
        RightPanel.Visible = True

        ' Shrinks the tab headers of tcMain to almost nothing, so its pages are switched from code
        ' by the side buttons.
        tcMain.ItemSize = New Size(0, 1)
        RVVagarskaList.RefreshReport()
        RVVagarskaPotvrda.RefreshReport()

        ' These lookups need the grids bound above to results that contain an ID column; a grid
        ' left unbound by a failed fetch is skipped.
        If GlobalisParameterek.zavrsenMerenjeFromDB IsNot Nothing Then adgLockedMeasureHistory.Columns("ID").Width = 45
        If GlobalisParameterek.merenjeFromDB IsNot Nothing Then adgUnlockedMeasureHistory.Columns("ID").Width = 45

        ' Binds each lookup box to its table. SendMerenjeForm later reads the selected ids back
        ' through GetSelectedIdFromTextBox.
        GlobalisParameterek.setTextBoxes(tbMPartner, GlobalisParameterek.partneriFromDB)
        GlobalisParameterek.setTextBoxes(tbMVozac, GlobalisParameterek.vozaciFromDB)
        GlobalisParameterek.setTextBoxes(tbMProduct, GlobalisParameterek.artikliFromDB)
        GlobalisParameterek.setTextBoxes(tbMRegistracija, GlobalisParameterek.registracijaFromDB)

        adgProducts.DataSource = GlobalisParameterek.artikliFromDB

        ' The role arrives as text and is compared with the number 2 by implicit conversion. Any
        ' other role hides and disables analytics and settings.
        Dim userRole As String = Login.GetUser("role")
        If userRole <> 2 Then
            ToAnalitika.Enabled = False
            ToAnalitika.Visible = False
            settingsButton.Enabled = False
            settingsButton.Visible = False
        End If

        AdvancedDataGridViewStyle.SetADGStyles(adgLockedMeasureHistory)
        AdvancedDataGridViewStyle.SetADGStyles(adgUnlockedMeasureHistory)
        AdvancedDataGridViewStyle.SetADGStyles(adgProducts)
        AdvancedDataGridViewStyle.SetADGStyles(adgDrivers)
        AdvancedDataGridViewStyle.SetADGStyles(adgPartners)
        AdvancedDataGridViewStyle.SetADGStyles(adgRegistrations)

        Logging.WireClicks(Me)


        ' The three print pages are kept in fields, so the helpers below can remove them and add
        ' them back later. Those helpers must not run before this point.
        tabPrint0 = TabControl1.TabPages(0)
        tabPrint1 = TabControl1.TabPages(1)
        tabPrint2 = TabControl1.TabPages(2)
        RVOtpremnica.RefreshReport()


        Dim VlagometarName As String = ""
        Dim VlagometarCOM As Integer = 0

        Try
            ' GetSetting reads the per-user registry settings under LibraTool\Settings and returns
            ' the default when the key is missing.
            VlagometarName = GetSetting("LibraTool", "Settings", "VlagometarName", "")
        Catch ex As Exception

        End Try

        Try
            ' The value goes into an Integer. A missing or non-numeric setting makes the
            ' conversion throw, and the empty Catch keeps 0.
            VlagometarCOM = GetSetting("LibraTool", "Settings", "VlagometarCOM", "")
        Catch ex As Exception

        End Try

        ' With no meter configured, or with an unknown name, no reader is created and
        ' nedvessegMero stays Nothing.
        If VlagometarName <> "" Then
            Try
                ' Each model has its own baud rate: GAC 2100 uses 1200 and GAC 2500 uses 9600. The
                ' port name is built from the number, so a stored 3 opens "COM3". The reader is
                ' assigned before Inditas runs, so it remains set even if starting it throws.
                If VlagometarName = "GAC 2100" Then
                    nedvessegMero = New GAC2100Reader()
                    nedvessegMero.Inditas("COM" & VlagometarCOM, 1200)
                ElseIf VlagometarName = "GAC 2500" Then
                    nedvessegMero = New GAC2500Reader()
                    nedvessegMero.Inditas("COM" & VlagometarCOM, 9600)
                End If
            Catch ex As Exception
                MsgBox("Vlagometar - " & ex.Message)
            End Try

        End If


    End Sub

    ''' <summary>
    ''' Leaves only the second print page shown and selected. The page is added at the end if it was
    ''' missing, and the third page is removed whether or not it was present.
    ''' </summary>
    Private Sub HidePrintTab0_ShowTab1()
        If TabControl1.TabPages.Contains(tabPrint0) Then
            TabControl1.TabPages.Remove(tabPrint0)
        End If

        If Not TabControl1.TabPages.Contains(tabPrint1) Then
            TabControl1.TabPages.Add(tabPrint1)
        End If

        TabControl1.SelectedTab = tabPrint1
        TabControl1.TabPages.Remove(tabPrint2)

    End Sub

    ''' <summary>
    ''' Page 0 is inserted at index 0 so it is always first when both pages are shown, and it
    ''' becomes the selected page.
    ''' </summary>
    Private Sub ShowBothPrintTabs()
        If Not TabControl1.TabPages.Contains(tabPrint0) Then
            TabControl1.TabPages.Insert(0, tabPrint0)
        End If

        If Not TabControl1.TabPages.Contains(tabPrint1) Then
            TabControl1.TabPages.Add(tabPrint1)
        End If

        TabControl1.SelectedTab = tabPrint0
        TabControl1.TabPages.Remove(tabPrint2)

    End Sub

    Dim itemsDict As New Dictionary(Of String, String)

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. It passes the change
    ''' on to extraMeasureDataController.
    ''' </summary>
    Private Sub customProductChangeSelectedIndex(sender As Object, e As EventArgs)
        extraMeasureDataController()
    End Sub

    ''' <summary>
    ''' The panel stays Visible and is collapsed by setting its width to 0 rather than by hiding it.
    ''' </summary>
    Private Sub RightDockChecked_CheckedChanged(sender As Object, e As EventArgs) Handles RightDockChecked.CheckedChanged
        RightPanelOpened = RightDockChecked.Checked
        RightDockChecked.Visible = True

        RightPanel.Visible = True

        If RightPanelOpened Then
            RightPanel.Width = 720
        Else
            RightPanel.Width = 0
        End If

    End Sub

    Public Sub SendMerenjeForm()
        ' Loads the selected product's quality limits into Products fields. This must happen
        ' before the array below copies them into slots 18 to 27.
        Products.getProductsControlValues(tbMProduct.Text)
        Dim dt As DateTime = Now()
        ' Every check below only sets this flag, so a single message covers all missing fields and
        ' nothing is sent while any check fails.
        Dim itemsNull As Boolean = False

        Dim userID As String = Login.GetUser("ID")
        If GlobalisParameterek.GetSelectedIdFromTextBox(tbMPartner) Is "" Or GlobalisParameterek.GetSelectedIdFromTextBox(tbMVozac) Is "" Or GlobalisParameterek.GetSelectedIdFromTextBox(tbMProduct) Is "" Or GlobalisParameterek.GetSelectedIdFromTextBox(tbMRegistracija) Is "" Then
            itemsNull = True
        End If


        ' Only enabled quality fields are required. A value of zero or below, or text that is no
        ' number, counts as not filled in.
        If tbAflatox.Enabled AndAlso GlobalisParameterek.ConvertToDouble(tbAflatox.Text) <= 0 Then
            itemsNull = True
        End If

        If tbVlaga.Enabled AndAlso GlobalisParameterek.ConvertToDouble(tbVlaga.Text) <= 0 Then
            itemsNull = True
        End If

        If tbPrimesa.Enabled AndAlso GlobalisParameterek.ConvertToDouble(tbPrimesa.Text) <= 0 Then
            itemsNull = True
        End If

        If tbHektolitar.Enabled AndAlso GlobalisParameterek.ConvertToDouble(tbHektolitar.Text) <= 0 Then
            itemsNull = True
        End If

        ' Slot order is partner, driver, registration, product, empty flag, weight, 0, two
        ' timestamps, 0, note, user ID, five quality readings, second weight, ten limits and five
        ' trade-type flags. All values are stored as text, so True becomes "1" and a date takes
        ' its text form.
        Dim merenjeData As String() = New String() {}

        ' For an empty-truck measurement the weight goes into slot 17 and slot 5 holds 0. For a
        ' loaded truck it is the other way round: the weight is in slot 5 and slot 17 holds 0.
        If cbIsEmptyMeasure.Checked Then
            merenjeData = {GlobalisParameterek.GetSelectedIdFromTextBox(tbMPartner), GlobalisParameterek.GetSelectedIdFromTextBox(tbMVozac), GlobalisParameterek.GetSelectedIdFromTextBox(tbMRegistracija), GlobalisParameterek.GetSelectedIdFromTextBox(tbMProduct), Convert.ToInt32(cbIsEmptyMeasure.Checked),
                       0,
                       0, dt, dt, 0, tbNapomena.Text, userID, tbAflatox.Text, tbPrimesa.Text, tbVlaga.Text, tbTemperatura.Text, tbHektolitar.Text, currentWeight, If(Products.aflatoxControl = 0, 0, Products.aflatoxControl), If(Products.vlagaControl = 0, 0, Products.vlagaControl),
                       If(Products.primesaControl = 0, 0, Products.primesaControl), If(Products.temperaturaControl = 0, 0, Products.temperaturaControl), If(Products.hektolitarControl = 0, 0, Products.hektolitarControl),
                       If(Products.aflatoxMinControl = 0, 0, Products.aflatoxMinControl), If(Products.vlagaMinControl = 0, 0, Products.vlagaMinControl), If(Products.primesaMinControl = 0, 0, Products.primesaMinControl),
                       If(Products.hektolitarMinControl = 0, 0, Products.hektolitarMinControl), If(Products.temperaturaMinControl = 0, 0, Products.temperaturaMinControl), Convert.ToInt32(rbProdaja.Checked),
                       Convert.ToInt32(rbOtkup.Checked), Convert.ToInt32(rbLager.Checked), Convert.ToInt32(rbKupovina.Checked), Convert.ToInt32(rbUsluzno.Checked)}
        Else
            merenjeData = {GlobalisParameterek.GetSelectedIdFromTextBox(tbMPartner), GlobalisParameterek.GetSelectedIdFromTextBox(tbMVozac), GlobalisParameterek.GetSelectedIdFromTextBox(tbMRegistracija), GlobalisParameterek.GetSelectedIdFromTextBox(tbMProduct), Convert.ToInt32(cbIsEmptyMeasure.Checked),
                       currentWeight,
                       0, dt, dt, 0, tbNapomena.Text, userID, tbAflatox.Text, tbPrimesa.Text, tbVlaga.Text, tbTemperatura.Text, tbHektolitar.Text, 0, If(Products.aflatoxControl = 0, 0, Products.aflatoxControl), If(Products.vlagaControl = 0, 0, Products.vlagaControl),
                       If(Products.primesaControl = 0, 0, Products.primesaControl), If(Products.temperaturaControl = 0, 0, Products.temperaturaControl), If(Products.hektolitarControl = 0, 0, Products.hektolitarControl),
                       If(Products.aflatoxMinControl = 0, 0, Products.aflatoxMinControl), If(Products.vlagaMinControl = 0, 0, Products.vlagaMinControl), If(Products.primesaMinControl = 0, 0, Products.primesaMinControl),
                       If(Products.hektolitarMinControl = 0, 0, Products.hektolitarMinControl), If(Products.temperaturaMinControl = 0, 0, Products.temperaturaMinControl), Convert.ToInt32(rbProdaja.Checked),
                       Convert.ToInt32(rbOtkup.Checked), Convert.ToInt32(rbLager.Checked), Convert.ToInt32(rbKupovina.Checked), Convert.ToInt32(rbUsluzno.Checked)}
        End If


        If itemsNull Then
            MessageBox.Show("Molimo te da popuniš sva polja")
            ' The form is incomplete, so nothing is stored and the image preview is closed.
            ImageShow.Close()
        Else
            Try
                ' The send has to finish first because it sets latestMerenjeId, which the camera
                ' images are linked to.
                GlobalisParameterek.sendDataToNormalMerenje(merenjeData)
                Kamere.sendImagesToDB(GlobalisParameterek.latestMerenjeId)

                ' Both grids are re-fetched so the new unlocked record appears. Unlike the load
                ' handler, these results are not checked for Nothing.
                adgUnlockedMeasureHistory.DataSource = Merenje.getUnlockedMerenje()
                adgLockedMeasureHistory.DataSource = Merenje.getLockedMerenje()

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try
        End If


        ' This reset runs on every path, including a failed check or a failed send. The quality
        ' boxes get "0", so any enabled one fails the above-zero check until a new value is typed
        ' in.
        newMerenje = False

        tbHektolitar.Text = 0
        tbAflatox.Text = 0
        tbVlaga.Text = 0
        tbPrimesa.Text = 0
        tbTemperatura.Text = 0
        rbOtkup.Checked = False
        rbProdaja.Checked = False
        cbIsEmptyMeasure.Checked = False

        tbNapomena.Text = ""

        rbOtkup.Checked = False
        rbProdaja.Checked = False


    End Sub

End Class
