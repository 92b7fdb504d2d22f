''' <summary>
''' Saves the typed server address and port with SaveSetting under LibraTool's Settings section,
''' then closes.
''' </summary>
Public Class database_selector

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        SaveSetting("LibraTool", "Settings", "ServerAdresa", txtAdresa.Text)
        SaveSetting("LibraTool", "Settings", "ServerPort", txtPort.Text)
        Me.Close()
    End Sub
End Class
