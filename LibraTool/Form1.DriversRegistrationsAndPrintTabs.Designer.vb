Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeDriversRegistrationsAndPrintTabs()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbNewDriver.Size = New Size(200, 36)
        Me.tbNewDriver.TabIndex = 22
        Me.adgDrivers.AllowUserToAddRows = False
        Me.adgDrivers.AllowUserToDeleteRows = False
        Me.adgDrivers.AllowUserToResizeRows = False
        Me.adgDrivers.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        Me.adgDrivers.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.adgDrivers.BackgroundColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.adgDrivers.BorderStyle = BorderStyle.None
        Me.adgDrivers.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle1.Font = New Font("Segoe UI", 9.75!, FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = Color.White
        DataGridViewCellStyle1.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle1.SelectionForeColor = Color.White
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.[True]
        Me.adgDrivers.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.adgDrivers.ColumnHeadersHeight = 30
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle2.Font = New Font("Segoe UI", 9.75!)
        DataGridViewCellStyle2.ForeColor = Color.White
        DataGridViewCellStyle2.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle2.SelectionForeColor = Color.White
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.[False]
        Me.adgDrivers.DefaultCellStyle = DataGridViewCellStyle2
        Me.adgDrivers.FilterAndSortEnabled = True
        Me.adgDrivers.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgDrivers.GridColor = Color.DimGray
        Me.adgDrivers.Location = New Point(0, 176)
        Me.adgDrivers.MultiSelect = False
        Me.adgDrivers.Name = "adgDrivers"
        Me.adgDrivers.ReadOnly = True
        Me.adgDrivers.RightToLeft = RightToLeft.No
        Me.adgDrivers.RowHeadersVisible = False
        Me.adgDrivers.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.adgDrivers.Size = New Size(777, 414)
        Me.adgDrivers.SortStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgDrivers.TabIndex = 2
        Me.btnDeleteDriver.BorderRadius = 10
        Me.btnDeleteDriver.CheckedState.Parent = Me.btnDeleteDriver
        Me.btnDeleteDriver.Cursor = Cursors.Hand
        Me.btnDeleteDriver.CustomImages.Parent = Me.btnDeleteDriver
        Me.btnDeleteDriver.Enabled = False
        Me.btnDeleteDriver.FillColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteDriver.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnDeleteDriver.ForeColor = Color.Black
        Me.btnDeleteDriver.HoverState.Parent = Me.btnDeleteDriver
        Me.btnDeleteDriver.Image = My.Resources.Resources.trash_solid
        Me.btnDeleteDriver.ImageSize = New Size(12, 12)
        Me.btnDeleteDriver.Location = New Point(297, 125)
        Me.btnDeleteDriver.Name = "btnDeleteDriver"
        Me.btnDeleteDriver.ShadowDecoration.Parent = Me.btnDeleteDriver
        Me.btnDeleteDriver.Size = New Size(87, 45)
        Me.btnDeleteDriver.TabIndex = 19
        Me.btnDeleteDriver.Text = "Brisanje"
        Me.btnCloseDriverEdit.BorderRadius = 10
        Me.btnCloseDriverEdit.CheckedState.Parent = Me.btnCloseDriverEdit
        Me.btnCloseDriverEdit.Cursor = Cursors.Hand
        Me.btnCloseDriverEdit.CustomImages.Parent = Me.btnCloseDriverEdit
        Me.btnCloseDriverEdit.FillColor = Color.Yellow
        Me.btnCloseDriverEdit.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnCloseDriverEdit.ForeColor = Color.Black
        Me.btnCloseDriverEdit.HoverState.Parent = Me.btnCloseDriverEdit
        Me.btnCloseDriverEdit.Image = My.Resources.Resources.xmark_solid
        Me.btnCloseDriverEdit.ImageSize = New Size(10, 12)
        Me.btnCloseDriverEdit.Location = New Point(204, 125)
        Me.btnCloseDriverEdit.Name = "btnCloseDriverEdit"
        Me.btnCloseDriverEdit.ShadowDecoration.Parent = Me.btnCloseDriverEdit
        Me.btnCloseDriverEdit.Size = New Size(87, 45)
        Me.btnCloseDriverEdit.TabIndex = 18
        Me.btnCloseDriverEdit.Text = "Odustani"
        Me.btnUpdateDriver.BorderRadius = 10
        Me.btnUpdateDriver.CheckedState.Parent = Me.btnUpdateDriver
        Me.btnUpdateDriver.Cursor = Cursors.Hand
        Me.btnUpdateDriver.CustomImages.Parent = Me.btnUpdateDriver
        Me.btnUpdateDriver.FillColor = Color.Yellow
        Me.btnUpdateDriver.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnUpdateDriver.ForeColor = Color.Black
        Me.btnUpdateDriver.HoverState.Parent = Me.btnUpdateDriver
        Me.btnUpdateDriver.Image = My.Resources.Resources.rotate_solid
        Me.btnUpdateDriver.ImageSize = New Size(12, 12)
        Me.btnUpdateDriver.Location = New Point(111, 125)
        Me.btnUpdateDriver.Name = "btnUpdateDriver"
        Me.btnUpdateDriver.ShadowDecoration.Parent = Me.btnUpdateDriver
        Me.btnUpdateDriver.Size = New Size(87, 45)
        Me.btnUpdateDriver.TabIndex = 17
        Me.btnUpdateDriver.Text = "Izmena"
        Me.btnUploadVozac.BorderRadius = 10
        Me.btnUploadVozac.CheckedState.Parent = Me.btnUploadVozac
        Me.btnUploadVozac.Cursor = Cursors.Hand
        Me.btnUploadVozac.CustomImages.Parent = Me.btnUploadVozac
        Me.btnUploadVozac.FillColor = Color.Green
        Me.btnUploadVozac.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnUploadVozac.ForeColor = Color.Black
        Me.btnUploadVozac.HoverState.Parent = Me.btnUploadVozac
        Me.btnUploadVozac.Image = My.Resources.Resources.upload_solid
        Me.btnUploadVozac.ImageSize = New Size(12, 12)
        Me.btnUploadVozac.Location = New Point(6, 125)
        Me.btnUploadVozac.Name = "btnUploadVozac"
        Me.btnUploadVozac.ShadowDecoration.Parent = Me.btnUploadVozac
        Me.btnUploadVozac.Size = New Size(99, 45)
        Me.btnUploadVozac.TabIndex = 16
        Me.btnUploadVozac.Text = "Unos"
        Me.TabPage4.BackColor = Color.DimGray
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.tbRegistrationId)
        Me.TabPage4.Controls.Add(Me.tbNewRegistration)
        Me.TabPage4.Controls.Add(Me.adgRegistrations)
        Me.TabPage4.Controls.Add(Me.btnDeleteRegistration)
        Me.TabPage4.Controls.Add(Me.btnCloseRegistrationEdit)
        Me.TabPage4.Controls.Add(Me.btnUpdateRegistration)
        Me.TabPage4.Controls.Add(Me.btnUploadRegistration)
        Me.TabPage4.Location = New Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New Padding(3)
        Me.TabPage4.Size = New Size(777, 583)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Regisztraciok"
        Me.Label9.AutoSize = True
        Me.Label9.Font = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label9.ForeColor = Color.White
        Me.Label9.Location = New Point(108, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(82, 17)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Registracija"
        Me.Label10.AutoSize = True
        Me.Label10.Font = New Font("Microsoft Sans Serif", 10.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label10.ForeColor = Color.White
        Me.Label10.Location = New Point(7, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(37, 17)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Šifra"
        Me.tbRegistrationId.BackColor = Color.Transparent
        Me.tbRegistrationId.BorderColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbRegistrationId.BorderRadius = 5
        Me.tbRegistrationId.Cursor = Cursors.IBeam
        Me.tbRegistrationId.DefaultText = ""
        Me.tbRegistrationId.DisabledState.BorderColor = Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbRegistrationId.DisabledState.FillColor = Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbRegistrationId.DisabledState.ForeColor = Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbRegistrationId.DisabledState.Parent = Me.tbRegistrationId
        Me.tbRegistrationId.DisabledState.PlaceholderForeColor = Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbRegistrationId.Enabled = False
        Me.tbRegistrationId.FillColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbRegistrationId.FocusedState.BorderColor = Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbRegistrationId.FocusedState.Parent = Me.tbRegistrationId
        Me.tbRegistrationId.ForeColor = Color.White
        Me.tbRegistrationId.HoverState.BorderColor = Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbRegistrationId.HoverState.Parent = Me.tbRegistrationId
        Me.tbRegistrationId.Location = New Point(10, 30)
        Me.tbRegistrationId.Name = "tbRegistrationId"
        Me.tbRegistrationId.PasswordChar = ChrW(0)
        Me.tbRegistrationId.PlaceholderText = ""
        Me.tbRegistrationId.SelectedText = ""
        Me.tbRegistrationId.ShadowDecoration.Parent = Me.tbRegistrationId
        Me.tbRegistrationId.Size = New Size(87, 36)
        Me.tbRegistrationId.TabIndex = 23
        Me.tbNewRegistration.BackColor = Color.Transparent
        Me.tbNewRegistration.BorderColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewRegistration.BorderRadius = 5
        Me.tbNewRegistration.Cursor = Cursors.IBeam
        Me.tbNewRegistration.DefaultText = ""
        Me.tbNewRegistration.DisabledState.BorderColor = Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbNewRegistration.DisabledState.FillColor = Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbNewRegistration.DisabledState.ForeColor = Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewRegistration.DisabledState.Parent = Me.tbNewRegistration
        Me.tbNewRegistration.DisabledState.PlaceholderForeColor = Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewRegistration.FillColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewRegistration.FocusedState.BorderColor = Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewRegistration.FocusedState.Parent = Me.tbNewRegistration
        Me.tbNewRegistration.ForeColor = Color.White
        Me.tbNewRegistration.HoverState.BorderColor = Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewRegistration.HoverState.Parent = Me.tbNewRegistration
        Me.tbNewRegistration.Location = New Point(111, 30)
        Me.tbNewRegistration.Name = "tbNewRegistration"
        Me.tbNewRegistration.PasswordChar = ChrW(0)
        Me.tbNewRegistration.PlaceholderText = ""
        Me.tbNewRegistration.SelectedText = ""
        Me.tbNewRegistration.ShadowDecoration.Parent = Me.tbNewRegistration
        Me.tbNewRegistration.Size = New Size(200, 36)
        Me.tbNewRegistration.TabIndex = 22
        Me.adgRegistrations.AllowUserToAddRows = False
        Me.adgRegistrations.AllowUserToDeleteRows = False
        Me.adgRegistrations.AllowUserToResizeRows = False
        Me.adgRegistrations.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        Me.adgRegistrations.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.adgRegistrations.BackgroundColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.adgRegistrations.BorderStyle = BorderStyle.None
        Me.adgRegistrations.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle3.Font = New Font("Segoe UI", 9.75!, FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = Color.White
        DataGridViewCellStyle3.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle3.SelectionForeColor = Color.White
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[True]
        Me.adgRegistrations.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.adgRegistrations.ColumnHeadersHeight = 30
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle4.Font = New Font("Segoe UI", 9.75!)
        DataGridViewCellStyle4.ForeColor = Color.White
        DataGridViewCellStyle4.SelectionBackColor = Color.DimGray
        DataGridViewCellStyle4.SelectionForeColor = Color.White
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.[False]
        Me.adgRegistrations.DefaultCellStyle = DataGridViewCellStyle4
        Me.adgRegistrations.FilterAndSortEnabled = True
        Me.adgRegistrations.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgRegistrations.GridColor = Color.DimGray
        Me.adgRegistrations.Location = New Point(0, 176)
        Me.adgRegistrations.MultiSelect = False
        Me.adgRegistrations.Name = "adgRegistrations"
        Me.adgRegistrations.ReadOnly = True
        Me.adgRegistrations.RightToLeft = RightToLeft.No
        Me.adgRegistrations.RowHeadersVisible = False
        Me.adgRegistrations.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.adgRegistrations.Size = New Size(777, 414)
        Me.adgRegistrations.SortStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgRegistrations.TabIndex = 3
        Me.btnDeleteRegistration.BorderRadius = 10
        Me.btnDeleteRegistration.CheckedState.Parent = Me.btnDeleteRegistration
        Me.btnDeleteRegistration.Cursor = Cursors.Hand
        Me.btnDeleteRegistration.CustomImages.Parent = Me.btnDeleteRegistration
        Me.btnDeleteRegistration.Enabled = False
        Me.btnDeleteRegistration.FillColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteRegistration.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnDeleteRegistration.ForeColor = Color.Black
        Me.btnDeleteRegistration.HoverState.Parent = Me.btnDeleteRegistration
        Me.btnDeleteRegistration.Image = My.Resources.Resources.trash_solid
        Me.btnDeleteRegistration.ImageSize = New Size(12, 12)
        Me.btnDeleteRegistration.Location = New Point(297, 125)
        Me.btnDeleteRegistration.Name = "btnDeleteRegistration"
        Me.btnDeleteRegistration.ShadowDecoration.Parent = Me.btnDeleteRegistration
        Me.btnDeleteRegistration.Size = New Size(87, 45)
        Me.btnDeleteRegistration.TabIndex = 18
        Me.btnDeleteRegistration.Text = "Brisanje"
        Me.btnCloseRegistrationEdit.BorderRadius = 10
        Me.btnCloseRegistrationEdit.CheckedState.Parent = Me.btnCloseRegistrationEdit
        Me.btnCloseRegistrationEdit.Cursor = Cursors.Hand
        Me.btnCloseRegistrationEdit.CustomImages.Parent = Me.btnCloseRegistrationEdit
        Me.btnCloseRegistrationEdit.FillColor = Color.Yellow
        Me.btnCloseRegistrationEdit.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnCloseRegistrationEdit.ForeColor = Color.Black
        Me.btnCloseRegistrationEdit.HoverState.Parent = Me.btnCloseRegistrationEdit
        Me.btnCloseRegistrationEdit.Image = My.Resources.Resources.xmark_solid
        Me.btnCloseRegistrationEdit.ImageSize = New Size(10, 12)
        Me.btnCloseRegistrationEdit.Location = New Point(204, 125)
        Me.btnCloseRegistrationEdit.Name = "btnCloseRegistrationEdit"
        Me.btnCloseRegistrationEdit.ShadowDecoration.Parent = Me.btnCloseRegistrationEdit
        Me.btnCloseRegistrationEdit.Size = New Size(87, 45)
        Me.btnCloseRegistrationEdit.TabIndex = 17
        Me.btnCloseRegistrationEdit.Text = "Odustani"
        Me.btnUpdateRegistration.BorderRadius = 10
        Me.btnUpdateRegistration.CheckedState.Parent = Me.btnUpdateRegistration
        Me.btnUpdateRegistration.Cursor = Cursors.Hand
        Me.btnUpdateRegistration.CustomImages.Parent = Me.btnUpdateRegistration
        Me.btnUpdateRegistration.FillColor = Color.Yellow
        Me.btnUpdateRegistration.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnUpdateRegistration.ForeColor = Color.Black
        Me.btnUpdateRegistration.HoverState.Parent = Me.btnUpdateRegistration
        Me.btnUpdateRegistration.Image = My.Resources.Resources.rotate_solid
        Me.btnUpdateRegistration.ImageSize = New Size(12, 12)
        Me.btnUpdateRegistration.Location = New Point(111, 125)
        Me.btnUpdateRegistration.Name = "btnUpdateRegistration"
        Me.btnUpdateRegistration.ShadowDecoration.Parent = Me.btnUpdateRegistration
        Me.btnUpdateRegistration.Size = New Size(87, 45)
        Me.btnUpdateRegistration.TabIndex = 16
        Me.btnUpdateRegistration.Text = "Izmena"
        Me.btnUploadRegistration.BorderRadius = 10
        Me.btnUploadRegistration.CheckedState.Parent = Me.btnUploadRegistration
        Me.btnUploadRegistration.Cursor = Cursors.Hand
        Me.btnUploadRegistration.CustomImages.Parent = Me.btnUploadRegistration
        Me.btnUploadRegistration.FillColor = Color.Green
        Me.btnUploadRegistration.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btnUploadRegistration.ForeColor = Color.Black
        Me.btnUploadRegistration.HoverState.Parent = Me.btnUploadRegistration
        Me.btnUploadRegistration.Image = My.Resources.Resources.upload_solid
        Me.btnUploadRegistration.ImageSize = New Size(12, 12)
        Me.btnUploadRegistration.Location = New Point(6, 125)
        Me.btnUploadRegistration.Name = "btnUploadRegistration"
        Me.btnUploadRegistration.ShadowDecoration.Parent = Me.btnUploadRegistration
        Me.btnUploadRegistration.Size = New Size(99, 45)
        Me.btnUploadRegistration.TabIndex = 15
        Me.btnUploadRegistration.Text = "Unos"
        Me.TabPage5.Controls.Add(Me.TabControl1)
        Me.TabPage5.Location = New Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New Padding(3)
        Me.TabPage5.Size = New Size(777, 583)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Print"
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.ImagePrint)
        Me.TabControl1.Controls.Add(Me.Otpremnica)
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabControl1.Location = New Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New Size(771, 577)
        Me.TabControl1.TabIndex = 1
        Me.TabPage6.Controls.Add(Me.RVVagarskaList)
        Me.TabPage6.Location = New Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New Padding(3)
        Me.TabPage6.Size = New Size(763, 551)
        Me.TabPage6.TabIndex = 0
        Me.TabPage6.Text = "Vagarski list"
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.RVVagarskaList.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        Me.RVVagarskaList.LocalReport.ReportEmbeddedResource = "LibraTool.VagarskaList.rdlc"
        Me.RVVagarskaList.Location = New Point(3, 3)
        Me.RVVagarskaList.Name = "RVVagarskaList"
        Me.RVVagarskaList.ServerReport.BearerToken = Nothing
        Me.RVVagarskaList.Size = New Size(756, 545)
        Me.RVVagarskaList.TabIndex = 0
        Me.TabPage7.Controls.Add(Me.RVVagarskaPotvrda)
        Me.TabPage7.Location = New Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New Padding(3)
        Me.TabPage7.Size = New Size(763, 551)
        Me.TabPage7.TabIndex = 1
        Me.TabPage7.Text = "Vagarska potvrda"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.RVVagarskaPotvrda.Dock = DockStyle.Fill
        Me.RVVagarskaPotvrda.LocalReport.ReportEmbeddedResource = "LibraTool.VagarskaPotvrda.rdlc"
        Me.RVVagarskaPotvrda.Location = New Point(3, 3)
        Me.RVVagarskaPotvrda.Name = "RVVagarskaPotvrda"
        Me.RVVagarskaPotvrda.ServerReport.BearerToken = Nothing
        Me.RVVagarskaPotvrda.Size = New Size(757, 545)
        Me.RVVagarskaPotvrda.TabIndex = 0
        Me.ImagePrint.Controls.Add(Me.RVImageList)
        Me.ImagePrint.Location = New Point(4, 22)
        Me.ImagePrint.Name = "ImagePrint"
        Me.ImagePrint.Padding = New Padding(3)
        Me.ImagePrint.Size = New Size(763, 551)
        Me.ImagePrint.TabIndex = 2
        Me.ImagePrint.Text = "Slike"
        Me.ImagePrint.UseVisualStyleBackColor = True
        Me.RVImageList.Dock = DockStyle.Fill
        Me.RVImageList.LocalReport.ReportEmbeddedResource = "LibraTool.Slike.rdlc"
        Me.RVImageList.Location = New Point(3, 3)
        Me.RVImageList.Name = "RVImageList"
        Me.RVImageList.ServerReport.BearerToken = Nothing
        Me.RVImageList.Size = New Size(757, 545)
        Me.RVImageList.TabIndex = 0
        Me.Otpremnica.Controls.Add(Me.RVOtpremnica)
        Me.Otpremnica.Location = New Point(4, 22)
        Me.Otpremnica.Name = "Otpremnica"
        Me.Otpremnica.Size = New Size(763, 551)
        Me.Otpremnica.TabIndex = 3
        Me.Otpremnica.Text = "Otpremnica"
        Me.Otpremnica.UseVisualStyleBackColor = True
        Me.RVOtpremnica.Dock = DockStyle.Fill
        Me.RVOtpremnica.LocalReport.ReportEmbeddedResource = "LibraTool.otpremnica.rdlc"
        Me.RVOtpremnica.Location = New Point(0, 0)
        Me.RVOtpremnica.Name = "RVOtpremnica"
        Me.RVOtpremnica.ServerReport.BearerToken = Nothing
        Me.RVOtpremnica.Size = New Size(763, 551)
        Me.RVOtpremnica.TabIndex = 0
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        Me.Timervaga2.Interval = 800
        Me.PrintDialog1.UseEXDialog = True
        Me.PrintDialog2.UseEXDialog = True
        Me.TimerVaga.Enabled = True
        Me.TimerVaga.Interval = 500
        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New Size(1386, 681)
        Me.Controls.Add(Me.Guna2NumericUpDown1)
        Me.Controls.Add(Me.Guna2Panel5)
        Me.Controls.Add(Me.RightPanel)
        Me.Controls.Add(Me.LeftPanel)
        Me.Controls.Add(Me.Guna2Panel2)
        Me.Controls.Add(Me.Guna2Panel1)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "LibraTool"
        Me.Guna2Panel1.ResumeLayout(False)
        Me.Guna2Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Guna2Panel2.ResumeLayout(False)
        Me.Guna2Panel2.PerformLayout()
        CType(Me.Guna2NumericUpDown1, ComponentModel.ISupportInitialize).EndInit()
        Me.LeftPanel.ResumeLayout(False)
        Me.RightPanel.ResumeLayout(False)
        Me.RightPanel.PerformLayout()
        CType(Me.adgLockedMeasureHistory, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.adgUnlockedMeasureHistory, ComponentModel.ISupportInitialize).EndInit()
        Me.Guna2Panel5.ResumeLayout(False)
        Me.tcMain.ResumeLayout(False)
        Me.MeasurePage.ResumeLayout(False)
        Me.gbMeasureWeight.ResumeLayout(False)
        Me.gbMeasureWeight.PerformLayout()
        Me.gbMeasureInfos.ResumeLayout(False)
        Me.gbMeasureInfos.PerformLayout()
        Me.Guna2GroupBox2.ResumeLayout(False)
        Me.Guna2GroupBox2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Guna2GroupBox1.ResumeLayout(False)
        Me.Guna2GroupBox1.PerformLayout()
        CType(Me.adgProducts, ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.adgPartners, ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.adgDrivers, ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.adgRegistrations, ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.ImagePrint.ResumeLayout(False)
        Me.Otpremnica.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
