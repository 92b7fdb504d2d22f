Imports LibraTool

' LibraTool's start: the update check, the settings and database set-up behind the licence, the
' PIN login, Form1's loading, Osnovni podaci, Galerija and Analitika.
<Collection("LibraTool")>
Public Class StartTests

    ''' <summary>
    ''' SplashScreen is created only to reach CheckForUpdateAsync, and the Using block disposes it
    ''' afterwards. The test expects the check to report no update, and it blocks on Result only
    ''' after Task.Run has moved the call off the test thread.
    ''' </summary>
    <Fact>
    Public Sub TheUpdateCheckFindsNothingWithoutTheServer()
        Using s As New SplashScreen
            ' Run off the test thread, whose WinForms context would wait for this very thread.
            Assert.False(Threading.Tasks.Task.Run(Function() s.CheckForUpdateAsync()).Result)
        End Using
    End Sub

    <Fact>
    Public Sub TheLicenceCheckEndsTheRunWithItsMessage()
        ' The stored serial is blanked so that the licence check has no serial to accept.
        SaveSetting("LibraTool", "Security", "Serial", "")
        Using d As New Dialogs()
            ' ActivateLicense ends the run, so TakeQuitMessage is called straight after it, before
            ' the dialog texts are checked, as on every other path in these tests that ends the
            ' program.
            secrets.ActivateLicense()
            TakeQuitMessage()
            ' Exactly one dialog text is expected, so any extra dialog during activation makes the
            ' arrays differ.
            Assert.Equal({"Molim vas proverite internet konekciju i restartujte aplikaciju."}, d.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDefaultToTheLocalServerAndCreateTheDatabases()
        DeleteSetting("LibraTool")
        GlobalisParameterek.DB_error = False
        GlobalisParameterek.LoadSettingsFile()
        Assert.Equal("127.0.0.1", Global.LibraTool.My.MySettings.Default.MYSQLSERVER)
        Assert.Equal("3308", secrets.sqlPort)
        Assert.False(GlobalisParameterek.DB_error)
        ' FreshDatabase drops both databases before recreating them. Calling it twice checks that
        ' dropping databases that already exist and creating them again still ends with one seeded
        ' admin and one osnovnipodaci row, not two.
        FreshDatabase()
        FreshDatabase()
        Assert.Equal(1, Sql("SELECT COUNT(*) FROM libratool_settings.users WHERE pin = '0000'").Rows(0)(0))
        Assert.Equal(1, Sql("SELECT COUNT(*) FROM libratool_settings.osnovnipodaci").Rows(0)(0))
        ' The yearly weighing database named by DbName starts with an empty merenje table.
        Assert.Equal(0, Sql($"SELECT COUNT(*) FROM {DbName()}.merenje").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub AnUnreachableServerSetsTheErrorAndTheSelectorSavesANewOne()
        ' The test expects no server on port 3399, so LoadSettingsFile shows a single message
        ' beginning "Greska 1: " and sets DB_error.
        SaveSetting("LibraTool", "Settings", "ServerPort", "3399")
        GlobalisParameterek.DB_error = False
        Using d As New Dialogs()
            GlobalisParameterek.LoadSettingsFile()
            Assert.StartsWith("Greska 1: ", d.Texts.Single())
        End Using
        Assert.True(GlobalisParameterek.DB_error)
        ' DB_error is reset here so that the flag left by the failed load does not carry into the
        ' selector steps or into later tests.
        GlobalisParameterek.DB_error = False
        ' database_selector writes the typed address and port back to the registry keys that
        ' LoadSettingsFile reads, and it closes itself on OK, as the IsDisposed check confirms.
        Using f As New database_selector
            f.Show()
            f.txtAdresa.Text = "127.0.0.1"
            f.txtPort.Text = "3308"
            f.cmdOK.PerformClick()
            Assert.True(f.IsDisposed)
        End Using
        ' GetSetting's empty default makes these asserts fail if the selector did not write the
        ' keys.
        Assert.Equal("3308", GetSetting("LibraTool", "Settings", "ServerPort", ""))
        Assert.Equal("127.0.0.1", GetSetting("LibraTool", "Settings", "ServerAdresa", ""))
    End Sub

    <Fact>
    Public Sub AWrongPinIsRefused()
        FreshDatabase()
        ' "12a" is not all digits and "9999" matches no user. Both must leave Form1 hidden and
        ' produce only the wrong-PIN message, and the assert message names the PIN that failed.
        For Each pin In {"12a", "9999"}
            Assert.Null(LogIn(pin))
            Assert.True(LastDialogs.SequenceEqual({"Pogrešan pin"}), pin & ": " & String.Join("|", LastDialogs))
        Next
    End Sub

    <Fact>
    Public Sub TheAdminLogsInChangesThePinAndFormOneLoads()
        FreshDatabase()
        ' The partner row is inserted before login so that Form1's load has to pick it up into the
        ' partner autocomplete list.
        Sql("INSERT INTO libratool_settings.partneri (Naziv) VALUES ('Agro')")
        ' "4321" answers the PIN change that the admin is forced through while still on 0000, and
        ' "Promena" is the only dialog text that this prompt leaves.
        Dim f = LogIn("0000", "4321")
        Assert.NotNull(f)
        Assert.Equal({"Promena"}, LastDialogs)
        Assert.Equal("4321", Sql("SELECT pin FROM libratool_settings.users WHERE id = 1").Rows(0)(0))
        ' GetUser returns its values as strings. ID 1 is the seeded admin, and role 2 shows
        ' Analitika and the settings, unlike role 1 in
        ' ARoleOneUserHasNeitherAnalitikaNorTheSettings.
        Assert.Equal("1", Forms.Login.GetUser("ID"))
        Assert.Equal("2", Forms.Login.GetUser("role"))
        Assert.False(Forms.Login.Visible)
        Assert.True(f.ToAnalitika.Visible)
        Assert.True(f.settingsButton.Visible)
        Assert.Contains("Agro", f.tbMPartner.AutoCompleteCustomSource.Cast(Of String))
        Assert.NotNull(f.adgUnlockedMeasureHistory.DataSource)
        ' The login writes one "START applikacija" row to logovanje, while clicks on Form1's
        ' buttons are logged to clicklog in the yearly database.
        Assert.Equal(1, Sql("SELECT COUNT(*) FROM libratool_settings.logovanje WHERE Operacije = 'START applikacija'").Rows(0)(0))
        f.btnToPartnersTab.PerformClick()
        Assert.Equal(1, Sql($"SELECT COUNT(*) FROM {DbName()}.clicklog WHERE controlname = 'btnToPartnersTab'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub WeighingListsThatCannotBeReadAreReportedAndFormOneStillLoads()
        FreshDatabase()
        ' Dropping the Deleted column makes both weighing-list queries fail. Each failure shows a
        ' dialog answered with OK before the PIN prompt gets "1234", which is why the answers come
        ' in this order.
        Sql($"ALTER TABLE {DbName()}.merenje DROP COLUMN Deleted")
        Dim f = LogIn("0000", DialogResult.OK, DialogResult.OK, "1234")
        Assert.Equal({"Lezaratalan meresek lekereseben hiba lepett fel", "Lezart meresek lekereseben hiba lepett fel", "Promena"}, LastDialogs)
        ' The product grid is still bound, so the list errors do not stop the rest of Form1's
        ' loading.
        Assert.NotNull(f.adgProducts.DataSource)
    End Sub

    <Fact>
    Public Sub LeavingThePinAtZeroClosesTheProgram()
        ' A new PIN that is not all digits could never log in, so it is not saved either.
        For Each answer In {Nothing, "12ab"}
            ' Each answer starts from fresh databases, so a PIN saved in one round cannot affect
            ' the next.
            FreshDatabase()
            Dim closed = False
            ' The handler is attached before LogIn because Form1 closes during LogIn itself when
            ' the PIN change is declined.
            AddHandler Forms.Form1.FormClosed, Sub() closed = True
            ' Wrapping the answer in New Object() keeps Nothing as a single answer, because
            ' passing Nothing directly to a ParamArray passes a null array instead.
            LogIn("0000", New Object() {answer})
            TakeQuitMessage()
            Assert.True(closed)
            ' The stored PIN stays 0000 both for the declined prompt and for the non-numeric
            ' "12ab".
            Assert.Equal("0000", Sql("SELECT pin FROM libratool_settings.users WHERE id = 1").Rows(0)(0))
        Next
    End Sub

    <Fact>
    Public Sub TheLogoutCountdownRunsAndCanBeExtended()
        Dim f = Admin()
        ' The tick handler is called directly, so the result does not depend on the timer's real
        ' interval or on how long login took.
        CallPrivate(f, "Timer1_Tick", f, EventArgs.Empty)
        Assert.Equal("04:58", f.lblSecond.Text)
        ' Guna2Button1 resets the countdown, so the next tick lands on 04:58 again instead of
        ' continuing below it.
        f.Guna2Button1.PerformClick()
        CallPrivate(f, "Timer1_Tick", f, EventArgs.Empty)
        Assert.Equal("04:58", f.lblSecond.Text)
        ' A scale port that does not open leaves the countdown running.
        Assert.Equal(0.0, f.PreuzmiTezinaOdVage(1, 3))
        ' The failed scale read above must not disable Timer1.
        Assert.True(f.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub OsnovniPodaciAreSavedShownAgainAndCarriedByTheNextLogin()
        FreshDatabase()
        Dim o = Forms.OsnovniPodaci
        ' OsnovniPodaci is shown, filled and saved, and saving disposes it.
        o.Show()
        o.tbNaziv.Text = "Silos doo"
        o.tbPIB.Text = "123456789"
        o.tbAdresa.Text = "Glavna 1"
        o.tbGrad.Text = "Senta"
        o.btnSacuvaj.PerformClick()
        Assert.True(o.IsDisposed)
        ' Because the form was disposed, the My.Forms default instance is recreated here, so the
        ' fields can only hold the saved values if the form reloads them.
        Forms.OsnovniPodaci.Show()
        Assert.Equal("Silos doo", Forms.OsnovniPodaci.tbNaziv.Text)
        Assert.Equal("Senta", Forms.OsnovniPodaci.tbGrad.Text)
        Forms.OsnovniPodaci.Close()
        ' Logging in afterwards shows that Login reads the saved values, and GetOsnovni returns
        ' them by lower-case key.
        LogIn("0000", "1234")
        Assert.Equal("Silos doo", Forms.Login.GetOsnovni("naziv"))
        Assert.Equal("123456789", Forms.Login.GetOsnovni("pib"))
        Assert.Equal("Glavna 1", Forms.Login.GetOsnovni("adresa"))
        Assert.Equal("Senta", Forms.Login.GetOsnovni("grad"))
    End Sub

    <Fact>
    Public Sub GalerijaShowsTheStoredPicturesAndAnalitikaTheWeighings()
        Dim f = Admin()
        ' ImageConverter turns a blank 4x3 bitmap into image bytes, which are stored twice for
        ' weighing 2, once from camera 1 and once from camera 2.
        Dim png = New ImageConverter().ConvertTo(New Bitmap(4, 3), GetType(Byte()))
        Sql($"INSERT INTO {DbName()}.merenje (Partner, Brutto) VALUES (1, 5000), (1, 7000)")
        Sql($"INSERT INTO {DbName()}.merenjeslike (ImageFile, MerenjeId, CameraID) VALUES (@p0, 2, 1), (@p0, 2, 2)", png)
        ' GetImagesOneId takes the weighing ID as a string and yields one image per stored row,
        ' and each image keeps its width of 4.
        Dim slike = Forms.MerenjeSlike.GetImagesOneId("2")
        Assert.Equal(2, slike.Count)
        Assert.Equal(4, slike(0).ToBitmap().Width)
        Forms.MerenjeSlike.Show()
        ' Both pictures belong to one weighing, so the gallery lists one entry and shows two
        ' picture controls.
        Assert.Equal(1, Forms.MerenjeSlike.lbMerenja.Items.Count)
        Assert.Equal(2, Forms.MerenjeSlike.flpSlike.Controls.Count)
        Forms.MerenjeSlike.Close()
        Using a As New Analitika
            a.Show()
            ' Single fails unless Analitika has exactly one AdvancedDataGridView among its direct
            ' controls, and that grid's two rows are the two inserted weighings.
            Dim grid = a.Controls.OfType(Of Zuby.ADGV.AdvancedDataGridView)().Single()
            Assert.Equal(2, grid.Rows.Count)
        End Using
    End Sub
End Class
