' Holds program-wide state and the helpers that talk to two MySQL databases: one per year for
' measurements and click and scale logs, and one for settings, users and the audit log.
' LoadSettingsFile fixes the server address and port. CreateOrLoadDatabase builds the two
' connection strings from them and creates any missing databases, tables and columns. Every query
' helper reads those strings, so they only work after that call. Measurement rows are written by
' sendDataToNormalMerenje and read back as DataTables that feed text boxes and combo boxes, whose
' selected IDs are recovered from the control. Backup, verification and restore run mysqldump.exe
' and mysql.exe from the program folder and log through Logovanje, and the public fields here are
' shared without any locking.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Net
Imports System.Diagnostics
Imports System.Threading
Imports System.Threading.Tasks
Module GlobalisParameterek

    ''' <summary>
    ''' These untyped fields are filled once, when the module is first used, by calling
    ''' Login.GetOsnovni; later changes to that data are not seen here unless the fields are
    ''' reassigned.
    ''' </summary>
    Public printNaziv = Login.GetOsnovni("naziv")
    Public printGrad = Login.GetOsnovni("grad")
    Public printAdresa = Login.GetOsnovni("adresa")
    Public printPIB = Login.GetOsnovni("pib")
    ''' <summary>
    ''' Captured when the module initializes, so it holds the time the module was first used, not
    ''' the time of a print, unless code reassigns it.
    ''' </summary>
    Public printDatum = Date.Now
    Public newProductCategory As String

    ''' <summary>
    ''' Set to True by LoadSettingsFile when its test connection to the server fails; nothing here
    ''' resets it.
    ''' </summary>
    Public DB_error As Boolean = False
    Public AutoLogout As Boolean = True
    ''' <summary>
    ''' Read and cleared by globalUploadButton: when True, that upload switches the tab control to
    ''' its first tab and sets the flag back to False.
    ''' </summary>
    Public newDataFromMeasure As Boolean = False
    ''' <summary>
    ''' Both stay empty until CreateOrLoadDatabase builds them; the normal string names a database
    ''' whose name ends in the current year, while the settings string always names
    ''' libratool_settings.
    ''' </summary>
    Public connNormalDatabase As String
    Public connSettingsDatabase As String
    ''' <summary>
    ''' Built once at module initialization from whatever server address My.Settings holds at that
    ''' moment, with no default database; setVariable runs its statements on it.
    ''' </summary>
    Public connGlobalSQL As String = "server=" & My.Settings.MYSQLSERVER & ";database=;user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword & ";"
    ''' <summary>
    ''' Holds the ID that LAST_INSERT_ID returned for the newest row added by
    ''' sendDataToNormalMerenje; a failed insert leaves the previous value.
    ''' </summary>
    Public latestMerenjeId As Integer

    ''' <summary>
    ''' Parses numeric text whether it uses a point or a comma. Both marks are replaced by the
    ''' current culture's decimal separator before TryParse, so under a comma culture "16.5" becomes
    ''' "16,5" and parses to 16.5. Text with two marks, such as "1,234.5", ends up with two decimal
    ''' separators, fails to parse and returns 0. A Nothing input throws at Replace.
    ''' </summary>
    Function ConvertToDouble(input As String) As Double
        Dim ci As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
        Dim decimalSeparator As String = ci.NumberFormat.NumberDecimalSeparator

        Dim normalized As String = input.Replace(".", decimalSeparator).Replace(",", decimalSeparator)

        Dim result As Double
        ' NumberStyles.Any also accepts signs, currency symbols, exponents and surrounding spaces,
        ' so " -3,5 " gives -3.5 under a comma culture.
        If Double.TryParse(normalized, Globalization.NumberStyles.Any, ci, result) Then
            Return result
        Else
            Return 0.0 ' vagy Double.NaN, ha inkább hiba érdekel
        End If
    End Function

    ''' <summary>
    ''' No method in this module fills or reads these tables; whatever code assigns them owns their
    ''' contents.
    ''' </summary>
    Public artikliFromDB, partneriFromDB, vozaciFromDB, registracijaFromDB, merenjeFromDB, zavrsenMerenjeFromDB, camerasFromDB As DataTable

    Public printDocumentId, printPartner, printPartnerTelefon, printPartnerJMBG, printPartnerBrojGazdinstvo, printPartnerPIB, printPartnerSifra, printVozac, printRegistracija As String
    Public printPrvoMerenjeD, printDrugoMerenjeD As Date
    Public printPrvoMerenjeT, printDrugoMerenjeT As Double
    Public printRoba As String
    Public printSifraArtikla, printVagarskaBroj As Integer
    Public printPrimesa, printPrimesaKG, printVlaga, printVlagaKG, printHekto, printHektoKG, printAfla, printAflaKG As Double
    Public printNapomena, printTemperatura, printTemperaturaKG, printTara, printOperater, printOperater2 As String
    Public printNetto As Double
    Public printBrutto As String

    Public printVlagaMinusPercent, printVlagaMinusKG, printPrimesaMinusPercent, printPrimesaMinusKG, printHektoMinusPercent, printHektoMinusKG, printUkupnoMinusKG As Double
    Public printTipMerenje As String

    ''' <summary>
    ''' LoadSettingsFile fills IDIzabranVaga from the registry value IDVaga and falls back to 0 when
    ''' that value is missing or not a number.
    ''' </summary>
    Public selectedMerenjeToPrint As Object, IDIzabranVaga As Integer

    ''' <summary>
    ''' Declared without As, so each one is an Object that starts as a boxed Boolean False.
    ''' </summary>
    Public isAflatoxin = False, isPrimesa = False, isVlaga = False, isTemperature = False, isHektolitar = False

    Public Sub getDataForPrint()
        Dim connMerenje As New MySqlConnection(connNormalDatabase)
        Dim connSettings As New MySqlConnection(connSettingsDatabase)
        Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Points the program at the current year's measurement database and the settings database, and
    ''' creates whatever is missing, so it can run on every start. Each CREATE and ALTER error, such
    ''' as an object or column that already exists, is swallowed one by one, which lets repeated
    ''' runs pass. Opening a server connection sits outside those Try blocks, so an unreachable
    ''' server throws to the caller. Because the name carries Year(Now), the first start in a new
    ''' year creates and switches to a new, empty measurement database.
    ''' </summary>
    Public Sub CreateOrLoadDatabase()
        ' These two strings must be set before any other helper here runs; they combine the server
        ' from My.Settings with the user, port and password from secrets.
        connNormalDatabase = "server=" & My.Settings.MYSQLSERVER & ";database=libratool" & Year(DateAndTime.Now) & ";user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword & ";"
        connSettingsDatabase = "server=" & My.Settings.MYSQLSERVER & ";database=libratool_settings;user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword & ";"
        ' Uses the same yearly name as connNormalDatabase, so the database created here is exactly
        ' the one that string points to.
        Dim dbString As String = "Create database libratool" & Year(DateAndTime.Now)
        ' No default database is named, because the database about to be created may not exist
        ' yet.
        Dim connString As String = "server=" & My.Settings.MYSQLSERVER & ";database=;user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword & ";"
        Dim connMySQL As New MySqlConnection(connString)
        connMySQL.Open()
        Try
            Dim CommandGO As New MySqlCommand(dbString, connMySQL)
            CommandGO.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        connMySQL.Close()

        '-----------------------------
        dbString = "Create database libratool_settings"
        connString = "server=" & My.Settings.MYSQLSERVER & ";database=;user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword & ";"
        connMySQL = New MySqlConnection(connString)
        connMySQL.Open()
        Try
            Dim CommandGO As New MySqlCommand(dbString, connMySQL)
            CommandGO.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        connMySQL.Close()

        '--------MERENJE------------
        CreateTable(connNormalDatabase, "CREATE TABLE Merenje (ID INT(10) AUTO_INCREMENT, Partner INT(10), Vozac INT(10), Registracija INT(10), Artikli INT(10), PrazanMerenje BOOLEAN, Brutto DOUBLE, Tara DOUBLE, Netto DOUBLE, PMerenje DATETIME, DMerenje DATETIME, Zavrsen BOOLEAN, Vlaga DOUBLE DEFAULT NULL, Hektolitar DOUBLE DEFAULT NULL, Primesa DOUBLE DEFAULT NULL, Aflatox DOUBLE DEFAULT NULL, operater INT(5), Napomena LONGTEXT DEFAULT NULL, Deleted TINYINT(1) DEFAULT NULL, Temperatura DOUBLE DEFAULT '0', aflatoxincontrol DOUBLE DEFAULT '0', vlagacontrol DOUBLE DEFAULT '0', primesacontrol DOUBLE DEFAULT '0', temperaturacontrol DOUBLE DEFAULT '0', hektolitarcontrol DOUBLE DEFAULT '0', aflatoxinmincontrol DOUBLE DEFAULT '0', vlagamincontrol DOUBLE DEFAULT '0', primesamincontrol DOUBLE DEFAULT '0', temperaturamincontrol DOUBLE DEFAULT '0', hektolitarmincontrol DOUBLE DEFAULT '0', lager TINYINT(1), otkup TINYINT(1), prodaje TINYINT(1), nettobonkg DOUBLE DEFAULT '0', operater2 INT(10) DEFAULT NULL, PRIMARY KEY (ID));")
        ' MerenjeId and CameraID are plain INT columns with no foreign keys, so the database does
        ' not check that the referenced rows exist.
        CreateTable(connNormalDatabase, "CREATE TABLE MerenjeSlike (ID INT(10) AUTO_INCREMENT, ImageFile LONGBLOB, MerenjeId INT(10), CameraID INT(5), Datum DATETIME DEFAULT NULL, PRIMARY KEY (ID));")

        CreateTable(connNormalDatabase, "CREATE TABLE ClickLog (ID INT(10) AUTO_INCREMENT, operater VARCHAR(40), formname VARCHAR(30), controlname VARCHAR(30), Datum DATETIME DEFAULT NULL, PRIMARY KEY (ID));")
        '--------SETTINGS----------
        CreateTable(connSettingsDatabase, "CREATE TABLE Artikli (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(50), Aflatox TINYINT(1) DEFAULT NULL, Primesa TINYINT(1) DEFAULT NULL, Vlaga TINYINT(1) DEFAULT NULL, Temperature TINYINT(1) DEFAULT NULL, Hektolitar TINYINT(1) DEFAULT NULL, PRIMARY KEY (ID), AflatoxControl DOUBLE DEFAULT '0', VlagaControl DOUBLE DEFAULT '0', PrimesaControl DOUBLE DEFAULT '0', TemperaturaControl DOUBLE DEFAULT '0', HektolitarControl DOUBLE DEFAULT '0', aflatoxmincontrol DOUBLE DEFAULT '0', vlagamincontrol DOUBLE DEFAULT '0', primesamincontrol DOUBLE DEFAULT '0', hektolitarmincontrol DOUBLE DEFAULT '0', temperaturamincontrol DOUBLE DEFAULT '0', Kategorija VARCHAR(50) DEFAULT NULL);")
        CreateTable(connSettingsDatabase, "CREATE TABLE Partneri (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(50), Telefon VARCHAR(50), jmbg VARCHAR(100), brojgazdinstva VARCHAR(100), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE Vozaci (ID INT(10) AUTO_INCREMENT, Ime VARCHAR(25), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE Registracija (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(25), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE Ambalaza (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(25), Tezina INT(10), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE Kamere (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(25), ConnectionUrl VARCHAR(100), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE OsnovniPodaci (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(100), PIB VARCHAR(100), Adresa VARCHAR(100), ComPort VARCHAR(10), Logo LONGBLOB, Grad VARCHAR(50), PRIMARY KEY (ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE comports (ID INT(10) AUTO_INCREMENT, Naziv VARCHAR(100), PRIMARY KEY(ID));")
        ' The seed step at the end of this method inserts the first row of this table when row 1
        ' is absent.
        CreateTable(connSettingsDatabase, "CREATE TABLE Users (ID INT(10) AUTO_INCREMENT, Ime VARCHAR(30), Pin VARCHAR(10), Role INT(5), PRIMARY KEY(ID));")
        CreateTable(connSettingsDatabase, "CREATE TABLE Emails (ID INT(10) AUTO_INCREMENT, Email VARCHAR(100), PRIMARY KEY(ID));")
        ' The only table created with IF NOT EXISTS; its index on (tipvaga, vreme, id) matches the
        ' lookup in GetUltimaTezinaVageAsync, which filters on tipvaga and vreme and orders by id.
        CreateTable(connNormalDatabase,
            "CREATE TABLE IF NOT EXISTS logvaga (id INT AUTO_INCREMENT PRIMARY KEY, tipvaga INT(10), vreme DATETIME, tezina DOUBLE, INDEX idx_tipvaga_vreme_id (tipvaga, vreme, id)) ENGINE=InnoDB DEFAULT CHARSET=utf8;")
        ' Receives the audit rows written by the Logovanje function below.
        CreateTable(connSettingsDatabase, "CREATE TABLE Logovanje (ID INT(10) AUTO_INCREMENT, Operater INT(10), ComputerName VARCHAR(100), IP VARCHAR(200), Vreme DateTime, Verzio VARCHAR(50), Operacije VARCHAR(200), PRIMARY KEY(ID));")
        Dim dbCommand As String = ""
        ' Runs after the CREATE so the table exists; on every later start the columns already
        ' exist, the ALTER fails and the error is ignored. sendDataToNormalMerenje inserts
        ' kupovina and usluzno, so this step has to happen before any insert.
        dbCommand = "ALTER TABLE merenje ADD COLUMN (kupovina BOOLEAN DEFAULT '0', usluzno BOOLEAN DEFAULT '0');"
        Dim connMySQLAM As New MySqlConnection(connNormalDatabase)
        connMySQLAM.Open()
        Try
            Dim CommandGO As New MySqlCommand(dbCommand, connMySQLAM)
            CommandGO.ExecuteNonQuery()
            CommandGO.Dispose()
        Catch ex As Exception
        End Try
        connMySQLAM.Close()

        '----------
        dbCommand = "ALTER TABLE Partneri ADD COLUMN (pib VARCHAR(20));"
        ' Same add-once pattern for the pib column of Partneri, this time in the settings
        ' database.
        connMySQLAM = New MySqlConnection(connSettingsDatabase)
        connMySQLAM.Open()
        Try
            Dim CommandGO As New MySqlCommand(dbCommand, connMySQLAM)
            CommandGO.ExecuteNonQuery()
            CommandGO.Dispose()
        Catch ex As Exception
        End Try
        connMySQLAM.Close()

        ' Ensures the users table has a row with id 1, inserting a default admin row with role 2
        ' when the lookup finds none.
        Using connection As New MySqlConnection(connSettingsDatabase)
            connection.Open()
            Dim selectQuery As String = "SELECT users.Ime FROM users WHERE users.id='1'"
            Dim selectCommand As New MySqlCommand(selectQuery, connection)
            Dim adminLogin As MySqlDataReader = selectCommand.ExecuteReader()
            Dim edited As Boolean = False
            While adminLogin.Read()
                edited = True
            End While
            If edited = False Then
                ' A second connection is needed because the reader on the first is still open, and
                ' a MySQL connection allows only one open reader at a time.
                Using connection2 As New MySqlConnection(connSettingsDatabase)
                    connection2.Open()
                    Dim insertCommand As New MySqlCommand("INSERT INTO users (id,ime,pin,role) VALUES (@id,@ime,@pin,@role)", connection2)
                    insertCommand.Parameters.AddWithValue("@id", 1)
                    insertCommand.Parameters.AddWithValue("@ime", "admin")
                    insertCommand.Parameters.AddWithValue("@pin", "0000")
                    insertCommand.Parameters.AddWithValue("@role", 2)
                    insertCommand.ExecuteNonQuery()
                End Using
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Runs one DDL statement on its own connection and ignores any error from it, so a call for a
    ''' table that already exists changes nothing. The connection is opened before the Try, so a
    ''' failed Open throws to the caller. It has no return type and no Return, so it yields Nothing.
    ''' </summary>
    Function CreateTable(connectionString As String, queryString As String)
        Dim mySqlConn As New MySqlConnection(connectionString)

        mySqlConn.Open()
        Try
            Dim CommandGO As New MySqlCommand(queryString, mySqlConn)

            CommandGO.ExecuteNonQuery()

            CommandGO.Dispose()
        Catch ex As Exception
        End Try
        mySqlConn.Close()
    End Function

    Public Sub LoadSettingsFile1()
        Dim SettingsPath, ServerAdresa As String
        SettingsPath = Application.StartupPath & "\settings.txt"
        ServerAdresa = ""
        If IO.File.Exists(SettingsPath) = False Then
            IO.File.Create(SettingsPath).Dispose() ' Create the settings.txt
            ' No database is named, so this probe only checks that a local server answers and
            ' accepts the credentials.
            Dim connString As String = "server=127.0.0.1;database=;user=" & secrets.sqlUser & ";port=" & secrets.sqlPort & ";password=" & secrets.sqlPassword
            Dim testConn As New MySqlConnection(connString)
            Try
                testConn.Open()
                ServerAdresa = "127.0.0.1"
                testConn.Close()
            Catch ex As Exception
            End Try


            Dim writer As System.IO.StreamWriter
            ' Opening in append mode makes no difference here, because the file was created empty
            ' just above.
            writer = My.Computer.FileSystem.OpenTextFileWriter(Application.StartupPath & "\settings.txt", True)
            writer.WriteLine(ServerAdresa)
            Try
                writer.Close()
            Catch ex As Exception
            End Try
            My.Settings.MYSQLSERVER = ServerAdresa
        Else
            Dim reader As System.IO.StreamReader
            reader = My.Computer.FileSystem.OpenTextFileReader(Application.StartupPath & "\settings.txt")
            Dim lineCounter As Integer = 1
            Do
                If lineCounter = 1 Then
                    ServerAdresa = reader.ReadLine()
                    My.Settings.MYSQLSERVER = ServerAdresa
                End If
                If lineCounter = 2 Then
                    Exit Do
                End If
                lineCounter = lineCounter + 1
            Loop Until ServerAdresa Is Nothing
            reader.Close()

        End If
    End Sub
    ''' <summary>
    ''' Reads the server address, port and scale ID through GetSetting from the registry under
    ''' LibraTool\Settings, fills in defaults and checks that the server can be reached. A failed
    ''' check shows the error, sets DB_error and returns. On success the Using block closes the test
    ''' connection. No exception leaves this method, so callers learn of failure only through
    ''' DB_error.
    ''' </summary>
    Public Sub LoadSettingsFile()
        My.Settings.MYSQLSERVER = GetSetting("LibraTool", "Settings", "ServerAdresa", "")
        secrets.sqlPort = GetSetting("LibraTool", "Settings", "ServerPort", "")
        Try
            ' GetSetting returns a String; an empty or non-numeric value cannot convert to
            ' Integer, so the conversion throws and the Catch sets 0.
            IDIzabranVaga = GetSetting("LibraTool", "Settings", "IDVaga", "")
        Catch ex As Exception
            IDIzabranVaga = 0
        End Try
        ' An empty address falls back to the local machine and an empty port to 3308.
        If My.Settings.MYSQLSERVER = "" Then
            My.Settings.MYSQLSERVER = "127.0.0.1"
        End If
        If secrets.sqlPort = "" Then
            secrets.sqlPort = 3308
        End If

        ' No database is named, so this tests only the server and the credentials; the yearly and
        ' settings databases may not exist yet, and CreateOrLoadDatabase creates them when
        ' missing.
        Dim connString As String = "server=" & My.Settings.MYSQLSERVER & ";port=" & secrets.sqlPort & ";user=" & secrets.sqlUser & ";password=" & secrets.sqlPassword & ";"
        Using connMySQL = New MySqlConnection(connString)
            Try
                connMySQL.Open()
            Catch ex As Exception
                MsgBox("Greska 1: " & ex.Message)
                DB_error = True
                Exit Sub
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Inserts one Merenje row from a string array of at least 33 slots and stores the new row's ID
    ''' in latestMerenjeId. Slots 5 and 12 to 27 go through ConvertToDouble, slots 0 to 4, 6, 9 to
    ''' 11 and 28 to 32 are passed as text for MySQL to convert, and slots 7 and 8 are not read. A
    ''' short array or a failed insert is reported in a message box and leaves latestMerenjeId
    ''' unchanged, while a failed Open throws to the caller.
    ''' </summary>
    Public Sub sendDataToNormalMerenje(queryData As String())
        'Partner, Pmerenje, Artikli, Registracija, Vozac, Brutto, Tara, Sifra, VagarskaBroj, Netto, Dmerenje
        Dim connnormal As New MySqlConnection(connNormalDatabase)
        ' The trailing SELECT LAST_INSERT_ID() runs on the same connection, so it returns the ID
        ' generated by this INSERT even while other clients insert. ExecuteScalar picks it up
        ' because the INSERT produces no result set.
        Dim add_queryMerenje As String = "INSERT INTO merenje (Partner, Vozac, Registracija, Artikli, PrazanMerenje, Brutto, Netto, Pmerenje, DMerenje, Zavrsen, Napomena, Operater, Aflatox, Primesa, Vlaga, Temperatura, hektolitar, Tara, AflatoxinControl, VlagaControl, PrimesaControl, TemperaturaControl, HektolitarControl, AflatoxinMinControl, VlagaMinControl, PrimesaMinControl, TemperaturaMinControl, HektolitarMinControl, prodaje, otkup, lager, kupovina, usluzno) VALUES (@Partner, @Vozac, @Registracija, @Artikli, @PrazanMerenje, @Brutto, @Netto, @Pmerenje, @DMerenje, @Zavrsen, @Napomena, @Operater, @Aflatox, @Primesa, @Vlaga, @Temperatura, @hektolitar, @tara, @AflatoxinControl, @VlagaControl, @PrimesaControl, @TemperaturaControl, @HektolitarControl, @aflatoxinmincontrol, @vlagamincontrol, @primesamincontrol, @temperaturamincontrol, @hektolitarmincontrol, @prodaje, @otkup, @lager, @kupovina, @usluzno); SELECT LAST_INSERT_ID();"
        connnormal.Open()
        Try
            Using command As New MySqlCommand(add_queryMerenje, connnormal)
                Using da_Merenje As New MySqlDataAdapter(command)
                    command.Parameters.AddWithValue("@Partner", queryData(0))
                    command.Parameters.AddWithValue("@Vozac", queryData(1))
                    command.Parameters.AddWithValue("@Registracija", queryData(2))
                    command.Parameters.AddWithValue("@Artikli", queryData(3))
                    command.Parameters.AddWithValue("@PrazanMerenje", queryData(4))
                    ' Numbers come as text in this machine's culture, such as "16,5". ConvertToDouble
                    ' reads either decimal mark, so the columns get the number and not the text.
                    command.Parameters.AddWithValue("@Brutto", ConvertToDouble(queryData(5)))
                    command.Parameters.AddWithValue("@Netto", queryData(6))
                    ' Both timestamps take the client clock at the moment of insert.
                    command.Parameters.AddWithValue("@Pmerenje", DateAndTime.Now)
                    command.Parameters.AddWithValue("@Dmerenje", DateAndTime.Now)
                    command.Parameters.AddWithValue("@Zavrsen", queryData(9))
                    command.Parameters.AddWithValue("@Napomena", queryData(10))
                    command.Parameters.AddWithValue("@Operater", queryData(11))
                    command.Parameters.AddWithValue("@Aflatox", ConvertToDouble(queryData(12)))
                    command.Parameters.AddWithValue("@Primesa", ConvertToDouble(queryData(13)))
                    command.Parameters.AddWithValue("@Vlaga", ConvertToDouble(queryData(14)))
                    command.Parameters.AddWithValue("@Temperatura", ConvertToDouble(queryData(15)))
                    command.Parameters.AddWithValue("@hektolitar", ConvertToDouble(queryData(16)))
                    command.Parameters.AddWithValue("@tara", ConvertToDouble(queryData(17)))
                    command.Parameters.AddWithValue("@AflatoxinControl", ConvertToDouble(queryData(18)))
                    command.Parameters.AddWithValue("@VlagaControl", ConvertToDouble(queryData(19)))
                    command.Parameters.AddWithValue("@PrimesaControl", ConvertToDouble(queryData(20)))
                    command.Parameters.AddWithValue("@TemperaturaControl", ConvertToDouble(queryData(21)))
                    command.Parameters.AddWithValue("@HektolitarControl", ConvertToDouble(queryData(22)))
                    command.Parameters.AddWithValue("@aflatoxinmincontrol", ConvertToDouble(queryData(23)))
                    command.Parameters.AddWithValue("@vlagamincontrol", ConvertToDouble(queryData(24)))
                    command.Parameters.AddWithValue("@primesamincontrol", ConvertToDouble(queryData(25)))
                    ' Parameters bind by name, so the order of these calls need not follow the
                    ' column list: slot 26 lands in hektolitarmincontrol and slot 27 in
                    ' temperaturamincontrol, although the SQL lists the temperatura column first.
                    command.Parameters.AddWithValue("@hektolitarmincontrol", ConvertToDouble(queryData(26)))
                    command.Parameters.AddWithValue("@temperaturamincontrol", ConvertToDouble(queryData(27)))
                    command.Parameters.AddWithValue("@prodaje", queryData(28))
                    command.Parameters.AddWithValue("@otkup", queryData(29))
                    command.Parameters.AddWithValue("@lager", queryData(30))
                    command.Parameters.AddWithValue("@kupovina", queryData(31))
                    command.Parameters.AddWithValue("@usluzno", queryData(32))
                    Dim insertedId = command.ExecuteScalar()
                    latestMerenjeId = Convert.ToInt32(insertedId)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        connnormal.Close()

    End Sub

    ''' <summary>
    ''' Executes the given SQL text as is. An error is shown in a message box.
    ''' </summary>
    Public Sub rawUpdateQueryToNormalDb(queryString As String)
        ' The Open sits outside the Try, so an unreachable server throws to the caller instead of
        ' showing a message box.
        Dim connnormal As New MySqlConnection(connNormalDatabase)
        connnormal.Open()
        Try
            Using command As New MySqlCommand(queryString, connnormal)
                Using da_Merenje As New MySqlDataAdapter(command)
                    command.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        connnormal.Close()
    End Sub

    ''' <summary>
    ''' Fills a DataTable from the yearly measurement database. The adapter is handed a closed
    ''' connection, so it opens and closes that connection itself. Any error is swallowed and the
    ''' function falls off its end, returning Nothing; setTextBoxes already exits on Nothing. The
    ''' untyped parameter is converted to the SQL text at run time.
    ''' </summary>
    Public Function getDataFromNormal(queryString)
        Dim connnormal As New MySqlConnection(connNormalDatabase)

        Try
            Using command As New MySqlCommand(queryString, connnormal)
                Using da As New MySqlDataAdapter(command)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As Exception
        End Try
        connnormal.Close()
    End Function

    ''' <summary>
    ''' Works like getDataFromNormal against the settings database, and also returns Nothing on any
    ''' error.
    ''' </summary>
    Public Function getDataFromSettings(queryString)
        Dim connSettings As New MySqlConnection(connSettingsDatabase)

        Try
            Using command As New MySqlCommand(queryString, connSettings)
                Using da As New MySqlDataAdapter(command)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Return dt
                End Using
            End Using
        Catch ex As Exception
        End Try
        connSettings.Close()

    End Function

    ''' <summary>
    ''' Executes a statement on connGlobalSQL, which names no default database, so the SQL must
    ''' qualify its tables or act at server level. Any error is dropped silently.
    ''' </summary>
    Public Sub setVariable(queryString)
        Dim connSettings As New MySqlConnection(connGlobalSQL)
        connSettings.Open()
        Try
            Using sqlSET As New MySqlCommand(queryString, connSettings)
                sqlSET.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
        connSettings.Close()
    End Sub

    ''' <summary>
    ''' Turns a two-column table into autocomplete suggestions, with column 0 as the ID and column 1
    ''' as the shown name. The name-to-ID map is stored in tb.Tag, where GetSelectedIdFromTextBox
    ''' looks up the typed text. A Nothing or empty table leaves the box's earlier suggestions and
    ''' Tag as they were.
    ''' </summary>
    Public Sub setTextBoxes(tb As TextBox, dt As DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub

        Dim dictionary As New Dictionary(Of String, String)
        Dim autoCompleteList As New AutoCompleteStringCollection

        For Each row As DataRow In dt.Rows
            Dim id As String = row(0).ToString()
            Dim name As String = row(1).ToString()

            ' Assigning through the indexer keeps the last ID for a repeated name instead of
            ' throwing, while the suggestion list still receives the name twice.
            dictionary(name) = id
            autoCompleteList.Add(name)
        Next
        tb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        tb.AutoCompleteSource = AutoCompleteSource.CustomSource
        tb.AutoCompleteCustomSource = autoCompleteList

        tb.Tag = dictionary

    End Sub

    ''' <summary>
    ''' Maps text typed into a box prepared by setTextBoxes back to its ID. Both sides are trimmed
    ''' and lowercased and every entry is scanned, so with Tag {"Wheat" -&gt; "3"} the text " wheat
    ''' " returns "3". An unknown name, or a Tag that is not that dictionary, returns "".
    ''' </summary>
    Public Function GetSelectedIdFromTextBox(tb As TextBox) As String
        If tb.Tag IsNot Nothing AndAlso TypeOf tb.Tag Is Dictionary(Of String, String) Then
            Dim dictionary = CType(tb.Tag, Dictionary(Of String, String))
            Dim inputNev As String = tb.Text.Trim().ToLower()

            For Each kvp In dictionary
                If kvp.Key.Trim().ToLower() = inputNev Then
                    Return kvp.Value ' Az ID visszaadása
                End If
            Next
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Binds a two-column table to a customComboBox, with column 0 as the value and column 1 as the
    ''' shown text, then selects the last item. Dictionary.Add throws on a repeated column 0 value,
    ''' and a Nothing table throws at datas.Rows. An empty table gives a count of 0, so the index
    ''' becomes -1 and nothing is selected.
    ''' </summary>
    Public Sub setCustomComboBoxes(combobox As customComboBox, datas As DataTable)
        Dim lastCount As Integer

        Dim dictionary As New Dictionary(Of String, String)
        For Each row In datas.Rows
            ' The loop variable is late bound, so both cells are converted to String as they are
            ' added; a DBNull cell fails that conversion.
            dictionary.Add(row(0), row(1))
        Next

        ' A BindingSource over a Dictionary lists KeyValuePair items, which is why DisplayMember
        ' is "Value" and ValueMember is "Key".
        combobox.DataSource = New BindingSource(dictionary, Nothing)
        combobox.DisplayMember = "Value"
        combobox.ValueMember = "Key"
        lastCount = combobox.Items.Count
        combobox.SelectedIndex = lastCount - 1

    End Sub
    ''' <summary>
    ''' Passes the collected data to the given send function, clears the input box, and when
    ''' newDataFromMeasure is set moves the tab control to its first tab and clears the flag, so the
    ''' switch happens once per flagged upload. An exception from the send function skips both the
    ''' clearing and the tab switch.
    ''' </summary>
    Public Sub globalUploadButton(queryData As String(), sendFunction As Action(Of String()), advancedDataGrid As Zuby.ADGV.AdvancedDataGridView, tabcontrol As TabControl, textbox As Guna.UI2.WinForms.Guna2TextBox)

        sendFunction.Invoke(queryData)

        textbox.Clear()

        If newDataFromMeasure = True Then
            tabcontrol.SelectTab(0)
            newDataFromMeasure = False
        End If
    End Sub

    ''' <summary>
    ''' Judges whether a mysqldump file is complete, logging each outcome through Logovanje. The
    ''' file must exist, be at least 1024 bytes long and end with the "-- Dump completed on" line
    ''' that mysqldump writes last when it finishes normally. Any exception, including one raised
    ''' while reading, is logged and gives False.
    ''' </summary>
    Public Function CheckDumpCompletion(dumpFilePath As String) As Boolean
        Try
            ' Fájl létezésének ellenőrzése
            If Not File.Exists(dumpFilePath) Then
                Logovanje("BackUPVerifikacija - " & dumpFilePath & " ne postoji fajl")
                Return False
            End If

            ' Fájl minimális méretének ellenőrzése (pl. > 1 KB)
            Dim fileInfo As New FileInfo(dumpFilePath)
            ' The limit is in bytes: a 1023-byte file fails here, while a 1024-byte one goes on to
            ' the last-line check.
            If fileInfo.Length < 1024 Then
                Logovanje("BackUPVerifikacija - " & dumpFilePath & " backup manje od 1024 kb")
                Return False
            End If

            ' Utolsó sor beolvasása és ellenőrzése
            Dim lastLine As String = ""
            ' The whole file is read line by line to reach its end, so the time grows with dump
            ' size; lastLine stays "" for a file with no lines.
            Using reader As New StreamReader(dumpFilePath)
                While Not reader.EndOfStream
                    lastLine = reader.ReadLine()
                End While
            End Using
            If lastLine.StartsWith("-- Dump completed on") Then
                Logovanje("BackUPVerifikacija - " & dumpFilePath & " zadnji red OK")
                Return True
            Else
                Logovanje("BackUPVerifikacija - " & dumpFilePath & " greska kod verifikacija, zadnji red " & lastLine)
                Return False
            End If

        Catch ex As Exception
            Logovanje("BackUPVerifikacija - " & dumpFilePath & " greska kod verifikacija")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one audit row to the settings database: the user ID from Login.GetUser, the machine
    ''' name, an IP address, the current time, the program version and the given text. Insert errors
    ''' are shown in a message box, but a failed Open throws to the caller. When it returns at all,
    ''' it returns True.
    ''' </summary>
    Public Function Logovanje(Operacije As String) As Boolean
        Dim connSettings As New MySqlConnection(connSettingsDatabase)
        connSettings.Open()
        Try
            ' Get the local IP address
            Dim ComputerName As String = Dns.GetHostName()
            ' Takes the first address DNS lists for this host, which may be IPv4 or IPv6; the host
            ' name serves only this lookup, while the stored ComputerName comes from
            ' Environment.MachineName.
            Dim IP As String = Dns.GetHostEntry(ComputerName).AddressList(0).ToString
            Dim SQLKiir As New MySqlCommand("INSERT INTO Logovanje (Operater,ComputerName,IP,Vreme,Verzio,Operacije) VALUES (@Operater,@ComputerName,@IP,@Vreme,@Verzio,@Operacije)", connSettings)
            SQLKiir.Parameters.AddWithValue("@Operater", Login.GetUser("ID"))
            SQLKiir.Parameters.AddWithValue("@ComputerName", Environment.MachineName)
            SQLKiir.Parameters.AddWithValue("@IP", IP)
            SQLKiir.Parameters.AddWithValue("@Vreme", DateAndTime.Now)
            SQLKiir.Parameters.AddWithValue("@Verzio", My.Application.Info.Version.ToString)
            SQLKiir.Parameters.AddWithValue("@Operacije", Operacije)
            SQLKiir.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connSettings.Close()
        Return True
    End Function
    ''' <summary>
    ''' Restores a dump by running mysql.exe from the program folder and streaming the file into its
    ''' standard input. It returns False, with a message in errorOut, when the file is missing, when
    ''' mysql exits non-zero, or on any exception. Success and failure are both logged, success with
    ''' the elapsed seconds. errorOut is ByRef, so the caller also receives mysql's error text on
    ''' success, which may be empty or hold warnings.
    ''' </summary>
    Public Function SafeDumpImport(server As String, port As String, user As String, password As String, database As String, dumpFilePath As String, Optional ByRef errorOut As String = "") As Boolean
        Dim startTime As DateTime = DateAndTime.Now
        Try
            If Not IO.File.Exists(dumpFilePath) Then
                errorOut = "A megadott fájl nem létezik: " & dumpFilePath
                Return False
            End If

            Dim mysqlPath As String = Application.StartupPath & "\mysql.exe"

            ' --default-character-set=utf8 makes mysql read the dump's bytes as UTF-8.
            Dim cmdline As String = $"--host={server} --port={port} --user={user} --password={password} --default-character-set=utf8 {database}"

            Dim psi As New ProcessStartInfo()
            psi.FileName = mysqlPath
            psi.Arguments = cmdline
            psi.UseShellExecute = False
            psi.RedirectStandardInput = True
            psi.RedirectStandardError = True
            psi.CreateNoWindow = True
            Using proc As New Process
                proc.StartInfo = psi
                proc.Start()
                ' The error stream is read asynchronously before any input is written, so mysql
                ' cannot block on a full error pipe while this thread is still writing to it,
                ' which would stall both sides.
                Dim errorTask As Task(Of String) = proc.StandardError.ReadToEndAsync()
                Using dumpStream As New FileStream(dumpFilePath, FileMode.Open, FileAccess.Read)
                    dumpStream.CopyTo(proc.StandardInput.BaseStream)
                End Using
                ' Closing standard input gives mysql end-of-file, which ends its run; only then
                ' can the error read finish, so Result is taken after the close and before
                ' WaitForExit.
                proc.StandardInput.Close()
                errorOut = errorTask.Result
                proc.WaitForExit()

                If proc.ExitCode <> 0 Then
                    Logovanje("Restore - " & dumpFilePath & " Hiba (ExitCode " & proc.ExitCode & "): " & errorOut)
                    Return False
                End If
            End Using

            Logovanje("Restore - " & dumpFilePath & " OK - " & DateDiff(DateInterval.Second, startTime, Date.Now) & " sec")
            Return True
        Catch ex As Exception
            errorOut = "Kivétel: " & ex.Message
            Logovanje("Restore - " & dumpFilePath & " Greska " & ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Exports a DataGridView to an Excel file through COM automation, so Excel must be installed.
    ''' Row 1 receives the column headers, grid row i goes to sheet row i + 2, and the grid's
    ''' placeholder new row is skipped. After the cells and colors are written, the workbook is
    ''' saved to Utvonal, Excel is quit and the COM objects are released, and only then is the user
    ''' asked whether to open the file. Errors show a message box and return False.
    ''' </summary>
    Public Function ExportExcel(DataGridViewExprt As DataGridView, Utvonal As String) As Boolean

        Try

            ' CreateObject binds late, so members on ObjectExcel are resolved at run time; the
            ' workbook and sheet are then held in typed interop variables.
            Dim ObjectExcel = CreateObject("Excel.Application")
            Dim ObjectWB As Microsoft.Office.Interop.Excel.Workbook = ObjectExcel.Workbooks.Add
            Dim Sheet_Obj As Microsoft.Office.Interop.Excel.Worksheet = ObjectWB.ActiveSheet

            For i As Integer = 0 To DataGridViewExprt.Columns.Count - 1
                Sheet_Obj.Cells(1, i + 1) = DataGridViewExprt.Columns(i).HeaderText
            Next

            For i As Integer = 0 To DataGridViewExprt.Rows.Count - 1
                If Not DataGridViewExprt.Rows(i).IsNewRow Then
                    For j As Integer = 0 To DataGridViewExprt.Columns.Count - 1
                        Dim excelCell As Microsoft.Office.Interop.Excel.Range = Sheet_Obj.Cells(i + 2, j + 1)
                        Dim dgvCell As DataGridViewCell = DataGridViewExprt.Rows(i).Cells(j)

                        ' Érték beállítása
                        excelCell.Value = If(dgvCell.Value?.ToString(), "")

                        ' Háttérszín kezelése, ha van saját stílusa a cellának
                        Dim bgColor As System.Drawing.Color = If(dgvCell.Style.BackColor <> System.Drawing.Color.Empty,
                    dgvCell.Style.BackColor,
                    dgvCell.OwningRow.DefaultCellStyle.BackColor)

                        ' Color.Empty means no color was set: the cell's own BackColor wins, the
                        ' row default is used otherwise, and when both are empty the Excel cell
                        ' keeps its default fill.
                        If bgColor <> System.Drawing.Color.Empty Then
                            excelCell.Interior.Color = System.Drawing.ColorTranslator.ToOle(bgColor)
                        End If

                        ' Betűszín kezelése
                        Dim fgColor As System.Drawing.Color = dgvCell.Style.ForeColor
                        If fgColor <> System.Drawing.Color.Empty Then
                            excelCell.Font.Color = System.Drawing.ColorTranslator.ToOle(fgColor)
                        End If

                        ' The resulting font color is the cell's own ForeColor when set, otherwise
                        ' the row default's, and otherwise Excel's default.
                        If fgColor = System.Drawing.Color.Empty Then
                            fgColor = dgvCell.OwningRow.DefaultCellStyle.ForeColor
                        End If

                        If fgColor <> System.Drawing.Color.Empty Then
                            excelCell.Font.Color = System.Drawing.ColorTranslator.ToOle(fgColor)
                        End If

                    Next
                End If
            Next

            ' The file is written to the path as given; Close(False) then closes without saving
            ' again or prompting, and Quit ends the Excel instance that CreateObject started.
            ObjectWB.SaveAs(Utvonal)
            ObjectWB.Close(False)
            ObjectExcel.Quit()
            ' Release runs from the sheet to the workbook to the application, innermost object
            ' first.
            ReleaseObject(Sheet_Obj)
            ReleaseObject(ObjectWB)
            ReleaseObject(ObjectExcel)

            If MessageBox.Show("Hocete otvoriti?", "Uspesno ste exportovali", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Passing a file path to Process.Start opens the file with the program associated
                ' with its type.
                Process.Start(Utvonal)
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("Exportálási hiba: " & ex.Message, "Hiba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection in Finally, which runs whether or
    ''' not the release throws, so every call pays for a full collection.
    ''' </summary>
    Private Sub ReleaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the newest weight logged for the given scale type within the last ten minutes,
    ''' taking the highest ID among rows newer than Now minus ten minutes. With readings 12 and 3
    ''' minutes old it returns the 3-minute one, and with only the 12-minute one it returns 0. A
    ''' NULL weight, no row or any error also yields 0, so a caller cannot tell these apart from a
    ''' real zero reading.
    ''' </summary>
    Public Async Function GetUltimaTezinaVageAsync(tipVaga As String) As Task(Of Double)
        Dim result As Double = 0.0
        Try
            Using conn As New MySqlConnection(GlobalisParameterek.connNormalDatabase)
                Await conn.OpenAsync()
                Using cmd As New MySqlCommand("SELECT tezina FROM logvaga WHERE tipvaga = @tip AND vreme>@vreme ORDER BY ID DESC LIMIT 1", conn)

                    cmd.Parameters.AddWithValue("@tip", tipVaga)
                    ' The cutoff comes from this client's clock and is compared with vreme as
                    ' stored by whatever writes the log rows.
                    cmd.Parameters.AddWithValue("@vreme", DateAdd(DateInterval.Minute, -10, Now))
                    Using reader As MySqlDataReader = Await cmd.ExecuteReaderAsync()
                        If Await reader.ReadAsync() Then
                            If Not reader.IsDBNull(0) Then
                                result = reader.GetDouble(0)
                            End If
                        End If
                    End Using

                End Using

            End Using
        Catch ex As Exception
            result = 0.0
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Backs up one database by running mysqldump.exe from the program folder and copying its
    ''' standard output into a new file in the dumpFilePath folder, named
    ''' database-yyyy_MM_dd-HH_mm_ss.sql. A non-empty ignoreTable excludes that one table of the
    ''' same database. Success is logged with the run time in minutes, while a non-zero exit code or
    ''' any exception is logged and gives False. errorOut is ByVal, so what is assigned to it here
    ''' reaches only the log text, not the caller.
    ''' </summary>
    Public Async Function SafeDumpExportAsync(server As String, port As String, user As String, password As String, database As String, dumpFilePath As String, ignoreTable As String, Optional errorOut As String = "") As Task(Of Boolean)
        Dim startTime As DateTime = Date.Now
        Try
            Dim dumpFilename As String = Path.Combine(dumpFilePath, database & "-" & (Format(Date.Now, "yyyy_MM_dd-HH_mm_ss")) & ".sql")
            Dim ignoreCommand As String = ""
            If ignoreTable <> "" Then
                ignoreCommand = " --ignore-table=" & database & "." & ignoreTable & " "
            End If

            ' --quick makes mysqldump stream rows one at a time instead of buffering whole tables,
            ' and --skip-lock-tables lets it run without taking table locks while other clients
            ' keep writing.
            Dim cmdline As String = "--host=" & server & " --port=" & port & " --user=" & user & " --password=" & password & " --quick --skip-lock-tables " & database & ignoreCommand
            Dim psi As New ProcessStartInfo()
            psi.FileName = Application.StartupPath & "\mysqldump.exe"
            psi.Arguments = cmdline
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            psi.CreateNoWindow = True

            ' Ehhez a verzióhoz csak egy TaskCompletionSource kell, ami a folyamat végét jelzi
            Dim streamEndTask As New TaskCompletionSource(Of Boolean)()

            Using proc As New Process()
                proc.StartInfo = psi
                proc.EnableRaisingEvents = True ' Kell az Exited esemény használatához

                ' Attached before Start, so even a very fast exit still completes streamEndTask;
                ' TrySetResult tolerates being signalled more than once.
                AddHandler proc.Exited, Sub(sender, e)
                                            streamEndTask.TrySetResult(True) ' Jelezzük, hogy a folyamat befejeződött
                                        End Sub

                proc.Start()
                ' Standard error is drained alongside, so mysqldump cannot stall on a full error
                ' pipe while standard output is still being copied.
                Dim errorTask As Task(Of String) = proc.StandardError.ReadToEndAsync()

                ' Aszinkron fájlírási folyamat: FileStream elérése az OS puffereken keresztül
                Using fs As New FileStream(dumpFilename, FileMode.Create, FileAccess.Write, FileShare.None, 4096, useAsync:=True)
                    ' Standard output is copied to the file until mysqldump closes it.
                    Await proc.StandardOutput.BaseStream.CopyToAsync(fs)
                End Using

                ' Várjuk meg, hogy a folyamat lefusson és leálljon
                Await streamEndTask.Task
                ' Végül kivárjuk a hibakimenetet is
                errorOut = Await errorTask

                ' ExitCode is read only after Exited has fired, when the process has ended and its
                ' code is available.
                If proc.ExitCode <> 0 Then
                    Logovanje("BackUP - " & dumpFilename & " Greška (ExitCode " & proc.ExitCode & "): " & errorOut)
                    Return False
                End If
            End Using

            Logovanje("BackUP - " & dumpFilename & " OK - " & DateDiff(DateInterval.Minute, startTime, Date.Now) & " min")
            Return True

        Catch ex As Exception
            errorOut = "Kivétel: " & ex.Message
            ' This log line names the target folder, because the full file name is declared inside
            ' the Try and is out of scope in the Catch.
            Logovanje("BackUP - " & dumpFilePath & " Greška " & ex.Message)
            Return False
        End Try
    End Function

End Module
