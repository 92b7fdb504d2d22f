Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeProductsAndPartnersTabs()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tbAflatoxControl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cbTemperature.Animated = True
        Me.cbTemperature.AutoSize = True
        Me.cbTemperature.BackColor = System.Drawing.Color.Transparent
        Me.cbTemperature.CheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbTemperature.CheckedState.BorderRadius = 2
        Me.cbTemperature.CheckedState.BorderThickness = 0
        Me.cbTemperature.CheckedState.FillColor = System.Drawing.Color.White
        Me.cbTemperature.CheckMarkColor = System.Drawing.Color.Black
        Me.cbTemperature.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTemperature.ForeColor = System.Drawing.Color.White
        Me.cbTemperature.Location = New System.Drawing.Point(249, 55)
        Me.cbTemperature.Name = "cbTemperature"
        Me.cbTemperature.Size = New System.Drawing.Size(104, 21)
        Me.cbTemperature.TabIndex = 20
        Me.cbTemperature.Text = "Temperatura"
        Me.cbTemperature.UncheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbTemperature.UncheckedState.BorderRadius = 2
        Me.cbTemperature.UncheckedState.BorderThickness = 2
        Me.cbTemperature.UncheckedState.FillColor = System.Drawing.Color.Black
        Me.cbTemperature.UseVisualStyleBackColor = False
        '
        'cbVlaga
        '
        Me.cbVlaga.Animated = True
        Me.cbVlaga.AutoSize = True
        Me.cbVlaga.BackColor = System.Drawing.Color.Transparent
        Me.cbVlaga.CheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbVlaga.CheckedState.BorderRadius = 2
        Me.cbVlaga.CheckedState.BorderThickness = 0
        Me.cbVlaga.CheckedState.FillColor = System.Drawing.Color.White
        Me.cbVlaga.CheckMarkColor = System.Drawing.Color.Black
        Me.cbVlaga.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVlaga.ForeColor = System.Drawing.Color.White
        Me.cbVlaga.Location = New System.Drawing.Point(91, 56)
        Me.cbVlaga.Name = "cbVlaga"
        Me.cbVlaga.Size = New System.Drawing.Size(60, 21)
        Me.cbVlaga.TabIndex = 19
        Me.cbVlaga.Text = "Vlaga"
        Me.cbVlaga.UncheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbVlaga.UncheckedState.BorderRadius = 2
        Me.cbVlaga.UncheckedState.BorderThickness = 2
        Me.cbVlaga.UncheckedState.FillColor = System.Drawing.Color.Black
        Me.cbVlaga.UseVisualStyleBackColor = False
        '
        'cbPrimesa
        '
        Me.cbPrimesa.Animated = True
        Me.cbPrimesa.AutoSize = True
        Me.cbPrimesa.BackColor = System.Drawing.Color.Transparent
        Me.cbPrimesa.CheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbPrimesa.CheckedState.BorderRadius = 2
        Me.cbPrimesa.CheckedState.BorderThickness = 0
        Me.cbPrimesa.CheckedState.FillColor = System.Drawing.Color.White
        Me.cbPrimesa.CheckMarkColor = System.Drawing.Color.Black
        Me.cbPrimesa.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrimesa.ForeColor = System.Drawing.Color.White
        Me.cbPrimesa.Location = New System.Drawing.Point(175, 56)
        Me.cbPrimesa.Name = "cbPrimesa"
        Me.cbPrimesa.Size = New System.Drawing.Size(75, 21)
        Me.cbPrimesa.TabIndex = 18
        Me.cbPrimesa.Text = "Primesa"
        Me.cbPrimesa.UncheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbPrimesa.UncheckedState.BorderRadius = 2
        Me.cbPrimesa.UncheckedState.BorderThickness = 2
        Me.cbPrimesa.UncheckedState.FillColor = System.Drawing.Color.Black
        Me.cbPrimesa.UseVisualStyleBackColor = False
        '
        'cbAflatoxin
        '
        Me.cbAflatoxin.Animated = True
        Me.cbAflatoxin.AutoSize = True
        Me.cbAflatoxin.BackColor = System.Drawing.Color.Transparent
        Me.cbAflatoxin.CheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbAflatoxin.CheckedState.BorderRadius = 2
        Me.cbAflatoxin.CheckedState.BorderThickness = 0
        Me.cbAflatoxin.CheckedState.FillColor = System.Drawing.Color.White
        Me.cbAflatoxin.CheckMarkColor = System.Drawing.Color.Black
        Me.cbAflatoxin.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAflatoxin.ForeColor = System.Drawing.Color.White
        Me.cbAflatoxin.Location = New System.Drawing.Point(9, 56)
        Me.cbAflatoxin.Name = "cbAflatoxin"
        Me.cbAflatoxin.Size = New System.Drawing.Size(81, 21)
        Me.cbAflatoxin.TabIndex = 17
        Me.cbAflatoxin.Text = "Aflatoxin"
        Me.cbAflatoxin.UncheckedState.BorderColor = System.Drawing.Color.Black
        Me.cbAflatoxin.UncheckedState.BorderRadius = 2
        Me.cbAflatoxin.UncheckedState.BorderThickness = 2
        Me.cbAflatoxin.UncheckedState.FillColor = System.Drawing.Color.Black
        Me.cbAflatoxin.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(6, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Šifra"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(89, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Naziv"
        '
        'tbProductId
        '
        Me.tbProductId.Animated = True
        Me.tbProductId.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbProductId.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbProductId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbProductId.DefaultText = ""
        Me.tbProductId.DisabledState.BorderColor = System.Drawing.Color.Transparent
        Me.tbProductId.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbProductId.DisabledState.ForeColor = System.Drawing.Color.White
        Me.tbProductId.DisabledState.Parent = Me.tbProductId
        Me.tbProductId.DisabledState.PlaceholderForeColor = System.Drawing.Color.White
        Me.tbProductId.Enabled = False
        Me.tbProductId.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbProductId.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbProductId.FocusedState.Parent = Me.tbProductId
        Me.tbProductId.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbProductId.ForeColor = System.Drawing.Color.White
        Me.tbProductId.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbProductId.HoverState.Parent = Me.tbProductId
        Me.tbProductId.Location = New System.Drawing.Point(9, 21)
        Me.tbProductId.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbProductId.Name = "tbProductId"
        Me.tbProductId.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbProductId.PlaceholderForeColor = System.Drawing.Color.White
        Me.tbProductId.PlaceholderText = ""
        Me.tbProductId.SelectedText = ""
        Me.tbProductId.ShadowDecoration.Parent = Me.tbProductId
        Me.tbProductId.Size = New System.Drawing.Size(60, 35)
        Me.tbProductId.TabIndex = 0
        Me.tbProductId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbNewProductName
        '
        Me.tbNewProductName.Animated = True
        Me.tbNewProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewProductName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewProductName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbNewProductName.DefaultText = ""
        Me.tbNewProductName.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbNewProductName.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbNewProductName.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewProductName.DisabledState.Parent = Me.tbNewProductName
        Me.tbNewProductName.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewProductName.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewProductName.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewProductName.FocusedState.Parent = Me.tbNewProductName
        Me.tbNewProductName.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbNewProductName.ForeColor = System.Drawing.Color.White
        Me.tbNewProductName.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewProductName.HoverState.Parent = Me.tbNewProductName
        Me.tbNewProductName.Location = New System.Drawing.Point(91, 20)
        Me.tbNewProductName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbNewProductName.Name = "tbNewProductName"
        Me.tbNewProductName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbNewProductName.PlaceholderText = ""
        Me.tbNewProductName.SelectedText = ""
        Me.tbNewProductName.ShadowDecoration.Parent = Me.tbNewProductName
        Me.tbNewProductName.Size = New System.Drawing.Size(186, 36)
        Me.tbNewProductName.TabIndex = 1
        '
        'adgProducts
        '
        Me.adgProducts.AllowUserToAddRows = False
        Me.adgProducts.AllowUserToDeleteRows = False
        Me.adgProducts.AllowUserToResizeRows = False
        Me.adgProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.adgProducts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.adgProducts.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.adgProducts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.adgProducts.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.adgProducts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.adgProducts.ColumnHeadersHeight = 60
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.adgProducts.DefaultCellStyle = DataGridViewCellStyle9
        Me.adgProducts.FilterAndSortEnabled = False
        Me.adgProducts.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgProducts.GridColor = System.Drawing.Color.DimGray
        Me.adgProducts.Location = New System.Drawing.Point(0, 220)
        Me.adgProducts.MultiSelect = False
        Me.adgProducts.Name = "adgProducts"
        Me.adgProducts.ReadOnly = True
        Me.adgProducts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.adgProducts.RowHeadersVisible = False
        Me.adgProducts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.adgProducts.Size = New System.Drawing.Size(777, 363)
        Me.adgProducts.SortStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgProducts.TabIndex = 9999
        '
        'btnDeleteProduct
        '
        Me.btnDeleteProduct.BorderRadius = 10
        Me.btnDeleteProduct.CheckedState.Parent = Me.btnDeleteProduct
        Me.btnDeleteProduct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeleteProduct.CustomImages.Parent = Me.btnDeleteProduct
        Me.btnDeleteProduct.Enabled = False
        Me.btnDeleteProduct.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteProduct.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteProduct.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteProduct.HoverState.Parent = Me.btnDeleteProduct
        Me.btnDeleteProduct.Image = My.Resources.Resources.trash_solid
        Me.btnDeleteProduct.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnDeleteProduct.Location = New System.Drawing.Point(326, 165)
        Me.btnDeleteProduct.Name = "btnDeleteProduct"
        Me.btnDeleteProduct.ShadowDecoration.Parent = Me.btnDeleteProduct
        Me.btnDeleteProduct.Size = New System.Drawing.Size(87, 45)
        Me.btnDeleteProduct.TabIndex = 15
        Me.btnDeleteProduct.Text = "Brisanje"
        '
        'btnCloseEdit
        '
        Me.btnCloseEdit.BorderRadius = 10
        Me.btnCloseEdit.CheckedState.Parent = Me.btnCloseEdit
        Me.btnCloseEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCloseEdit.CustomImages.Parent = Me.btnCloseEdit
        Me.btnCloseEdit.FillColor = System.Drawing.Color.Yellow
        Me.btnCloseEdit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseEdit.ForeColor = System.Drawing.Color.Black
        Me.btnCloseEdit.HoverState.Parent = Me.btnCloseEdit
        Me.btnCloseEdit.Image = My.Resources.Resources.xmark_solid
        Me.btnCloseEdit.ImageSize = New System.Drawing.Size(10, 12)
        Me.btnCloseEdit.Location = New System.Drawing.Point(209, 165)
        Me.btnCloseEdit.Name = "btnCloseEdit"
        Me.btnCloseEdit.ShadowDecoration.Parent = Me.btnCloseEdit
        Me.btnCloseEdit.Size = New System.Drawing.Size(87, 45)
        Me.btnCloseEdit.TabIndex = 14
        Me.btnCloseEdit.Text = "Odustani"
        '
        'btnUpdateProduct
        '
        Me.btnUpdateProduct.BorderRadius = 10
        Me.btnUpdateProduct.CheckedState.Parent = Me.btnUpdateProduct
        Me.btnUpdateProduct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateProduct.CustomImages.Parent = Me.btnUpdateProduct
        Me.btnUpdateProduct.FillColor = System.Drawing.Color.Yellow
        Me.btnUpdateProduct.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateProduct.ForeColor = System.Drawing.Color.Black
        Me.btnUpdateProduct.HoverState.Parent = Me.btnUpdateProduct
        Me.btnUpdateProduct.Image = My.Resources.Resources.rotate_solid
        Me.btnUpdateProduct.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnUpdateProduct.Location = New System.Drawing.Point(116, 165)
        Me.btnUpdateProduct.Name = "btnUpdateProduct"
        Me.btnUpdateProduct.ShadowDecoration.Parent = Me.btnUpdateProduct
        Me.btnUpdateProduct.Size = New System.Drawing.Size(87, 45)
        Me.btnUpdateProduct.TabIndex = 13
        Me.btnUpdateProduct.Text = "Izmena"
        '
        'btnUploadProduct
        '
        Me.btnUploadProduct.BorderRadius = 10
        Me.btnUploadProduct.CheckedState.Parent = Me.btnUploadProduct
        Me.btnUploadProduct.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUploadProduct.CustomImages.Parent = Me.btnUploadProduct
        Me.btnUploadProduct.FillColor = System.Drawing.Color.Green
        Me.btnUploadProduct.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUploadProduct.ForeColor = System.Drawing.Color.Black
        Me.btnUploadProduct.HoverState.Parent = Me.btnUploadProduct
        Me.btnUploadProduct.Image = My.Resources.Resources.upload_solid
        Me.btnUploadProduct.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnUploadProduct.Location = New System.Drawing.Point(11, 165)
        Me.btnUploadProduct.Name = "btnUploadProduct"
        Me.btnUploadProduct.ShadowDecoration.Parent = Me.btnUploadProduct
        Me.btnUploadProduct.Size = New System.Drawing.Size(99, 45)
        Me.btnUploadProduct.TabIndex = 12
        Me.btnUploadProduct.Text = "Unos"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtParnterPIB)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.tbPartnerBrojGazdinstva)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.tbPartnerJmbg)
        Me.TabPage2.Controls.Add(Me.lblTelefon)
        Me.TabPage2.Controls.Add(Me.tbPartnerPhone)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.tbPartnerId)
        Me.TabPage2.Controls.Add(Me.tbNewPartner)
        Me.TabPage2.Controls.Add(Me.adgPartners)
        Me.TabPage2.Controls.Add(Me.btnDeletePartner)
        Me.TabPage2.Controls.Add(Me.btnClosePartnerEdit)
        Me.TabPage2.Controls.Add(Me.btnUpdatePartner)
        Me.TabPage2.Controls.Add(Me.btnUploadPartner)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(777, 583)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Partnerok"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(553, 131)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(29, 17)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "PIB"
        '
        'txtParnterPIB
        '
        Me.txtParnterPIB.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.txtParnterPIB.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.txtParnterPIB.BorderRadius = 5
        Me.txtParnterPIB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParnterPIB.DefaultText = ""
        Me.txtParnterPIB.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.txtParnterPIB.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.txtParnterPIB.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtParnterPIB.DisabledState.Parent = Me.txtParnterPIB
        Me.txtParnterPIB.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtParnterPIB.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.txtParnterPIB.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtParnterPIB.FocusedState.Parent = Me.txtParnterPIB
        Me.txtParnterPIB.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtParnterPIB.ForeColor = System.Drawing.Color.White
        Me.txtParnterPIB.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtParnterPIB.HoverState.Parent = Me.txtParnterPIB
        Me.txtParnterPIB.Location = New System.Drawing.Point(556, 153)
        Me.txtParnterPIB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtParnterPIB.Name = "txtParnterPIB"
        Me.txtParnterPIB.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtParnterPIB.PlaceholderText = ""
        Me.txtParnterPIB.SelectedText = ""
        Me.txtParnterPIB.ShadowDecoration.Parent = Me.txtParnterPIB
        Me.txtParnterPIB.Size = New System.Drawing.Size(200, 36)
        Me.txtParnterPIB.TabIndex = 28
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(553, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 17)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Broj gazdinstva"
        '
        'tbPartnerBrojGazdinstva
        '
        Me.tbPartnerBrojGazdinstva.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.BorderRadius = 5
        Me.tbPartnerBrojGazdinstva.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPartnerBrojGazdinstva.DefaultText = ""
        Me.tbPartnerBrojGazdinstva.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.DisabledState.Parent = Me.tbPartnerBrojGazdinstva
        Me.tbPartnerBrojGazdinstva.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.FocusedState.Parent = Me.tbPartnerBrojGazdinstva
        Me.tbPartnerBrojGazdinstva.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbPartnerBrojGazdinstva.ForeColor = System.Drawing.Color.White
        Me.tbPartnerBrojGazdinstva.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerBrojGazdinstva.HoverState.Parent = Me.tbPartnerBrojGazdinstva
        Me.tbPartnerBrojGazdinstva.Location = New System.Drawing.Point(556, 90)
        Me.tbPartnerBrojGazdinstva.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbPartnerBrojGazdinstva.Name = "tbPartnerBrojGazdinstva"
        Me.tbPartnerBrojGazdinstva.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbPartnerBrojGazdinstva.PlaceholderText = ""
        Me.tbPartnerBrojGazdinstva.SelectedText = ""
        Me.tbPartnerBrojGazdinstva.ShadowDecoration.Parent = Me.tbPartnerBrojGazdinstva
        Me.tbPartnerBrojGazdinstva.Size = New System.Drawing.Size(200, 36)
        Me.tbPartnerBrojGazdinstva.TabIndex = 26
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(553, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 17)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "JMBG"
        '
        'tbPartnerJmbg
        '
        Me.tbPartnerJmbg.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerJmbg.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerJmbg.BorderRadius = 5
        Me.tbPartnerJmbg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPartnerJmbg.DefaultText = ""
        Me.tbPartnerJmbg.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbPartnerJmbg.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbPartnerJmbg.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerJmbg.DisabledState.Parent = Me.tbPartnerJmbg
        Me.tbPartnerJmbg.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerJmbg.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerJmbg.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerJmbg.FocusedState.Parent = Me.tbPartnerJmbg
        Me.tbPartnerJmbg.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbPartnerJmbg.ForeColor = System.Drawing.Color.White
        Me.tbPartnerJmbg.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerJmbg.HoverState.Parent = Me.tbPartnerJmbg
        Me.tbPartnerJmbg.Location = New System.Drawing.Point(556, 30)
        Me.tbPartnerJmbg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbPartnerJmbg.Name = "tbPartnerJmbg"
        Me.tbPartnerJmbg.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbPartnerJmbg.PlaceholderText = ""
        Me.tbPartnerJmbg.SelectedText = ""
        Me.tbPartnerJmbg.ShadowDecoration.Parent = Me.tbPartnerJmbg
        Me.tbPartnerJmbg.Size = New System.Drawing.Size(200, 36)
        Me.tbPartnerJmbg.TabIndex = 24
        '
        'lblTelefon
        '
        Me.lblTelefon.AutoSize = True
        Me.lblTelefon.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTelefon.ForeColor = System.Drawing.Color.White
        Me.lblTelefon.Location = New System.Drawing.Point(332, 7)
        Me.lblTelefon.Name = "lblTelefon"
        Me.lblTelefon.Size = New System.Drawing.Size(56, 17)
        Me.lblTelefon.TabIndex = 23
        Me.lblTelefon.Text = "Telefon"
        '
        'tbPartnerPhone
        '
        Me.tbPartnerPhone.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerPhone.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerPhone.BorderRadius = 5
        Me.tbPartnerPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPartnerPhone.DefaultText = ""
        Me.tbPartnerPhone.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbPartnerPhone.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbPartnerPhone.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerPhone.DisabledState.Parent = Me.tbPartnerPhone
        Me.tbPartnerPhone.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerPhone.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerPhone.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerPhone.FocusedState.Parent = Me.tbPartnerPhone
        Me.tbPartnerPhone.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbPartnerPhone.ForeColor = System.Drawing.Color.White
        Me.tbPartnerPhone.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerPhone.HoverState.Parent = Me.tbPartnerPhone
        Me.tbPartnerPhone.Location = New System.Drawing.Point(336, 30)
        Me.tbPartnerPhone.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbPartnerPhone.Name = "tbPartnerPhone"
        Me.tbPartnerPhone.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbPartnerPhone.PlaceholderText = ""
        Me.tbPartnerPhone.SelectedText = ""
        Me.tbPartnerPhone.ShadowDecoration.Parent = Me.tbPartnerPhone
        Me.tbPartnerPhone.Size = New System.Drawing.Size(200, 36)
        Me.tbPartnerPhone.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(110, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Naziv"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(7, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Šifra"
        '
        'tbPartnerId
        '
        Me.tbPartnerId.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerId.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerId.BorderRadius = 5
        Me.tbPartnerId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbPartnerId.DefaultText = ""
        Me.tbPartnerId.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbPartnerId.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbPartnerId.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerId.DisabledState.Parent = Me.tbPartnerId
        Me.tbPartnerId.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbPartnerId.Enabled = False
        Me.tbPartnerId.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPartnerId.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerId.FocusedState.Parent = Me.tbPartnerId
        Me.tbPartnerId.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbPartnerId.ForeColor = System.Drawing.Color.White
        Me.tbPartnerId.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbPartnerId.HoverState.Parent = Me.tbPartnerId
        Me.tbPartnerId.Location = New System.Drawing.Point(10, 30)
        Me.tbPartnerId.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbPartnerId.Name = "tbPartnerId"
        Me.tbPartnerId.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbPartnerId.PlaceholderText = ""
        Me.tbPartnerId.SelectedText = ""
        Me.tbPartnerId.ShadowDecoration.Parent = Me.tbPartnerId
        Me.tbPartnerId.Size = New System.Drawing.Size(87, 36)
        Me.tbPartnerId.TabIndex = 19
        '
        'tbNewPartner
        '
        Me.tbNewPartner.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewPartner.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewPartner.BorderRadius = 5
        Me.tbNewPartner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbNewPartner.DefaultText = ""
        Me.tbNewPartner.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbNewPartner.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbNewPartner.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewPartner.DisabledState.Parent = Me.tbNewPartner
        Me.tbNewPartner.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewPartner.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewPartner.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewPartner.FocusedState.Parent = Me.tbNewPartner
        Me.tbNewPartner.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.tbNewPartner.ForeColor = System.Drawing.Color.White
        Me.tbNewPartner.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewPartner.HoverState.Parent = Me.tbNewPartner
        Me.tbNewPartner.Location = New System.Drawing.Point(114, 30)
        Me.tbNewPartner.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbNewPartner.Name = "tbNewPartner"
        Me.tbNewPartner.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbNewPartner.PlaceholderText = ""
        Me.tbNewPartner.SelectedText = ""
        Me.tbNewPartner.ShadowDecoration.Parent = Me.tbNewPartner
        Me.tbNewPartner.Size = New System.Drawing.Size(200, 36)
        Me.tbNewPartner.TabIndex = 3
        '
        'adgPartners
        '
        Me.adgPartners.AllowUserToAddRows = False
        Me.adgPartners.AllowUserToDeleteRows = False
        Me.adgPartners.AllowUserToResizeRows = False
        Me.adgPartners.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.adgPartners.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.adgPartners.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.adgPartners.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.adgPartners.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.adgPartners.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.adgPartners.ColumnHeadersHeight = 30
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DimGray
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.adgPartners.DefaultCellStyle = DataGridViewCellStyle7
        Me.adgPartners.FilterAndSortEnabled = True
        Me.adgPartners.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgPartners.GridColor = System.Drawing.Color.DimGray
        Me.adgPartners.Location = New System.Drawing.Point(0, 192)
        Me.adgPartners.MultiSelect = False
        Me.adgPartners.Name = "adgPartners"
        Me.adgPartners.ReadOnly = True
        Me.adgPartners.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.adgPartners.RowHeadersVisible = False
        Me.adgPartners.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.adgPartners.Size = New System.Drawing.Size(777, 398)
        Me.adgPartners.SortStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgPartners.TabIndex = 2
        '
        'btnDeletePartner
        '
        Me.btnDeletePartner.BorderRadius = 10
        Me.btnDeletePartner.CheckedState.Parent = Me.btnDeletePartner
        Me.btnDeletePartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeletePartner.CustomImages.Parent = Me.btnDeletePartner
        Me.btnDeletePartner.Enabled = False
        Me.btnDeletePartner.FillColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeletePartner.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletePartner.ForeColor = System.Drawing.Color.Black
        Me.btnDeletePartner.HoverState.Parent = Me.btnDeletePartner
        Me.btnDeletePartner.Image = My.Resources.Resources.trash_solid
        Me.btnDeletePartner.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnDeletePartner.Location = New System.Drawing.Point(297, 125)
        Me.btnDeletePartner.Name = "btnDeletePartner"
        Me.btnDeletePartner.ShadowDecoration.Parent = Me.btnDeletePartner
        Me.btnDeletePartner.Size = New System.Drawing.Size(87, 45)
        Me.btnDeletePartner.TabIndex = 18
        Me.btnDeletePartner.Text = "Brisanje"
        '
        'btnClosePartnerEdit
        '
        Me.btnClosePartnerEdit.BorderRadius = 10
        Me.btnClosePartnerEdit.CheckedState.Parent = Me.btnClosePartnerEdit
        Me.btnClosePartnerEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClosePartnerEdit.CustomImages.Parent = Me.btnClosePartnerEdit
        Me.btnClosePartnerEdit.FillColor = System.Drawing.Color.Yellow
        Me.btnClosePartnerEdit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePartnerEdit.ForeColor = System.Drawing.Color.Black
        Me.btnClosePartnerEdit.HoverState.Parent = Me.btnClosePartnerEdit
        Me.btnClosePartnerEdit.Image = My.Resources.Resources.xmark_solid
        Me.btnClosePartnerEdit.ImageSize = New System.Drawing.Size(10, 12)
        Me.btnClosePartnerEdit.Location = New System.Drawing.Point(204, 125)
        Me.btnClosePartnerEdit.Name = "btnClosePartnerEdit"
        Me.btnClosePartnerEdit.ShadowDecoration.Parent = Me.btnClosePartnerEdit
        Me.btnClosePartnerEdit.Size = New System.Drawing.Size(87, 45)
        Me.btnClosePartnerEdit.TabIndex = 17
        Me.btnClosePartnerEdit.Text = "Odustani"
        '
        'btnUpdatePartner
        '
        Me.btnUpdatePartner.BorderRadius = 10
        Me.btnUpdatePartner.CheckedState.Parent = Me.btnUpdatePartner
        Me.btnUpdatePartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdatePartner.CustomImages.Parent = Me.btnUpdatePartner
        Me.btnUpdatePartner.FillColor = System.Drawing.Color.Yellow
        Me.btnUpdatePartner.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdatePartner.ForeColor = System.Drawing.Color.Black
        Me.btnUpdatePartner.HoverState.Parent = Me.btnUpdatePartner
        Me.btnUpdatePartner.Image = My.Resources.Resources.rotate_solid
        Me.btnUpdatePartner.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnUpdatePartner.Location = New System.Drawing.Point(111, 125)
        Me.btnUpdatePartner.Name = "btnUpdatePartner"
        Me.btnUpdatePartner.ShadowDecoration.Parent = Me.btnUpdatePartner
        Me.btnUpdatePartner.Size = New System.Drawing.Size(87, 45)
        Me.btnUpdatePartner.TabIndex = 16
        Me.btnUpdatePartner.Text = "Izmena"
        '
        'btnUploadPartner
        '
        Me.btnUploadPartner.BorderRadius = 10
        Me.btnUploadPartner.CheckedState.Parent = Me.btnUploadPartner
        Me.btnUploadPartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUploadPartner.CustomImages.Parent = Me.btnUploadPartner
        Me.btnUploadPartner.FillColor = System.Drawing.Color.Green
        Me.btnUploadPartner.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUploadPartner.ForeColor = System.Drawing.Color.Black
        Me.btnUploadPartner.HoverState.Parent = Me.btnUploadPartner
        Me.btnUploadPartner.Image = My.Resources.Resources.upload_solid
        Me.btnUploadPartner.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnUploadPartner.Location = New System.Drawing.Point(6, 125)
        Me.btnUploadPartner.Name = "btnUploadPartner"
        Me.btnUploadPartner.ShadowDecoration.Parent = Me.btnUploadPartner
        Me.btnUploadPartner.Size = New System.Drawing.Size(99, 45)
        Me.btnUploadPartner.TabIndex = 15
        Me.btnUploadPartner.Text = "Unos"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.DimGray
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.tbDriverId)
        Me.TabPage3.Controls.Add(Me.tbNewDriver)
        Me.TabPage3.Controls.Add(Me.adgDrivers)
        Me.TabPage3.Controls.Add(Me.btnDeleteDriver)
        Me.TabPage3.Controls.Add(Me.btnCloseDriverEdit)
        Me.TabPage3.Controls.Add(Me.btnUpdateDriver)
        Me.TabPage3.Controls.Add(Me.btnUploadVozac)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(777, 583)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Sofforok"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(110, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 17)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Ime"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(6, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 17)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Šifra"
        '
        'tbDriverId
        '
        Me.tbDriverId.BackColor = System.Drawing.Color.Transparent
        Me.tbDriverId.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbDriverId.BorderRadius = 5
        Me.tbDriverId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbDriverId.DefaultText = ""
        Me.tbDriverId.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbDriverId.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbDriverId.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbDriverId.DisabledState.Parent = Me.tbDriverId
        Me.tbDriverId.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbDriverId.Enabled = False
        Me.tbDriverId.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbDriverId.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbDriverId.FocusedState.Parent = Me.tbDriverId
        Me.tbDriverId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDriverId.ForeColor = System.Drawing.Color.White
        Me.tbDriverId.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbDriverId.HoverState.Parent = Me.tbDriverId
        Me.tbDriverId.Location = New System.Drawing.Point(6, 30)
        Me.tbDriverId.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbDriverId.Name = "tbDriverId"
        Me.tbDriverId.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbDriverId.PlaceholderText = ""
        Me.tbDriverId.SelectedText = ""
        Me.tbDriverId.ShadowDecoration.Parent = Me.tbDriverId
        Me.tbDriverId.Size = New System.Drawing.Size(87, 36)
        Me.tbDriverId.TabIndex = 23
        '
        'tbNewDriver
        '
        Me.tbNewDriver.BackColor = System.Drawing.Color.Transparent
        Me.tbNewDriver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewDriver.BorderRadius = 5
        Me.tbNewDriver.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbNewDriver.DefaultText = ""
        Me.tbNewDriver.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.tbNewDriver.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.tbNewDriver.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewDriver.DisabledState.Parent = Me.tbNewDriver
        Me.tbNewDriver.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.tbNewDriver.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNewDriver.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewDriver.FocusedState.Parent = Me.tbNewDriver
        Me.tbNewDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNewDriver.ForeColor = System.Drawing.Color.White
        Me.tbNewDriver.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbNewDriver.HoverState.Parent = Me.tbNewDriver
        Me.tbNewDriver.Location = New System.Drawing.Point(113, 30)
        Me.tbNewDriver.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbNewDriver.Name = "tbNewDriver"
        Me.tbNewDriver.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.tbNewDriver.PlaceholderText = ""
        Me.tbNewDriver.SelectedText = ""
        Me.tbNewDriver.ShadowDecoration.Parent = Me.tbNewDriver
    End Sub

End Class
