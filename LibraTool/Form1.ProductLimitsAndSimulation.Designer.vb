Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeProductLimitsAndSimulation()
        slbLicensePlate.ForeColor = System.Drawing.Color.White
        slbLicensePlate.Location = New System.Drawing.Point(211, 43)
        slbLicensePlate.Name = "slbLicensePlate"
        slbLicensePlate.Size = New System.Drawing.Size(98, 21)
        slbLicensePlate.TabIndex = 13
        slbLicensePlate.Text = "Registracija"
        '
        'slbDriver
        '
        slbDriver.AutoSize = True
        slbDriver.BackColor = System.Drawing.Color.Transparent
        slbDriver.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        slbDriver.ForeColor = System.Drawing.Color.White
        slbDriver.Location = New System.Drawing.Point(0, 107)
        slbDriver.Name = "slbDriver"
        slbDriver.Size = New System.Drawing.Size(50, 21)
        slbDriver.TabIndex = 12
        slbDriver.Text = "Vozač"
        '
        'slbRoba
        '
        slbRoba.AutoSize = True
        slbRoba.BackColor = System.Drawing.Color.Transparent
        slbRoba.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        slbRoba.ForeColor = System.Drawing.Color.White
        slbRoba.Location = New System.Drawing.Point(0, 167)
        slbRoba.Name = "slbRoba"
        slbRoba.Size = New System.Drawing.Size(45, 21)
        slbRoba.TabIndex = 11
        slbRoba.Text = "Roba"
        '
        'slbPartner
        '
        slbPartner.AutoSize = True
        slbPartner.BackColor = System.Drawing.Color.Transparent
        slbPartner.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        slbPartner.ForeColor = System.Drawing.Color.White
        slbPartner.Location = New System.Drawing.Point(0, 43)
        slbPartner.Name = "slbPartner"
        slbPartner.Size = New System.Drawing.Size(63, 21)
        slbPartner.TabIndex = 10
        slbPartner.Text = "Partner"
        '
        'TabPage1
        '
        TabPage1.BackColor = System.Drawing.Color.DimGray
        TabPage1.Controls.Add(Guna2GroupBox1)
        TabPage1.Controls.Add(tbMinTemperatureControl)
        TabPage1.Controls.Add(tbMinAflatoxControl)
        TabPage1.Controls.Add(tbMinHektoControl)
        TabPage1.Controls.Add(tbMinPrimesaControl)
        TabPage1.Controls.Add(tbMinVlagaControl)
        TabPage1.Controls.Add(tbHektoControl)
        TabPage1.Controls.Add(cbHekto)
        TabPage1.Controls.Add(tbTemperatureControl)
        TabPage1.Controls.Add(tbPrimesaControl)
        TabPage1.Controls.Add(tbVlagaControl)
        TabPage1.Controls.Add(tbAflatoxControl)
        TabPage1.Controls.Add(cbTemperature)
        TabPage1.Controls.Add(cbVlaga)
        TabPage1.Controls.Add(cbPrimesa)
        TabPage1.Controls.Add(cbAflatoxin)
        TabPage1.Controls.Add(Label4)
        TabPage1.Controls.Add(Label3)
        TabPage1.Controls.Add(tbProductId)
        TabPage1.Controls.Add(tbNewProductName)
        TabPage1.Controls.Add(adgProducts)
        TabPage1.Controls.Add(btnDeleteProduct)
        TabPage1.Controls.Add(btnCloseEdit)
        TabPage1.Controls.Add(btnUpdateProduct)
        TabPage1.Controls.Add(btnUploadProduct)
        TabPage1.Location = New System.Drawing.Point(4, 34)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New System.Drawing.Size(777, 583)
        TabPage1.TabIndex = 1
        TabPage1.Text = "Termekek"
        '
        'Guna2GroupBox1
        '
        Guna2GroupBox1.BackColor = System.Drawing.Color.DimGray
        Guna2GroupBox1.BorderColor = System.Drawing.Color.DimGray
        Guna2GroupBox1.Controls.Add(Label21)
        Guna2GroupBox1.Controls.Add(lblSimulacijaHektolitarKG)
        Guna2GroupBox1.Controls.Add(lblSimulacijaPrimesaKG)
        Guna2GroupBox1.Controls.Add(lblSimulacijaVlagaKG)
        Guna2GroupBox1.Controls.Add(lblSimulacijaAflatoxinPercent)
        Guna2GroupBox1.Controls.Add(lblSimulacijaHektolitarPercent)
        Guna2GroupBox1.Controls.Add(lblSimulacijaPrimesaPercent)
        Guna2GroupBox1.Controls.Add(lblSimulacijaVlagaPercent)
        Guna2GroupBox1.Controls.Add(btnSimulacija)
        Guna2GroupBox1.Controls.Add(tbSimulacijaAflatoxin)
        Guna2GroupBox1.Controls.Add(tbSimulacijaHektolitar)
        Guna2GroupBox1.Controls.Add(tbSimulacijaPrimesa)
        Guna2GroupBox1.Controls.Add(Label17)
        Guna2GroupBox1.Controls.Add(Label16)
        Guna2GroupBox1.Controls.Add(Label15)
        Guna2GroupBox1.Controls.Add(Label14)
        Guna2GroupBox1.Controls.Add(tbSimulacijaVlaga)
        Guna2GroupBox1.CustomBorderColor = System.Drawing.Color.Black
        Guna2GroupBox1.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Guna2GroupBox1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Guna2GroupBox1.ForeColor = System.Drawing.Color.White
        Guna2GroupBox1.Location = New System.Drawing.Point(460, 3)
        Guna2GroupBox1.Name = "Guna2GroupBox1"
        Guna2GroupBox1.ShadowDecoration.Parent = Guna2GroupBox1
        Guna2GroupBox1.Size = New System.Drawing.Size(312, 211)
        Guna2GroupBox1.TabIndex = 22
        Guna2GroupBox1.Text = "Simulacija"
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.ForeColor = System.Drawing.Color.White
        Label21.Location = New System.Drawing.Point(114, 183)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(131, 17)
        Label21.TabIndex = 17
        Label21.Text = "Obračun na 10000 kg"
        '
        'lblSimulacijaHektolitarKG
        '
        lblSimulacijaHektolitarKG.AutoSize = True
        lblSimulacijaHektolitarKG.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaHektolitarKG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaHektolitarKG.ForeColor = System.Drawing.Color.White
        lblSimulacijaHektolitarKG.Location = New System.Drawing.Point(225, 115)
        lblSimulacijaHektolitarKG.Name = "lblSimulacijaHektolitarKG"
        lblSimulacijaHektolitarKG.Size = New System.Drawing.Size(36, 17)
        lblSimulacijaHektolitarKG.TabIndex = 16
        lblSimulacijaHektolitarKG.Text = "0 kg"
        '
        'lblSimulacijaPrimesaKG
        '
        lblSimulacijaPrimesaKG.AutoSize = True
        lblSimulacijaPrimesaKG.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaPrimesaKG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaPrimesaKG.ForeColor = System.Drawing.Color.White
        lblSimulacijaPrimesaKG.Location = New System.Drawing.Point(225, 83)
        lblSimulacijaPrimesaKG.Name = "lblSimulacijaPrimesaKG"
        lblSimulacijaPrimesaKG.Size = New System.Drawing.Size(36, 17)
        lblSimulacijaPrimesaKG.TabIndex = 15
        lblSimulacijaPrimesaKG.Text = "0 kg"
        '
        'lblSimulacijaVlagaKG
        '
        lblSimulacijaVlagaKG.AutoSize = True
        lblSimulacijaVlagaKG.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaVlagaKG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaVlagaKG.ForeColor = System.Drawing.Color.White
        lblSimulacijaVlagaKG.Location = New System.Drawing.Point(225, 51)
        lblSimulacijaVlagaKG.Name = "lblSimulacijaVlagaKG"
        lblSimulacijaVlagaKG.Size = New System.Drawing.Size(36, 17)
        lblSimulacijaVlagaKG.TabIndex = 14
        lblSimulacijaVlagaKG.Text = "0 kg"
        '
        'lblSimulacijaAflatoxinPercent
        '
        lblSimulacijaAflatoxinPercent.AutoSize = True
        lblSimulacijaAflatoxinPercent.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaAflatoxinPercent.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaAflatoxinPercent.ForeColor = System.Drawing.Color.White
        lblSimulacijaAflatoxinPercent.Location = New System.Drawing.Point(165, 147)
        lblSimulacijaAflatoxinPercent.Name = "lblSimulacijaAflatoxinPercent"
        lblSimulacijaAflatoxinPercent.Size = New System.Drawing.Size(27, 17)
        lblSimulacijaAflatoxinPercent.TabIndex = 13
        lblSimulacijaAflatoxinPercent.Text = "0%"
        '
        'lblSimulacijaHektolitarPercent
        '
        lblSimulacijaHektolitarPercent.AutoSize = True
        lblSimulacijaHektolitarPercent.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaHektolitarPercent.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaHektolitarPercent.ForeColor = System.Drawing.Color.White
        lblSimulacijaHektolitarPercent.Location = New System.Drawing.Point(165, 115)
        lblSimulacijaHektolitarPercent.Name = "lblSimulacijaHektolitarPercent"
        lblSimulacijaHektolitarPercent.Size = New System.Drawing.Size(27, 17)
        lblSimulacijaHektolitarPercent.TabIndex = 12
        lblSimulacijaHektolitarPercent.Text = "0%"
        '
        'lblSimulacijaPrimesaPercent
        '
        lblSimulacijaPrimesaPercent.AutoSize = True
        lblSimulacijaPrimesaPercent.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaPrimesaPercent.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaPrimesaPercent.ForeColor = System.Drawing.Color.White
        lblSimulacijaPrimesaPercent.Location = New System.Drawing.Point(165, 83)
        lblSimulacijaPrimesaPercent.Name = "lblSimulacijaPrimesaPercent"
        lblSimulacijaPrimesaPercent.Size = New System.Drawing.Size(27, 17)
        lblSimulacijaPrimesaPercent.TabIndex = 11
        lblSimulacijaPrimesaPercent.Text = "0%"
        '
        'lblSimulacijaVlagaPercent
        '
        lblSimulacijaVlagaPercent.AutoSize = True
        lblSimulacijaVlagaPercent.BackColor = System.Drawing.Color.Transparent
        lblSimulacijaVlagaPercent.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSimulacijaVlagaPercent.ForeColor = System.Drawing.Color.White
        lblSimulacijaVlagaPercent.Location = New System.Drawing.Point(165, 51)
        lblSimulacijaVlagaPercent.Name = "lblSimulacijaVlagaPercent"
        lblSimulacijaVlagaPercent.Size = New System.Drawing.Size(27, 17)
        lblSimulacijaVlagaPercent.TabIndex = 10
        lblSimulacijaVlagaPercent.Text = "0%"
        '
        'btnSimulacija
        '
        btnSimulacija.BorderRadius = 10
        btnSimulacija.CheckedState.Parent = btnSimulacija
        btnSimulacija.Cursor = Cursors.Hand
        btnSimulacija.CustomImages.Parent = btnSimulacija
        btnSimulacija.FillColor = System.Drawing.Color.Yellow
        btnSimulacija.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSimulacija.ForeColor = System.Drawing.Color.Black
        btnSimulacija.HoverState.Parent = btnSimulacija
        btnSimulacija.Location = New System.Drawing.Point(8, 175)
        btnSimulacija.Name = "btnSimulacija"
        btnSimulacija.ShadowDecoration.Parent = btnSimulacija
        btnSimulacija.Size = New System.Drawing.Size(100, 32)
        btnSimulacija.TabIndex = 5
        btnSimulacija.Text = "Simulacija"
        '
        'tbSimulacijaAflatoxin
        '
        tbSimulacijaAflatoxin.Animated = True
        tbSimulacijaAflatoxin.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaAflatoxin.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaAflatoxin.BorderRadius = 5
        tbSimulacijaAflatoxin.Cursor = Cursors.IBeam
        tbSimulacijaAflatoxin.DefaultText = "0"
        tbSimulacijaAflatoxin.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbSimulacijaAflatoxin.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbSimulacijaAflatoxin.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaAflatoxin.DisabledState.Parent = tbSimulacijaAflatoxin
        tbSimulacijaAflatoxin.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaAflatoxin.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaAflatoxin.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaAflatoxin.FocusedState.Parent = tbSimulacijaAflatoxin
        tbSimulacijaAflatoxin.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        tbSimulacijaAflatoxin.ForeColor = System.Drawing.Color.White
        tbSimulacijaAflatoxin.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaAflatoxin.HoverState.Parent = tbSimulacijaAflatoxin
        tbSimulacijaAflatoxin.Location = New System.Drawing.Point(95, 142)
        tbSimulacijaAflatoxin.Margin = New Padding(4, 5, 4, 5)
        tbSimulacijaAflatoxin.Name = "tbSimulacijaAflatoxin"
        tbSimulacijaAflatoxin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbSimulacijaAflatoxin.PlaceholderText = ""
        tbSimulacijaAflatoxin.SelectedText = ""
        tbSimulacijaAflatoxin.ShadowDecoration.Parent = tbSimulacijaAflatoxin
        tbSimulacijaAflatoxin.Size = New System.Drawing.Size(65, 28)
        tbSimulacijaAflatoxin.TabIndex = 4
        tbSimulacijaAflatoxin.TextAlign = HorizontalAlignment.Center
        '
        'tbSimulacijaHektolitar
        '
        tbSimulacijaHektolitar.Animated = True
        tbSimulacijaHektolitar.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaHektolitar.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaHektolitar.BorderRadius = 5
        tbSimulacijaHektolitar.Cursor = Cursors.IBeam
        tbSimulacijaHektolitar.DefaultText = "0"
        tbSimulacijaHektolitar.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbSimulacijaHektolitar.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbSimulacijaHektolitar.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaHektolitar.DisabledState.Parent = tbSimulacijaHektolitar
        tbSimulacijaHektolitar.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaHektolitar.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaHektolitar.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaHektolitar.FocusedState.Parent = tbSimulacijaHektolitar
        tbSimulacijaHektolitar.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        tbSimulacijaHektolitar.ForeColor = System.Drawing.Color.White
        tbSimulacijaHektolitar.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaHektolitar.HoverState.Parent = tbSimulacijaHektolitar
        tbSimulacijaHektolitar.Location = New System.Drawing.Point(95, 110)
        tbSimulacijaHektolitar.Margin = New Padding(4, 5, 4, 5)
        tbSimulacijaHektolitar.Name = "tbSimulacijaHektolitar"
        tbSimulacijaHektolitar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbSimulacijaHektolitar.PlaceholderText = ""
        tbSimulacijaHektolitar.SelectedText = ""
        tbSimulacijaHektolitar.ShadowDecoration.Parent = tbSimulacijaHektolitar
        tbSimulacijaHektolitar.Size = New System.Drawing.Size(65, 28)
        tbSimulacijaHektolitar.TabIndex = 3
        tbSimulacijaHektolitar.TextAlign = HorizontalAlignment.Center
        '
        'tbSimulacijaPrimesa
        '
        tbSimulacijaPrimesa.Animated = True
        tbSimulacijaPrimesa.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaPrimesa.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaPrimesa.BorderRadius = 5
        tbSimulacijaPrimesa.Cursor = Cursors.IBeam
        tbSimulacijaPrimesa.DefaultText = "0"
        tbSimulacijaPrimesa.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbSimulacijaPrimesa.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbSimulacijaPrimesa.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaPrimesa.DisabledState.Parent = tbSimulacijaPrimesa
        tbSimulacijaPrimesa.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaPrimesa.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaPrimesa.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaPrimesa.FocusedState.Parent = tbSimulacijaPrimesa
        tbSimulacijaPrimesa.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        tbSimulacijaPrimesa.ForeColor = System.Drawing.Color.White
        tbSimulacijaPrimesa.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaPrimesa.HoverState.Parent = tbSimulacijaPrimesa
        tbSimulacijaPrimesa.Location = New System.Drawing.Point(95, 78)
        tbSimulacijaPrimesa.Margin = New Padding(4, 5, 4, 5)
        tbSimulacijaPrimesa.Name = "tbSimulacijaPrimesa"
        tbSimulacijaPrimesa.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbSimulacijaPrimesa.PlaceholderText = ""
        tbSimulacijaPrimesa.SelectedText = ""
        tbSimulacijaPrimesa.ShadowDecoration.Parent = tbSimulacijaPrimesa
        tbSimulacijaPrimesa.Size = New System.Drawing.Size(65, 28)
        tbSimulacijaPrimesa.TabIndex = 2
        tbSimulacijaPrimesa.TextAlign = HorizontalAlignment.Center
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.ForeColor = System.Drawing.Color.White
        Label17.Location = New System.Drawing.Point(8, 147)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(62, 17)
        Label17.TabIndex = 9
        Label17.Text = "Aflatoxin"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.BackColor = System.Drawing.Color.Transparent
        Label16.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.Color.White
        Label16.Location = New System.Drawing.Point(8, 115)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(70, 17)
        Label16.TabIndex = 8
        Label16.Text = "Hektolitar"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.BackColor = System.Drawing.Color.Transparent
        Label15.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.ForeColor = System.Drawing.Color.White
        Label15.Location = New System.Drawing.Point(8, 83)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(56, 17)
        Label15.TabIndex = 7
        Label15.Text = "Primesa"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.BackColor = System.Drawing.Color.Transparent
        Label14.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.White
        Label14.Location = New System.Drawing.Point(8, 51)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(41, 17)
        Label14.TabIndex = 6
        Label14.Text = "Vlaga"
        '
        'tbSimulacijaVlaga
        '
        tbSimulacijaVlaga.Animated = True
        tbSimulacijaVlaga.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaVlaga.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaVlaga.BorderRadius = 5
        tbSimulacijaVlaga.Cursor = Cursors.IBeam
        tbSimulacijaVlaga.DefaultText = "0"
        tbSimulacijaVlaga.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbSimulacijaVlaga.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbSimulacijaVlaga.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaVlaga.DisabledState.Parent = tbSimulacijaVlaga
        tbSimulacijaVlaga.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbSimulacijaVlaga.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbSimulacijaVlaga.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaVlaga.FocusedState.Parent = tbSimulacijaVlaga
        tbSimulacijaVlaga.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        tbSimulacijaVlaga.ForeColor = System.Drawing.Color.White
        tbSimulacijaVlaga.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbSimulacijaVlaga.HoverState.Parent = tbSimulacijaVlaga
        tbSimulacijaVlaga.Location = New System.Drawing.Point(95, 46)
        tbSimulacijaVlaga.Margin = New Padding(4, 5, 4, 5)
        tbSimulacijaVlaga.Name = "tbSimulacijaVlaga"
        tbSimulacijaVlaga.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbSimulacijaVlaga.PlaceholderText = ""
        tbSimulacijaVlaga.SelectedText = ""
        tbSimulacijaVlaga.ShadowDecoration.Parent = tbSimulacijaVlaga
        tbSimulacijaVlaga.Size = New System.Drawing.Size(65, 28)
        tbSimulacijaVlaga.TabIndex = 1
        tbSimulacijaVlaga.TextAlign = HorizontalAlignment.Center
        '
        'tbMinTemperatureControl
        '
        tbMinTemperatureControl.Animated = True
        tbMinTemperatureControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinTemperatureControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinTemperatureControl.BorderRadius = 5
        tbMinTemperatureControl.Cursor = Cursors.IBeam
        tbMinTemperatureControl.DefaultText = "0"
        tbMinTemperatureControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbMinTemperatureControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbMinTemperatureControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinTemperatureControl.DisabledState.Parent = tbMinTemperatureControl
        tbMinTemperatureControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinTemperatureControl.Enabled = False
        tbMinTemperatureControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinTemperatureControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinTemperatureControl.FocusedState.Parent = tbMinTemperatureControl
        tbMinTemperatureControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbMinTemperatureControl.ForeColor = System.Drawing.Color.White
        tbMinTemperatureControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinTemperatureControl.HoverState.Parent = tbMinTemperatureControl
        tbMinTemperatureControl.Location = New System.Drawing.Point(249, 121)
        tbMinTemperatureControl.Margin = New Padding(4, 5, 4, 5)
        tbMinTemperatureControl.Name = "tbMinTemperatureControl"
        tbMinTemperatureControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMinTemperatureControl.PlaceholderText = ""
        tbMinTemperatureControl.SelectedText = ""
        tbMinTemperatureControl.ShadowDecoration.Parent = tbMinTemperatureControl
        tbMinTemperatureControl.Size = New System.Drawing.Size(70, 36)
        tbMinTemperatureControl.TabIndex = 9
        tbMinTemperatureControl.TextAlign = HorizontalAlignment.Center
        '
        'tbMinAflatoxControl
        '
        tbMinAflatoxControl.Animated = True
        tbMinAflatoxControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinAflatoxControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinAflatoxControl.BorderRadius = 5
        tbMinAflatoxControl.Cursor = Cursors.IBeam
        tbMinAflatoxControl.DefaultText = "0"
        tbMinAflatoxControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbMinAflatoxControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbMinAflatoxControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinAflatoxControl.DisabledState.Parent = tbMinAflatoxControl
        tbMinAflatoxControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinAflatoxControl.Enabled = False
        tbMinAflatoxControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinAflatoxControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinAflatoxControl.FocusedState.Parent = tbMinAflatoxControl
        tbMinAflatoxControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbMinAflatoxControl.ForeColor = System.Drawing.Color.White
        tbMinAflatoxControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinAflatoxControl.HoverState.Parent = tbMinAflatoxControl
        tbMinAflatoxControl.Location = New System.Drawing.Point(9, 121)
        tbMinAflatoxControl.Margin = New Padding(4, 5, 4, 5)
        tbMinAflatoxControl.Name = "tbMinAflatoxControl"
        tbMinAflatoxControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMinAflatoxControl.PlaceholderText = ""
        tbMinAflatoxControl.SelectedText = ""
        tbMinAflatoxControl.ShadowDecoration.Parent = tbMinAflatoxControl
        tbMinAflatoxControl.Size = New System.Drawing.Size(70, 36)
        tbMinAflatoxControl.TabIndex = 3
        tbMinAflatoxControl.TextAlign = HorizontalAlignment.Center
        '
        'tbMinHektoControl
        '
        tbMinHektoControl.Animated = True
        tbMinHektoControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinHektoControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinHektoControl.BorderRadius = 5
        tbMinHektoControl.Cursor = Cursors.IBeam
        tbMinHektoControl.DefaultText = "0"
        tbMinHektoControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbMinHektoControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbMinHektoControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinHektoControl.DisabledState.Parent = tbMinHektoControl
        tbMinHektoControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinHektoControl.Enabled = False
        tbMinHektoControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinHektoControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinHektoControl.FocusedState.Parent = tbMinHektoControl
        tbMinHektoControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbMinHektoControl.ForeColor = System.Drawing.Color.White
        tbMinHektoControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinHektoControl.HoverState.Parent = tbMinHektoControl
        tbMinHektoControl.Location = New System.Drawing.Point(357, 121)
        tbMinHektoControl.Margin = New Padding(4, 5, 4, 5)
        tbMinHektoControl.Name = "tbMinHektoControl"
        tbMinHektoControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMinHektoControl.PlaceholderText = ""
        tbMinHektoControl.SelectedText = ""
        tbMinHektoControl.ShadowDecoration.Parent = tbMinHektoControl
        tbMinHektoControl.Size = New System.Drawing.Size(70, 36)
        tbMinHektoControl.TabIndex = 11
        tbMinHektoControl.TextAlign = HorizontalAlignment.Center
        '
        'tbMinPrimesaControl
        '
        tbMinPrimesaControl.Animated = True
        tbMinPrimesaControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinPrimesaControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinPrimesaControl.BorderRadius = 5
        tbMinPrimesaControl.Cursor = Cursors.IBeam
        tbMinPrimesaControl.DefaultText = "0"
        tbMinPrimesaControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbMinPrimesaControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbMinPrimesaControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinPrimesaControl.DisabledState.Parent = tbMinPrimesaControl
        tbMinPrimesaControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinPrimesaControl.Enabled = False
        tbMinPrimesaControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinPrimesaControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinPrimesaControl.FocusedState.Parent = tbMinPrimesaControl
        tbMinPrimesaControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbMinPrimesaControl.ForeColor = System.Drawing.Color.White
        tbMinPrimesaControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinPrimesaControl.HoverState.Parent = tbMinPrimesaControl
        tbMinPrimesaControl.Location = New System.Drawing.Point(175, 121)
        tbMinPrimesaControl.Margin = New Padding(4, 5, 4, 5)
        tbMinPrimesaControl.Name = "tbMinPrimesaControl"
        tbMinPrimesaControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMinPrimesaControl.PlaceholderText = ""
        tbMinPrimesaControl.SelectedText = ""
        tbMinPrimesaControl.ShadowDecoration.Parent = tbMinPrimesaControl
        tbMinPrimesaControl.Size = New System.Drawing.Size(70, 36)
        tbMinPrimesaControl.TabIndex = 7
        tbMinPrimesaControl.TextAlign = HorizontalAlignment.Center
        '
        'tbMinVlagaControl
        '
        tbMinVlagaControl.Animated = True
        tbMinVlagaControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinVlagaControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinVlagaControl.BorderRadius = 5
        tbMinVlagaControl.Cursor = Cursors.IBeam
        tbMinVlagaControl.DefaultText = "0"
        tbMinVlagaControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbMinVlagaControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbMinVlagaControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinVlagaControl.DisabledState.Parent = tbMinVlagaControl
        tbMinVlagaControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbMinVlagaControl.Enabled = False
        tbMinVlagaControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMinVlagaControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinVlagaControl.FocusedState.Parent = tbMinVlagaControl
        tbMinVlagaControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbMinVlagaControl.ForeColor = System.Drawing.Color.White
        tbMinVlagaControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMinVlagaControl.HoverState.Parent = tbMinVlagaControl
        tbMinVlagaControl.Location = New System.Drawing.Point(91, 121)
        tbMinVlagaControl.Margin = New Padding(4, 5, 4, 5)
        tbMinVlagaControl.Name = "tbMinVlagaControl"
        tbMinVlagaControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMinVlagaControl.PlaceholderText = ""
        tbMinVlagaControl.SelectedText = ""
        tbMinVlagaControl.ShadowDecoration.Parent = tbMinVlagaControl
        tbMinVlagaControl.Size = New System.Drawing.Size(70, 36)
        tbMinVlagaControl.TabIndex = 5
        tbMinVlagaControl.TextAlign = HorizontalAlignment.Center
        '
        'tbHektoControl
        '
        tbHektoControl.Animated = True
        tbHektoControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbHektoControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbHektoControl.BorderRadius = 5
        tbHektoControl.Cursor = Cursors.IBeam
        tbHektoControl.DefaultText = "0"
        tbHektoControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbHektoControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbHektoControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbHektoControl.DisabledState.Parent = tbHektoControl
        tbHektoControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbHektoControl.Enabled = False
        tbHektoControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbHektoControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbHektoControl.FocusedState.Parent = tbHektoControl
        tbHektoControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbHektoControl.ForeColor = System.Drawing.Color.White
        tbHektoControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbHektoControl.HoverState.Parent = tbHektoControl
        tbHektoControl.Location = New System.Drawing.Point(357, 80)
        tbHektoControl.Margin = New Padding(4, 5, 4, 5)
        tbHektoControl.Name = "tbHektoControl"
        tbHektoControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbHektoControl.PlaceholderText = ""
        tbHektoControl.SelectedText = ""
        tbHektoControl.ShadowDecoration.Parent = tbHektoControl
        tbHektoControl.Size = New System.Drawing.Size(70, 36)
        tbHektoControl.TabIndex = 10
        tbHektoControl.TextAlign = HorizontalAlignment.Center
        '
        'cbHekto
        '
        cbHekto.Animated = True
        cbHekto.AutoSize = True
        cbHekto.BackColor = System.Drawing.Color.Transparent
        cbHekto.CheckedState.BorderColor = System.Drawing.Color.Black
        cbHekto.CheckedState.BorderRadius = 2
        cbHekto.CheckedState.BorderThickness = 0
        cbHekto.CheckedState.FillColor = System.Drawing.Color.White
        cbHekto.CheckMarkColor = System.Drawing.Color.Black
        cbHekto.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbHekto.ForeColor = System.Drawing.Color.White
        cbHekto.Location = New System.Drawing.Point(357, 56)
        cbHekto.Name = "cbHekto"
        cbHekto.Size = New System.Drawing.Size(89, 21)
        cbHekto.TabIndex = 21
        cbHekto.Text = "Hektolitar"
        cbHekto.UncheckedState.BorderColor = System.Drawing.Color.Black
        cbHekto.UncheckedState.BorderRadius = 2
        cbHekto.UncheckedState.BorderThickness = 2
        cbHekto.UncheckedState.FillColor = System.Drawing.Color.Black
        cbHekto.UseVisualStyleBackColor = False
        '
        'tbTemperatureControl
        '
        tbTemperatureControl.Animated = True
        tbTemperatureControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbTemperatureControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbTemperatureControl.BorderRadius = 5
        tbTemperatureControl.Cursor = Cursors.IBeam
        tbTemperatureControl.DefaultText = "0"
        tbTemperatureControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbTemperatureControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbTemperatureControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbTemperatureControl.DisabledState.Parent = tbTemperatureControl
        tbTemperatureControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbTemperatureControl.Enabled = False
        tbTemperatureControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbTemperatureControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbTemperatureControl.FocusedState.Parent = tbTemperatureControl
        tbTemperatureControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbTemperatureControl.ForeColor = System.Drawing.Color.White
        tbTemperatureControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbTemperatureControl.HoverState.Parent = tbTemperatureControl
        tbTemperatureControl.Location = New System.Drawing.Point(249, 80)
        tbTemperatureControl.Margin = New Padding(4, 5, 4, 5)
        tbTemperatureControl.Name = "tbTemperatureControl"
        tbTemperatureControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbTemperatureControl.PlaceholderText = ""
        tbTemperatureControl.SelectedText = ""
        tbTemperatureControl.ShadowDecoration.Parent = tbTemperatureControl
        tbTemperatureControl.Size = New System.Drawing.Size(70, 36)
        tbTemperatureControl.TabIndex = 8
        tbTemperatureControl.TextAlign = HorizontalAlignment.Center
        '
        'tbPrimesaControl
        '
        tbPrimesaControl.Animated = True
        tbPrimesaControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbPrimesaControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbPrimesaControl.BorderRadius = 5
        tbPrimesaControl.Cursor = Cursors.IBeam
        tbPrimesaControl.DefaultText = "0"
        tbPrimesaControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbPrimesaControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbPrimesaControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbPrimesaControl.DisabledState.Parent = tbPrimesaControl
        tbPrimesaControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbPrimesaControl.Enabled = False
        tbPrimesaControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbPrimesaControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbPrimesaControl.FocusedState.Parent = tbPrimesaControl
        tbPrimesaControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbPrimesaControl.ForeColor = System.Drawing.Color.White
        tbPrimesaControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbPrimesaControl.HoverState.Parent = tbPrimesaControl
        tbPrimesaControl.Location = New System.Drawing.Point(175, 80)
        tbPrimesaControl.Margin = New Padding(4, 5, 4, 5)
        tbPrimesaControl.Name = "tbPrimesaControl"
        tbPrimesaControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbPrimesaControl.PlaceholderText = ""
        tbPrimesaControl.SelectedText = ""
        tbPrimesaControl.ShadowDecoration.Parent = tbPrimesaControl
        tbPrimesaControl.Size = New System.Drawing.Size(70, 36)
        tbPrimesaControl.TabIndex = 6
        tbPrimesaControl.TextAlign = HorizontalAlignment.Center
        '
        'tbVlagaControl
        '
        tbVlagaControl.Animated = True
        tbVlagaControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbVlagaControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbVlagaControl.BorderRadius = 5
        tbVlagaControl.Cursor = Cursors.IBeam
        tbVlagaControl.DefaultText = "0"
        tbVlagaControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbVlagaControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbVlagaControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbVlagaControl.DisabledState.Parent = tbVlagaControl
        tbVlagaControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbVlagaControl.Enabled = False
        tbVlagaControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbVlagaControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbVlagaControl.FocusedState.Parent = tbVlagaControl
        tbVlagaControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbVlagaControl.ForeColor = System.Drawing.Color.White
        tbVlagaControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbVlagaControl.HoverState.Parent = tbVlagaControl
        tbVlagaControl.Location = New System.Drawing.Point(91, 80)
        tbVlagaControl.Margin = New Padding(4, 5, 4, 5)
        tbVlagaControl.Name = "tbVlagaControl"
        tbVlagaControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbVlagaControl.PlaceholderText = ""
        tbVlagaControl.SelectedText = ""
        tbVlagaControl.ShadowDecoration.Parent = tbVlagaControl
        tbVlagaControl.Size = New System.Drawing.Size(70, 36)
        tbVlagaControl.TabIndex = 4
        tbVlagaControl.TextAlign = HorizontalAlignment.Center
        '
        'tbAflatoxControl
        '
        tbAflatoxControl.Animated = True
        tbAflatoxControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbAflatoxControl.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbAflatoxControl.BorderRadius = 5
        tbAflatoxControl.Cursor = Cursors.IBeam
        tbAflatoxControl.DefaultText = "0"
        tbAflatoxControl.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbAflatoxControl.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbAflatoxControl.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbAflatoxControl.DisabledState.Parent = tbAflatoxControl
        tbAflatoxControl.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbAflatoxControl.Enabled = False
        tbAflatoxControl.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbAflatoxControl.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbAflatoxControl.FocusedState.Parent = tbAflatoxControl
        tbAflatoxControl.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbAflatoxControl.ForeColor = System.Drawing.Color.White
        tbAflatoxControl.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbAflatoxControl.HoverState.Parent = tbAflatoxControl
        tbAflatoxControl.Location = New System.Drawing.Point(9, 80)
        tbAflatoxControl.Margin = New Padding(4, 5, 4, 5)
        tbAflatoxControl.Name = "tbAflatoxControl"
        tbAflatoxControl.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbAflatoxControl.PlaceholderText = ""
        tbAflatoxControl.SelectedText = ""
        tbAflatoxControl.ShadowDecoration.Parent = tbAflatoxControl
        tbAflatoxControl.Size = New System.Drawing.Size(70, 36)
        tbAflatoxControl.TabIndex = 2
    End Sub

End Class
