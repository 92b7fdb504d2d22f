<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MerenjeSlike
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
        Me.flpSlike = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbMerenja = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'flpSlike
        '
        Me.flpSlike.AutoScroll = True
        Me.flpSlike.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.flpSlike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpSlike.Location = New System.Drawing.Point(220, 0)
        Me.flpSlike.Name = "flpSlike"
        Me.flpSlike.Size = New System.Drawing.Size(764, 561)
        Me.flpSlike.TabIndex = 1
        '
        'lbMerenja
        '
        Me.lbMerenja.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.lbMerenja.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbMerenja.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbMerenja.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMerenja.ForeColor = System.Drawing.Color.White
        Me.lbMerenja.FormattingEnabled = True
        Me.lbMerenja.ItemHeight = 20
        Me.lbMerenja.Location = New System.Drawing.Point(0, 0)
        Me.lbMerenja.Name = "lbMerenja"
        Me.lbMerenja.Size = New System.Drawing.Size(220, 561)
        Me.lbMerenja.TabIndex = 0
        '
        'MerenjeSlike
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.flpSlike)
        Me.Controls.Add(Me.lbMerenja)
        Me.MinimizeBox = False
        Me.Name = "MerenjeSlike"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Galerija"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents flpSlike As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbMerenja As System.Windows.Forms.ListBox
End Class
