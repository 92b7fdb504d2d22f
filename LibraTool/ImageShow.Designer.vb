<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageShow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlImages = New System.Windows.Forms.TableLayoutPanel()
        Me.ImageBox4 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox3 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox2 = New Emgu.CV.UI.ImageBox()
        Me.ImageBox1 = New Emgu.CV.UI.ImageBox()
        Me.btnSendDataToDb = New Guna.UI2.WinForms.Guna2Button()
        Me.btnRefreshImages = New Guna.UI2.WinForms.Guna2Button()
        Me.Guna2Panel1 = New Guna.UI2.WinForms.Guna2Panel()
        Me.tlImages.SuspendLayout()
        CType(Me.ImageBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Guna2Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlImages
        '
        Me.tlImages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlImages.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlImages.ColumnCount = 2
        Me.tlImages.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlImages.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlImages.Controls.Add(Me.ImageBox4, 1, 1)
        Me.tlImages.Controls.Add(Me.ImageBox3, 0, 1)
        Me.tlImages.Controls.Add(Me.ImageBox2, 1, 0)
        Me.tlImages.Controls.Add(Me.ImageBox1, 0, 0)
        Me.tlImages.Location = New System.Drawing.Point(0, 0)
        Me.tlImages.Name = "tlImages"
        Me.tlImages.RowCount = 2
        Me.tlImages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlImages.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlImages.Size = New System.Drawing.Size(1055, 426)
        Me.tlImages.TabIndex = 0
        '
        'ImageBox4
        '
        Me.ImageBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageBox4.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.Minimum
        Me.ImageBox4.Location = New System.Drawing.Point(530, 216)
        Me.ImageBox4.Name = "ImageBox4"
        Me.ImageBox4.Size = New System.Drawing.Size(522, 207)
        Me.ImageBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox4.TabIndex = 5
        Me.ImageBox4.TabStop = False
        '
        'ImageBox3
        '
        Me.ImageBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageBox3.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.Minimum
        Me.ImageBox3.Location = New System.Drawing.Point(3, 216)
        Me.ImageBox3.Name = "ImageBox3"
        Me.ImageBox3.Size = New System.Drawing.Size(521, 207)
        Me.ImageBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox3.TabIndex = 4
        Me.ImageBox3.TabStop = False
        '
        'ImageBox2
        '
        Me.ImageBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageBox2.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.Minimum
        Me.ImageBox2.Location = New System.Drawing.Point(530, 3)
        Me.ImageBox2.Name = "ImageBox2"
        Me.ImageBox2.Size = New System.Drawing.Size(522, 207)
        Me.ImageBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox2.TabIndex = 3
        Me.ImageBox2.TabStop = False
        '
        'ImageBox1
        '
        Me.ImageBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImageBox1.FunctionalMode = Emgu.CV.UI.ImageBox.FunctionalModeOption.Minimum
        Me.ImageBox1.Location = New System.Drawing.Point(3, 3)
        Me.ImageBox1.Name = "ImageBox1"
        Me.ImageBox1.Size = New System.Drawing.Size(521, 207)
        Me.ImageBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ImageBox1.TabIndex = 2
        Me.ImageBox1.TabStop = False
        '
        'btnSendDataToDb
        '
        Me.btnSendDataToDb.Anchor = System.Windows.Forms.AnchorStyles.None
        '
        '
        '
        Me.btnSendDataToDb.CheckedState.Parent = Me.btnSendDataToDb
        '
        '
        '
        Me.btnSendDataToDb.CustomImages.Parent = Me.btnSendDataToDb
        Me.btnSendDataToDb.FillColor = System.Drawing.Color.Yellow
        Me.btnSendDataToDb.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnSendDataToDb.ForeColor = System.Drawing.Color.Black
        '
        '
        '
        Me.btnSendDataToDb.HoverState.Parent = Me.btnSendDataToDb
        Me.btnSendDataToDb.Location = New System.Drawing.Point(534, 43)
        Me.btnSendDataToDb.Name = "btnSendDataToDb"
        '
        '
        '
        Me.btnSendDataToDb.ShadowDecoration.Parent = Me.btnSendDataToDb
        Me.btnSendDataToDb.Size = New System.Drawing.Size(180, 45)
        Me.btnSendDataToDb.TabIndex = 1
        Me.btnSendDataToDb.Text = "Elfogadom"
        '
        'btnRefreshImages
        '
        Me.btnRefreshImages.Anchor = System.Windows.Forms.AnchorStyles.None
        '
        '
        '
        Me.btnRefreshImages.CheckedState.Parent = Me.btnRefreshImages
        '
        '
        '
        Me.btnRefreshImages.CustomImages.Parent = Me.btnRefreshImages
        Me.btnRefreshImages.FillColor = System.Drawing.Color.Yellow
        Me.btnRefreshImages.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.btnRefreshImages.ForeColor = System.Drawing.Color.Black
        '
        '
        '
        Me.btnRefreshImages.HoverState.Parent = Me.btnRefreshImages
        Me.btnRefreshImages.Location = New System.Drawing.Point(285, 43)
        Me.btnRefreshImages.Name = "btnRefreshImages"
        '
        '
        '
        Me.btnRefreshImages.ShadowDecoration.Parent = Me.btnRefreshImages
        Me.btnRefreshImages.Size = New System.Drawing.Size(180, 45)
        Me.btnRefreshImages.TabIndex = 2
        Me.btnRefreshImages.Text = "Frissites"
        '
        'Guna2Panel1
        '
        Me.Guna2Panel1.Controls.Add(Me.btnRefreshImages)
        Me.Guna2Panel1.Controls.Add(Me.btnSendDataToDb)
        Me.Guna2Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Guna2Panel1.Location = New System.Drawing.Point(0, 428)
        Me.Guna2Panel1.Name = "Guna2Panel1"
        '
        '
        '
        Me.Guna2Panel1.ShadowDecoration.Parent = Me.Guna2Panel1
        Me.Guna2Panel1.Size = New System.Drawing.Size(1055, 100)
        Me.Guna2Panel1.TabIndex = 3
        '
        'ImageShow
        '
        Me.ClientSize = New System.Drawing.Size(1055, 528)
        Me.Controls.Add(Me.tlImages)
        Me.Controls.Add(Me.Guna2Panel1)
        Me.Name = "ImageShow"
        Me.tlImages.ResumeLayout(False)
        CType(Me.ImageBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Guna2Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents imgbCamera1 As Emgu.CV.UI.ImageBox
    Friend WithEvents imgbCamera2 As Emgu.CV.UI.ImageBox
    Friend WithEvents imgbCamera3 As Emgu.CV.UI.ImageBox
    Friend WithEvents imgbCamera4 As Emgu.CV.UI.ImageBox
    Friend WithEvents Button1 As Button
    Friend WithEvents tlImages As TableLayoutPanel
    Friend WithEvents btnSendDataToDb As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnRefreshImages As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents Guna2Panel1 As Guna.UI2.WinForms.Guna2Panel
    Friend WithEvents ImageBox4 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox3 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox2 As Emgu.CV.UI.ImageBox
    Friend WithEvents ImageBox1 As Emgu.CV.UI.ImageBox
End Class
