<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CurrentMerenje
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Guna2GroupBox7 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Operater = New System.Windows.Forms.Label()
        Me.Guna2GroupBox6 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Vreme = New System.Windows.Forms.Label()
        Me.Guna2GroupBox5 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.TipMerenje = New System.Windows.Forms.Label()
        Me.Guna2GroupBox4 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Roba = New System.Windows.Forms.Label()
        Me.Guna2GroupBox3 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Driver = New System.Windows.Forms.Label()
        Me.Guna2GroupBox2 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.KG = New System.Windows.Forms.Label()
        Me.Guna2GroupBox1 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Partner = New System.Windows.Forms.Label()
        Me.Guna2GroupBox8 = New Guna.UI2.WinForms.Guna2GroupBox()
        Me.Registracija = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Guna2GroupBox7.SuspendLayout()
        Me.Guna2GroupBox6.SuspendLayout()
        Me.Guna2GroupBox5.SuspendLayout()
        Me.Guna2GroupBox4.SuspendLayout()
        Me.Guna2GroupBox3.SuspendLayout()
        Me.Guna2GroupBox2.SuspendLayout()
        Me.Guna2GroupBox1.SuspendLayout()
        Me.Guna2GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Guna2GroupBox8)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox7)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox6)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox5)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox4)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox3)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox2)
        Me.Panel1.Controls.Add(Me.Guna2GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1077, 628)
        Me.Panel1.TabIndex = 0
        '
        'Guna2GroupBox7
        '
        Me.Guna2GroupBox7.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox7.Controls.Add(Me.Operater)
        Me.Guna2GroupBox7.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox7.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox7.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox7.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox7.Location = New System.Drawing.Point(220, 134)
        Me.Guna2GroupBox7.Name = "Guna2GroupBox7"
        Me.Guna2GroupBox7.ShadowDecoration.Parent = Me.Guna2GroupBox7
        Me.Guna2GroupBox7.Size = New System.Drawing.Size(202, 126)
        Me.Guna2GroupBox7.TabIndex = 3
        Me.Guna2GroupBox7.Text = "Operator"
        Me.Guna2GroupBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Operater
        '
        Me.Operater.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Operater.AutoSize = True
        Me.Operater.BackColor = System.Drawing.Color.Transparent
        Me.Operater.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Operater.Location = New System.Drawing.Point(62, 68)
        Me.Operater.Name = "Operater"
        Me.Operater.Size = New System.Drawing.Size(63, 25)
        Me.Operater.TabIndex = 0
        Me.Operater.Text = "Label5"
        Me.Operater.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox6
        '
        Me.Guna2GroupBox6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox6.Controls.Add(Me.Vreme)
        Me.Guna2GroupBox6.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox6.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox6.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox6.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox6.Location = New System.Drawing.Point(12, 134)
        Me.Guna2GroupBox6.Name = "Guna2GroupBox6"
        Me.Guna2GroupBox6.ShadowDecoration.Parent = Me.Guna2GroupBox6
        Me.Guna2GroupBox6.Size = New System.Drawing.Size(202, 126)
        Me.Guna2GroupBox6.TabIndex = 2
        Me.Guna2GroupBox6.Text = "Vreme"
        Me.Guna2GroupBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Vreme
        '
        Me.Vreme.AutoSize = True
        Me.Vreme.BackColor = System.Drawing.Color.Transparent
        Me.Vreme.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Vreme.Location = New System.Drawing.Point(14, 68)
        Me.Vreme.Name = "Vreme"
        Me.Vreme.Size = New System.Drawing.Size(63, 25)
        Me.Vreme.TabIndex = 0
        Me.Vreme.Text = "Label5"
        Me.Vreme.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox5
        '
        Me.Guna2GroupBox5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox5.Controls.Add(Me.TipMerenje)
        Me.Guna2GroupBox5.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox5.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox5.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox5.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox5.Location = New System.Drawing.Point(428, 9)
        Me.Guna2GroupBox5.Name = "Guna2GroupBox5"
        Me.Guna2GroupBox5.ShadowDecoration.Parent = Me.Guna2GroupBox5
        Me.Guna2GroupBox5.Size = New System.Drawing.Size(202, 105)
        Me.Guna2GroupBox5.TabIndex = 1
        Me.Guna2GroupBox5.Text = "Tip Merenje"
        Me.Guna2GroupBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TipMerenje
        '
        Me.TipMerenje.AutoSize = True
        Me.TipMerenje.BackColor = System.Drawing.Color.Transparent
        Me.TipMerenje.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.TipMerenje.Location = New System.Drawing.Point(21, 58)
        Me.TipMerenje.Name = "TipMerenje"
        Me.TipMerenje.Size = New System.Drawing.Size(63, 25)
        Me.TipMerenje.TabIndex = 0
        Me.TipMerenje.Text = "Label5"
        Me.TipMerenje.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox4
        '
        Me.Guna2GroupBox4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox4.Controls.Add(Me.Roba)
        Me.Guna2GroupBox4.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox4.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox4.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox4.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox4.Location = New System.Drawing.Point(220, 9)
        Me.Guna2GroupBox4.Name = "Guna2GroupBox4"
        Me.Guna2GroupBox4.ShadowDecoration.Parent = Me.Guna2GroupBox4
        Me.Guna2GroupBox4.Size = New System.Drawing.Size(202, 105)
        Me.Guna2GroupBox4.TabIndex = 1
        Me.Guna2GroupBox4.Text = "Roba"
        Me.Guna2GroupBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Roba
        '
        Me.Roba.AutoSize = True
        Me.Roba.BackColor = System.Drawing.Color.Transparent
        Me.Roba.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Roba.Location = New System.Drawing.Point(25, 58)
        Me.Roba.Name = "Roba"
        Me.Roba.Size = New System.Drawing.Size(63, 25)
        Me.Roba.TabIndex = 0
        Me.Roba.Text = "Label4"
        Me.Roba.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox3
        '
        Me.Guna2GroupBox3.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox3.Controls.Add(Me.Driver)
        Me.Guna2GroupBox3.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox3.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox3.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox3.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox3.Location = New System.Drawing.Point(636, 9)
        Me.Guna2GroupBox3.Name = "Guna2GroupBox3"
        Me.Guna2GroupBox3.ShadowDecoration.Parent = Me.Guna2GroupBox3
        Me.Guna2GroupBox3.Size = New System.Drawing.Size(202, 105)
        Me.Guna2GroupBox3.TabIndex = 1
        Me.Guna2GroupBox3.Text = "Vozač"
        Me.Guna2GroupBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Driver
        '
        Me.Driver.AutoSize = True
        Me.Driver.BackColor = System.Drawing.Color.Transparent
        Me.Driver.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Driver.Location = New System.Drawing.Point(22, 58)
        Me.Driver.Name = "Driver"
        Me.Driver.Size = New System.Drawing.Size(63, 25)
        Me.Driver.TabIndex = 0
        Me.Driver.Text = "Label3"
        Me.Driver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox2
        '
        Me.Guna2GroupBox2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox2.Controls.Add(Me.KG)
        Me.Guna2GroupBox2.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox2.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox2.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox2.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox2.Location = New System.Drawing.Point(12, 9)
        Me.Guna2GroupBox2.Name = "Guna2GroupBox2"
        Me.Guna2GroupBox2.ShadowDecoration.Parent = Me.Guna2GroupBox2
        Me.Guna2GroupBox2.Size = New System.Drawing.Size(202, 105)
        Me.Guna2GroupBox2.TabIndex = 1
        Me.Guna2GroupBox2.Text = "KG"
        Me.Guna2GroupBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KG
        '
        Me.KG.AutoSize = True
        Me.KG.BackColor = System.Drawing.Color.Transparent
        Me.KG.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.KG.Location = New System.Drawing.Point(29, 55)
        Me.KG.Name = "KG"
        Me.KG.Size = New System.Drawing.Size(63, 25)
        Me.KG.TabIndex = 0
        Me.KG.Text = "Label2"
        Me.KG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox1
        '
        Me.Guna2GroupBox1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox1.Controls.Add(Me.Partner)
        Me.Guna2GroupBox1.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox1.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox1.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox1.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox1.Location = New System.Drawing.Point(844, 9)
        Me.Guna2GroupBox1.Name = "Guna2GroupBox1"
        Me.Guna2GroupBox1.ShadowDecoration.Parent = Me.Guna2GroupBox1
        Me.Guna2GroupBox1.Size = New System.Drawing.Size(202, 105)
        Me.Guna2GroupBox1.TabIndex = 0
        Me.Guna2GroupBox1.Text = "Partner"
        Me.Guna2GroupBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Partner
        '
        Me.Partner.AutoSize = True
        Me.Partner.BackColor = System.Drawing.Color.Transparent
        Me.Partner.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Partner.Location = New System.Drawing.Point(38, 58)
        Me.Partner.Name = "Partner"
        Me.Partner.Size = New System.Drawing.Size(63, 25)
        Me.Partner.TabIndex = 0
        Me.Partner.Text = "Label1"
        Me.Partner.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Guna2GroupBox8
        '
        Me.Guna2GroupBox8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox8.Controls.Add(Me.Registracija)
        Me.Guna2GroupBox8.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2GroupBox8.FillColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.Guna2GroupBox8.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Guna2GroupBox8.ForeColor = System.Drawing.Color.White
        Me.Guna2GroupBox8.Location = New System.Drawing.Point(428, 134)
        Me.Guna2GroupBox8.Name = "Guna2GroupBox8"
        Me.Guna2GroupBox8.ShadowDecoration.Parent = Me.Guna2GroupBox8
        Me.Guna2GroupBox8.Size = New System.Drawing.Size(202, 126)
        Me.Guna2GroupBox8.TabIndex = 4
        Me.Guna2GroupBox8.Text = "Registracija"
        Me.Guna2GroupBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Registracija
        '
        Me.Registracija.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Registracija.AutoSize = True
        Me.Registracija.BackColor = System.Drawing.Color.Transparent
        Me.Registracija.Font = New System.Drawing.Font("Segoe UI", 13.0!)
        Me.Registracija.Location = New System.Drawing.Point(62, 68)
        Me.Registracija.Name = "Registracija"
        Me.Registracija.Size = New System.Drawing.Size(63, 25)
        Me.Registracija.TabIndex = 0
        Me.Registracija.Text = "Label5"
        Me.Registracija.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CurrentMerenje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1077, 628)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CurrentMerenje"
        Me.Text = "Merenje info"
        Me.Panel1.ResumeLayout(False)
        Me.Guna2GroupBox7.ResumeLayout(False)
        Me.Guna2GroupBox7.PerformLayout()
        Me.Guna2GroupBox6.ResumeLayout(False)
        Me.Guna2GroupBox6.PerformLayout()
        Me.Guna2GroupBox5.ResumeLayout(False)
        Me.Guna2GroupBox5.PerformLayout()
        Me.Guna2GroupBox4.ResumeLayout(False)
        Me.Guna2GroupBox4.PerformLayout()
        Me.Guna2GroupBox3.ResumeLayout(False)
        Me.Guna2GroupBox3.PerformLayout()
        Me.Guna2GroupBox2.ResumeLayout(False)
        Me.Guna2GroupBox2.PerformLayout()
        Me.Guna2GroupBox1.ResumeLayout(False)
        Me.Guna2GroupBox1.PerformLayout()
        Me.Guna2GroupBox8.ResumeLayout(False)
        Me.Guna2GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Guna2GroupBox1 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Guna2GroupBox5 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents TipMerenje As Label
    Friend WithEvents Guna2GroupBox4 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Roba As Label
    Friend WithEvents Guna2GroupBox3 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Driver As Label
    Friend WithEvents Guna2GroupBox2 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents KG As Label
    Friend WithEvents Partner As Label
    Friend WithEvents Guna2GroupBox7 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Operater As Label
    Friend WithEvents Guna2GroupBox6 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Vreme As Label
    Friend WithEvents Guna2GroupBox8 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents Registracija As Label
End Class
