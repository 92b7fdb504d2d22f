<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form felülbírálja a Dispose-t a komponenslista megtisztításához.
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

    'Szükséges a Windows Form-tervezőhöz
    Private components As System.ComponentModel.IContainer

    'MEGJEGYZÉS: a következő eljárás szükséges a Windows Form-tervezőhöz
    'Windows Form-tervezővel módosítható.  
    'Ne módosítsa a kódszerkesztőben.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.LabelTezina = New System.Windows.Forms.Label()
        Me.TimerVaga = New System.Windows.Forms.Timer(Me.components)
        Me.txtCOM = New System.Windows.Forms.TextBox()
        Me.ComboBoxVaga = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.ComboBoxServer = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.labelPanel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdTraziVaga = New System.Windows.Forms.Button()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtServerAdresa = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtlicenc = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 29)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(243, 270)
        Me.DataGridView1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'LabelTezina
        '
        Me.LabelTezina.AutoSize = True
        Me.LabelTezina.Location = New System.Drawing.Point(12, 9)
        Me.LabelTezina.Name = "LabelTezina"
        Me.LabelTezina.Size = New System.Drawing.Size(43, 13)
        Me.LabelTezina.TabIndex = 1
        Me.LabelTezina.Text = "0.00 kg"
        '
        'TimerVaga
        '
        Me.TimerVaga.Interval = 500
        '
        'txtCOM
        '
        Me.txtCOM.Location = New System.Drawing.Point(6, 231)
        Me.txtCOM.Name = "txtCOM"
        Me.txtCOM.Size = New System.Drawing.Size(84, 20)
        Me.txtCOM.TabIndex = 2
        '
        'ComboBoxVaga
        '
        Me.ComboBoxVaga.FormattingEnabled = True
        Me.ComboBoxVaga.Location = New System.Drawing.Point(6, 188)
        Me.ComboBoxVaga.Name = "ComboBoxVaga"
        Me.ComboBoxVaga.Size = New System.Drawing.Size(231, 21)
        Me.ComboBoxVaga.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(147, 229)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(90, 23)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "Sacuvaj"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'ComboBoxServer
        '
        Me.ComboBoxServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxServer.FormattingEnabled = True
        Me.ComboBoxServer.Location = New System.Drawing.Point(6, 38)
        Me.ComboBoxServer.Name = "ComboBoxServer"
        Me.ComboBoxServer.Size = New System.Drawing.Size(231, 21)
        Me.ComboBoxServer.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.labelPanel)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmdTraziVaga)
        Me.GroupBox1.Controls.Add(Me.txtPort)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtServerAdresa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBoxServer)
        Me.GroupBox1.Controls.Add(Me.cmdSave)
        Me.GroupBox1.Controls.Add(Me.ComboBoxVaga)
        Me.GroupBox1.Controls.Add(Me.txtCOM)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 305)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 265)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Podesavanje"
        '
        'labelPanel
        '
        Me.labelPanel.AutoSize = True
        Me.labelPanel.Location = New System.Drawing.Point(198, -3)
        Me.labelPanel.Name = "labelPanel"
        Me.labelPanel.Size = New System.Drawing.Size(34, 13)
        Me.labelPanel.TabIndex = 14
        Me.labelPanel.Text = "▲▲▲"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 215)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "COM"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Vaga"
        '
        'cmdTraziVaga
        '
        Me.cmdTraziVaga.Location = New System.Drawing.Point(138, 153)
        Me.cmdTraziVaga.Name = "cmdTraziVaga"
        Me.cmdTraziVaga.Size = New System.Drawing.Size(90, 23)
        Me.cmdTraziVaga.TabIndex = 11
        Me.cmdTraziVaga.Text = "Trazi vage"
        Me.cmdTraziVaga.UseVisualStyleBackColor = True
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(6, 117)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(106, 20)
        Me.txtPort.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Port"
        '
        'txtServerAdresa
        '
        Me.txtServerAdresa.Location = New System.Drawing.Point(6, 78)
        Me.txtServerAdresa.Name = "txtServerAdresa"
        Me.txtServerAdresa.Size = New System.Drawing.Size(231, 20)
        Me.txtServerAdresa.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Server adresa"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Aplikacija"
        '
        'txtlicenc
        '
        Me.txtlicenc.Location = New System.Drawing.Point(6, 576)
        Me.txtlicenc.Name = "txtlicenc"
        Me.txtlicenc.ReadOnly = True
        Me.txtlicenc.Size = New System.Drawing.Size(249, 20)
        Me.txtlicenc.TabIndex = 7
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2"})
        Me.ComboBox1.Location = New System.Drawing.Point(138, 117)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(94, 21)
        Me.ComboBox1.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(144, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Broj komunikacija"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(265, 605)
        Me.Controls.Add(Me.txtlicenc)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelTezina)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Monitoring Vaga 1.6"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Timer1 As Timer
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents LabelTezina As Label
    Friend WithEvents TimerVaga As Timer
    Friend WithEvents txtCOM As TextBox
    Friend WithEvents ComboBoxVaga As ComboBox
    Friend WithEvents cmdSave As Button
    Friend WithEvents ComboBoxServer As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtPort As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtServerAdresa As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdTraziVaga As Button
    Friend WithEvents labelPanel As Label
    Friend WithEvents txtlicenc As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox1 As ComboBox
End Class
