Imports System.Management
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Imports Newtonsoft.Json

''' <summary>
''' Holds database and mail settings and runs a time-limited licence built on a 30-character serial
''' whose last eight characters encode an expiry date, checked against a hashed hardware ID.
''' ActivateLicense drives the flow. On first run it creates a serial valid for seven days and
''' registers it with a web API. On later runs it asks the API to confirm the licence and then
''' rewrites the serial's date to seven days ahead. If the online check throws, the date decoded
''' from the stored serial decides whether the program exits; the serial and login state persist
''' through SaveSetting/GetSetting under NameApp.
''' </summary>
Module secrets
        Private dataSwitcher As Integer = 2
        ''' <summary>
        ''' With dataSwitcher fixed at 2 the condition is false, so sqlPort is "3308"; setting it to
        ''' 1 selects "3307".
        ''' </summary>
        Public sqlPort As String = If(dataSwitcher = 1, "3307", "3308")

        Public sqlUser As String = "libratool"
        Public sqlPassword As String = "YOUR_DB_PASSWORD"
        ''' <summary>
        ''' Serves as the settings key for the serial and login state, and is sent as model in both
        ''' API requests.
        ''' </summary>
        Private NameApp As String = "LibraTool"
    'Link ka update fajlu (txt moze biti WordPress fajl upload
    Public ReadOnly UPDATE_URL As String = "http://company.example/libratool/ver.txt"

    'MEJL
    Public MejlAdresa As String = "libratool@company.example"
    ' The password is kept in the settings of this machine, not in the program.
    Public MejlPass As String = GetSetting("LibraTool", "Settings", "MejlPass", "")

    'SMTP
    Public smtServerHost As String = "mail.company.example"
    '587 -> StartTLS 
    Public smtServerPort As String = "465" ' 465 SMTPS

    ''' <summary>
    ''' Builds a serial of 20 random characters, then 2 more random characters, then the expiry date
    ''' as eight letters; it carries no hardware information despite the local name.
    ''' </summary>
    Function GenerateSerial(ByVal expiryDate As Date) As String
        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim customAlphabet As String = "AKMPXBRTEL"
        Dim hwidPart As String = ""
        Dim dateEncoded As String = ""

        ' HWID part generating
        For i As Integer = 1 To 20
            hwidPart += allowedChars(RandomIndex(allowedChars.Length))
        Next

        ' Date part generating
        Dim dateStr As String = expiryDate.ToString("yyyyMMdd")
        dateEncoded = ""
        For Each digit In dateStr
            ' Val turns the digit character into 0–9, which indexes the ten-letter alphabet, so
            ' digit 0 becomes its first letter and digit 9 its last.
            Dim index As Integer = Val(digit)
            dateEncoded += customAlphabet(index)
        Next

        ' Final serial
        Dim checksum As String = allowedChars(RandomIndex(allowedChars.Length)) & allowedChars(RandomIndex(allowedChars.Length))
        ' Length is 20 + 2 + 8 = 30, and the date always starts at index 22, which
        ' UpdateSerialExpiry and GetExpiryDateFromSerial depend on; the two "checksum" characters
        ' are random and nothing verifies them.
        Return hwidPart & checksum & dateEncoded
    End Function

    ''' <summary>
    ''' Returns an unbiased index in 0..upperBound-1 by rejection sampling of 32-bit random values;
    ''' upperBound must be positive or the Mod divides by zero.
    ''' </summary>
    Private Function RandomIndex(ByVal upperBound As Integer) As Integer
        Dim buffer(3) As Byte
        ' For upperBound 36, MaxValue Mod 36 is 3, so limit is 4294967292 = 36 × 119304647; the
        ' four values at or above it are redrawn, so each residue occurs equally often.
        Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(upperBound))
        Dim value As UInteger
        Using rng As New RNGCryptoServiceProvider()
            Do
                rng.GetBytes(buffer)
                value = BitConverter.ToUInt32(buffer, 0)
            Loop While value >= limit
        End Using
        Return CInt(value Mod CUInt(upperBound))
    End Function
    ''' <summary>
    ''' Runs the licence check and calls Application.Exit when registration fails, the server
    ''' rejects the serial, or the known expiry has passed.
    ''' </summary>
    Sub ActivateLicense()
        Dim savedSerial As String = ""
        Try
            savedSerial = GetSetting(NameApp, "Security", "Serial", "")
        Catch ex As Exception
        End Try
        If String.IsNullOrEmpty(savedSerial) Then
            Dim newExpiry As Date = Date.Now.AddDays(7)
            Dim serialka As String = GenerateSerial(newExpiry)
            Dim hwid As String = GetMachineGuid()

            ' --- FIGYELEM: Itt aszinkron metódust hívunk ---
            Dim success As Boolean = RegisterApplikacija(serialka, hwid).Result
            ' .Result blocks until registration finishes; RegisterApplikacija maps every failure
            ' to False, and the serial is saved only after the server accepted it, so a failed
            ' first run retries with a new serial next time.
            If success Then
                SaveSetting(NameApp, "Security", "Serial", serialka)
            Else
                MsgBox("Molim vas proverite internet konekciju i restartujte aplikaciju.")
                Application.Exit()
            End If
        Else
            ' 2. Meglévő serial ellenőrzése
            Dim serialka As String = savedSerial
            Dim hwid As String = GetMachineGuid()

            ' Any exception in this block lands in the bare Catch below, including the "Offline"
            ' exception from CheckLicenseOnline (wrapped by .Result) and a Date.Parse failure on
            ' the server's date.
            Try
                ' --- FIGYELEM: Itt aszinkron metódust hívunk ---
                Dim result As LicenseResult = CheckLicenseOnline(serialka, hwid).Result

                If result.Success Then
                    Dim serverDate As Date = Date.Parse(result.ExpiryDate)
                    If Date.Now > serverDate Then
                        MsgBox("Licenca je istekla na serveru!")
                        Application.Exit()
                        Return
                    End If

                    ' Each successful online check pushes the locally stored expiry seven days
                    ' ahead, which is the offline grace period used by the Catch branch.
                    Dim extendedSerial As String = UpdateSerialExpiry(serialka, Date.Now.AddDays(7))
                    SaveSetting(NameApp, "Security", "Serial", extendedSerial)
                Else
                    MsgBox("Greška: " & result.ErrorMessage)
                    Application.Exit()
                End If
            Catch
                ' Offline, the program keeps running only while the date decoded from the serial
                ' lies in the future; an unreadable serial yields Nothing and exits.
                Dim expiry As Date? = GetExpiryDateFromSerial(serialka)
                If Not expiry.HasValue OrElse Date.Now > expiry.Value Then
                    MsgBox("Licenca je istekla (Offline).")
                    Application.Exit()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps the first 22 characters and re-encodes only the date, so oldSerial must be at least 22
    ''' long or Substring throws.
    ''' </summary>
    Function UpdateSerialExpiry(oldSerial As String, newExpiry As Date) As String
        Dim customAlphabet As String = "AKMPXBRTEL"
        Dim dateStr As String = newExpiry.ToString("yyyyMMdd")
        Dim dateEncoded As String = ""

        Dim hwidAndChecksum As String = oldSerial.Substring(0, 22)

        ' Dátum kód generálása
        For Each digit In dateStr
            Dim index As Integer = Val(digit)
            dateEncoded += customAlphabet(index)
        Next

        ' Final serial
        Return hwidAndChecksum & dateEncoded
    End Function

    Function GetExpiryDateFromSerial(fullSerial As String) As Date?
        Try
            ' Anything shorter than 30 characters cannot hold the date at index 22, so Nothing is
            ' returned.
            If String.IsNullOrEmpty(fullSerial) OrElse fullSerial.Length < 30 Then Return Nothing

            Dim dateEncodedPart As String = fullSerial.Substring(22, 8)
            Dim customAlphabet As String = "AKMPXBRTEL"
            Dim dateStr As String = ""

            For Each letter In dateEncodedPart
                ' A character outside the alphabet means the date was not produced by the encoder,
                ' so the serial counts as having no expiry.
                Dim val As Integer = customAlphabet.IndexOf(letter)
                If val = -1 Then Return Nothing
                dateStr += val.ToString()
            Next

            Dim year As Integer = Integer.Parse(dateStr.Substring(0, 4))
            Dim month As Integer = Integer.Parse(dateStr.Substring(4, 2))
            Dim day As Integer = Integer.Parse(dateStr.Substring(6, 2))

            ' An impossible date such as month 13 throws here and the Catch turns it into Nothing.
            Return New Date(year, month, day)
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Concatenates the first processor ID, the first motherboard serial unless blank or the OEM
    ''' placeholder, and the registry MachineGuid, then hashes them into a 28-character ID.
    ''' </summary>
    Function GetMachineGuid() As String
        Dim rawData As String = ""
        Try
            Dim processorId As New ManagementObjectSearcher("Select ProcessorId From Win32_Processor")
            For Each wmi_HD As ManagementObject In processorId.Get()
                rawData += wmi_HD("ProcessorId").ToString()
                Exit For
            Next

            ' === ÚJ RÉSZ: Motherboard Serial (Windows UUID helyett) ===
            ' Ezt használom, mert a BIOS-tól jön, nem rendszer-feletti ID.
            Dim motherboardSearcher As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BaseBoard")
            For Each board As ManagementObject In motherboardSearcher.Get()
                Dim serial As String = board("SerialNumber").ToString().Trim()
                ' Néhány alaplap gyári szövege: "To be filled by O.E.M." - ezt érdemes kiszűrni, ha üres
                If Not String.IsNullOrEmpty(serial) AndAlso serial.ToLower() <> "to be filled by o.e.m." Then
                    rawData += serial
                End If
                ' Only the first board is read; Exit For runs whether or not its serial was
                ' usable.
                Exit For
            Next
            ' ==========================================================

            ' Registry (Ez marad, szoftver azonosító)
            Using localKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
                Using rk = localKey.OpenSubKey("SOFTWARE\Microsoft\Cryptography")
                    ' The 64-bit registry view is opened explicitly so a 32-bit process reads the
                    ' same key as a 64-bit one.
                    If rk IsNot Nothing Then rawData += rk.GetValue("MachineGuid").ToString()
                End Using
            End Using
        Catch ex As Exception
            ' On failure the machine name is appended to whatever parts were already collected, so
            ' the resulting ID can differ from a run where every query succeeds.
            rawData += Environment.MachineName
        End Try

        Using sha256 As SHA256 = SHA256.Create()
            Dim hashBytes As Byte() = sha256.ComputeHash(Encoding.UTF8.GetBytes(rawData & "YOUR_HWID_SALT"))
            ' A SHA-256 hash is 44 Base64 characters; taking 25, replacing "/" and "+" and
            ' appending "_LT" gives 28 characters.
            Return Convert.ToBase64String(hashBytes).Substring(0, 25).Replace("/", "X").Replace("+", "Y") & "_LT"
        End Using
    End Function

    Sub SetLoginState(ByVal isLoggedIn As Boolean, Optional ByVal deviceName As String = "")
        If isLoggedIn Then
            Dim finalDeviceName As String = If(String.IsNullOrEmpty(deviceName), Environment.MachineName, deviceName)
            SaveSetting(NameApp, "Security", "Logged", finalDeviceName)
        Else
            ' "0" marks logged out; GetLoggedDeviceName maps it, or an empty value, to
            ' String.Empty.
            SaveSetting(NameApp, "Security", "Logged", "0")
        End If
    End Sub
    Function GetLoggedDeviceName() As String
        Dim savedValue As String = GetSetting(NameApp, "Security", "Logged", "0")
        ' A device genuinely named "0" would therefore read as logged out.
        If savedValue = "0" OrElse String.IsNullOrEmpty(savedValue) Then Return String.Empty
        Return savedValue
    End Function

    ''' <summary>
    ''' Egy egyszerű helper osztály a válasz tárolására
    ''' </summary>
    Public Class LicenseResult
        ''' <summary>
        ''' Success with ExpiryDate as the server sent it, or failure with ErrorMessage; ExpiryDate
        ''' is only filled on success.
        ''' </summary>
        Public Property Success As Boolean
        Public Property ExpiryDate As String
        Public Property ErrorMessage As String
    End Class

    ''' <summary>
    ''' Aszinkron módon ellenőrzi a licencet a szerveren.
    ''' Nem olvassa és nem írja ki a be-/kijelentkezési állapotot!
    ''' </summary>
    Public Async Function CheckLicenseOnline(serial As String, hwid As String) As Task(Of LicenseResult)

        ' Sends serial_number, hwid and model as JSON and returns the parsed outcome; transport or
        ' parsing errors surface as an exception instead of a result.
        Dim url As String = "https://company.example/api/check_license.php"
        Dim result As New LicenseResult()

        ' 1. Adatok előkészítése (JSON)
        Dim requestData = New With {
            .serial_number = serial,
            .hwid = hwid,
            .model = NameApp
        }

        Dim jsonPayload As String = JsonConvert.SerializeObject(requestData)
        Dim content As New StringContent(jsonPayload, Encoding.UTF8, "application/json")

        ' 2. HTTP Kérés indítása
        Using client As New HttpClient()

            ' 3. Kérés elküldése és válasz fogadása
            Try
                ' ConfigureAwait(False) keeps continuations off the UI context, which matters
                ' because ActivateLicense blocks on .Result and would otherwise deadlock.
                Dim response As HttpResponseMessage = Await client.PostAsync(url, content).ConfigureAwait(False)
                Dim responseString As String = Await response.Content.ReadAsStringAsync().ConfigureAwait(False)

                ' 4. Válasz feldolgozása (JSON)
                Dim responseData = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(responseString)

                ' Success needs a 2xx status and a "success" field whose text lowercases to
                ' "true", so both JSON true and the string "true" pass.
                If response.IsSuccessStatusCode AndAlso responseData IsNot Nothing AndAlso responseData.ContainsKey("success") AndAlso responseData("success").ToString().ToLower() = "true" Then

                    result.Success = True
                    result.ExpiryDate = responseData("expiry_date").ToString()
                Else
                    result.Success = False
                    result.ErrorMessage = If(responseData.ContainsKey("error"), responseData("error").ToString(), "Ismeretlen hiba")
                End If

            Catch ex As Exception
                result.Success = False
                result.ErrorMessage = "Hálózati hiba: " & ex.Message
                ' The ErrorMessage set just above is discarded; callers see only "Offline", which
                ' ActivateLicense treats as the offline path.
                Throw New Exception("Offline")
            End Try
        End Using

        Return result
    End Function


    ''' <summary>
    ''' Aszinkron módon regisztrálja (aktiválja) az eszközt a szerveren.
    ''' Nem részlege be-/kijelentkezési állapotot!
    ''' </summary>
    Public Async Function RegisterApplikacija(serial As String, hwid As String) As Task(Of Boolean)

        Dim url As String = "https://company.example/api/register_device.php"

        Dim requestData = New With {
            .serial_number = serial,
            .hwid = hwid,
            .model = NameApp
        }

        Dim jsonPayload As String = JsonConvert.SerializeObject(requestData)
        Dim content As New StringContent(jsonPayload, Encoding.UTF8, "application/json")

        Using client As New HttpClient()
            ' Unlike the licence check, registration gives up after 15 seconds, and the timeout
            ' arrives as an exception caught below.
            client.Timeout = TimeSpan.FromSeconds(15)

            Try
                Dim response As HttpResponseMessage = Await client.PostAsync(url, content).ConfigureAwait(False)

                Dim responseString As String = Await response.Content.ReadAsStringAsync().ConfigureAwait(False)
                Dim responseData = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(responseString)

                If response.IsSuccessStatusCode AndAlso responseData IsNot Nothing AndAlso responseData.ContainsKey("success") AndAlso responseData("success").ToString().ToLower() = "true" Then

                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Network, timeout and JSON errors all become False, so ActivateLicense shows the
                ' connection message and exits.
                Return False
            End Try
        End Using
    End Function
End Module
