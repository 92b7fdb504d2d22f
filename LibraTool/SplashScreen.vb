' Shows a startup screen that advances a progress bar and status label, checks an update endpoint,
' and then either launches an updater executable and exits or shows the Login form. The Shown
' handler drives the whole sequence. CheckForUpdateAsync returns True only when the fetched
' version text differs from the assembly version. It returns False when /noupdate is passed or the
' request throws, so a network outage never blocks startup.
Imports System.IO
Imports System.Net.Http

Public Class SplashScreen
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Async Sub SplashScreen_Shown() Handles Me.Shown
        LabelStatus.Text = "Provera verzija..."
        Guna2ProgressBar1.Value = 5
        Await Task.Delay(500)

        Dim hasUpdate As Boolean = Await CheckForUpdateAsync()

        If hasUpdate Then
            Invoke(Sub() LabelStatus.Text = "Postoji nova verzija...")
            LabelStatus.Text = "Preuzimanje nova verzija..."
            Guna2ProgressBar1.Value = 30
            Await Task.Delay(800)
            Try
                Dim updaterPath = System.IO.Path.Combine(Application.StartupPath, "LibraToolUpdater.exe")
                If IO.File.Exists(updaterPath) Then
                    ' The updater is started with the argument 30 and the app exits at once. If
                    ' the file is missing, the splash shows a two-second notice and continues to
                    ' Login.
                    Process.Start(updaterPath, "30")
                    Application.Exit()
                    Return
                Else
                    LabelStatus.Text = "Updater ne postoji!"
                    Await Task.Delay(2000)
                End If
            Catch ex As Exception
                MessageBox.Show("Greska kod nova verzija: " & ex.Message)
            End Try
        Else
            Invoke(Sub() LabelStatus.Text = "Verzija OK.")
        End If
        Guna2ProgressBar1.Value = 60
        Await Task.Delay(500)

        Guna2ProgressBar1.Value = 80

        Invoke(Sub() LabelStatus.Text = "Databaze...")
        Await Task.Delay(500)
        Guna2ProgressBar1.Value = 100

        Login.Show()
        Me.Hide()
    End Sub
    Public Async Function CheckForUpdateAsync() As Task(Of Boolean)
        Dim args = Environment.GetCommandLineArgs()
        For Each arg In args
            ' ToLower makes the switch case-insensitive, so /NoUpdate also skips the check.
            If arg.ToLower() = "/noupdate" Then

                Return False
            End If
        Next
        Using client As New HttpClient()
            Try

                Dim latestVersion As String = Await client.GetStringAsync(secrets.UPDATE_URL)
                latestVersion = latestVersion.Trim()

                Dim currentVersion As String = My.Application.Info.Version.ToString()

                ' This is plain string inequality, so any difference counts as an update,
                ' including an older remote version or a different format such as 1.0 against
                ' 1.0.0.0.
                Return latestVersion <> currentVersion
            Catch ex As Exception

                Return False ' ako nema interneta, preskoči update
            End Try
        End Using
    End Function


End Class
