<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class OsnovniPodaci
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblNaziv = New System.Windows.Forms.Label()
        Me.tbNaziv = New System.Windows.Forms.TextBox()
        Me.lblPIB = New System.Windows.Forms.Label()
        Me.tbPIB = New System.Windows.Forms.TextBox()
        Me.lblAdresa = New System.Windows.Forms.Label()
        Me.tbAdresa = New System.Windows.Forms.TextBox()
        Me.lblGrad = New System.Windows.Forms.Label()
        Me.tbGrad = New System.Windows.Forms.TextBox()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.cbComPort = New System.Windows.Forms.ComboBox()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.btnLogo = New Guna.UI2.WinForms.Guna2Button()
        Me.btnSacuvaj = New Guna.UI2.WinForms.Guna2Button()
        Me.ofdLogo = New System.Windows.Forms.OpenFileDialog()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNaziv
        '
        Me.lblNaziv.AutoSize = True
        Me.lblNaziv.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNaziv.ForeColor = System.Drawing.Color.White
        Me.lblNaziv.Location = New System.Drawing.Point(12, 20)
        Me.lblNaziv.Name = "lblNaziv"
        Me.lblNaziv.Size = New System.Drawing.Size(41, 17)
        Me.lblNaziv.TabIndex = 0
        Me.lblNaziv.Text = "Naziv"
        '
        'tbNaziv
        '
        Me.tbNaziv.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbNaziv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbNaziv.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNaziv.ForeColor = System.Drawing.Color.White
        Me.tbNaziv.Location = New System.Drawing.Point(110, 15)
        Me.tbNaziv.MaxLength = 100
        Me.tbNaziv.Name = "tbNaziv"
        Me.tbNaziv.Size = New System.Drawing.Size(290, 27)
        Me.tbNaziv.TabIndex = 1
        '
        'lblPIB
        '
        Me.lblPIB.AutoSize = True
        Me.lblPIB.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPIB.ForeColor = System.Drawing.Color.White
        Me.lblPIB.Location = New System.Drawing.Point(12, 55)
        Me.lblPIB.Name = "lblPIB"
        Me.lblPIB.Size = New System.Drawing.Size(27, 17)
        Me.lblPIB.TabIndex = 2
        Me.lblPIB.Text = "PIB"
        '
        'tbPIB
        '
        Me.tbPIB.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbPIB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbPIB.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPIB.ForeColor = System.Drawing.Color.White
        Me.tbPIB.Location = New System.Drawing.Point(110, 50)
        Me.tbPIB.MaxLength = 100
        Me.tbPIB.Name = "tbPIB"
        Me.tbPIB.Size = New System.Drawing.Size(290, 27)
        Me.tbPIB.TabIndex = 3
        '
        'lblAdresa
        '
        Me.lblAdresa.AutoSize = True
        Me.lblAdresa.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdresa.ForeColor = System.Drawing.Color.White
        Me.lblAdresa.Location = New System.Drawing.Point(12, 90)
        Me.lblAdresa.Name = "lblAdresa"
        Me.lblAdresa.Size = New System.Drawing.Size(50, 17)
        Me.lblAdresa.TabIndex = 4
        Me.lblAdresa.Text = "Adresa"
        '
        'tbAdresa
        '
        Me.tbAdresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbAdresa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbAdresa.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAdresa.ForeColor = System.Drawing.Color.White
        Me.tbAdresa.Location = New System.Drawing.Point(110, 85)
        Me.tbAdresa.MaxLength = 100
        Me.tbAdresa.Name = "tbAdresa"
        Me.tbAdresa.Size = New System.Drawing.Size(290, 27)
        Me.tbAdresa.TabIndex = 5
        '
        'lblGrad
        '
        Me.lblGrad.AutoSize = True
        Me.lblGrad.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrad.ForeColor = System.Drawing.Color.White
        Me.lblGrad.Location = New System.Drawing.Point(12, 125)
        Me.lblGrad.Name = "lblGrad"
        Me.lblGrad.Size = New System.Drawing.Size(35, 17)
        Me.lblGrad.TabIndex = 6
        Me.lblGrad.Text = "Grad"
        '
        'tbGrad
        '
        Me.tbGrad.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.tbGrad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbGrad.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGrad.ForeColor = System.Drawing.Color.White
        Me.tbGrad.Location = New System.Drawing.Point(110, 120)
        Me.tbGrad.MaxLength = 50
        Me.tbGrad.Name = "tbGrad"
        Me.tbGrad.Size = New System.Drawing.Size(290, 27)
        Me.tbGrad.TabIndex = 7
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComPort.ForeColor = System.Drawing.Color.White
        Me.lblComPort.Location = New System.Drawing.Point(12, 160)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(65, 17)
        Me.lblComPort.TabIndex = 8
        Me.lblComPort.Text = "COM port"
        '
        'cbComPort
        '
        Me.cbComPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.cbComPort.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbComPort.ForeColor = System.Drawing.Color.White
        Me.cbComPort.FormattingEnabled = True
        Me.cbComPort.Location = New System.Drawing.Point(110, 155)
        Me.cbComPort.MaxLength = 10
        Me.cbComPort.Name = "cbComPort"
        Me.cbComPort.Size = New System.Drawing.Size(120, 28)
        Me.cbComPort.TabIndex = 9
        '
        'lblLogo
        '
        Me.lblLogo.AutoSize = True
        Me.lblLogo.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogo.ForeColor = System.Drawing.Color.White
        Me.lblLogo.Location = New System.Drawing.Point(12, 195)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(36, 17)
        Me.lblLogo.TabIndex = 10
        Me.lblLogo.Text = "Logo"
        '
        'pbLogo
        '
        Me.pbLogo.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.pbLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLogo.Location = New System.Drawing.Point(110, 190)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(200, 100)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 11
        Me.pbLogo.TabStop = False
        '
        'btnLogo
        '
        Me.btnLogo.BorderRadius = 10
        Me.btnLogo.CheckedState.Parent = Me.btnLogo
        Me.btnLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLogo.CustomImages.Parent = Me.btnLogo
        Me.btnLogo.FillColor = System.Drawing.Color.Yellow
        Me.btnLogo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogo.ForeColor = System.Drawing.Color.Black
        Me.btnLogo.HoverState.Parent = Me.btnLogo
        Me.btnLogo.Location = New System.Drawing.Point(320, 190)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.ShadowDecoration.Parent = Me.btnLogo
        Me.btnLogo.Size = New System.Drawing.Size(80, 36)
        Me.btnLogo.TabIndex = 12
        Me.btnLogo.Text = "Izaberi"
        '
        'btnSacuvaj
        '
        Me.btnSacuvaj.BorderRadius = 10
        Me.btnSacuvaj.CheckedState.Parent = Me.btnSacuvaj
        Me.btnSacuvaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSacuvaj.CustomImages.Parent = Me.btnSacuvaj
        Me.btnSacuvaj.FillColor = System.Drawing.Color.Green
        Me.btnSacuvaj.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSacuvaj.ForeColor = System.Drawing.Color.Black
        Me.btnSacuvaj.HoverState.Parent = Me.btnSacuvaj
        Me.btnSacuvaj.Location = New System.Drawing.Point(300, 305)
        Me.btnSacuvaj.Name = "btnSacuvaj"
        Me.btnSacuvaj.ShadowDecoration.Parent = Me.btnSacuvaj
        Me.btnSacuvaj.Size = New System.Drawing.Size(100, 40)
        Me.btnSacuvaj.TabIndex = 13
        Me.btnSacuvaj.Text = "Sačuvaj"
        '
        'ofdLogo
        '
        Me.ofdLogo.Filter = "Slike|*.png;*.jpg;*.jpeg;*.bmp;*.gif"
        Me.ofdLogo.Title = "Logo"
        '
        'OsnovniPodaci
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(420, 360)
        Me.Controls.Add(Me.btnSacuvaj)
        Me.Controls.Add(Me.btnLogo)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.lblLogo)
        Me.Controls.Add(Me.cbComPort)
        Me.Controls.Add(Me.lblComPort)
        Me.Controls.Add(Me.tbGrad)
        Me.Controls.Add(Me.lblGrad)
        Me.Controls.Add(Me.tbAdresa)
        Me.Controls.Add(Me.lblAdresa)
        Me.Controls.Add(Me.tbPIB)
        Me.Controls.Add(Me.lblPIB)
        Me.Controls.Add(Me.tbNaziv)
        Me.Controls.Add(Me.lblNaziv)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OsnovniPodaci"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Osnovni podaci"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblNaziv As System.Windows.Forms.Label
    Friend WithEvents tbNaziv As System.Windows.Forms.TextBox
    Friend WithEvents lblPIB As System.Windows.Forms.Label
    Friend WithEvents tbPIB As System.Windows.Forms.TextBox
    Friend WithEvents lblAdresa As System.Windows.Forms.Label
    Friend WithEvents tbAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblGrad As System.Windows.Forms.Label
    Friend WithEvents tbGrad As System.Windows.Forms.TextBox
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents cbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogo As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnSacuvaj As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents ofdLogo As System.Windows.Forms.OpenFileDialog
End Class
