' Test helper: a LibraTool session behind the licence check. It empties LibraTool's databases on
' the database stand-in, saves the settings that LoadSettingsFile reads, runs the start-up that
' Login_Load runs after ActivateLicense, and logs in through the Login form's own button.
Imports LibraTool

Friend Module Session
    Public ReadOnly Forms As Global.LibraTool.My.MyProject.MyForms = Global.LibraTool.My.MyProject.Forms

    Public Sub FreshDatabase()
        Forms.Form1 = Nothing
        Sql("DROP DATABASE IF EXISTS libratool" & Year(Now) & "; DROP DATABASE IF EXISTS libratool_settings")
        SaveSetting("LibraTool", "Settings", "ServerAdresa", "127.0.0.1")
        SaveSetting("LibraTool", "Settings", "ServerPort", "3308")
        GlobalisParameterek.DB_error = False
        GlobalisParameterek.LoadSettingsFile()
        GlobalisParameterek.CreateOrLoadDatabase()
        Forms.OsnovniPodaci.LoadOsnovniPodaci()
    End Sub

    ''' <summary>Types the PIN into Login and presses its button; returns Form1 when it opened.
    ''' The dialogs of the login and of Form1's first showing go to the given answers.</summary>
    Public Function LogIn(pin As String, ParamArray answers As Object()) As Form1
        Using d As New Dialogs(answers)
            Forms.Login.Guna2TextBox1.Text = pin
            CallPrivate(Forms.Login, "Guna2Button1_Click", Forms.Login, EventArgs.Empty)
            Pump(300)
            LastDialogs = d.Texts
        End Using
        Return If(Forms.Form1.Visible, Forms.Form1, Nothing)
    End Function

    Public LastDialogs As List(Of String)

    ''' <summary>Fresh databases and the admin (PIN 0000, forced to 1234 at first showing).</summary>
    Public Function Admin() As Form1
        FreshDatabase()
        Return LogIn("0000", "1234")
    End Function

    Public Function DbName() As String
        Return "libratool" & Year(Now)
    End Function
End Module
