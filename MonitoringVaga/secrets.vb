Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Data
Imports System.IO
Imports System.Runtime
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Threading.Tasks

''' <summary>
''' Keeps the database connection settings, the serial port and spot identifiers, and a time-limited
''' licence check in module-wide state. Adatbazis fills the host, port and identifiers from the
''' per-user VB settings store, and GetConnectionString reads them, so it must be called afterwards.
''' ActivateLicense either creates and registers a new serial or re-checks a stored one online, with
''' a local offline fallback. It relies on GenerateSerial, UpdateSerialExpiry and
''' GetExpiryDateFromSerial sharing one 30-character layout: 22 free characters followed by 8
''' characters that encode the expiry date.
''' </summary>
Module secrets
    Public IDServer As Integer = 0
    Public DB_HOST As String = ""
    Public DB_PORT As String = ""
    Public DB_NAME As String = ""
    Public DB_USER As String = ""
    Public DB_PASS As String = ""
    Public DB_error As Boolean = False

    Public COM As Integer = 0
    Public IDVaga As Integer = 0

    ''' <summary>
    ''' Used as the settings application name for the serial and sent as "model" in both licence
    ''' requests.
    ''' </summary>
    Private NameApp As String = "MonitoringVaga"

    ''' <summary>
    ''' Each read has its own Try, so one bad value does not stop the others. A missing numeric key
    ''' returns "", and converting that to Integer throws, so IDServer, COM and IDVaga keep their
    ''' previous values (0 at start).
    ''' </summary>
    Public Sub Adatbazis()
        ' ADATBÁZIS
        Try
            DB_HOST = GetSetting("MonitoringVaga", "Settings", "ServerAdresa", "")
        Catch ex As Exception
        End Try
        Try
            DB_PORT = GetSetting("MonitoringVaga", "Settings", "ServerPort", "")
        Catch ex As Exception
        End Try
        Try
            IDServer = GetSetting("MonitoringVaga", "Settings", "IDServer", "")
        Catch ex As Exception
        End Try

        Try
            COM = GetSetting("MonitoringVaga", "Settings", "COM", "")
        Catch ex As Exception
        End Try
        Try
            IDVaga = GetSetting("MonitoringVaga", "Settings", "IDVaga", "")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the shared DB_USER, DB_PASS and DB_NAME and then builds a MySQL connection string
    ''' from them plus DB_HOST and DB_PORT. For any IdServer other than 1 or 2, whatever credentials
    ''' an earlier call left behind are reused.
    ''' </summary>
    Public Function GetConnectionString(tip As String, IdServer As Integer) As String
        If IdServer = 1 Then
            DB_USER = "orange"
            DB_PASS = "YOUR_DB_PASSWORD_1"
            ' Format(1, "00") gives "01", so in the year 2025 this yields "og012025".
            DB_NAME = "og" & Format(1, "00") & Year(Now)
        ElseIf IdServer = 2 Then
            DB_USER = "sm_admin"
            DB_PASS = "YOUR_DB_PASSWORD_2"
            If tip = "" Then
                DB_NAME = ""
            ElseIf tip = "smosnovnipodaci" Then
                DB_NAME = "smosnovnipodaci"
            Else
                ' For example, tip "2024" gives the database name "sm2024".
                DB_NAME = "sm" & tip
            End If
        ElseIf IdServer = 3 Then

        End If
        Return "server=" & DB_HOST & ";database=" & DB_NAME & ";user=" & DB_USER & ";port=" & DB_PORT & ";password=" & DB_PASS & ";"
    End Function

    ''' <summary>
    ''' Must run before the app relies on a licence, because every failure path ends in
    ''' Application.Exit. The .Result calls block until the HTTP requests finish.
    ''' </summary>
    Public Sub ActivateLicense()
        Dim storedSerial As String = ""
        Try
            storedSerial = GetSetting(NameApp, "Security", "Serial", "")
        Catch ex As Exception
        End Try

        If String.IsNullOrEmpty(storedSerial) Then
            Dim serial As String = ""
            Dim expiryDate As Date = Date.Now.AddDays(7)
            serial = GenerateSerial(expiryDate)
            Dim hwid As String = GetMachineGuid()

            ' Registration failure covers network errors as well as a server refusal, because
            ' RegisterApplikacija turns every exception into False.
            If RegisterApplikacija(serial, hwid).Result Then
                SaveSetting(NameApp, "Security", "Serial", serial)
            Else
                MsgBox("Molim vas proverite internet konekciju i restartujte aplikaciju.")
                Application.Exit()
            End If
        Else
            Dim serial As String = storedSerial
            Dim hwid As String = GetMachineGuid()

            Try
                ' CheckLicenseOnline throws on any network or parsing error. Any such error, as
                ' well as a DateTime.Parse failure on the server date, lands in the Catch below.
                Dim result = CheckLicenseOnline(serial, hwid).Result
                If result.Success Then
                    Dim serverExpiry As DateTime = DateTime.Parse(result.ExpiryDate)
                    If Date.Now > serverExpiry Then
                        MsgBox("Licenca je istekla na serveru!")
                        Application.Exit()
                        Exit Sub
                    End If

                    ' After a successful check, the stored serial is re-dated to seven days from
                    ' now. This gives the offline fallback a one-week grace period.
                    Dim newExpiry As DateTime = Date.Now.AddDays(7)
                    Dim newSerial As String = UpdateSerialExpiry(serial, newExpiry)
                    SaveSetting(NameApp, "Security", "Serial", newSerial)
                Else
                    MsgBox("Greška: " & result.ErrorMessage)
                    Application.Exit()
                End If
            Catch ex As Exception
                ' Offline path: the licence stays valid only if the date encoded in the stored
                ' serial decodes cleanly and has not yet passed.
                Dim localExpiry = GetExpiryDateFromSerial(serial)
                If Not localExpiry.HasValue OrElse Date.Now > localExpiry.Value Then
                    MsgBox("Licenca je istekla (Offline).")
                    Application.Exit()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps the first 22 characters and appends a fresh 8-character date code. The old serial must
    ''' therefore have at least 22 characters, or Substring throws.
    ''' </summary>
    Public Function UpdateSerialExpiry(oldSerial As String, newExpiry As DateTime) As String
        Dim prefix As String = oldSerial.Substring(0, 22)
        Dim codeChFrom As String = "AKMPXBRTEL"
        Dim val2 As String = newExpiry.ToString("yyyyMMdd")
        Dim expiryCode As String = ""
        For Each kar In val2
            ' Each date digit is used as an index into the ten-character table, so an eight-digit
            ' date always yields eight characters.
            expiryCode += codeChFrom(Val(kar))
        Next
        Return prefix & expiryCode
    End Function

    ''' <summary>
    ''' Reverses the date code in GenerateSerial and UpdateSerialExpiry by reading characters 22 to
    ''' 29. It returns Nothing for a short or empty serial, for a character not in the table, or for
    ''' an impossible date such as month 13, which New DateTime rejects and the Catch absorbs.
    ''' </summary>
    Public Function GetExpiryDateFromSerial(fullSerial As String) As DateTime?
        Try
            If String.IsNullOrEmpty(fullSerial) OrElse fullSerial.Length < 30 Then Return Nothing

            Dim encoded As String = fullSerial.Substring(22, 8)
            Dim keyChars As String = "AKMPXBRTEL"
            Dim decoded As String = ""

            For Each k In encoded
                Dim idx = keyChars.IndexOf(k)
                If idx = -1 Then Return Nothing
                decoded &= idx.ToString()
            Next

            Dim y = Integer.Parse(decoded.Substring(0, 4))
            Dim m = Integer.Parse(decoded.Substring(4, 2))
            Dim d = Integer.Parse(decoded.Substring(6, 2))
            Return New DateTime(y, m, d)
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds 20 random characters, then 2 more random characters, then the encoded expiry. The
    ''' total is always 30 characters, matching the offsets used by the two functions above.
    ''' </summary>
    Public Function GenerateSerial(ByVal expiryDate As DateTime) As String
        Dim random As New Random
        Dim codeChFrom As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim codeChTo As String = "AKMPXBRTEL"

        Dim serialFrom As String
        Dim val2 As String
        Dim val3 As String
        Dim val4 As Integer

        Dim i As Integer

        'prvi broj
        serialFrom = ""
        For i = 1 To 20
            serialFrom = serialFrom & codeChFrom(random.Next(codeChFrom.Length))
        Next

        '2. broj
        val2 = expiryDate.ToString("yyyyMMdd")
        val3 = ""
        For Each kar In val2
            val4 = Val(kar)
            val3 = val3 & codeChTo(val4)
        Next

        ' 3. broj
        Dim lastarray As String = codeChFrom(random.Next(codeChFrom.Length)) & codeChFrom(random.Next(codeChFrom.Length))

        GenerateSerial = serialFrom & lastarray & val3
    End Function

    ''' <summary>
    ''' Concatenates the first processor ID, the first baseboard serial and the Windows MachineGuid
    ''' from the 64-bit registry view. A serial that is empty or the generic OEM placeholder text is
    ''' skipped. The result is hashed so the raw hardware values are never sent.
    ''' </summary>
    Public Function GetMachineGuid() As String
        Dim machineInfo As String = ""
        Try
            Dim searcher As New ManagementObjectSearcher("Select ProcessorId From Win32_Processor")
            For Each wmi_HD As ManagementObject In searcher.Get()
                machineInfo += wmi_HD("ProcessorId").ToString()
                Exit For
            Next
            Dim baseSearch As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_BaseBoard")
            For Each wmi_BB As ManagementObject In baseSearch.Get()
                Dim baseBoardSerial = wmi_BB("SerialNumber").ToString().Trim()
                If Not String.IsNullOrEmpty(baseBoardSerial) AndAlso baseBoardSerial.ToLower() <> "to be filled by o.e.m." Then machineInfo += baseBoardSerial
                Exit For
            Next
            Using rk As RegistryKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
                Using k As RegistryKey = rk.OpenSubKey("SOFTWARE\Microsoft\Cryptography")
                    If k IsNot Nothing Then machineInfo += k.GetValue("MachineGuid").ToString()
                End Using
            End Using
        Catch ex As Exception
            ' Whatever parts were collected before the exception are kept, and the machine name is
            ' appended to them.
            machineInfo += Environment.MachineName
        End Try

        Using sha256 As SHA256 = SHA256.Create()
            Dim bytes As Byte() = sha256.ComputeHash(Encoding.UTF8.GetBytes(machineInfo & "YOUR_HWID_SALT"))
            ' A 32-byte hash gives 44 Base64 characters. The first 25 are kept, with "/" and "+"
            ' swapped for letters, and "_MV" is appended, so the ID is always 28 characters.
            Return Convert.ToBase64String(bytes).Substring(0, 25).Replace("/", "X").Replace("+", "Y") & "_MV"
        End Using
    End Function

    ''' <summary>
    ''' Holds the reply of the online check. ExpiryDate is set only on success and ErrorMessage only
    ''' on failure.
    ''' </summary>
    Public Class LicenseResult
        Public Property Success As Boolean
        Public Property ExpiryDate As String
        Public Property ErrorMessage As String
    End Class

    Public Async Function CheckLicenseOnline(serial As String, hwid As String) As Task(Of LicenseResult)
        Dim url As String = "https://licensing.example/api/check_license.php"
        Dim result As New LicenseResult()

        Dim data = New With {
            .serial_number = serial,
            .hwid = hwid,
            .model = NameApp
        }

        Dim json As String = JsonConvert.SerializeObject(data)
        Dim contentg As New StringContent(json, Encoding.UTF8, "application/json")
        Using client As New HttpClient()
            Dim gresponse As HttpResponseMessage
            Dim gresponseString As String
            Dim result_json As Dictionary(Of String, Object)
            Try
                gresponse = Await client.PostAsync(url, contentg).ConfigureAwait(False)
                gresponseString = Await gresponse.Content.ReadAsStringAsync().ConfigureAwait(False)
                result_json = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(gresponseString)
                ' Success requires an HTTP 2xx status and a "success" value whose text is "true"
                ' in any letter case.
                If gresponse.IsSuccessStatusCode AndAlso result_json IsNot Nothing AndAlso result_json.ContainsKey("success") AndAlso result_json("success").ToString().ToLower() = "true" Then
                    result.Success = True
                    result.ExpiryDate = result_json("expiry_date").ToString()
                Else
                    result.Success = False
                    ' If the body did not deserialise, result_json is Nothing and ContainsKey
                    ' throws here. That goes to the Catch, so the caller sees "Offline" instead of
                    ' a failed result.
                    result.ErrorMessage = If(result_json.ContainsKey("error"), result_json("error").ToString(), "Ismeretlen hiba")
                End If
            Catch ex As Exception
                result.Success = False
                result.ErrorMessage = "Hálózati hiba: " & ex.Message
                ' The ErrorMessage set just above is discarded, because the caller only receives
                ' this exception. ActivateLicense treats it as the signal to use the offline date.
                Throw New Exception("Offline")
            End Try
        End Using
        Return result
    End Function

    Public Async Function RegisterApplikacija(serial As String, hwid As String) As Task(Of Boolean)
        Dim url As String = "https://licensing.example/api/register_device.php"
        Dim data = New With {
            .serial_number = serial,
            .hwid = hwid,
            .model = NameApp
        }
        Dim json As String = JsonConvert.SerializeObject(data)
        Dim contentr As New StringContent(json, Encoding.UTF8, "application/json")
        Using client As New HttpClient()
            Dim rresponse As HttpResponseMessage
            Dim rresponseString As String
            Dim result_json As Dictionary(Of String, Object)
            Try
                ' Fifteen seconds bounds how long ActivateLicense can block on a first start. A
                ' timeout raises an exception and returns False.
                client.Timeout = TimeSpan.FromSeconds(15)
                rresponse = Await client.PostAsync(url, contentr).ConfigureAwait(False)
                rresponseString = Await rresponse.Content.ReadAsStringAsync().ConfigureAwait(False)
                result_json = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(rresponseString)
                If rresponse.IsSuccessStatusCode AndAlso result_json IsNot Nothing AndAlso result_json.ContainsKey("success") AndAlso result_json("success").ToString().ToLower() = "true" Then
                    Return True
                End If
            Catch ex As Exception
                Return False
            End Try
            Return False
        End Using
    End Function

End Module
