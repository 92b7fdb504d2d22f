Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMeasureTab()
        Dim DataGridViewCellStyle11 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.White
        adgLockedMeasureHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        adgLockedMeasureHistory.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right, AnchorStyles)
        adgLockedMeasureHistory.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        adgLockedMeasureHistory.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        adgLockedMeasureHistory.BorderStyle = BorderStyle.None
        adgLockedMeasureHistory.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = DataGridViewTriState.[True]
        adgLockedMeasureHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        adgLockedMeasureHistory.ColumnHeadersHeight = 20
        DataGridViewCellStyle13.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.WrapMode = DataGridViewTriState.[False]
        adgLockedMeasureHistory.DefaultCellStyle = DataGridViewCellStyle13
        adgLockedMeasureHistory.EnableHeadersVisualStyles = False
        adgLockedMeasureHistory.FilterAndSortEnabled = True
        adgLockedMeasureHistory.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        adgLockedMeasureHistory.GridColor = System.Drawing.Color.DimGray
        adgLockedMeasureHistory.Location = New System.Drawing.Point(3, 410)
        adgLockedMeasureHistory.MultiSelect = False
        adgLockedMeasureHistory.Name = "adgLockedMeasureHistory"
        adgLockedMeasureHistory.ReadOnly = True
        adgLockedMeasureHistory.RightToLeft = RightToLeft.No
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.WrapMode = DataGridViewTriState.[True]
        adgLockedMeasureHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        adgLockedMeasureHistory.RowHeadersVisible = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        adgLockedMeasureHistory.RowsDefaultCellStyle = DataGridViewCellStyle15
        adgLockedMeasureHistory.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        adgLockedMeasureHistory.Size = New System.Drawing.Size(397, 211)
        adgLockedMeasureHistory.SortStringChangedInvokeBeforeDatasourceUpdate = True
        adgLockedMeasureHistory.TabIndex = 17
        adgUnlockedMeasureHistory.AllowUserToAddRows = False
        adgUnlockedMeasureHistory.AllowUserToDeleteRows = False
        adgUnlockedMeasureHistory.AllowUserToResizeColumns = False
        adgUnlockedMeasureHistory.AllowUserToResizeRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.White
        adgUnlockedMeasureHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        adgUnlockedMeasureHistory.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        adgUnlockedMeasureHistory.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        adgUnlockedMeasureHistory.BorderStyle = BorderStyle.None
        DataGridViewCellStyle17.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = DataGridViewTriState.[True]
        adgUnlockedMeasureHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        adgUnlockedMeasureHistory.ColumnHeadersHeight = 20
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.WrapMode = DataGridViewTriState.[False]
        adgUnlockedMeasureHistory.DefaultCellStyle = DataGridViewCellStyle18
        adgUnlockedMeasureHistory.Dock = DockStyle.Top
        adgUnlockedMeasureHistory.EditMode = DataGridViewEditMode.EditProgrammatically
        adgUnlockedMeasureHistory.FilterAndSortEnabled = True
        adgUnlockedMeasureHistory.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        adgUnlockedMeasureHistory.GridColor = System.Drawing.Color.DimGray
        adgUnlockedMeasureHistory.Location = New System.Drawing.Point(0, 0)
        adgUnlockedMeasureHistory.MultiSelect = False
        adgUnlockedMeasureHistory.Name = "adgUnlockedMeasureHistory"
        adgUnlockedMeasureHistory.ReadOnly = True
        adgUnlockedMeasureHistory.RightToLeft = RightToLeft.No
        adgUnlockedMeasureHistory.RowHeadersVisible = False
        adgUnlockedMeasureHistory.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        adgUnlockedMeasureHistory.Size = New System.Drawing.Size(400, 268)
        adgUnlockedMeasureHistory.SortStringChangedInvokeBeforeDatasourceUpdate = True
        adgUnlockedMeasureHistory.TabIndex = 0
        Guna2Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Guna2Panel5.Controls.Add(tcMain)
        Guna2Panel5.Dock = DockStyle.Fill
        Guna2Panel5.Location = New System.Drawing.Point(201, 33)
        Guna2Panel5.Name = "Guna2Panel5"
        Guna2Panel5.ShadowDecoration.Parent = Guna2Panel5
        Guna2Panel5.Size = New System.Drawing.Size(785, 621)
        Guna2Panel5.TabIndex = 4
        '
        'tcMain
        '
        tcMain.Controls.Add(MeasurePage)
        tcMain.Controls.Add(TabPage1)
        tcMain.Controls.Add(TabPage2)
        tcMain.Controls.Add(TabPage3)
        tcMain.Controls.Add(TabPage4)
        tcMain.Controls.Add(TabPage5)
        tcMain.Dock = DockStyle.Fill
        tcMain.DrawMode = TabDrawMode.OwnerDrawFixed
        tcMain.ItemSize = New System.Drawing.Size(30, 30)
        tcMain.Location = New System.Drawing.Point(0, 0)
        tcMain.Margin = New Padding(0)
        tcMain.Name = "tcMain"
        tcMain.Padding = New System.Drawing.Point(0, 0)
        tcMain.SelectedIndex = 0
        tcMain.Size = New System.Drawing.Size(785, 621)
        tcMain.SizeMode = TabSizeMode.Fixed
        tcMain.TabIndex = 0
        '
        'MeasurePage
        '
        MeasurePage.BackColor = System.Drawing.Color.Black
        MeasurePage.Controls.Add(gbMeasureWeight)
        MeasurePage.Controls.Add(gbMeasureInfos)
        MeasurePage.ForeColor = System.Drawing.Color.Black
        MeasurePage.Location = New System.Drawing.Point(4, 34)
        MeasurePage.Margin = New Padding(0)
        MeasurePage.Name = "MeasurePage"
        MeasurePage.Size = New System.Drawing.Size(777, 583)
        MeasurePage.TabIndex = 0
        MeasurePage.Text = "Vaga"
        '
        'gbMeasureWeight
        '
        gbMeasureWeight.BackColor = System.Drawing.Color.DimGray
        gbMeasureWeight.BorderColor = System.Drawing.Color.DimGray
        gbMeasureWeight.Controls.Add(Label1)
        gbMeasureWeight.Controls.Add(tbMeasureWeight)
        gbMeasureWeight.CustomBorderColor = System.Drawing.Color.DimGray
        gbMeasureWeight.CustomBorderThickness = New Padding(0)
        gbMeasureWeight.Dock = DockStyle.Top
        gbMeasureWeight.FillColor = System.Drawing.Color.DimGray
        gbMeasureWeight.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        gbMeasureWeight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        gbMeasureWeight.Location = New System.Drawing.Point(0, 0)
        gbMeasureWeight.Name = "gbMeasureWeight"
        gbMeasureWeight.ShadowDecoration.Parent = gbMeasureWeight
        gbMeasureWeight.Size = New System.Drawing.Size(777, 122)
        gbMeasureWeight.TabIndex = 4
        '
        'Label1
        '
        Label1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Label1.AutoSize = True
        Label1.BackColor = System.Drawing.Color.DimGray
        Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.White
        Label1.Location = New System.Drawing.Point(634, 24)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(109, 86)
        Label1.TabIndex = 1
        Label1.Text = "kg"
        '
        'tbMeasureWeight
        '
        tbMeasureWeight.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        tbMeasureWeight.BackColor = System.Drawing.Color.DimGray
        tbMeasureWeight.BorderColor = System.Drawing.Color.Black
        tbMeasureWeight.BorderThickness = 0
        tbMeasureWeight.Cursor = Cursors.Arrow
        tbMeasureWeight.DefaultText = "0"
        tbMeasureWeight.DisabledState.BorderColor = System.Drawing.Color.Black
        tbMeasureWeight.DisabledState.FillColor = System.Drawing.Color.White
        tbMeasureWeight.DisabledState.ForeColor = System.Drawing.Color.White
        tbMeasureWeight.DisabledState.Parent = tbMeasureWeight
        tbMeasureWeight.DisabledState.PlaceholderForeColor = System.Drawing.Color.White
        tbMeasureWeight.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMeasureWeight.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMeasureWeight.FocusedState.Parent = tbMeasureWeight
        tbMeasureWeight.Font = New System.Drawing.Font("Segoe UI Semibold", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbMeasureWeight.ForeColor = System.Drawing.Color.White
        tbMeasureWeight.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbMeasureWeight.HoverState.Parent = tbMeasureWeight
        tbMeasureWeight.Location = New System.Drawing.Point(12, 15)
        tbMeasureWeight.Margin = New Padding(24, 26, 24, 26)
        tbMeasureWeight.Name = "tbMeasureWeight"
        tbMeasureWeight.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbMeasureWeight.PlaceholderText = ""
        tbMeasureWeight.ReadOnly = True
        tbMeasureWeight.SelectedText = ""
        tbMeasureWeight.SelectionStart = 1
        tbMeasureWeight.ShadowDecoration.Parent = tbMeasureWeight
        tbMeasureWeight.Size = New System.Drawing.Size(618, 94)
        tbMeasureWeight.TabIndex = 2
        '
        'gbMeasureInfos
        '
        gbMeasureInfos.Anchor = CType((((AnchorStyles.Top Or AnchorStyles.Bottom) _
            Or AnchorStyles.Left) _
            Or AnchorStyles.Right), AnchorStyles)
        gbMeasureInfos.BackColor = System.Drawing.Color.White
        gbMeasureInfos.BorderColor = System.Drawing.Color.DimGray
        gbMeasureInfos.BorderThickness = 0
        gbMeasureInfos.Controls.Add(tbMRegistracija)
        gbMeasureInfos.Controls.Add(tbMProduct)
        gbMeasureInfos.Controls.Add(tbMVozac)
        gbMeasureInfos.Controls.Add(tbMPartner)
        gbMeasureInfos.Controls.Add(Guna2GroupBox2)
        gbMeasureInfos.Controls.Add(btnPrintDocument)
        gbMeasureInfos.Controls.Add(tbHektolitar)
        gbMeasureInfos.Controls.Add(lblHektolitar)
        gbMeasureInfos.Controls.Add(tbPrimesa)
        gbMeasureInfos.Controls.Add(tbVlaga)
        gbMeasureInfos.Controls.Add(tbAflatox)
        gbMeasureInfos.Controls.Add(tbTemperatura)
        gbMeasureInfos.Controls.Add(lblTemperature)
        gbMeasureInfos.Controls.Add(lblVlaga)
        gbMeasureInfos.Controls.Add(lblPrimesa)
        gbMeasureInfos.Controls.Add(lblAflatox)
        gbMeasureInfos.Controls.Add(Label11)
        gbMeasureInfos.Controls.Add(tbNapomena)
        gbMeasureInfos.Controls.Add(cbIsEmptyMeasure)
        gbMeasureInfos.Controls.Add(btnSendWeightData)
        gbMeasureInfos.Controls.Add(slbLicensePlate)
        gbMeasureInfos.Controls.Add(slbDriver)
        gbMeasureInfos.Controls.Add(slbRoba)
        gbMeasureInfos.Controls.Add(slbPartner)
        gbMeasureInfos.CustomBorderColor = System.Drawing.Color.Black
        gbMeasureInfos.FillColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        gbMeasureInfos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gbMeasureInfos.ForeColor = System.Drawing.Color.White
        gbMeasureInfos.Location = New System.Drawing.Point(3, 131)
        gbMeasureInfos.Name = "gbMeasureInfos"
        gbMeasureInfos.ShadowDecoration.Parent = gbMeasureInfos
        gbMeasureInfos.Size = New System.Drawing.Size(771, 449)
        gbMeasureInfos.TabIndex = 3
        gbMeasureInfos.Text = "Informacije"
        '
        'tbMRegistracija
        '
        tbMRegistracija.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMRegistracija.BorderStyle = BorderStyle.FixedSingle
        tbMRegistracija.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbMRegistracija.ForeColor = System.Drawing.Color.White
        tbMRegistracija.Location = New System.Drawing.Point(215, 67)
        tbMRegistracija.Name = "tbMRegistracija"
        tbMRegistracija.Size = New System.Drawing.Size(116, 27)
        tbMRegistracija.TabIndex = 51
        '
        'tbMProduct
        '
        tbMProduct.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMProduct.BorderStyle = BorderStyle.FixedSingle
        tbMProduct.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbMProduct.ForeColor = System.Drawing.Color.White
        tbMProduct.Location = New System.Drawing.Point(4, 191)
        tbMProduct.Name = "tbMProduct"
        tbMProduct.Size = New System.Drawing.Size(200, 27)
        tbMProduct.TabIndex = 50
        '
        'tbMVozac
        '
        tbMVozac.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMVozac.BorderStyle = BorderStyle.FixedSingle
        tbMVozac.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbMVozac.ForeColor = System.Drawing.Color.White
        tbMVozac.Location = New System.Drawing.Point(4, 131)
        tbMVozac.Name = "tbMVozac"
        tbMVozac.Size = New System.Drawing.Size(200, 27)
        tbMVozac.TabIndex = 49
        '
        'tbMPartner
        '
        tbMPartner.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbMPartner.BorderStyle = BorderStyle.FixedSingle
        tbMPartner.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbMPartner.ForeColor = System.Drawing.Color.White
        tbMPartner.Location = New System.Drawing.Point(4, 67)
        tbMPartner.Name = "tbMPartner"
        tbMPartner.Size = New System.Drawing.Size(200, 27)
        tbMPartner.TabIndex = 48
        '
        'Guna2GroupBox2
        '
        Guna2GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Guna2GroupBox2.BorderColor = System.Drawing.Color.DimGray
        Guna2GroupBox2.Controls.Add(rbKupovina)
        Guna2GroupBox2.Controls.Add(rbUsluzno)
        Guna2GroupBox2.Controls.Add(rbLager)
        Guna2GroupBox2.Controls.Add(rbProdaja)
        Guna2GroupBox2.Controls.Add(rbOtkup)
        Guna2GroupBox2.CustomBorderColor = System.Drawing.Color.Black
        Guna2GroupBox2.FillColor = System.Drawing.Color.Transparent
        Guna2GroupBox2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Guna2GroupBox2.ForeColor = System.Drawing.Color.White
        Guna2GroupBox2.Location = New System.Drawing.Point(336, 174)
        Guna2GroupBox2.MaximumSize = New System.Drawing.Size(188, 999)
        Guna2GroupBox2.MinimumSize = New System.Drawing.Size(188, 152)
        Guna2GroupBox2.Name = "Guna2GroupBox2"
        Guna2GroupBox2.ShadowDecoration.Parent = Guna2GroupBox2
        Guna2GroupBox2.Size = New System.Drawing.Size(188, 202)
        Guna2GroupBox2.TabIndex = 40
        Guna2GroupBox2.Text = "Tip merenje"
        '
        'rbKupovina
        '
        rbKupovina.Animated = True
        rbKupovina.AutoSize = True
        rbKupovina.BackColor = System.Drawing.Color.Transparent
        rbKupovina.CheckedState.BorderColor = System.Drawing.Color.Black
        rbKupovina.CheckedState.BorderThickness = 0
        rbKupovina.CheckedState.FillColor = System.Drawing.Color.White
        rbKupovina.CheckedState.InnerColor = System.Drawing.Color.Black
        rbKupovina.CheckedState.InnerOffset = -4
        rbKupovina.Cursor = Cursors.Hand
        rbKupovina.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbKupovina.ForeColor = System.Drawing.Color.White
        rbKupovina.Location = New System.Drawing.Point(3, 80)
        rbKupovina.Name = "rbKupovina"
        rbKupovina.Size = New System.Drawing.Size(96, 25)
        rbKupovina.TabIndex = 5
        rbKupovina.TabStop = True
        rbKupovina.Text = "Kupovina"
        rbKupovina.UncheckedState.BorderColor = System.Drawing.Color.Black
        rbKupovina.UncheckedState.BorderThickness = 2
        rbKupovina.UncheckedState.FillColor = System.Drawing.Color.Black
        rbKupovina.UncheckedState.InnerColor = System.Drawing.Color.Black
        rbKupovina.UseVisualStyleBackColor = False
        '
        'rbUsluzno
        '
        rbUsluzno.Animated = True
        rbUsluzno.AutoSize = True
        rbUsluzno.BackColor = System.Drawing.Color.Transparent
        rbUsluzno.CheckedState.BorderColor = System.Drawing.Color.Black
        rbUsluzno.CheckedState.BorderThickness = 0
        rbUsluzno.CheckedState.FillColor = System.Drawing.Color.White
        rbUsluzno.CheckedState.InnerColor = System.Drawing.Color.Black
        rbUsluzno.CheckedState.InnerOffset = -4
        rbUsluzno.Cursor = Cursors.Hand
        rbUsluzno.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbUsluzno.ForeColor = System.Drawing.Color.White
        rbUsluzno.Location = New System.Drawing.Point(3, 170)
        rbUsluzno.Name = "rbUsluzno"
        rbUsluzno.Size = New System.Drawing.Size(149, 25)
        rbUsluzno.TabIndex = 4
        rbUsluzno.TabStop = True
        rbUsluzno.Text = "Uslužno merenje"
        rbUsluzno.UncheckedState.BorderColor = System.Drawing.Color.Black
        rbUsluzno.UncheckedState.BorderThickness = 2
        rbUsluzno.UncheckedState.FillColor = System.Drawing.Color.Black
        rbUsluzno.UncheckedState.InnerColor = System.Drawing.Color.Black
        rbUsluzno.UseVisualStyleBackColor = False
        '
        'rbLager
        '
        rbLager.Animated = True
        rbLager.AutoSize = True
        rbLager.BackColor = System.Drawing.Color.Transparent
        rbLager.CheckedState.BorderColor = System.Drawing.Color.Black
        rbLager.CheckedState.BorderThickness = 0
        rbLager.CheckedState.FillColor = System.Drawing.Color.White
        rbLager.CheckedState.InnerColor = System.Drawing.Color.Black
        rbLager.CheckedState.InnerOffset = -4
        rbLager.Cursor = Cursors.Hand
        rbLager.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbLager.ForeColor = System.Drawing.Color.White
        rbLager.Location = New System.Drawing.Point(3, 140)
        rbLager.Name = "rbLager"
        rbLager.Size = New System.Drawing.Size(69, 25)
        rbLager.TabIndex = 3
        rbLager.TabStop = True
        rbLager.Text = "Lager"
        rbLager.UncheckedState.BorderColor = System.Drawing.Color.Black
        rbLager.UncheckedState.BorderThickness = 2
        rbLager.UncheckedState.FillColor = System.Drawing.Color.Black
        rbLager.UncheckedState.InnerColor = System.Drawing.Color.Black
        rbLager.UseVisualStyleBackColor = False
        '
        'rbProdaja
        '
        rbProdaja.Animated = True
        rbProdaja.AutoSize = True
        rbProdaja.BackColor = System.Drawing.Color.Transparent
        rbProdaja.CheckedState.BorderColor = System.Drawing.Color.Black
        rbProdaja.CheckedState.BorderThickness = 0
        rbProdaja.CheckedState.FillColor = System.Drawing.Color.White
        rbProdaja.CheckedState.InnerColor = System.Drawing.Color.Black
        rbProdaja.CheckedState.InnerOffset = -4
        rbProdaja.Cursor = Cursors.Hand
        rbProdaja.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbProdaja.ForeColor = System.Drawing.Color.White
        rbProdaja.Location = New System.Drawing.Point(3, 110)
        rbProdaja.Name = "rbProdaja"
        rbProdaja.Size = New System.Drawing.Size(83, 25)
        rbProdaja.TabIndex = 2
        rbProdaja.TabStop = True
        rbProdaja.Text = "Prodaja"
        rbProdaja.UncheckedState.BorderColor = System.Drawing.Color.Black
        rbProdaja.UncheckedState.BorderThickness = 2
        rbProdaja.UncheckedState.FillColor = System.Drawing.Color.Black
        rbProdaja.UncheckedState.InnerColor = System.Drawing.Color.Black
        rbProdaja.UseVisualStyleBackColor = False
        '
        'rbOtkup
        '
        rbOtkup.Animated = True
        rbOtkup.AutoSize = True
        rbOtkup.BackColor = System.Drawing.Color.Transparent
        rbOtkup.CheckedState.BorderColor = System.Drawing.Color.Black
        rbOtkup.CheckedState.BorderThickness = 0
        rbOtkup.CheckedState.FillColor = System.Drawing.Color.White
        rbOtkup.CheckedState.InnerColor = System.Drawing.Color.Black
        rbOtkup.CheckedState.InnerOffset = -4
        rbOtkup.Cursor = Cursors.Hand
        rbOtkup.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbOtkup.ForeColor = System.Drawing.Color.White
        rbOtkup.Location = New System.Drawing.Point(3, 50)
        rbOtkup.Name = "rbOtkup"
        rbOtkup.Size = New System.Drawing.Size(73, 25)
        rbOtkup.TabIndex = 0
        rbOtkup.TabStop = True
        rbOtkup.Text = "Otkup"
        rbOtkup.UncheckedState.BorderColor = System.Drawing.Color.Black
        rbOtkup.UncheckedState.BorderThickness = 2
        rbOtkup.UncheckedState.FillColor = System.Drawing.Color.Black
        rbOtkup.UncheckedState.InnerColor = System.Drawing.Color.Black
        rbOtkup.UseVisualStyleBackColor = False
        '
        'btnPrintDocument
        '
        btnPrintDocument.BackColor = System.Drawing.Color.Transparent
        btnPrintDocument.BorderColor = System.Drawing.Color.Transparent
        btnPrintDocument.BorderRadius = 5
        btnPrintDocument.CheckedState.Parent = btnPrintDocument
        btnPrintDocument.Cursor = Cursors.Hand
        btnPrintDocument.CustomImages.Parent = btnPrintDocument
        btnPrintDocument.Enabled = False
        btnPrintDocument.FillColor = System.Drawing.Color.Black
        btnPrintDocument.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnPrintDocument.ForeColor = System.Drawing.Color.White
        btnPrintDocument.HoverState.FillColor = System.Drawing.Color.DimGray
        btnPrintDocument.HoverState.ForeColor = System.Drawing.Color.White
        btnPrintDocument.HoverState.Parent = btnPrintDocument
        btnPrintDocument.Location = New System.Drawing.Point(208, 382)
        btnPrintDocument.Name = "btnPrintDocument"
        btnPrintDocument.ShadowDecoration.Parent = btnPrintDocument
        btnPrintDocument.Size = New System.Drawing.Size(123, 45)
        btnPrintDocument.TabIndex = 15
        btnPrintDocument.Text = "Štampaj"
        '
        'tbHektolitar
        '
        tbHektolitar.Animated = True
        tbHektolitar.BorderThickness = 0
        tbHektolitar.Cursor = Cursors.IBeam
        tbHektolitar.DefaultText = "0"
        tbHektolitar.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbHektolitar.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbHektolitar.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbHektolitar.DisabledState.Parent = tbHektolitar
        tbHektolitar.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbHektolitar.FillColor = System.Drawing.Color.Silver
        tbHektolitar.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbHektolitar.FocusedState.Parent = tbHektolitar
        tbHektolitar.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbHektolitar.ForeColor = System.Drawing.Color.Black
        tbHektolitar.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbHektolitar.HoverState.Parent = tbHektolitar
        tbHektolitar.Location = New System.Drawing.Point(381, 129)
        tbHektolitar.Margin = New Padding(4, 5, 4, 5)
        tbHektolitar.Name = "tbHektolitar"
        tbHektolitar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbHektolitar.PlaceholderText = ""
        tbHektolitar.SelectedText = ""
        tbHektolitar.SelectionStart = 1
        tbHektolitar.ShadowDecoration.Parent = tbHektolitar
        tbHektolitar.Size = New System.Drawing.Size(60, 35)
        tbHektolitar.TabIndex = 38
        tbHektolitar.Tag = "NumberInputs"
        tbHektolitar.TextAlign = HorizontalAlignment.Center
        '
        'lblHektolitar
        '
        lblHektolitar.AutoSize = True
        lblHektolitar.BackColor = System.Drawing.Color.Transparent
        lblHektolitar.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblHektolitar.ForeColor = System.Drawing.Color.White
        lblHektolitar.Location = New System.Drawing.Point(377, 105)
        lblHektolitar.Name = "lblHektolitar"
        lblHektolitar.Size = New System.Drawing.Size(83, 21)
        lblHektolitar.TabIndex = 37
        lblHektolitar.Text = "Hektolitar"
        '
        'tbPrimesa
        '
        tbPrimesa.Animated = True
        tbPrimesa.BorderThickness = 0
        tbPrimesa.Cursor = Cursors.IBeam
        tbPrimesa.DefaultText = "0"
        tbPrimesa.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbPrimesa.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbPrimesa.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbPrimesa.DisabledState.Parent = tbPrimesa
        tbPrimesa.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbPrimesa.FillColor = System.Drawing.Color.Silver
        tbPrimesa.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbPrimesa.FocusedState.Parent = tbPrimesa
        tbPrimesa.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbPrimesa.ForeColor = System.Drawing.Color.Black
        tbPrimesa.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbPrimesa.HoverState.Parent = tbPrimesa
        tbPrimesa.Location = New System.Drawing.Point(298, 129)
        tbPrimesa.Margin = New Padding(4, 5, 4, 5)
        tbPrimesa.Name = "tbPrimesa"
        tbPrimesa.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbPrimesa.PlaceholderText = ""
        tbPrimesa.SelectedText = ""
        tbPrimesa.SelectionStart = 1
        tbPrimesa.ShadowDecoration.Parent = tbPrimesa
        tbPrimesa.Size = New System.Drawing.Size(60, 35)
        tbPrimesa.TabIndex = 36
        tbPrimesa.Tag = "NumberInputs"
        tbPrimesa.TextAlign = HorizontalAlignment.Center
        '
        'tbVlaga
        '
        tbVlaga.Animated = True
        tbVlaga.BackColor = System.Drawing.Color.Silver
        tbVlaga.BorderThickness = 0
        tbVlaga.Cursor = Cursors.IBeam
        tbVlaga.DefaultText = "0"
        tbVlaga.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbVlaga.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbVlaga.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbVlaga.DisabledState.Parent = tbVlaga
        tbVlaga.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbVlaga.FillColor = System.Drawing.Color.Silver
        tbVlaga.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbVlaga.FocusedState.Parent = tbVlaga
        tbVlaga.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbVlaga.ForeColor = System.Drawing.Color.Black
        tbVlaga.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbVlaga.HoverState.Parent = tbVlaga
        tbVlaga.Location = New System.Drawing.Point(215, 129)
        tbVlaga.Margin = New Padding(4, 5, 4, 5)
        tbVlaga.Name = "tbVlaga"
        tbVlaga.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbVlaga.PlaceholderText = ""
        tbVlaga.SelectedText = ""
        tbVlaga.SelectionStart = 1
        tbVlaga.ShadowDecoration.Parent = tbVlaga
        tbVlaga.Size = New System.Drawing.Size(60, 35)
        tbVlaga.TabIndex = 35
        tbVlaga.Tag = "NumberInputs"
        tbVlaga.TextAlign = HorizontalAlignment.Center
        '
        'tbAflatox
        '
        tbAflatox.Animated = True
        tbAflatox.BorderThickness = 0
        tbAflatox.Cursor = Cursors.IBeam
        tbAflatox.DefaultText = "0"
        tbAflatox.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbAflatox.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbAflatox.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbAflatox.DisabledState.Parent = tbAflatox
        tbAflatox.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbAflatox.FillColor = System.Drawing.Color.Silver
        tbAflatox.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbAflatox.FocusedState.Parent = tbAflatox
        tbAflatox.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbAflatox.ForeColor = System.Drawing.Color.Black
        tbAflatox.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbAflatox.HoverState.Parent = tbAflatox
        tbAflatox.Location = New System.Drawing.Point(464, 129)
        tbAflatox.Margin = New Padding(4, 5, 4, 5)
        tbAflatox.Name = "tbAflatox"
        tbAflatox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbAflatox.PlaceholderText = ""
        tbAflatox.SelectedText = ""
        tbAflatox.SelectionStart = 1
        tbAflatox.ShadowDecoration.Parent = tbAflatox
        tbAflatox.Size = New System.Drawing.Size(60, 35)
        tbAflatox.TabIndex = 34
        tbAflatox.Tag = "NumberInputs"
        tbAflatox.TextAlign = HorizontalAlignment.Center
        '
        'tbTemperatura
        '
        tbTemperatura.Animated = True
        tbTemperatura.Cursor = Cursors.IBeam
        tbTemperatura.DefaultText = "0"
        tbTemperatura.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbTemperatura.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbTemperatura.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbTemperatura.DisabledState.Parent = tbTemperatura
        tbTemperatura.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbTemperatura.FillColor = System.Drawing.Color.Silver
        tbTemperatura.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbTemperatura.FocusedState.Parent = tbTemperatura
        tbTemperatura.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        tbTemperatura.ForeColor = System.Drawing.Color.Black
        tbTemperatura.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbTemperatura.HoverState.Parent = tbTemperatura
        tbTemperatura.Location = New System.Drawing.Point(215, 191)
        tbTemperatura.Margin = New Padding(4, 5, 4, 5)
        tbTemperatura.Name = "tbTemperatura"
        tbTemperatura.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbTemperatura.PlaceholderText = ""
        tbTemperatura.SelectedText = ""
        tbTemperatura.SelectionStart = 1
        tbTemperatura.ShadowDecoration.Parent = tbTemperatura
        tbTemperatura.Size = New System.Drawing.Size(60, 35)
        tbTemperatura.TabIndex = 33
        tbTemperatura.Tag = "NumberInputs"
        tbTemperatura.TextAlign = HorizontalAlignment.Center
        '
        'lblTemperature
        '
        lblTemperature.AutoSize = True
        lblTemperature.BackColor = System.Drawing.Color.Transparent
        lblTemperature.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTemperature.ForeColor = System.Drawing.Color.White
        lblTemperature.Location = New System.Drawing.Point(210, 169)
        lblTemperature.Name = "lblTemperature"
        lblTemperature.Size = New System.Drawing.Size(102, 21)
        lblTemperature.TabIndex = 32
        lblTemperature.Text = "Temperatura"
        '
        'lblVlaga
        '
        lblVlaga.AutoSize = True
        lblVlaga.BackColor = System.Drawing.Color.Transparent
        lblVlaga.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblVlaga.ForeColor = System.Drawing.Color.White
        lblVlaga.Location = New System.Drawing.Point(220, 103)
        lblVlaga.Name = "lblVlaga"
        lblVlaga.Size = New System.Drawing.Size(50, 21)
        lblVlaga.TabIndex = 31
        lblVlaga.Text = "Vlaga"
        '
        'lblPrimesa
        '
        lblPrimesa.AutoSize = True
        lblPrimesa.BackColor = System.Drawing.Color.Transparent
        lblPrimesa.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblPrimesa.ForeColor = System.Drawing.Color.White
        lblPrimesa.Location = New System.Drawing.Point(294, 105)
        lblPrimesa.Name = "lblPrimesa"
        lblPrimesa.Size = New System.Drawing.Size(67, 21)
        lblPrimesa.TabIndex = 30
        lblPrimesa.Text = "Primesa"
        '
        'lblAflatox
        '
        lblAflatox.AutoSize = True
        lblAflatox.BackColor = System.Drawing.Color.Transparent
        lblAflatox.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblAflatox.ForeColor = System.Drawing.Color.White
        lblAflatox.Location = New System.Drawing.Point(460, 106)
        lblAflatox.Name = "lblAflatox"
        lblAflatox.Size = New System.Drawing.Size(76, 21)
        lblAflatox.TabIndex = 29
        lblAflatox.Text = "Aflatoxin"
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.White
        Label11.Location = New System.Drawing.Point(0, 230)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(90, 21)
        Label11.TabIndex = 24
        Label11.Text = "Napomena"
        '
        'tbNapomena
        '
        tbNapomena.BorderColor = System.Drawing.Color.DimGray
        tbNapomena.Cursor = Cursors.IBeam
        tbNapomena.DefaultText = ""
        tbNapomena.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        tbNapomena.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        tbNapomena.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbNapomena.DisabledState.Parent = tbNapomena
        tbNapomena.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        tbNapomena.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        tbNapomena.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbNapomena.FocusedState.Parent = tbNapomena
        tbNapomena.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        tbNapomena.ForeColor = System.Drawing.Color.White
        tbNapomena.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        tbNapomena.HoverState.Parent = tbNapomena
        tbNapomena.Location = New System.Drawing.Point(3, 256)
        tbNapomena.Margin = New Padding(4, 5, 4, 5)
        tbNapomena.Multiline = True
        tbNapomena.Name = "tbNapomena"
        tbNapomena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        tbNapomena.PlaceholderText = ""
        tbNapomena.SelectedText = ""
        tbNapomena.ShadowDecoration.Parent = tbNapomena
        tbNapomena.Size = New System.Drawing.Size(326, 120)
        tbNapomena.TabIndex = 23
        '
        'cbIsEmptyMeasure
        '
        cbIsEmptyMeasure.AutoSize = True
        cbIsEmptyMeasure.BackColor = System.Drawing.Color.Transparent
        cbIsEmptyMeasure.CheckedState.BorderColor = System.Drawing.Color.Yellow
        cbIsEmptyMeasure.CheckedState.BorderRadius = 2
        cbIsEmptyMeasure.CheckedState.BorderThickness = 0
        cbIsEmptyMeasure.CheckedState.FillColor = System.Drawing.Color.Yellow
        cbIsEmptyMeasure.CheckMarkColor = System.Drawing.Color.Black
        cbIsEmptyMeasure.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cbIsEmptyMeasure.ForeColor = System.Drawing.Color.White
        cbIsEmptyMeasure.Location = New System.Drawing.Point(342, 67)
        cbIsEmptyMeasure.Name = "cbIsEmptyMeasure"
        cbIsEmptyMeasure.Size = New System.Drawing.Size(140, 25)
        cbIsEmptyMeasure.TabIndex = 20
        cbIsEmptyMeasure.Text = "Prazan merenje"
        cbIsEmptyMeasure.UncheckedState.BorderColor = System.Drawing.Color.Black
        cbIsEmptyMeasure.UncheckedState.BorderRadius = 2
        cbIsEmptyMeasure.UncheckedState.BorderThickness = 0
        cbIsEmptyMeasure.UncheckedState.FillColor = System.Drawing.Color.Black
        cbIsEmptyMeasure.UseVisualStyleBackColor = False
        cbIsEmptyMeasure.Visible = False
        '
        'btnSendWeightData
        '
        btnSendWeightData.AccessibleRole = AccessibleRole.None
        btnSendWeightData.BackColor = System.Drawing.Color.Transparent
        btnSendWeightData.BorderColor = System.Drawing.Color.Transparent
        btnSendWeightData.BorderRadius = 5
        btnSendWeightData.CheckedState.Parent = btnSendWeightData
        btnSendWeightData.Cursor = Cursors.Hand
        btnSendWeightData.CustomImages.Parent = btnSendWeightData
        btnSendWeightData.FillColor = System.Drawing.Color.Black
        btnSendWeightData.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSendWeightData.ForeColor = System.Drawing.Color.White
        btnSendWeightData.HoverState.FillColor = System.Drawing.Color.DimGray
        btnSendWeightData.HoverState.ForeColor = System.Drawing.Color.White
        btnSendWeightData.HoverState.Parent = btnSendWeightData
        btnSendWeightData.Location = New System.Drawing.Point(9, 382)
        btnSendWeightData.Name = "btnSendWeightData"
        btnSendWeightData.ShadowDecoration.Parent = btnSendWeightData
        btnSendWeightData.Size = New System.Drawing.Size(188, 45)
        btnSendWeightData.TabIndex = 14
        btnSendWeightData.Text = "Evidentiraj merenje"
        '
        'slbLicensePlate
        '
        slbLicensePlate.AutoSize = True
        slbLicensePlate.BackColor = System.Drawing.Color.Transparent
        slbLicensePlate.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
