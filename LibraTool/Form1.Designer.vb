Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Guna2Panel1 = New Guna.UI2.WinForms.Guna2Panel()
        Label22 = New Label()
        Label20 = New Label()
        settingsButton = New Guna.UI2.WinForms.Guna2ImageButton()
        minimizeButton = New Guna.UI2.WinForms.Guna2ImageButton()
        windowStateButton = New Guna.UI2.WinForms.Guna2ImageButton()
        exitButton = New Guna.UI2.WinForms.Guna2ImageButton()
        Guna2Button1 = New Guna.UI2.WinForms.Guna2Button()
        lblSecond = New Label()
        Label31 = New Label()
        RightDockChecked = New Guna.UI2.WinForms.Guna2ImageCheckBox()
        MenuStrip1 = New MenuStrip()
        SettingsToolStripMenuItem = New ToolStripMenuItem()
        OsnovniPodaciToolStripMenuItem = New ToolStripMenuItem()
        Guna2Panel2 = New Guna.UI2.WinForms.Guna2Panel()
        labelVersion = New Label()
        lblCurrentOperator = New Label()
        Label12 = New Label()
        Guna2NumericUpDown1 = New Guna.UI2.WinForms.Guna2NumericUpDown()
        LeftPanel = New Guna.UI2.WinForms.Guna2Panel()
        ToAnalitika = New Guna.UI2.WinForms.Guna2Button()
        btnToMeasures = New Guna.UI2.WinForms.Guna2Button()
        btnToProductsTab = New Guna.UI2.WinForms.Guna2Button()
        btnToRegistrationsTab = New Guna.UI2.WinForms.Guna2Button()
        btnToDriversTab = New Guna.UI2.WinForms.Guna2Button()
        btnToMeasureTab = New Guna.UI2.WinForms.Guna2Button()
        btnToPartnersTab = New Guna.UI2.WinForms.Guna2Button()
        btnViewCameraImages = New Guna.UI2.WinForms.Guna2Button()
        RightPanel = New Guna.UI2.WinForms.Guna2Panel()
        Guna2Button2 = New Guna.UI2.WinForms.Guna2Button()
        Label2 = New Label()
        Label13 = New Label()
        btnDelete = New Guna.UI2.WinForms.Guna2Button()
        btnSetMeasureLock = New Guna.UI2.WinForms.Guna2Button()
        adgLockedMeasureHistory = New Zuby.ADGV.AdvancedDataGridView()
        adgUnlockedMeasureHistory = New Zuby.ADGV.AdvancedDataGridView()
        Guna2Panel5 = New Guna.UI2.WinForms.Guna2Panel()
        tcMain = New CustomTabControl()
        MeasurePage = New TabPage()
        gbMeasureWeight = New Guna.UI2.WinForms.Guna2GroupBox()
        Label1 = New Label()
        tbMeasureWeight = New Guna.UI2.WinForms.Guna2TextBox()
        gbMeasureInfos = New Guna.UI2.WinForms.Guna2GroupBox()
        tbMRegistracija = New TextBox()
        tbMProduct = New TextBox()
        tbMVozac = New TextBox()
        tbMPartner = New TextBox()
        Guna2GroupBox2 = New Guna.UI2.WinForms.Guna2GroupBox()
        rbKupovina = New Guna.UI2.WinForms.Guna2RadioButton()
        rbUsluzno = New Guna.UI2.WinForms.Guna2RadioButton()
        rbLager = New Guna.UI2.WinForms.Guna2RadioButton()
        rbProdaja = New Guna.UI2.WinForms.Guna2RadioButton()
        rbOtkup = New Guna.UI2.WinForms.Guna2RadioButton()
        btnPrintDocument = New Guna.UI2.WinForms.Guna2Button()
        tbHektolitar = New Guna.UI2.WinForms.Guna2TextBox()
        lblHektolitar = New Label()
        tbPrimesa = New Guna.UI2.WinForms.Guna2TextBox()
        tbVlaga = New Guna.UI2.WinForms.Guna2TextBox()
        tbAflatox = New Guna.UI2.WinForms.Guna2TextBox()
        tbTemperatura = New Guna.UI2.WinForms.Guna2TextBox()
        lblTemperature = New Label()
        lblVlaga = New Label()
        lblPrimesa = New Label()
        lblAflatox = New Label()
        Label11 = New Label()
        tbNapomena = New Guna.UI2.WinForms.Guna2TextBox()
        cbIsEmptyMeasure = New Guna.UI2.WinForms.Guna2CheckBox()
        btnSendWeightData = New Guna.UI2.WinForms.Guna2Button()
        slbLicensePlate = New Label()
        slbDriver = New Label()
        slbRoba = New Label()
        slbPartner = New Label()
        TabPage1 = New TabPage()
        Guna2GroupBox1 = New Guna.UI2.WinForms.Guna2GroupBox()
        Label21 = New Label()
        lblSimulacijaHektolitarKG = New Label()
        lblSimulacijaPrimesaKG = New Label()
        lblSimulacijaVlagaKG = New Label()
        lblSimulacijaAflatoxinPercent = New Label()
        lblSimulacijaHektolitarPercent = New Label()
        lblSimulacijaPrimesaPercent = New Label()
        lblSimulacijaVlagaPercent = New Label()
        btnSimulacija = New Guna.UI2.WinForms.Guna2Button()
        tbSimulacijaAflatoxin = New Guna.UI2.WinForms.Guna2TextBox()
        tbSimulacijaHektolitar = New Guna.UI2.WinForms.Guna2TextBox()
        tbSimulacijaPrimesa = New Guna.UI2.WinForms.Guna2TextBox()
        Label17 = New Label()
        Label16 = New Label()
        Label15 = New Label()
        Label14 = New Label()
        tbSimulacijaVlaga = New Guna.UI2.WinForms.Guna2TextBox()
        tbMinTemperatureControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbMinAflatoxControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbMinHektoControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbMinPrimesaControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbMinVlagaControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbHektoControl = New Guna.UI2.WinForms.Guna2TextBox()
        cbHekto = New Guna.UI2.WinForms.Guna2CheckBox()
        tbTemperatureControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbPrimesaControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbVlagaControl = New Guna.UI2.WinForms.Guna2TextBox()
        tbAflatoxControl = New Guna.UI2.WinForms.Guna2TextBox()
        cbTemperature = New Guna.UI2.WinForms.Guna2CheckBox()
        cbVlaga = New Guna.UI2.WinForms.Guna2CheckBox()
        cbPrimesa = New Guna.UI2.WinForms.Guna2CheckBox()
        cbAflatoxin = New Guna.UI2.WinForms.Guna2CheckBox()
        Label4 = New Label()
        Label3 = New Label()
        tbProductId = New Guna.UI2.WinForms.Guna2TextBox()
        tbNewProductName = New Guna.UI2.WinForms.Guna2TextBox()
        adgProducts = New Zuby.ADGV.AdvancedDataGridView()
        btnDeleteProduct = New Guna.UI2.WinForms.Guna2Button()
        btnCloseEdit = New Guna.UI2.WinForms.Guna2Button()
        btnUpdateProduct = New Guna.UI2.WinForms.Guna2Button()
        btnUploadProduct = New Guna.UI2.WinForms.Guna2Button()
        TabPage2 = New TabPage()
        Label23 = New Label()
        txtParnterPIB = New Guna.UI2.WinForms.Guna2TextBox()
        Label19 = New Label()
        tbPartnerBrojGazdinstva = New Guna.UI2.WinForms.Guna2TextBox()
        Label18 = New Label()
        tbPartnerJmbg = New Guna.UI2.WinForms.Guna2TextBox()
        lblTelefon = New Label()
        tbPartnerPhone = New Guna.UI2.WinForms.Guna2TextBox()
        Label6 = New Label()
        Label5 = New Label()
        tbPartnerId = New Guna.UI2.WinForms.Guna2TextBox()
        tbNewPartner = New Guna.UI2.WinForms.Guna2TextBox()
        adgPartners = New Zuby.ADGV.AdvancedDataGridView()
        btnDeletePartner = New Guna.UI2.WinForms.Guna2Button()
        btnClosePartnerEdit = New Guna.UI2.WinForms.Guna2Button()
        btnUpdatePartner = New Guna.UI2.WinForms.Guna2Button()
        btnUploadPartner = New Guna.UI2.WinForms.Guna2Button()
        TabPage3 = New TabPage()
        Label7 = New Label()
        Label8 = New Label()
        tbDriverId = New Guna.UI2.WinForms.Guna2TextBox()
        tbNewDriver = New Guna.UI2.WinForms.Guna2TextBox()
        adgDrivers = New Zuby.ADGV.AdvancedDataGridView()
        btnDeleteDriver = New Guna.UI2.WinForms.Guna2Button()
        btnCloseDriverEdit = New Guna.UI2.WinForms.Guna2Button()
        btnUpdateDriver = New Guna.UI2.WinForms.Guna2Button()
        btnUploadVozac = New Guna.UI2.WinForms.Guna2Button()
        TabPage4 = New TabPage()
        Label9 = New Label()
        Label10 = New Label()
        tbRegistrationId = New Guna.UI2.WinForms.Guna2TextBox()
        tbNewRegistration = New Guna.UI2.WinForms.Guna2TextBox()
        adgRegistrations = New Zuby.ADGV.AdvancedDataGridView()
        btnDeleteRegistration = New Guna.UI2.WinForms.Guna2Button()
        btnCloseRegistrationEdit = New Guna.UI2.WinForms.Guna2Button()
        btnUpdateRegistration = New Guna.UI2.WinForms.Guna2Button()
        btnUploadRegistration = New Guna.UI2.WinForms.Guna2Button()
        TabPage5 = New TabPage()
        TabControl1 = New TabControl()
        TabPage6 = New TabPage()
        RVVagarskaList = New Microsoft.Reporting.WinForms.ReportViewer()
        TabPage7 = New TabPage()
        RVVagarskaPotvrda = New Microsoft.Reporting.WinForms.ReportViewer()
        ImagePrint = New TabPage()
        RVImageList = New Microsoft.Reporting.WinForms.ReportViewer()
        Otpremnica = New TabPage()
        RVOtpremnica = New Microsoft.Reporting.WinForms.ReportViewer()
        SerialPort1 = New IO.Ports.SerialPort(components)
        BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Timer1 = New Timer(components)
        Timervaga2 = New Timer(components)
        PrintDialog1 = New PrintDialog()
        PrintDialog2 = New PrintDialog()
        TimerVaga = New Timer(components)
        Guna2Panel1.SuspendLayout()
        MenuStrip1.SuspendLayout()
        Guna2Panel2.SuspendLayout()
        CType(Guna2NumericUpDown1, ComponentModel.ISupportInitialize).BeginInit()
        LeftPanel.SuspendLayout()
        RightPanel.SuspendLayout()
        CType(adgLockedMeasureHistory, ComponentModel.ISupportInitialize).BeginInit()
        CType(adgUnlockedMeasureHistory, ComponentModel.ISupportInitialize).BeginInit()
        Guna2Panel5.SuspendLayout()
        tcMain.SuspendLayout()
        MeasurePage.SuspendLayout()
        gbMeasureWeight.SuspendLayout()
        gbMeasureInfos.SuspendLayout()
        Guna2GroupBox2.SuspendLayout()
        TabPage1.SuspendLayout()
        Guna2GroupBox1.SuspendLayout()
        CType(adgProducts, ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        CType(adgPartners, ComponentModel.ISupportInitialize).BeginInit()
        TabPage3.SuspendLayout()
        CType(adgDrivers, ComponentModel.ISupportInitialize).BeginInit()
        TabPage4.SuspendLayout()
        CType(adgRegistrations, ComponentModel.ISupportInitialize).BeginInit()
        TabPage5.SuspendLayout()
        TabControl1.SuspendLayout()
        TabPage6.SuspendLayout()
        TabPage7.SuspendLayout()
        ImagePrint.SuspendLayout()
        Otpremnica.SuspendLayout()
        SuspendLayout()
        ' 
        ' Guna2Panel1
        ' 
        Guna2Panel1.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Guna2Panel1.Controls.Add(Label22)
        Guna2Panel1.Controls.Add(Label20)
        Guna2Panel1.Controls.Add(settingsButton)
        Guna2Panel1.Controls.Add(minimizeButton)
        Guna2Panel1.Controls.Add(windowStateButton)
        Guna2Panel1.Controls.Add(exitButton)
        Guna2Panel1.Controls.Add(Guna2Button1)
        Guna2Panel1.Controls.Add(lblSecond)
        Guna2Panel1.Controls.Add(Label31)
        Guna2Panel1.Controls.Add(RightDockChecked)
        Guna2Panel1.Controls.Add(MenuStrip1)
        Guna2Panel1.Dock = DockStyle.Top
        Guna2Panel1.Location = New Point(0, 0)
        Guna2Panel1.Name = "Guna2Panel1"
        Guna2Panel1.ShadowDecoration.Parent = Guna2Panel1
        Guna2Panel1.Size = New Size(1386, 33)
        Guna2Panel1.TabIndex = 0
        ' 
        ' Label22
        ' 
        Label22.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label22.AutoSize = True
        Label22.Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label22.ForeColor = Color.White
        Label22.Location = New Point(525, 6)
        Label22.Name = "Label22"
        Label22.Size = New Size(573, 17)
        Label22.TabIndex = 24
        Label22.Text = "Ha netán 0 mutat a mázsa. Változtasd itt a számot lassan 1-9ig. Valamelyknél meg fog indulni -->"
        Label22.Visible = False
        ' 
        ' Label20
        ' 
        Label20.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label20.AutoSize = True
        Label20.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label20.ForeColor = Color.White
        Label20.Location = New Point(1104, 6)
        Label20.Name = "Label20"
        Label20.Size = New Size(38, 17)
        Label20.TabIndex = 23
        Label20.Text = "COM"
        Label20.Visible = False
        ' 
        ' settingsButton
        ' 
        settingsButton.CheckedState.Parent = settingsButton
        settingsButton.HoverState.Image = My.Resources.Resources.gearhover
        settingsButton.HoverState.ImageSize = New Size(25, 25)
        settingsButton.HoverState.Parent = settingsButton
        settingsButton.Image = My.Resources.Resources.geargray
        settingsButton.ImageSize = New Size(25, 25)
        settingsButton.Location = New Point(4, 2)
        settingsButton.Name = "settingsButton"
        settingsButton.PressedState.ImageSize = New Size(25, 25)
        settingsButton.PressedState.Parent = settingsButton
        settingsButton.Size = New Size(30, 30)
        settingsButton.TabIndex = 22
        ' 
        ' minimizeButton
        ' 
        minimizeButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        minimizeButton.CheckedState.Parent = minimizeButton
        minimizeButton.HoverState.Image = My.Resources.Resources.minimizehover
        minimizeButton.HoverState.ImageSize = New Size(20, 3)
        minimizeButton.HoverState.Parent = minimizeButton
        minimizeButton.Image = My.Resources.Resources.minimizegray
        minimizeButton.ImageSize = New Size(20, 3)
        minimizeButton.Location = New Point(1284, 0)
        minimizeButton.Name = "minimizeButton"
        minimizeButton.PressedState.ImageSize = New Size(20, 3)
        minimizeButton.PressedState.Parent = minimizeButton
        minimizeButton.Size = New Size(30, 30)
        minimizeButton.TabIndex = 21
        ' 
        ' windowStateButton
        ' 
        windowStateButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        windowStateButton.CheckedState.Image = My.Resources.Resources.maximizegray
        windowStateButton.CheckedState.Parent = windowStateButton
        windowStateButton.HoverState.Image = My.Resources.Resources.minimhover
        windowStateButton.HoverState.Parent = windowStateButton
        windowStateButton.Image = My.Resources.Resources.minimgray
        windowStateButton.Location = New Point(1320, 0)
        windowStateButton.Name = "windowStateButton"
        windowStateButton.PressedState.Parent = windowStateButton
        windowStateButton.Size = New Size(30, 30)
        windowStateButton.TabIndex = 20
        ' 
        ' exitButton
        ' 
        exitButton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        exitButton.CheckedState.Parent = exitButton
        exitButton.HoverState.Image = My.Resources.Resources.exithover
        exitButton.HoverState.ImageSize = New Size(18, 18)
        exitButton.HoverState.Parent = exitButton
        exitButton.Image = My.Resources.Resources.exitgray
        exitButton.ImageSize = New Size(18, 18)
        exitButton.Location = New Point(1356, 0)
        exitButton.Name = "exitButton"
        exitButton.PressedState.ImageSize = New Size(18, 18)
        exitButton.PressedState.Parent = exitButton
        exitButton.Size = New Size(30, 30)
        exitButton.TabIndex = 19
        ' 
        ' Guna2Button1
        ' 
        Guna2Button1.CheckedState.Parent = Guna2Button1
        Guna2Button1.CustomImages.Parent = Guna2Button1
        Guna2Button1.FillColor = Color.Black
        Guna2Button1.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Guna2Button1.ForeColor = Color.White
        Guna2Button1.HoverState.Parent = Guna2Button1
        Guna2Button1.Location = New Point(184, 6)
        Guna2Button1.Name = "Guna2Button1"
        Guna2Button1.ShadowDecoration.Parent = Guna2Button1
        Guna2Button1.Size = New Size(180, 24)
        Guna2Button1.TabIndex = 15
        Guna2Button1.Text = "Produži 5 minuta"
        ' 
        ' lblSecond
        ' 
        lblSecond.AutoSize = True
        lblSecond.Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblSecond.ForeColor = Color.White
        lblSecond.Location = New Point(134, 9)
        lblSecond.Name = "lblSecond"
        lblSecond.Size = New Size(39, 17)
        lblSecond.TabIndex = 14
        lblSecond.Text = "00:00"
        ' 
        ' Label31
        ' 
        Label31.AutoSize = True
        Label31.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label31.ForeColor = Color.White
        Label31.Location = New Point(75, 9)
        Label31.Name = "Label31"
        Label31.Size = New Size(53, 17)
        Label31.TabIndex = 13
        Label31.Text = "Odjava:"
        ' 
        ' RightDockChecked
        ' 
        RightDockChecked.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        RightDockChecked.CheckedState.Image = My.Resources.Resources.checked_rightdock
        RightDockChecked.CheckedState.Parent = RightDockChecked
        RightDockChecked.Cursor = Cursors.Hand
        RightDockChecked.HoverState.Parent = RightDockChecked
        RightDockChecked.Image = My.Resources.Resources.dock_right
        RightDockChecked.Location = New Point(1254, 3)
        RightDockChecked.Name = "RightDockChecked"
        RightDockChecked.PressedState.Parent = RightDockChecked
        RightDockChecked.Size = New Size(24, 24)
        RightDockChecked.TabIndex = 3
        ' 
        ' MenuStrip1
        ' 
        MenuStrip1.Dock = DockStyle.None
        MenuStrip1.ImageScalingSize = New Size(20, 20)
        MenuStrip1.Items.AddRange(New ToolStripItem() {SettingsToolStripMenuItem})
        MenuStrip1.Location = New Point(412, 6)
        MenuStrip1.MaximumSize = New Size(300, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Size = New Size(63, 24)
        MenuStrip1.TabIndex = 0
        MenuStrip1.Text = "MenuStrip1"
        MenuStrip1.Visible = False
        ' 
        ' SettingsToolStripMenuItem
        ' 
        SettingsToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {OsnovniPodaciToolStripMenuItem})
        SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        SettingsToolStripMenuItem.Size = New Size(55, 20)
        SettingsToolStripMenuItem.Text = "Podaci"
        ' 
        ' OsnovniPodaciToolStripMenuItem
        ' 
        OsnovniPodaciToolStripMenuItem.Name = "OsnovniPodaciToolStripMenuItem"
        OsnovniPodaciToolStripMenuItem.Size = New Size(157, 22)
        OsnovniPodaciToolStripMenuItem.Text = "Osnovni podaci"
        ' 
        ' Guna2Panel2
        ' 
        Guna2Panel2.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Guna2Panel2.Controls.Add(labelVersion)
        Guna2Panel2.Controls.Add(lblCurrentOperator)
        Guna2Panel2.Controls.Add(Label12)
        Guna2Panel2.Dock = DockStyle.Bottom
        Guna2Panel2.Location = New Point(0, 654)
        Guna2Panel2.Name = "Guna2Panel2"
        Guna2Panel2.ShadowDecoration.Parent = Guna2Panel2
        Guna2Panel2.Size = New Size(1386, 27)
        Guna2Panel2.TabIndex = 1
        ' 
        ' labelVersion
        ' 
        labelVersion.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        labelVersion.AutoSize = True
        labelVersion.Font = New Font("Segoe UI Semibold", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        labelVersion.ForeColor = Color.White
        labelVersion.Location = New Point(1206, 5)
        labelVersion.Name = "labelVersion"
        labelVersion.Size = New Size(95, 13)
        labelVersion.TabIndex = 15
        labelVersion.Text = "LibraTool V1.0.0.2"
        ' 
        ' lblCurrentOperator
        ' 
        lblCurrentOperator.AutoSize = True
        lblCurrentOperator.Location = New Point(63, 5)
        lblCurrentOperator.Name = "lblCurrentOperator"
        lblCurrentOperator.Size = New Size(0, 13)
        lblCurrentOperator.TabIndex = 14
        ' 
        ' Label12
        ' 
        Label12.AutoSize = True
        Label12.Font = New Font("Segoe UI Semibold", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label12.ForeColor = Color.White
        Label12.Location = New Point(12, 5)
        Label12.Name = "Label12"
        Label12.Size = New Size(55, 13)
        Label12.TabIndex = 13
        Label12.Text = "Operater:"
        ' 
        ' Guna2NumericUpDown1
        ' 
        Guna2NumericUpDown1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Guna2NumericUpDown1.BackColor = Color.Transparent
        Guna2NumericUpDown1.Cursor = Cursors.IBeam
        Guna2NumericUpDown1.DisabledState.BorderColor = Color.FromArgb(CByte(208), CByte(208), CByte(208))
        Guna2NumericUpDown1.DisabledState.FillColor = Color.FromArgb(CByte(226), CByte(226), CByte(226))
        Guna2NumericUpDown1.DisabledState.ForeColor = Color.FromArgb(CByte(138), CByte(138), CByte(138))
        Guna2NumericUpDown1.DisabledState.Parent = Guna2NumericUpDown1
        Guna2NumericUpDown1.DisabledState.UpDownButtonFillColor = Color.FromArgb(CByte(177), CByte(177), CByte(177))
        Guna2NumericUpDown1.DisabledState.UpDownButtonForeColor = Color.FromArgb(CByte(203), CByte(203), CByte(203))
        Guna2NumericUpDown1.FocusedState.BorderColor = Color.FromArgb(CByte(94), CByte(148), CByte(255))
        Guna2NumericUpDown1.FocusedState.Parent = Guna2NumericUpDown1
        Guna2NumericUpDown1.Font = New Font("Segoe UI", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Guna2NumericUpDown1.ForeColor = Color.Black
        Guna2NumericUpDown1.Location = New Point(1148, 3)
        Guna2NumericUpDown1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Guna2NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Guna2NumericUpDown1.Name = "Guna2NumericUpDown1"
        Guna2NumericUpDown1.ShadowDecoration.Parent = Guna2NumericUpDown1
        Guna2NumericUpDown1.Size = New Size(47, 26)
        Guna2NumericUpDown1.TabIndex = 15
        Guna2NumericUpDown1.UpDownButtonFillColor = Color.Black
        Guna2NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Guna2NumericUpDown1.Visible = False
        ' 
        ' LeftPanel
        ' 
        LeftPanel.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        LeftPanel.BorderColor = Color.Black
        LeftPanel.Controls.Add(ToAnalitika)
        LeftPanel.Controls.Add(btnToMeasures)
        LeftPanel.Controls.Add(btnToProductsTab)
        LeftPanel.Controls.Add(btnToRegistrationsTab)
        LeftPanel.Controls.Add(btnToDriversTab)
        LeftPanel.Controls.Add(btnToMeasureTab)
        LeftPanel.Controls.Add(btnToPartnersTab)
        LeftPanel.Controls.Add(btnViewCameraImages)
        LeftPanel.Dock = DockStyle.Left
        LeftPanel.Location = New Point(0, 33)
        LeftPanel.Margin = New Padding(0)
        LeftPanel.Name = "LeftPanel"
        LeftPanel.ShadowDecoration.Parent = LeftPanel
        LeftPanel.Size = New Size(201, 621)
        LeftPanel.TabIndex = 2
        ' 
        ' ToAnalitika
        ' 
        ToAnalitika.Animated = True
        ToAnalitika.CheckedState.Parent = ToAnalitika
        ToAnalitika.Cursor = Cursors.Hand
        ToAnalitika.CustomImages.Parent = ToAnalitika
        ToAnalitika.FillColor = Color.Transparent
        ToAnalitika.Font = New Font("Segoe UI Semibold", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ToAnalitika.ForeColor = Color.DimGray
        ToAnalitika.HoverState.FillColor = Color.Black
        ToAnalitika.HoverState.ForeColor = Color.White
        ToAnalitika.HoverState.Image = My.Resources.Resources.analitika_feher
        ToAnalitika.HoverState.Parent = ToAnalitika
        ToAnalitika.Image = My.Resources.Resources.analitika_szurke
        ToAnalitika.ImageAlign = HorizontalAlignment.Left
        ToAnalitika.Location = New Point(2, 471)
        ToAnalitika.Name = "ToAnalitika"
        ToAnalitika.ShadowDecoration.Parent = ToAnalitika
        ToAnalitika.Size = New Size(197, 45)
        ToAnalitika.TabIndex = 13
        ToAnalitika.Text = "Analitika"
        ' 
        ' btnToMeasures
        ' 
        btnToMeasures.Animated = True
        btnToMeasures.CheckedState.Parent = btnToMeasures
        btnToMeasures.Cursor = Cursors.Hand
        btnToMeasures.CustomImages.CheckedImage = My.Resources.Resources.gallerywhite
        btnToMeasures.CustomImages.HoveredImage = My.Resources.Resources.gallerywhite
        btnToMeasures.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToMeasures.CustomImages.Parent = btnToMeasures
        btnToMeasures.FillColor = Color.Transparent
        btnToMeasures.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToMeasures.ForeColor = Color.DimGray
        btnToMeasures.HoverState.FillColor = Color.Black
        btnToMeasures.HoverState.ForeColor = Color.White
        btnToMeasures.HoverState.Parent = btnToMeasures
        btnToMeasures.Image = My.Resources.Resources.gallerygrey
        btnToMeasures.ImageAlign = HorizontalAlignment.Left
        btnToMeasures.Location = New Point(1, 334)
        btnToMeasures.Name = "btnToMeasures"
        btnToMeasures.ShadowDecoration.Parent = btnToMeasures
        btnToMeasures.Size = New Size(198, 45)
        btnToMeasures.TabIndex = 12
        btnToMeasures.Text = "Galerija"
        ' 
        ' btnToProductsTab
        ' 
        btnToProductsTab.Animated = True
        btnToProductsTab.CheckedState.Parent = btnToProductsTab
        btnToProductsTab.Cursor = Cursors.Hand
        btnToProductsTab.CustomImages.CheckedImage = My.Resources.Resources.boxwhite
        btnToProductsTab.CustomImages.HoveredImage = My.Resources.Resources.boxwhite
        btnToProductsTab.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToProductsTab.CustomImages.ImageSize = New Size(20, 16)
        btnToProductsTab.CustomImages.Parent = btnToProductsTab
        btnToProductsTab.FillColor = Color.Transparent
        btnToProductsTab.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToProductsTab.ForeColor = Color.DimGray
        btnToProductsTab.HoverState.BorderColor = Color.Black
        btnToProductsTab.HoverState.FillColor = Color.Black
        btnToProductsTab.HoverState.ForeColor = Color.White
        btnToProductsTab.HoverState.Parent = btnToProductsTab
        btnToProductsTab.Image = My.Resources.Resources.boxgrey
        btnToProductsTab.ImageAlign = HorizontalAlignment.Left
        btnToProductsTab.ImageSize = New Size(20, 16)
        btnToProductsTab.Location = New Point(1, 49)
        btnToProductsTab.Name = "btnToProductsTab"
        btnToProductsTab.ShadowDecoration.Parent = btnToProductsTab
        btnToProductsTab.Size = New Size(198, 45)
        btnToProductsTab.TabIndex = 9
        btnToProductsTab.Text = "Artikli"
        ' 
        ' btnToRegistrationsTab
        ' 
        btnToRegistrationsTab.Animated = True
        btnToRegistrationsTab.CheckedState.Parent = btnToRegistrationsTab
        btnToRegistrationsTab.Cursor = Cursors.Hand
        btnToRegistrationsTab.CustomImages.CheckedImage = My.Resources.Resources.truckwhite
        btnToRegistrationsTab.CustomImages.HoveredImage = My.Resources.Resources.truckwhite
        btnToRegistrationsTab.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToRegistrationsTab.CustomImages.ImageSize = New Size(20, 16)
        btnToRegistrationsTab.CustomImages.Parent = btnToRegistrationsTab
        btnToRegistrationsTab.FillColor = Color.Transparent
        btnToRegistrationsTab.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToRegistrationsTab.ForeColor = Color.DimGray
        btnToRegistrationsTab.HoverState.BorderColor = Color.Black
        btnToRegistrationsTab.HoverState.FillColor = Color.Black
        btnToRegistrationsTab.HoverState.ForeColor = Color.White
        btnToRegistrationsTab.HoverState.Parent = btnToRegistrationsTab
        btnToRegistrationsTab.Image = My.Resources.Resources.truckgrey
        btnToRegistrationsTab.ImageAlign = HorizontalAlignment.Left
        btnToRegistrationsTab.ImageSize = New Size(20, 16)
        btnToRegistrationsTab.Location = New Point(2, 178)
        btnToRegistrationsTab.Name = "btnToRegistrationsTab"
        btnToRegistrationsTab.ShadowDecoration.Parent = btnToRegistrationsTab
        btnToRegistrationsTab.Size = New Size(198, 45)
        btnToRegistrationsTab.TabIndex = 8
        btnToRegistrationsTab.Text = "Registracije"
        ' 
        ' btnToDriversTab
        ' 
        btnToDriversTab.Animated = True
        btnToDriversTab.CheckedState.Parent = btnToDriversTab
        btnToDriversTab.Cursor = Cursors.Hand
        btnToDriversTab.CustomImages.CheckedImage = My.Resources.Resources.idcardwhite
        btnToDriversTab.CustomImages.HoveredImage = My.Resources.Resources.idcardwhite
        btnToDriversTab.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToDriversTab.CustomImages.ImageSize = New Size(20, 18)
        btnToDriversTab.CustomImages.Parent = btnToDriversTab
        btnToDriversTab.FillColor = Color.Transparent
        btnToDriversTab.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToDriversTab.ForeColor = Color.DimGray
        btnToDriversTab.HoverState.BorderColor = Color.Black
        btnToDriversTab.HoverState.FillColor = Color.Black
        btnToDriversTab.HoverState.ForeColor = Color.White
        btnToDriversTab.HoverState.Parent = btnToDriversTab
        btnToDriversTab.Image = My.Resources.Resources.idcardgrey
        btnToDriversTab.ImageAlign = HorizontalAlignment.Left
        btnToDriversTab.ImageSize = New Size(20, 18)
        btnToDriversTab.Location = New Point(2, 135)
        btnToDriversTab.Name = "btnToDriversTab"
        btnToDriversTab.ShadowDecoration.Parent = btnToDriversTab
        btnToDriversTab.Size = New Size(198, 45)
        btnToDriversTab.TabIndex = 7
        btnToDriversTab.Text = "Vozači"
        ' 
        ' btnToMeasureTab
        ' 
        btnToMeasureTab.Animated = True
        btnToMeasureTab.CheckedState.Parent = btnToMeasureTab
        btnToMeasureTab.Cursor = Cursors.Hand
        btnToMeasureTab.CustomImages.CheckedImage = My.Resources.Resources.scalewhite
        btnToMeasureTab.CustomImages.HoveredImage = My.Resources.Resources.scalewhite
        btnToMeasureTab.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToMeasureTab.CustomImages.ImageSize = New Size(20, 18)
        btnToMeasureTab.CustomImages.Parent = btnToMeasureTab
        btnToMeasureTab.FillColor = Color.Transparent
        btnToMeasureTab.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToMeasureTab.ForeColor = Color.DimGray
        btnToMeasureTab.HoverState.BorderColor = Color.Black
        btnToMeasureTab.HoverState.FillColor = Color.Black
        btnToMeasureTab.HoverState.ForeColor = Color.White
        btnToMeasureTab.HoverState.Parent = btnToMeasureTab
        btnToMeasureTab.Image = My.Resources.Resources.scalegrey
        btnToMeasureTab.ImageAlign = HorizontalAlignment.Left
        btnToMeasureTab.ImageSize = New Size(20, 18)
        btnToMeasureTab.Location = New Point(1, 6)
        btnToMeasureTab.Name = "btnToMeasureTab"
        btnToMeasureTab.ShadowDecoration.Parent = btnToMeasureTab
        btnToMeasureTab.Size = New Size(198, 45)
        btnToMeasureTab.TabIndex = 6
        btnToMeasureTab.Text = "Vaga"
        ' 
        ' btnToPartnersTab
        ' 
        btnToPartnersTab.Animated = True
        btnToPartnersTab.CheckedState.Parent = btnToPartnersTab
        btnToPartnersTab.Cursor = Cursors.Hand
        btnToPartnersTab.CustomImages.CheckedImage = My.Resources.Resources.handshakewhite
        btnToPartnersTab.CustomImages.HoveredImage = My.Resources.Resources.handshakewhite
        btnToPartnersTab.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnToPartnersTab.CustomImages.ImageSize = New Size(25, 20)
        btnToPartnersTab.CustomImages.Parent = btnToPartnersTab
        btnToPartnersTab.FillColor = Color.Transparent
        btnToPartnersTab.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnToPartnersTab.ForeColor = Color.DimGray
        btnToPartnersTab.HoverState.BorderColor = Color.Black
        btnToPartnersTab.HoverState.FillColor = Color.Black
        btnToPartnersTab.HoverState.ForeColor = Color.White
        btnToPartnersTab.HoverState.Parent = btnToPartnersTab
        btnToPartnersTab.Image = My.Resources.Resources.handshakegrey
        btnToPartnersTab.ImageAlign = HorizontalAlignment.Left
        btnToPartnersTab.ImageSize = New Size(25, 20)
        btnToPartnersTab.Location = New Point(2, 91)
        btnToPartnersTab.Name = "btnToPartnersTab"
        btnToPartnersTab.ShadowDecoration.Parent = btnToPartnersTab
        btnToPartnersTab.Size = New Size(198, 45)
        btnToPartnersTab.TabIndex = 5
        btnToPartnersTab.Text = "Partneri"
        ' 
        ' btnViewCameraImages
        ' 
        btnViewCameraImages.Animated = True
        btnViewCameraImages.CheckedState.Parent = btnViewCameraImages
        btnViewCameraImages.Cursor = Cursors.Hand
        btnViewCameraImages.CustomImages.CheckedImage = My.Resources.Resources.camerawhite
        btnViewCameraImages.CustomImages.HoveredImage = My.Resources.Resources.camerawhite
        btnViewCameraImages.CustomImages.ImageAlign = HorizontalAlignment.Left
        btnViewCameraImages.CustomImages.Parent = btnViewCameraImages
        btnViewCameraImages.FillColor = Color.Transparent
        btnViewCameraImages.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnViewCameraImages.ForeColor = Color.DimGray
        btnViewCameraImages.HoverState.FillColor = Color.Black
        btnViewCameraImages.HoverState.ForeColor = Color.White
        btnViewCameraImages.HoverState.Parent = btnViewCameraImages
        btnViewCameraImages.Image = My.Resources.Resources.cameragrey
        btnViewCameraImages.ImageAlign = HorizontalAlignment.Left
        btnViewCameraImages.Location = New Point(1, 289)
        btnViewCameraImages.Name = "btnViewCameraImages"
        btnViewCameraImages.ShadowDecoration.Parent = btnViewCameraImages
        btnViewCameraImages.Size = New Size(198, 45)
        btnViewCameraImages.TabIndex = 1
        btnViewCameraImages.Text = "Kamere"
        ' 
        ' RightPanel
        ' 
        RightPanel.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        RightPanel.Controls.Add(Guna2Button2)
        RightPanel.Controls.Add(Label2)
        RightPanel.Controls.Add(Label13)
        RightPanel.Controls.Add(btnDelete)
        RightPanel.Controls.Add(btnSetMeasureLock)
        RightPanel.Controls.Add(adgLockedMeasureHistory)
        RightPanel.Controls.Add(adgUnlockedMeasureHistory)
        RightPanel.Dock = DockStyle.Right
        RightPanel.Location = New Point(986, 33)
        RightPanel.Name = "RightPanel"
        RightPanel.ShadowDecoration.Parent = RightPanel
        RightPanel.Size = New Size(400, 621)
        RightPanel.TabIndex = 3
        ' 
        ' Guna2Button2
        ' 
        Guna2Button2.AccessibleRole = AccessibleRole.None
        Guna2Button2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Guna2Button2.BorderRadius = 5
        Guna2Button2.CheckedState.Parent = Guna2Button2
        Guna2Button2.Cursor = Cursors.Hand
        Guna2Button2.CustomImages.Parent = Guna2Button2
        Guna2Button2.Enabled = False
        Guna2Button2.FillColor = Color.Black
        Guna2Button2.Font = New Font("Segoe UI Semibold", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Guna2Button2.ForeColor = Color.White
        Guna2Button2.HoverState.Parent = Guna2Button2
        Guna2Button2.Location = New Point(288, 302)
        Guna2Button2.MaximumSize = New Size(100, 45)
        Guna2Button2.Name = "Guna2Button2"
        Guna2Button2.ShadowDecoration.Parent = Guna2Button2
        Guna2Button2.Size = New Size(100, 45)
        Guna2Button2.TabIndex = 21
        Guna2Button2.Text = "Izmena"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Segoe UI Semibold", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label2.ForeColor = Color.White
        Label2.Location = New Point(3, 271)
        Label2.Name = "Label2"
        Label2.Size = New Size(121, 21)
        Label2.TabIndex = 20
        Label2.Text = "Merenje u toku"
        ' 
        ' Label13
        ' 
        Label13.AutoSize = True
        Label13.Font = New Font("Segoe UI Semibold", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label13.ForeColor = Color.White
        Label13.Location = New Point(3, 365)
        Label13.Name = "Label13"
        Label13.Size = New Size(140, 21)
        Label13.TabIndex = 19
        Label13.Text = "Završeno merenje"
        ' 
        ' btnDelete
        ' 
        btnDelete.AccessibleRole = AccessibleRole.None
        btnDelete.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        btnDelete.BorderRadius = 5
        btnDelete.CheckedState.Parent = btnDelete
        btnDelete.Cursor = Cursors.Hand
        btnDelete.CustomImages.Parent = btnDelete
        btnDelete.FillColor = Color.Black
        btnDelete.Font = New Font("Segoe UI Semibold", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnDelete.ForeColor = Color.White
        btnDelete.HoverState.Parent = btnDelete
        btnDelete.Location = New Point(109, 302)
        btnDelete.MaximumSize = New Size(100, 45)
        btnDelete.Name = "btnDelete"
        btnDelete.ShadowDecoration.Parent = btnDelete
        btnDelete.Size = New Size(100, 45)
        btnDelete.TabIndex = 18
        btnDelete.Text = "Brisanje"
        ' 
        ' btnSetMeasureLock
        ' 
        btnSetMeasureLock.AccessibleRole = AccessibleRole.None
        btnSetMeasureLock.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        btnSetMeasureLock.BorderRadius = 5
        btnSetMeasureLock.CheckedState.Parent = btnSetMeasureLock
        btnSetMeasureLock.Cursor = Cursors.Hand
        btnSetMeasureLock.CustomImages.Parent = btnSetMeasureLock
        btnSetMeasureLock.FillColor = Color.Black
        btnSetMeasureLock.Font = New Font("Segoe UI Semibold", 10F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        btnSetMeasureLock.ForeColor = Color.White
        btnSetMeasureLock.HoverState.Parent = btnSetMeasureLock
        btnSetMeasureLock.Location = New Point(3, 302)
        btnSetMeasureLock.MaximumSize = New Size(100, 45)
        btnSetMeasureLock.Name = "btnSetMeasureLock"
        btnSetMeasureLock.ShadowDecoration.Parent = btnSetMeasureLock
        btnSetMeasureLock.Size = New Size(100, 45)
        btnSetMeasureLock.TabIndex = 16
        btnSetMeasureLock.Text = "Zaključi"
        ' 
        ' adgLockedMeasureHistory
        ' 
        adgLockedMeasureHistory.AllowUserToAddRows = False
        adgLockedMeasureHistory.AllowUserToDeleteRows = False
        adgLockedMeasureHistory.AllowUserToResizeColumns = False
        adgLockedMeasureHistory.AllowUserToResizeRows = False
        InitializeMeasureTab()
        InitializeProductLimitsAndSimulation()
        InitializeProductsAndPartnersTabs()
        InitializeDriversRegistrationsAndPrintTabs()
    End Sub

End Class
