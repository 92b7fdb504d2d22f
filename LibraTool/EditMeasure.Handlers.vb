' Holds two empty EditMeasure handlers, declared without a Handles clause; calling either has no
' effect.
Imports System.Data.SqlClient
Imports System.Data.Common
Partial Public Class EditMeasure
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)

    End Sub
End Class
