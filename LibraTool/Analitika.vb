''' <summary>
''' Admin view of every weighing from Merenje.getAllMerenje, deleted and unfinished ones included.
''' </summary>
Public Class Analitika

    Private Sub Analitika_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AdvancedDataGridViewStyle.SetADGStyles(adgAnalitika)
        adgAnalitika.DataSource = Merenje.getAllMerenje()
    End Sub

End Class
