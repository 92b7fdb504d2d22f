Imports MySql.Data.MySqlClient
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Protocol code of the selected scale, read from mernihuredjaji.Komunikacija in LoadFront. It
    ''' picks the serial settings, whether TimerVaga_Tick or SerialPort1_DataReceived does the
    ''' reading, and which branch of MerlegAdatFeldolgozas parses the bytes. It stays 0 when no row
    ''' is read, which falls to the 9600-baud default.
    ''' </summary>
    Dim Komunikacija As Integer = 0
    ''' <summary>
    ''' Holds only the port number; LoadFront builds the port name from it, so 3 becomes "COM3".
    ''' </summary>
    Dim ComPort As Integer = 0

    ''' <summary>
    ''' Last weight that a type 3, 6, 11 or 12 parse produced. When a later buffer yields 0, that
    ''' branch returns this value instead, so a real reading of exactly 0 also shows as the previous
    ''' nonzero weight.
    ''' </summary>
    Dim UtolsoValidSuly As Double = 0
    ''' <summary>
    ''' Last weight written to LogVaga by TimerVaga_Tick or the DataReceived callback; a new row is
    ''' inserted only when the parsed weight differs from it. Both writers run on the UI thread, so
    ''' they share it without locking.
    ''' </summary>
    Dim ElozoSuly As Double = 0

    ''' <summary>
    ''' The form starts collapsed at height 359; labelPanel_Click switches between this height and
    ''' the expanded 644.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ActivateLicense()
        labelPanel.Text = "▼▼▼"
        Me.Height = 359
        LoadFront()

        ' Shows at most the first 20 characters of the stored serial; an absent setting gives an
        ' empty box.
        txtlicenc.Text = Mid(GetSetting("MonitoringVaga", "Security", "Serial", ""), 1, 20)
    End Sub

    Private Sub LoadFront()
        Call Adatbazis()

        ' The Value of each entry is the server id that is compared with IDServer below and
        ' written back by cmdSave_Click.
        ComboBoxServer.Items.Add(New DictionaryEntry("BriteRa", 1))
        ComboBoxServer.Items.Add(New DictionaryEntry("ScaleMaster", 2))
        ComboBoxServer.Items.Add(New DictionaryEntry("LibraTool", 3))
        ComboBoxServer.DisplayMember = "Key"
        ComboBoxServer.ValueMember = "Value"

        txtServerAdresa.Text = GetSetting("MonitoringVaga", "Settings", "ServerAdresa", "")
        txtPort.Text = GetSetting("MonitoringVaga", "Settings", "ServerPort", "")

        txtCOM.Text = GetSetting("MonitoringVaga", "Settings", "COM", "")
        ComPort = COM

        ' DictionaryEntry is a structure, so FirstOrDefault returns an entry with Key Nothing when
        ' no item matches. The Key test below tells a real match from that default and otherwise
        ' leaves the combo unselected.
        Dim FoundComboBoxServer = ComboBoxServer.Items.OfType(Of DictionaryEntry) _
    .FirstOrDefault(Function(entry As DictionaryEntry)
                        Return CInt(entry.Value) = IDServer
                    End Function)
        If FoundComboBoxServer.Key IsNot Nothing Then
            ComboBoxServer.SelectedItem = FoundComboBoxServer
        End If

        ' Only servers 1 and 2 fill ComboBoxVaga. For server 3 the list stays empty and the
        ' Komunikacija lookup below is skipped as well.
        If IDServer = 1 Then
            ' A throwaway connection probes the server first. On failure the message is shown and
            ' LoadFront ends, so there is no scale list, no grid load and no port opening.
            Using testConn As New MySqlConnection(GetConnectionString("", IDServer))
                Try
                    testConn.Open()
                Catch ex As Exception
                    MsgBox("Ne mogu da povezem sa serverom!")
                    Exit Sub
                End Try
            End Using

            Using connSQL As MySqlConnection = New MySqlConnection(GetConnectionString("", IDServer))
                connSQL.Open()

                Dim SQLselectVagaName As String
                SQLselectVagaName = "SELECT mernihuredjaji.ID, mernihuredjaji.Naziv FROM mernihuredjaji"
                Dim cmdVagaName As MySqlCommand = New MySqlCommand(SQLselectVagaName, connSQL)
                Dim readVagaName As MySqlDataReader = cmdVagaName.ExecuteReader()

                Dim VagaID As Integer = 0
                Dim VagaNaziv As String = ""
                While readVagaName.Read()
                    VagaID = readVagaName.GetInt32(0)
                    VagaNaziv = readVagaName.GetString(1)
                    ComboBoxVaga.Items.Add(New DictionaryEntry(VagaNaziv, VagaID))
                End While
            End Using
        ElseIf IDServer = 2 Then
            ' Server 2 uses the smosnovnipodaci database and has no probe, so a failed Open here
            ' is not caught inside LoadFront.
            Using connSQL As MySqlConnection = New MySqlConnection(GetConnectionString("smosnovnipodaci", IDServer))
                connSQL.Open()

                Dim SQLselectVagaName As String
                SQLselectVagaName = "SELECT mernihuredjaji.ID, mernihuredjaji.Naziv FROM mernihuredjaji"
                Dim cmdVagaName As MySqlCommand = New MySqlCommand(SQLselectVagaName, connSQL)
                Dim readVagaName As MySqlDataReader = cmdVagaName.ExecuteReader()

                Dim VagaID As Integer = 0
                Dim VagaNaziv As String = ""
                While readVagaName.Read()
                    VagaID = readVagaName.GetInt32(0)
                    VagaNaziv = readVagaName.GetString(1)
                    ComboBoxVaga.Items.Add(New DictionaryEntry(VagaNaziv, VagaID))
                End While
            End Using
        End If

        ComboBoxVaga.DisplayMember = "Key"
        ComboBoxVaga.ValueMember = "Value"

        ' Fills the grid with the ten latest rows for IDVaga before the port is opened.
        Call LoadData()

        Dim FoundComboBoxVaga = ComboBoxVaga.Items.OfType(Of DictionaryEntry) _
    .FirstOrDefault(Function(entry As DictionaryEntry)
                        Return CInt(entry.Value) = IDVaga
                    End Function)
        If FoundComboBoxVaga.Key IsNot Nothing Then
            ComboBoxVaga.SelectedItem = FoundComboBoxVaga
        End If

        ' IDVaga 0 means no scale is configured: the port stays closed and TimerVaga is never
        ' started.
        If IDVaga <> 0 Then
            If IDServer = 1 Then
                Using connSQL As MySqlConnection = New MySqlConnection(GetConnectionString("", IDServer))

                    connSQL.Open()
                    Dim SQLselectCOM, VagaNaziv As String
                    SQLselectCOM = "SELECT mernihuredjaji.Komunikacija, mernihuredjaji.Naziv FROM mernihuredjaji WHERE mernihuredjaji.ID=@ID"
                    Dim cmd As MySqlCommand = New MySqlCommand(SQLselectCOM, connSQL)
                    cmd.Parameters.AddWithValue("@ID", IDVaga)
                    Dim read As MySqlDataReader = cmd.ExecuteReader()

                    While read.Read()
                        Komunikacija = read.GetInt32(0)
                        VagaNaziv = read.GetString(1)
                        ' FindString is a case-insensitive prefix search that returns the first
                        ' item whose text starts with the name. With names that share a prefix, it
                        ' can select a different entry than the ID match made above.
                        ComboBoxVaga.SelectedIndex = ComboBoxVaga.FindString(VagaNaziv)
                    End While
                End Using
            ElseIf IDServer = 2 Then
                Using connSQL As MySqlConnection = New MySqlConnection(GetConnectionString("smosnovnipodaci", IDServer))

                    connSQL.Open()
                    Dim SQLselectCOM, VagaNaziv As String
                    SQLselectCOM = "SELECT mernihuredjaji.Komunikacija, mernihuredjaji.Naziv FROM mernihuredjaji WHERE mernihuredjaji.ID=@ID"
                    Dim cmd As MySqlCommand = New MySqlCommand(SQLselectCOM, connSQL)
                    cmd.Parameters.AddWithValue("@ID", IDVaga)
                    Dim read As MySqlDataReader = cmd.ExecuteReader()

                    While read.Read()
                        Komunikacija = read.GetInt32(0)
                        VagaNaziv = read.GetString(1)
                        ComboBoxVaga.SelectedIndex = ComboBoxVaga.FindString(VagaNaziv)
                    End While
                End Using
            End If

            ' Protocol 10 runs at 57600 baud and protocol 6 at 9600 with even parity. Every other
            ' code, including the 0 left when no row was read, runs at 9600 with the port's
            ' default parity.
            If Komunikacija = 10 Then
                SerialPort1.BaudRate = 57600
            ElseIf Komunikacija = 6 Then
                SerialPort1.BaudRate = 9600
                SerialPort1.Parity = IO.Ports.Parity.Even
            Else
                SerialPort1.BaudRate = 9600
            End If

            SerialPort1.PortName = "COM" & ComPort
            ' TimerVaga is started only after Open succeeds; on failure the form stays up with no
            ' polling.
            Try
                SerialPort1.Open()
                TimerVaga.Start()
            Catch ex As Exception
                MsgBox("Nije uspesno komunikacija. " & ex.Message, vbCritical)
            End Try
        End If

    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Returns without calling the base handler for one system command, so that command has no
        ' effect on this form; every other message goes through unchanged.
        If m.Msg = &H112 AndAlso m.WParam.ToInt32 = &HF060 Then Return
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Reads and logs only when My.Settings.TipVaga is 9; any other value just restarts the timer.
    ''' The marker and digit offsets match the type 8 branch of MerlegAdatFeldolgozas, but the
    ''' previous value comes from LogVaga instead of ElozoSuly.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            Dim suly As Double = 0
            If My.Settings.TipVaga = 9 Then
                ' Filling starts at index 1, so index 0 is never written and the scan below also
                ' starts at 1.
                Dim i As Integer = 0
                Dim ByteTomb(500) As Byte

                If SerialPort1.BytesToRead > 0 Then
                    Do While SerialPort1.BytesToRead > 0
                        i += 1
                        ByteTomb(i) = SerialPort1.ReadByte
                        ' After 101 bytes the rest of the input is discarded with ReadExisting.
                        ' The 500-byte array leaves room for the j + 13 reads of the scan.
                        If i > 100 Then
                            SerialPort1.ReadExisting()
                            Exit Do
                        End If
                    Loop

                    For j = 1 To 100
                        ' A frame starts at either of two two-byte markers; the first one found is
                        ' used and the loop exits after it.
                        If (ByteTomb(j) = 83 And ByteTomb(j + 1) = 84) Or (ByteTomb(j) = 85 And ByteTomb(j + 1) = 83) Then
                            Dim Status As String = ""
                            If ByteTomb(j) = 83 And ByteTomb(j + 1) = 84 Then
                                Status = "STABLE"
                            ElseIf ByteTomb(j) = 85 And ByteTomb(j + 1) = 83 Then
                                Status = "UNSTABLE"
                            End If

                            ' Digits sit at offsets 8 to 11 and 13, weighted 100000 down to 10,
                            ' and offset 12 is skipped; any byte above 47 counts as a digit.
                            ' Example: "0123" at offsets 8 to 11 and "5" at offset 13 give 12350,
                            ' which divided by 100 is a weight of 123.5.
                            Dim szorzo As Integer = 0
                            If ByteTomb(j + 8) > 47 Then
                                szorzo += (ByteTomb(j + 8) - 48) * 100000
                            End If
                            If ByteTomb(j + 9) > 47 Then
                                szorzo += (ByteTomb(j + 9) - 48) * 10000
                            End If
                            If ByteTomb(j + 10) > 47 Then
                                szorzo += (ByteTomb(j + 10) - 48) * 1000
                            End If
                            If ByteTomb(j + 11) > 47 Then
                                szorzo += (ByteTomb(j + 11) - 48) * 100
                            End If
                            If ByteTomb(j + 13) > 47 Then
                                szorzo += (ByteTomb(j + 13) - 48) * 10
                            End If

                            suly = szorzo / 100
                            Dim ValueT As Double = 0
                            ' The timer is stopped while the database work runs, so a slow query
                            ' cannot overlap the next tick; it is started again at the end of the
                            ' handler.
                            Timer1.Stop()
                            LabelTezina.Text = Format(suly, "### ##0.00") & " kg " & Status

                            Try
                                Using con As New MySqlConnection(GetConnectionString("", IDServer))
                                    con.Open()
                                    ' Fetches the newest Tezina logged for this TipVaga. With no
                                    ' rows ValueT stays 0, so a first reading of 0 is not logged.
                                    Dim query1 As String = "Select LogVaga.Tezina FROM LogVaga WHERE LogVaga.TipVaga=@TipVaga ORDER BY LogVaga.ID DESC LIMIT 1"
                                    Dim cmd1 As New MySqlCommand(query1, con)
                                    cmd1.Parameters.AddWithValue("@TipVaga", My.Settings.TipVaga)
                                    Dim read1 As MySqlDataReader = cmd1.ExecuteReader()
                                    While read1.Read()
                                        ValueT = read1.GetDouble(0)
                                    End While
                                End Using

                                ' Rows here are tagged with My.Settings.TipVaga and Status holds
                                ' the text label, whereas LoadData lists rows whose TipVaga equals
                                ' IDVaga.
                                If suly <> ValueT Then
                                    Using con2 As New MySqlConnection(GetConnectionString("", IDServer))
                                        con2.Open()
                                        Dim query As String = "INSERT INTO LogVaga (Vreme, Tezina, TipVaga, Status) VALUES (@Vreme, @Tezina, @TipVaga, @Status)"
                                        Dim cmd As New MySqlCommand(query, con2)
                                        cmd.Parameters.AddWithValue("@Vreme", Now())
                                        cmd.Parameters.AddWithValue("@Tezina", suly)
                                        cmd.Parameters.AddWithValue("@TipVaga", My.Settings.TipVaga)
                                        cmd.Parameters.AddWithValue("@Status", Status)
                                        cmd.ExecuteNonQuery()
                                    End Using
                                    Call LoadData()
                                End If
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            ' Only the first frame in the buffer is processed per tick.
                            Exit For
                        End If
                    Next

                End If

            End If
            Timer1.Start()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes DataGridView1 with the ten most recent LogVaga rows whose TipVaga equals IDVaga,
    ''' newest first; it runs at startup and after every insert. MySQL errors during the query show
    ''' a message, while other failures, including a failed Open, leave the grid as it was without
    ''' notice.
    ''' </summary>
    Private Sub LoadData()
        Try
            Dim query, connec As String
            Dim Adat As New DataTable
            Dim cmd As New MySqlCommand
            Dim adapter As New MySqlDataAdapter
            Dim connection As MySqlConnection

            connec = GetConnectionString("", IDServer)

            connection = New MySqlConnection(connec)
            connection.Open()

            Try
                query = "SELECT LogVaga.Vreme, LogVaga.Tezina FROM LogVaga WHERE LogVaga.TipVaga=@TipVaga ORDER BY LogVaga.ID DESC LIMIT 10"
                cmd.Connection = connection
                cmd.CommandText = query
                ' Filters on IDVaga, the same value that TimerVaga_Tick and the DataReceived
                ' callback write into TipVaga.
                cmd.Parameters.AddWithValue("@TipVaga", IDVaga)
                adapter.SelectCommand = cmd
                adapter.Fill(Adat)
                DataGridView1.DataSource = Adat

                ' Column setup needs the query to return at least two columns; any error here is
                ' ignored so the data still shows.
                Try
                    With DataGridView1
                        .Columns(0).DefaultCellStyle.Format = "dd-MM-yyyy HH:mm:ss"
                        .Columns(0).Width = 150
                        .Columns(1).Width = 80
                        ' The grid shows weights with three decimals, while LabelTezina uses two.
                        .Columns(1).DefaultCellStyle.Format = "### ##0.000"
                        .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                        .BackgroundColor = SystemColors.Control
                        .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                        .MultiSelect = False
                        .EditMode = DataGridViewEditMode.EditProgrammatically
                        .RowHeadersVisible = False
                        .AllowUserToAddRows = False
                        .AllowUserToDeleteRows = False
                        .AllowUserToResizeColumns = False
                        .AllowUserToResizeRows = False
                    End With
                Catch ex As Exception

                End Try

            Catch ex As MySqlException
                MessageBox.Show("Error: " & ex.Message)
            End Try

            connection.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Turns a raw serial buffer into a weight for protocol code TipVaga; callers pass
    ''' Komunikacija. Codes 5 and 7, and any code without a branch, return 0. Codes 3, 6, 11 and 12
    ''' remember their last parsed value in UtolsoValidSuly and return it when the buffer gives 0,
    ''' so a partial or empty read keeps the display steady.
    ''' </summary>
    Public Function MerlegAdatFeldolgozas(rawData As Byte(), TipVaga As Integer) As Double
        Dim suly As Double = 0

        If TipVaga = 2 Then
            ' The bound keeps i + 8 inside the array; a buffer shorter than 9 bytes skips the loop
            ' and returns 0.
            Dim len = rawData.Length - 9
            For i As Integer = 0 To len
                ' The first byte 13 (carriage return) anchors the frame. Five digit positions
                ' follow at offsets 4 to 8, and a minus sign may sit at offset 2 or 3.
                If (rawData(i) = 13) Then
                    Dim suly_szorzo As Integer = 0
                    If (rawData(i + 4) > 47 AndAlso rawData(i + 4) < 58) Then suly_szorzo += (rawData(i + 4) - 48) * 10000
                    If (rawData(i + 5) > 47 AndAlso rawData(i + 5) < 58) Then suly_szorzo += (rawData(i + 5) - 48) * 1000
                    If (rawData(i + 6) > 47 AndAlso rawData(i + 6) < 58) Then suly_szorzo += (rawData(i + 6) - 48) * 100
                    If (rawData(i + 7) > 47 AndAlso rawData(i + 7) < 58) Then suly_szorzo += (rawData(i + 7) - 48) * 10
                    If (rawData(i + 8) > 47 AndAlso rawData(i + 8) < 58) Then suly_szorzo += (rawData(i + 8) - 48) * 1
                    ' Example: digits "01234" at offsets 4 to 8 give 1234, so 1.234; with byte 45
                    ' (ASCII minus) at offset 2 the result is -1.234.
                    suly = suly_szorzo / 1000
                    If rawData(i + 2) = 45 OrElse rawData(i + 3) = 45 Then suly = suly * (-1)
                    Exit For
                End If
            Next

        ElseIf TipVaga = 3 Then
            ' Searches from the end for the last CR LF pair, so the newest line wins. A pair with
            ' no decimal point in the 10 bytes before it is skipped and an earlier pair is tried.
            For i As Integer = rawData.Length - 2 To 10 Step -1
                If rawData(i) = 13 AndAlso rawData(i + 1) = 10 Then
                    Dim pontIndex As Integer = -1
                    For j As Integer = i - 1 To Math.Max(0, i - 10) Step -1
                        If rawData(j) = 46 Then
                            pontIndex = j
                            Exit For
                        End If
                    Next

                    If pontIndex <> -1 Then
                        Dim szam As Double = 0
                        Dim egeszResz As String = ""
                        ' Up to five digits directly before the point form the integer part; the
                        ' first non-digit ends it.
                        For k As Integer = pontIndex - 1 To Math.Max(0, pontIndex - 5) Step -1
                            If rawData(k) >= 48 AndAlso rawData(k) <= 57 Then
                                egeszResz = ChrW(rawData(k)) & egeszResz
                            Else
                                Exit For
                            End If
                        Next

                        Dim egeszErtek As Integer = 0
                        If egeszResz.Length > 0 Then
                            egeszErtek = Convert.ToInt32(egeszResz)
                        End If

                        ' Only two decimals are read; a third digit after the point is ignored.
                        Dim tizedErtek As Integer = 0
                        If rawData(pontIndex + 1) >= 48 AndAlso rawData(pontIndex + 1) <= 57 Then
                            tizedErtek = rawData(pontIndex + 1) - 48
                        End If

                        Dim szazadErtek As Integer = 0
                        If rawData(pontIndex + 2) >= 48 AndAlso rawData(pontIndex + 2) <= 57 Then
                            szazadErtek = rawData(pontIndex + 2) - 48
                        End If

                        szam = egeszErtek + (tizedErtek / 10.0) + (szazadErtek / 100.0)

                        ' A minus sign within eight bytes before the point negates the value.
                        ' Example: "-12.34" then CR LF gives integer part 12, tenths 3 and
                        ' hundredths 4, so 12.34, then -12.34.
                        For k As Integer = pontIndex - 1 To Math.Max(0, pontIndex - 8) Step -1
                            If rawData(k) = 45 Then
                                szam *= -1
                                Exit For
                            End If
                        Next
                        suly = szam
                        UtolsoValidSuly = szam
                        Exit For
                    End If
                End If
            Next

            If suly = 0 AndAlso UtolsoValidSuly <> 0 Then
                suly = UtolsoValidSuly
            End If


        ElseIf TipVaga = 4 Then
            ' Byte 2 starts the frame. Digits at offsets 10 to 15 are weighted 1000000 down to 10,
            ' the sum is divided by 1000, and a sign at offset 7 negates it. Example: "001234"
            ' gives 12340, so 12.34.
            For i As Integer = 0 To rawData.Length - 16
                If rawData(i) = 2 Then
                    Dim szorzo As Long = 0
                    If i + 15 < rawData.Length Then
                        If rawData(i + 10) > 47 Then szorzo += (rawData(i + 10) - 48) * 1000000
                        If rawData(i + 11) > 47 Then szorzo += (rawData(i + 11) - 48) * 100000
                        If rawData(i + 12) > 47 Then szorzo += (rawData(i + 12) - 48) * 10000
                        If rawData(i + 13) > 47 Then szorzo += (rawData(i + 13) - 48) * 1000
                        If rawData(i + 14) > 47 Then szorzo += (rawData(i + 14) - 48) * 100
                        If rawData(i + 15) > 47 Then szorzo += (rawData(i + 15) - 48) * 10
                        If rawData(i + 7) = 45 Then szorzo = szorzo * -1

                        suly = szorzo / 1000
                        Exit For
                    End If
                End If
            Next

        ElseIf TipVaga = 5 Then

        ElseIf TipVaga = 6 Then
            ' Every marker pair followed by a point at offset 6 is parsed, and there is no Exit
            ' For, so the last matching frame in the buffer wins.
            For i As Integer = 0 To rawData.Length - 12
                If rawData(i) = 87 AndAlso rawData(i + 1) = 78 Then
                    If rawData(i + 6) = 46 Then

                        ' Takes the seven characters at offsets 2 to 8, four before the point and
                        ' two after. Val skips blanks, so " 012.34" reads as 12.34.
                        Dim szamStr As String = ""
                        For j As Integer = i + 2 To i + 8
                            szamStr &= ChrW(rawData(j))
                        Next

                        Dim vizsgalandoErtek As Double = Val(szamStr)

                        suly = vizsgalandoErtek
                        UtolsoValidSuly = vizsgalandoErtek
                    End If

                End If


            Next
            If suly = 0 AndAlso UtolsoValidSuly <> 0 Then
                suly = UtolsoValidSuly
            End If

        ElseIf TipVaga = 7 Then

        ElseIf TipVaga = 8 Then
            ' Same layout as Timer1_Tick: one of two marker pairs, digits at offsets 8 to 11 and
            ' 13, divided by 100. The first frame found is used.
            For i As Integer = 0 To rawData.Length - 15
                Dim isValidStart As Boolean = (rawData(i) = 83 AndAlso rawData(i + 1) = 84) OrElse
                                      (rawData(i) = 85 AndAlso rawData(i + 1) = 83)

                If isValidStart Then
                    If i + 13 < rawData.Length Then
                        Dim szorzo As Long = 0

                        If rawData(i + 8) > 47 Then szorzo += (rawData(i + 8) - 48) * 100000
                        If rawData(i + 9) > 47 Then szorzo += (rawData(i + 9) - 48) * 10000
                        If rawData(i + 10) > 47 Then szorzo += (rawData(i + 10) - 48) * 1000
                        If rawData(i + 11) > 47 Then szorzo += (rawData(i + 11) - 48) * 100

                        If rawData(i + 13) > 47 Then szorzo += (rawData(i + 13) - 48) * 10

                        suly = szorzo / 100

                        Exit For
                    End If
                End If
            Next


        ElseIf TipVaga = 9 Then
            Dim isValidPacket As Boolean = False
            Dim lastIndex As Integer = rawData.Length - 1
            ' Scans back from the end for a CR LF whose frame starts with byte 2 exactly 14 bytes
            ' before the LF, so only the newest complete frame is used.
            For j As Integer = lastIndex To 14 Step -1
                If rawData(j) = 10 AndAlso rawData(j - 1) = 13 Then
                    If rawData(j - 14) = 2 Then

                        ' Reads the five characters from 7 to 3 bytes before the LF and forces a
                        ' point after the second. Example: "01234" becomes "01.234", which Val
                        ' reads as 1.234.
                        Dim c0 = ChrW(rawData(j - 7))
                        Dim c1 = ChrW(rawData(j - 6))
                        Dim c2 = ChrW(rawData(j - 5))
                        Dim c3 = ChrW(rawData(j - 4))
                        Dim c4 = ChrW(rawData(j - 3))

                        Dim formattedData = $"{c0}{c1}.{c2}{c3}{c4}"
                        suly = Val(formattedData)
                        isValidPacket = True
                        Exit For
                    End If
                End If
            Next

            ' With no complete frame the result is 0; this type has no fallback to
            ' UtolsoValidSuly.
            If Not isValidPacket Then
                suly = 0
            End If

        ElseIf TipVaga = 10 Then
            ' Splits on "{", takes the last piece that contains a point, and keeps only its
            ' digits, points and minus signs. Example: "{ 5.10 kg{ 12.50 kg" gives "12.50", so
            ' 12.5.
            Dim rawString = System.Text.Encoding.ASCII.GetString(rawData)

            If rawString.Contains(".") Then
                Dim parts = rawString.Split("{")
                For j As Integer = parts.Length - 1 To 0 Step -1
                    If parts(j).Contains(".") Then
                        Dim cleanVal As String = ""
                        For Each c As Char In parts(j)
                            If Char.IsDigit(c) Or c = "."c Or c = "-"c Then cleanVal &= c
                        Next
                        suly = Val(cleanVal)
                        Exit For
                    End If
                Next
            End If

        ElseIf TipVaga = 11 Then
            ' Looks back from five bytes before the end for byte 84, then reads up to ten
            ' following bytes and stops at CR or LF.
            For j As Integer = rawData.Length - 5 To 0 Step -1
                If rawData(j) = 84 Then
                    Dim rawString As String = ""
                    For k As Integer = j + 1 To Math.Min(rawData.Length - 1, j + 10)
                        Dim b As Byte = rawData(k)
                        If b = 13 OrElse b = 10 Then Exit For
                        rawString &= ChrW(b)
                    Next
                    Dim pureNumber As String = ""
                    Dim foundDigit As Boolean = False
                    ' Keeps a leading minus and the digits after it. A blank right after a lone
                    ' minus is allowed, and any other character after the number ends it. No
                    ' decimal point is kept, so "12.5" yields 12. Example: " - 0125 kg" gives
                    ' "-0125", which Val reads as -125.
                    For Each c As Char In rawString
                        If c = "-"c AndAlso pureNumber.Length = 0 Then
                            pureNumber &= c
                        ElseIf Char.IsDigit(c) Then
                            pureNumber &= c
                        ElseIf pureNumber.Length > 0 AndAlso (pureNumber <> "-" OrElse c <> " "c) Then
                            Exit For
                        End If
                    Next

                    ' A lone minus, or no digits at all, means this marker is skipped and an
                    ' earlier one is tried.
                    If pureNumber.Length > 0 AndAlso pureNumber <> "-" Then
                        Dim ertek As Double = Val(pureNumber)
                        suly = ertek
                        UtolsoValidSuly = suly
                        Exit For
                    End If
                End If
            Next

            If suly = 0 AndAlso UtolsoValidSuly <> 0 Then
                suly = UtolsoValidSuly
            End If

        ElseIf TipVaga = 12 Then
            ' Looks back from the end for byte 64 and collects up to 12 bytes before it that are
            ' digits, points or minus signs. Non-numeric bytes right before the marker are
            ' skipped, and the first one after the number has started ends it. Example: "-3.25@"
            ' gives -3.25; a lone minus is rejected.
            For j As Integer = rawData.Length - 1 To 0 Step -1
                If rawData(j) = 64 Then
                    Dim rawString As String = ""
                    For k As Integer = j - 1 To Math.Max(0, j - 12) Step -1
                        Dim b As Byte = rawData(k)
                        If (b >= 48 AndAlso b <= 57) OrElse b = 46 OrElse b = 45 Then
                            rawString = ChrW(b) & rawString
                        ElseIf rawString.Length > 0 Then
                            Exit For
                        End If
                    Next
                    If rawString.Length > 0 AndAlso rawString <> "-" Then
                        suly = Val(rawString)
                        UtolsoValidSuly = suly
                        Exit For
                    End If
                End If
            Next

            If suly = 0 AndAlso UtolsoValidSuly <> 0 Then
                suly = UtolsoValidSuly
            End If
        End If

        Return suly

    End Function

    ''' <summary>
    ''' Sends a fixed 31-byte request frame; index 0 and indexes 7 to 30 stay zero and are sent as
    ''' well. It is used before each read for protocol 12 and does nothing while the port is closed.
    ''' </summary>
    Public Sub KerdfelA12esMerleget()
        If Not SerialPort1.IsOpen Then Exit Sub
        Dim buffer(30) As Byte
        buffer(1) = 81 + 48
        buffer(2) = 32
        buffer(3) = 78
        buffer(4) = 69
        buffer(5) = 84
        buffer(6) = 63
        SerialPort1.Write(buffer, 0, buffer.Length)
    End Sub

    ''' <summary>
    ''' Changes to server, scale and port take effect only after the fixed code is entered. The
    ''' values are saved through SaveSetting, the scheduler task is ensured, and the form closes;
    ''' nothing is applied to the port that is already open.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim PassVagl As String = InputBox("Upisi kod:", "Security", "")
        If PassVagl = "2026" Then
            If ComboBoxServer.SelectedItem Is Nothing Then
                MsgBox("Nije odabran server!", vbCritical)
                Exit Sub
            End If

            If ComboBoxVaga.SelectedItem Is Nothing Then
                MsgBox("Nije odabrana vaga!", vbCritical)
                Exit Sub
            End If

            If txtCOM.Text = "" Then
                MsgBox("Nije unet COM port!", vbCritical)
                Exit Sub
            End If

            ' The late-bound .value reads the DictionaryEntry Value. ComPort takes the text
            ' through an implicit conversion, so non-numeric text raises an exception here before
            ' any setting is saved.
            IDVaga = ComboBoxVaga.SelectedItem.value
            ComPort = txtCOM.Text
            IDServer = ComboBoxServer.SelectedItem.value

            SaveSetting("MonitoringVaga", "Settings", "ServerAdresa", txtServerAdresa.Text)
            SaveSetting("MonitoringVaga", "Settings", "ServerPort", txtPort.Text)
            SaveSetting("MonitoringVaga", "Settings", "IDServer", IDServer)

            SaveSetting("MonitoringVaga", "Settings", "COM", ComPort)
            SaveSetting("MonitoringVaga", "Settings", "IDVaga", IDVaga)

            ' Registers the scheduler task only if the query for it fails.
            Application_Start()

            Me.Close()
        Else
            MsgBox("Hibás kód!", vbCritical)
        End If
    End Sub
    ''' <summary>
    ''' Polls the scale for every protocol. For code 2 it only sends a request, and
    ''' SerialPort1_DataReceived handles the reply. For the other codes it reads whatever is
    ''' buffered, parses it and logs changed weights.
    ''' </summary>
    Private Sub TimerVaga_Tick(sender As Object, e As EventArgs) Handles TimerVaga.Tick
        If Komunikacija = 2 Then
            Dim Data(30) As Byte
            Data(1) = 87
            Data(2) = 87
            Data(3) = 87
            ' Sends the single byte at index 2 (value 87).
            SerialPort1.Write(Data, 2, 1)
        Else
            If Komunikacija = 12 Then KerdfelA12esMerleget()

            If SerialPort1.IsOpen Then
                ' The array is sized to the bytes buffered at this moment, so with none buffered
                ' it is empty. An empty read makes the result 0 for types without the
                ' UtolsoValidSuly fallback, and a 0 that differs from ElozoSuly is logged like any
                ' other change.
                Dim data(SerialPort1.BytesToRead - 1) As Byte
                SerialPort1.Read(data, 0, data.Length)

                Dim suly As Double = MerlegAdatFeldolgozas(data, Komunikacija)

                LabelTezina.Text = Format(suly, "### ##0.00") & " kg "
                Try
                    ' ElozoSuly is updated before the insert, so if the insert fails the same
                    ' weight is not retried on the next tick.
                    If suly <> ElozoSuly Then
                        ElozoSuly = suly

                        Using insertconn As New MySqlConnection(GetConnectionString("", IDServer))
                            insertconn.Open()
                            Dim query As String = "INSERT INTO LogVaga (Vreme, Tezina, TipVaga, Status) VALUES (@Vreme, @Tezina, @TipVaga, @Status)"
                            Dim cmd As New MySqlCommand(query, insertconn)
                            cmd.Parameters.AddWithValue("@Vreme", Now())
                            cmd.Parameters.AddWithValue("@Tezina", suly)
                            cmd.Parameters.AddWithValue("@TipVaga", IDVaga)
                            ' Status is logged as 0 here, whereas Timer1_Tick stores a text label.
                            cmd.Parameters.AddWithValue("@Status", 0)
                            cmd.ExecuteNonQuery()
                        End Using
                        Call LoadData()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised on a secondary thread rather than the UI thread, so the label and the database work
    ''' are reached through BeginInvoke below.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        If Not SerialPort1.IsOpen Then Exit Sub

        Try
            If Komunikacija = 2 Then
                ' Returns until at least 50 bytes are buffered; a later DataReceived event checks
                ' again with the larger count.
                If SerialPort1.BytesToRead < 50 Then Exit Sub
            Else
                ' TimerVaga_Tick reads every other protocol from the port.
                Exit Sub
            End If

            Dim data(SerialPort1.BytesToRead - 1) As Byte
            SerialPort1.Read(data, 0, data.Length)

            ' Parsing runs on the serial thread, and only the result is handed to the UI thread.
            Dim suly As Double = MerlegAdatFeldolgozas(data, Komunikacija)

            Me.BeginInvoke(Sub()
                               ' The label gets " kg RAW" here, unlike the " kg " from
                               ' TimerVaga_Tick, which shows which path produced the reading.
                               LabelTezina.Text = Format(suly, "### ##0.00") & " kg RAW"

                               ' ElozoSuly is compared and updated on the UI thread, the same
                               ' thread TimerVaga_Tick uses, so the two never race on it.
                               If suly <> ElozoSuly Then
                                   ElozoSuly = suly

                                   ' This runs on the UI thread, outside the handler's Try.
                                   Try
                                       Using insertconn As New MySqlConnection(GetConnectionString("", IDServer))
                                           insertconn.Open()
                                           Dim query As String = "INSERT INTO LogVaga (Vreme, Tezina, TipVaga, Status) VALUES (@Vreme, @Tezina, @TipVaga, @Status)"
                                           Dim cmd As New MySqlCommand(query, insertconn)
                                           cmd.Parameters.AddWithValue("@Vreme", Now())
                                           cmd.Parameters.AddWithValue("@Tezina", suly)
                                           cmd.Parameters.AddWithValue("@TipVaga", IDVaga)
                                           cmd.Parameters.AddWithValue("@Status", 0)
                                           cmd.ExecuteNonQuery()
                                       End Using
                                       Call LoadData()
                                   Catch ex As Exception
                                       MsgBox(ex.Message)
                                   End Try
                               End If

                           End Sub)

        Catch ex As Exception
            ' Failures on the serial thread go only to the console; nothing is shown to the user.
            Console.WriteLine("Hiba az adatfogadásban: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Appends one timestamped line per call to buffer_log.txt in the application folder, with the
    ''' bytes in BitConverter form, so {13, 10} is written as "0D-0A". Any I/O error is ignored.
    ''' </summary>
    Public Sub LogBufferToTxt(buffer As Byte())
        Try
            Dim logPath As String = AppDomain.CurrentDomain.BaseDirectory & "buffer_log.txt"
            Dim hex As String = BitConverter.ToString(buffer)
            Dim logLine As String = $"{Date.Now:yyyy-MM-dd HH:mm:ss.fff} => RAW HEX: {hex}"
            File.AppendAllLines(logPath, {logLine})
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBoxVaga from the server typed in the boxes without saving anything. The list is
    ''' not cleared first, so each click appends the full list again.
    ''' </summary>
    Private Sub cmdTraziVaga_Click(sender As Object, e As EventArgs) Handles cmdTraziVaga.Click
        If ComboBoxServer.SelectedItem Is Nothing Then
            MsgBox("Nije odabran server!", vbCritical)
            Exit Sub
        End If
        Dim FoundServer As Integer = ComboBoxServer.SelectedItem.value
        Dim ConnectionString As String = ""

        ' DB_HOST and DB_PORT take the typed values before GetConnectionString is called. Server 1
        ' is probed first and the click ends on failure. Server 2 uses the smosnovnipodaci
        ' database without a probe. For server 3 ConnectionString stays empty.
        If FoundServer = 1 Then
            DB_HOST = txtServerAdresa.Text
            DB_PORT = txtPort.Text
            ConnectionString = GetConnectionString("", FoundServer)
            Using testConn As New MySqlConnection(ConnectionString)
                Try
                    testConn.Open()
                Catch ex As Exception
                    MsgBox("Ne mogu da povezem sa serverom!")
                    Exit Sub
                End Try
            End Using
        ElseIf FoundServer = 2 Then
            DB_HOST = txtServerAdresa.Text
            DB_PORT = txtPort.Text
            ConnectionString = GetConnectionString("smosnovnipodaci", FoundServer)
        End If

        Try
            Using connSQL As New MySqlConnection(ConnectionString)
                connSQL.Open()

                Dim SQLselectVagaName As String
                SQLselectVagaName = "SELECT mernihuredjaji.ID, mernihuredjaji.Naziv FROM mernihuredjaji"
                Dim cmdVagaName As MySqlCommand = New MySqlCommand(SQLselectVagaName, connSQL)
                Dim readVagaName As MySqlDataReader = cmdVagaName.ExecuteReader()

                Dim VagaID As Integer = 0
                Dim VagaNaziv As String = ""
                While readVagaName.Read()
                    VagaID = readVagaName.GetInt32(0)
                    VagaNaziv = readVagaName.GetString(1)
                    ComboBoxVaga.Items.Add(New DictionaryEntry(VagaNaziv, VagaID))
                End While
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The arrow text also serves as the expanded or collapsed state: down arrows mean collapsed at
    ''' 359, up arrows mean expanded at 644.
    ''' </summary>
    Private Sub labelPanel_Click(sender As Object, e As EventArgs) Handles labelPanel.Click
        If labelPanel.Text = "▼▼▼" Then
            Me.Height = 644
            labelPanel.Text = "▲▲▲"
        Else
            labelPanel.Text = "▼▼▼"
            Me.Height = 359
        End If
    End Sub

    Public Sub Application_Start()
        If Not IsTaskAlreadyRegistered() Then
            RegisterTaskInScheduler()
        End If
    End Sub

    ''' <summary>
    ''' schtasks /Query exits with 0 when a task with that name exists. Any other exit code, or a
    ''' failure to start the process, counts as not registered.
    ''' </summary>
    Public Function IsTaskAlreadyRegistered() As Boolean
        Try
            Dim psi As New ProcessStartInfo()
            psi.FileName = "schtasks.exe"
            psi.Arguments = "/Query /TN ""MonitoringVaga_Launcher"""
            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.CreateNoWindow = True
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Using p As Process = Process.Start(psi)
                p.WaitForExit()
                Return (p.ExitCode = 0)
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Sub RegisterTaskInScheduler()
        Try
            Dim exePath As String = Application.ExecutablePath
            ' Creates a task, or overwrites it through /F, that runs this executable every 5
            ' minutes at the highest run level. The path is wrapped in escaped quotes, so a path
            ' with spaces stays one argument.
            Dim taskArgs As String = $"/Create /TN ""MonitoringVaga_Launcher"" /TR ""\""{exePath}\"""" /SC MINUTE /MO 5 /RL HIGHEST /F"
            Dim psi As New ProcessStartInfo()
            psi.FileName = "schtasks.exe"
            psi.Arguments = taskArgs
            psi.WindowStyle = ProcessWindowStyle.Hidden
            psi.CreateNoWindow = True
            ' The runas verb needs shell execute to request elevation. If the user declines,
            ' Process.Start throws and the catch below logs it.
            psi.UseShellExecute = True
            psi.Verb = "runas"

            Dim p As Process = Process.Start(psi)
            p.WaitForExit()
            If p.ExitCode = 0 Then
                Debug.WriteLine("WorkTrace ütemező feladat sikeresen frissítve (5 perces ellenőrzés).")
            Else
                Debug.WriteLine("schtasks hibaüzenettel állt le, ExitCode: " & p.ExitCode)
            End If
        Catch ex As Exception
            Debug.WriteLine("Hiba a feladat létrehozásakor: " & ex.Message)
        End Try

    End Sub
End Class
