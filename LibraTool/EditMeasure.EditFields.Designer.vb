Partial Class EditMeasure
    Inherits System.Windows.Forms.Form

    Friend WithEvents tbId As System.Windows.Forms.Label
    Friend WithEvents lbCarNumber As System.Windows.Forms.Label
    Friend WithEvents tbCarNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents btnCancel As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents lbProductGroup As System.Windows.Forms.Label
    Friend WithEvents ProductGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lbProduct As System.Windows.Forms.Label
    Friend WithEvents ProductName As System.Windows.Forms.ComboBox
    Friend WithEvents lbBuyerSeller As System.Windows.Forms.Label
    Friend WithEvents tbBuyerSeller As System.Windows.Forms.ComboBox
    Friend WithEvents lbPartner As System.Windows.Forms.Label
    Friend WithEvents cmServices As System.Windows.Forms.ComboBox
    Friend WithEvents lbWeight As System.Windows.Forms.Label
    Friend WithEvents tbWeight As System.Windows.Forms.TextBox
    Friend WithEvents Guna2GroupBox1 As Guna.UI2.WinForms.Guna2GroupBox
    Friend WithEvents lblPrimesaMinusPercent As System.Windows.Forms.Label
    Friend WithEvents lblPrimesaPercent As System.Windows.Forms.Label
    Friend WithEvents tbPrimesa As System.Windows.Forms.TextBox
    Friend WithEvents lblPrimesaMinusKG As System.Windows.Forms.Label
    Friend WithEvents tbVlaga As System.Windows.Forms.TextBox
    Friend WithEvents lblVlagaMinusPercent As System.Windows.Forms.Label
    Friend WithEvents lblVlagaPercent As System.Windows.Forms.Label
    Friend WithEvents lblVlagaMinusKG As System.Windows.Forms.Label
    Friend WithEvents tbNapomena As System.Windows.Forms.TextBox
    Friend WithEvents tbVozac As System.Windows.Forms.ComboBox
    Friend WithEvents lbNewDriver As System.Windows.Forms.Label
    Friend WithEvents tbNewDriver As System.Windows.Forms.Label
    Friend WithEvents lbNewRegistration As System.Windows.Forms.Label
    Friend WithEvents tbNewRegistration As System.Windows.Forms.Label
    Friend WithEvents tbRegistracija As System.Windows.Forms.ComboBox
    Friend WithEvents lbNewPartner As System.Windows.Forms.Label
    Friend WithEvents tbWeightOwner As System.Windows.Forms.TextBox
    Friend WithEvents Guna2WinProgressIndicator5 As Guna.UI2.WinForms.Guna2WinProgressIndicator
    Friend WithEvents GunaControlBox1 As Guna.UI2.WinForms.Guna2ControlBox
End Class
