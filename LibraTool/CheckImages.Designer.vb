<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CheckImages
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckImages))
        Me.Guna2Panel1 = New Guna.UI2.WinForms.Guna2Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ImageBox4 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox3 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox2 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox1 = New Emgu.CV.UI.ImageBox()
        Me.Guna2Panel2 = New Guna.UI2.WinForms.Guna2Panel()
        Me.Guna2Button2 = New Guna.UI2.WinForms.Guna2Button()
        Me.btnLockMerenje = New Guna.UI2.WinForms.Guna2Button()
        Me.btnSendMerenje = New Guna.UI2.WinForms.Guna2Button()
        Me.Guna2CircleProgressBar1 = New Guna.UI2.WinForms.Guna2CircleProgressBar()
        Me.Guna2Button1 = New Guna.UI2.WinForms.Guna2Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Guna2Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ImageBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Guna2Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Guna2Panel1
        '
        Me.Guna2Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Guna2Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Guna2Panel1.Name = "Guna2Panel1"
        Me.Guna2Panel1.ShadowDecoration.Parent = Me.Guna2Panel1
        Me.Guna2Panel1.Size = New System.Drawing.Size(1097, 557)
        Me.Guna2Panel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ImageBox4, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ImageBox3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ImageBox2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ImageBox1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1097, 557)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Visible = False
        '
        'ImageBox4
        '
        Me.ImageBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageBox4.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.RightClickMenu
        Me.ImageBox4.Location = New System.Drawing.Point(551, 281)
        Me.ImageBox4.Name = "ImageBox4"
        Me.ImageBox4.Size = New System.Drawing.Size(543, 273)
        Me.ImageBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox4.TabIndex = 5
        Me.ImageBox4.TabStop = False
        '
        'ImageBox3
        '
        Me.ImageBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageBox3.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.RightClickMenu
        Me.ImageBox3.Location = New System.Drawing.Point(3, 281)
        Me.ImageBox3.Name = "ImageBox3"
        Me.ImageBox3.Size = New System.Drawing.Size(542, 273)
        Me.ImageBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox3.TabIndex = 4
        Me.ImageBox3.TabStop = False
        '
        'ImageBox2
        '
        Me.ImageBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageBox2.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.RightClickMenu
        Me.ImageBox2.Location = New System.Drawing.Point(551, 3)
        Me.ImageBox2.Name = "ImageBox2"
        Me.ImageBox2.Size = New System.Drawing.Size(543, 272)
        Me.ImageBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox2.TabIndex = 3
        Me.ImageBox2.TabStop = False
        '
        'ImageBox1
        '
        Me.ImageBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageBox1.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.RightClickMenu
        Me.ImageBox1.Location = New System.Drawing.Point(3, 3)
        Me.ImageBox1.Name = "ImageBox1"
        Me.ImageBox1.Size = New System.Drawing.Size(542, 272)
        Me.ImageBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox1.TabIndex = 2
        Me.ImageBox1.TabStop = False
        '
        'Guna2Panel2
        '
        Me.Guna2Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Guna2Panel2.Controls.Add(Me.Guna2Button2)
        Me.Guna2Panel2.Controls.Add(Me.btnLockMerenje)
        Me.Guna2Panel2.Controls.Add(Me.btnSendMerenje)
        Me.Guna2Panel2.Controls.Add(Me.Guna2CircleProgressBar1)
        Me.Guna2Panel2.Controls.Add(Me.Guna2Button1)
        Me.Guna2Panel2.Location = New System.Drawing.Point(1, 565)
        Me.Guna2Panel2.Name = "Guna2Panel2"
        Me.Guna2Panel2.ShadowDecoration.Parent = Me.Guna2Panel2
        Me.Guna2Panel2.Size = New System.Drawing.Size(1097, 108)
        Me.Guna2Panel2.TabIndex = 1
        '
        'Guna2Button2
        '
        Me.Guna2Button2.Animated = True
        Me.Guna2Button2.BorderRadius = 5
        Me.Guna2Button2.CheckedState.Parent = Me.Guna2Button2
        Me.Guna2Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Guna2Button2.CustomImages.Parent = Me.Guna2Button2
        Me.Guna2Button2.FillColor = System.Drawing.Color.Yellow
        Me.Guna2Button2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Guna2Button2.ForeColor = System.Drawing.Color.Black
        Me.Guna2Button2.HoverState.Parent = Me.Guna2Button2
        Me.Guna2Button2.Image = My.Resources.Resources.xmark_solid
        Me.Guna2Button2.ImageSize = New System.Drawing.Size(12, 16)
        Me.Guna2Button2.Location = New System.Drawing.Point(915, 13)
        Me.Guna2Button2.Name = "Guna2Button2"
        Me.Guna2Button2.ShadowDecoration.Parent = Me.Guna2Button2
        Me.Guna2Button2.Size = New System.Drawing.Size(100, 45)
        Me.Guna2Button2.TabIndex = 8
        Me.Guna2Button2.Text = "Odustani"
        '
        'btnLockMerenje
        '
        Me.btnLockMerenje.Animated = True
        Me.btnLockMerenje.BorderRadius = 5
        Me.btnLockMerenje.CheckedState.Parent = Me.btnLockMerenje
        Me.btnLockMerenje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLockMerenje.CustomImages.Parent = Me.btnLockMerenje
        Me.btnLockMerenje.FillColor = System.Drawing.Color.Yellow
        Me.btnLockMerenje.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLockMerenje.ForeColor = System.Drawing.Color.Black
        Me.btnLockMerenje.HoverState.Parent = Me.btnLockMerenje
        Me.btnLockMerenje.Image = My.Resources.Resources.lock_solid
        Me.btnLockMerenje.ImageSize = New System.Drawing.Size(10, 12)
        Me.btnLockMerenje.Location = New System.Drawing.Point(283, 13)
        Me.btnLockMerenje.Name = "btnLockMerenje"
        Me.btnLockMerenje.ShadowDecoration.Parent = Me.btnLockMerenje
        Me.btnLockMerenje.Size = New System.Drawing.Size(100, 45)
        Me.btnLockMerenje.TabIndex = 7
        Me.btnLockMerenje.Text = "Zavrsi"
        '
        'btnSendMerenje
        '
        Me.btnSendMerenje.Animated = True
        Me.btnSendMerenje.BorderRadius = 5
        Me.btnSendMerenje.CheckedState.Parent = Me.btnSendMerenje
        Me.btnSendMerenje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendMerenje.CustomImages.Parent = Me.btnSendMerenje
        Me.btnSendMerenje.FillColor = System.Drawing.Color.Yellow
        Me.btnSendMerenje.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendMerenje.ForeColor = System.Drawing.Color.Black
        Me.btnSendMerenje.HoverState.Parent = Me.btnSendMerenje
        Me.btnSendMerenje.Image = My.Resources.Resources.upload_solid
        Me.btnSendMerenje.ImageSize = New System.Drawing.Size(12, 12)
        Me.btnSendMerenje.Location = New System.Drawing.Point(177, 13)
        Me.btnSendMerenje.Name = "btnSendMerenje"
        Me.btnSendMerenje.ShadowDecoration.Parent = Me.btnSendMerenje
        Me.btnSendMerenje.Size = New System.Drawing.Size(100, 45)
        Me.btnSendMerenje.TabIndex = 6
        Me.btnSendMerenje.Text = "Unos"
        '
        'Guna2CircleProgressBar1
        '
        Me.Guna2CircleProgressBar1.FillColor = System.Drawing.Color.White
        Me.Guna2CircleProgressBar1.ForeColor = System.Drawing.Color.White
        Me.Guna2CircleProgressBar1.Location = New System.Drawing.Point(506, 13)
        Me.Guna2CircleProgressBar1.Maximum = 101
        Me.Guna2CircleProgressBar1.Name = "Guna2CircleProgressBar1"
        Me.Guna2CircleProgressBar1.ProgressColor = System.Drawing.Color.Black
        Me.Guna2CircleProgressBar1.ProgressColor2 = System.Drawing.Color.Black
        Me.Guna2CircleProgressBar1.ShadowDecoration.Mode = Guna.UI2.WinForms.Enums.ShadowMode.Circle
        Me.Guna2CircleProgressBar1.ShadowDecoration.Parent = Me.Guna2CircleProgressBar1
        Me.Guna2CircleProgressBar1.ShowPercentage = True
        Me.Guna2CircleProgressBar1.Size = New System.Drawing.Size(80, 80)
        Me.Guna2CircleProgressBar1.TabIndex = 5
        '
        'Guna2Button1
        '
        Me.Guna2Button1.Animated = True
        Me.Guna2Button1.BorderRadius = 5
        Me.Guna2Button1.CheckedState.Parent = Me.Guna2Button1
        Me.Guna2Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Guna2Button1.CustomBorderColor = System.Drawing.Color.Black
        Me.Guna2Button1.CustomImages.Parent = Me.Guna2Button1
        Me.Guna2Button1.Enabled = False
        Me.Guna2Button1.FillColor = System.Drawing.Color.Yellow
        Me.Guna2Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Guna2Button1.ForeColor = System.Drawing.Color.Black
        Me.Guna2Button1.HoverState.Parent = Me.Guna2Button1
        Me.Guna2Button1.Image = My.Resources.Resources.rotate_solid
        Me.Guna2Button1.ImageSize = New System.Drawing.Size(12, 12)
        Me.Guna2Button1.Location = New System.Drawing.Point(71, 13)
        Me.Guna2Button1.Name = "Guna2Button1"
        Me.Guna2Button1.ShadowDecoration.Parent = Me.Guna2Button1
        Me.Guna2Button1.Size = New System.Drawing.Size(100, 45)
        Me.Guna2Button1.TabIndex = 4
        Me.Guna2Button1.Text = "Izmena"
        Me.Guna2Button1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Guna2Panel2)
        Me.Panel1.Controls.Add(Me.Guna2Panel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1100, 682)
        Me.Panel1.TabIndex = 2
        '
        'CheckImages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1100, 682)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CheckImages"
        Me.Text = "Slike za merenje"
        Me.Guna2Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ImageBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Guna2Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Guna2Panel1 As Guna.UI2.WinForms.Guna2Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Guna2Panel2 As Guna.UI2.WinForms.Guna2Panel
    Friend WithEvents ImageBox1 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox4 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox3 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox2 As Emgu.CV.UI.ImageBox
    Friend WithEvents Guna2Button1 As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents Guna2CircleProgressBar1 As Guna.UI2.WinForms.Guna2CircleProgressBar
    Friend WithEvents btnSendMerenje As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnLockMerenje As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents Guna2Button2 As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents Panel1 As Panel
End Class
