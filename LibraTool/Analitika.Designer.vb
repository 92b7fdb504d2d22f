<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Analitika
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.adgAnalitika = New Zuby.ADGV.AdvancedDataGridView()
        CType(Me.adgAnalitika, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'adgAnalitika
        '
        Me.adgAnalitika.AllowUserToAddRows = False
        Me.adgAnalitika.AllowUserToDeleteRows = False
        Me.adgAnalitika.AllowUserToResizeRows = False
        Me.adgAnalitika.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.adgAnalitika.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.adgAnalitika.ColumnHeadersHeight = 30
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.adgAnalitika.DefaultCellStyle = DataGridViewCellStyle2
        Me.adgAnalitika.Dock = System.Windows.Forms.DockStyle.Fill
        Me.adgAnalitika.FilterAndSortEnabled = True
        Me.adgAnalitika.FilterStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgAnalitika.Location = New System.Drawing.Point(0, 0)
        Me.adgAnalitika.MultiSelect = False
        Me.adgAnalitika.Name = "adgAnalitika"
        Me.adgAnalitika.ReadOnly = True
        Me.adgAnalitika.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.adgAnalitika.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.adgAnalitika.Size = New System.Drawing.Size(1184, 661)
        Me.adgAnalitika.SortStringChangedInvokeBeforeDatasourceUpdate = True
        Me.adgAnalitika.TabIndex = 0
        '
        'Analitika
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1184, 661)
        Me.Controls.Add(Me.adgAnalitika)
        Me.MinimizeBox = False
        Me.Name = "Analitika"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Analitika"
        CType(Me.adgAnalitika, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents adgAnalitika As Zuby.ADGV.AdvancedDataGridView
End Class
