Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label3 As Label
    Friend WithEvents btnDeletePartner As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnClosePartnerEdit As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUpdatePartner As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUploadPartner As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnDeleteDriver As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnCloseDriverEdit As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUpdateDriver As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUploadVozac As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnDeleteRegistration As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnCloseRegistrationEdit As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUpdateRegistration As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnUploadRegistration As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents tbPartnerId As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents tbDriverId As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents tbNewDriver As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents tbRegistrationId As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents tbNewRegistration As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label11 As Label
    Friend WithEvents OsnovniPodaciToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblCurrentOperator As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents cbTemperature As Guna.UI2.WinForms.Guna2CheckBox
    Friend WithEvents cbVlaga As Guna.UI2.WinForms.Guna2CheckBox
    Friend WithEvents cbPrimesa As Guna.UI2.WinForms.Guna2CheckBox
    Friend WithEvents cbAflatoxin As Guna.UI2.WinForms.Guna2CheckBox
    Friend WithEvents lblTemperature As Label
    Friend WithEvents lblVlaga As Label
    Friend WithEvents lblPrimesa As Label
    Friend WithEvents lblAflatox As Label
    Friend WithEvents tbPrimesa As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents tbVlaga As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents tbAflatox As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents tbTemperatura As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents lblTelefon As Label
End Class
