<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class database_selector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(database_selector))
        Me.txtAdresa = New Guna.UI2.WinForms.Guna2TextBox()
        Me.txtPort = New Guna.UI2.WinForms.Guna2TextBox()
        Me.cmdOK = New Guna.UI2.WinForms.Guna2Button()
        Me.SuspendLayout()
        '
        'txtAdresa
        '
        Me.txtAdresa.BorderRadius = 8
        Me.txtAdresa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdresa.DefaultText = ""
        Me.txtAdresa.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.txtAdresa.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.txtAdresa.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtAdresa.DisabledState.Parent = Me.txtAdresa
        Me.txtAdresa.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtAdresa.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdresa.FocusedState.Parent = Me.txtAdresa
        Me.txtAdresa.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtAdresa.HoverState.Parent = Me.txtAdresa
        Me.txtAdresa.Location = New System.Drawing.Point(40, 29)
        Me.txtAdresa.Name = "txtAdresa"
        Me.txtAdresa.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAdresa.PlaceholderText = "server adresa (127.0.0.1)"
        Me.txtAdresa.SelectedText = ""
        Me.txtAdresa.ShadowDecoration.Parent = Me.txtAdresa
        Me.txtAdresa.Size = New System.Drawing.Size(234, 41)
        Me.txtAdresa.TabIndex = 0
        '
        'txtPort
        '
        Me.txtPort.BorderRadius = 8
        Me.txtPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPort.DefaultText = ""
        Me.txtPort.DisabledState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.txtPort.DisabledState.FillColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(226, Byte), Integer))
        Me.txtPort.DisabledState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtPort.DisabledState.Parent = Me.txtPort
        Me.txtPort.DisabledState.PlaceholderForeColor = System.Drawing.Color.FromArgb(CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.txtPort.FocusedState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPort.FocusedState.Parent = Me.txtPort
        Me.txtPort.HoverState.BorderColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPort.HoverState.Parent = Me.txtPort
        Me.txtPort.Location = New System.Drawing.Point(40, 76)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPort.PlaceholderText = "port (3306)"
        Me.txtPort.SelectedText = ""
        Me.txtPort.ShadowDecoration.Parent = Me.txtPort
        Me.txtPort.Size = New System.Drawing.Size(234, 41)
        Me.txtPort.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.BorderRadius = 10
        Me.cmdOK.CheckedState.Parent = Me.cmdOK
        Me.cmdOK.CustomImages.Parent = Me.cmdOK
        Me.cmdOK.FillColor = System.Drawing.Color.White
        Me.cmdOK.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmdOK.ForeColor = System.Drawing.Color.Black
        Me.cmdOK.HoverState.Parent = Me.cmdOK
        Me.cmdOK.Location = New System.Drawing.Point(229, 138)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.ShadowDecoration.Parent = Me.cmdOK
        Me.cmdOK.Size = New System.Drawing.Size(115, 53)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "SACUVAJ"
        '
        'database_selector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(367, 213)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.txtAdresa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "database_selector"
        Me.Text = "Database"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtAdresa As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents txtPort As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents cmdOK As Guna.UI2.WinForms.Guna2Button
End Class
