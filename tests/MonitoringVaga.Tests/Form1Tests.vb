Imports MonitoringVaga

' MonitoringVaga's jobs, behind the licence check: the tests call LoadFront and the handlers as the
' form does, against the database stand-in and the serial stand-in.
<Collection("MonitoringVaga")>
Public Class Form1Tests
    Implements IDisposable
    Private ReadOnly Db As String = "og01" & Year(Now)

    ''' <summary>
    ''' Each test starts from empty scale and log tables in the yearly schema and an empty scale
    ''' table in smosnovnipodaci. It then adds three scales with ids 1 to 3; the tests treat the
    ''' third column as each scale's protocol number. Last, it saves settings for server 1 on port
    ''' 3308, COM 7 and scale 1, which LoadFront reads.
    ''' </summary>
    Public Sub New()
        Sql($"DELETE FROM {Db}.mernihuredjaji; DELETE FROM {Db}.LogVaga; DELETE FROM smosnovnipodaci.mernihuredjaji")
        Sql($"INSERT INTO {Db}.mernihuredjaji VALUES (1, 'Vaga A', 3), (2, 'Vaga B', 10), (3, 'Vaga C', 6)")
        Save("127.0.0.1", "3308", 1, "7", 1)
    End Sub

    ''' <summary>
    ''' SaveSetting stores every value as a string, so the integer arguments read back as "1", "2"
    ''' and so on with GetSetting.
    ''' </summary>
    Private Sub Save(adresa As String, port As String, server As Integer, com As String, vaga As Integer)
        SaveSetting("MonitoringVaga", "Settings", "ServerAdresa", adresa)
        SaveSetting("MonitoringVaga", "Settings", "ServerPort", port)
        SaveSetting("MonitoringVaga", "Settings", "IDServer", server)
        SaveSetting("MonitoringVaga", "Settings", "COM", com)
        SaveSetting("MonitoringVaga", "Settings", "IDVaga", vaga)
    End Sub

    ''' <summary>
    ''' Runs the private LoadFront through reflection without showing the form, so any pty or
    ''' Dialogs the test needs must already exist before this is called.
    ''' </summary>
    Private Function Loaded() As Form1
        Dim f As New Form1
        CallPrivate(f, "LoadFront")
        Return f
    End Function

    <Fact>
    Public Sub StartUpFillsSettingsScalesLogAndOpensThePort()
        ' Twelve log rows weigh 100 to 1200, and the grid is expected to show only ten of them,
        ' with the 1200 row first.
        For i = 1 To 12
            Sql($"INSERT INTO {Db}.LogVaga (Vreme, Tezina, TipVaga, Status) VALUES (NOW(), @p0, 1, '0')", i * 100)
        Next
        ' The pty for COM7 is made before the form loads because LoadFront opens the port. The
        ' port is closed explicitly before Using disposes the form and then the pty.
        Using port As New ScalePort(7), f = Loaded()
            Assert.Equal("127.0.0.1", f.txtServerAdresa.Text)
            Assert.Equal("BriteRa", f.ComboBoxServer.Text)
            Assert.Equal(3, f.ComboBoxVaga.Items.Count)
            Assert.Equal("Vaga A", f.ComboBoxVaga.Text)
            Assert.Equal(10, f.DataGridView1.Rows.Count)
            Assert.Equal(1200.0, CDbl(f.DataGridView1.Rows(0).Cells(1).Value))
            Assert.True(f.SerialPort1.IsOpen)
            Assert.Equal("COM7", f.SerialPort1.PortName)
            f.SerialPort1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Scales 1, 2 and 3 carry protocols 3, 10 and 6, so each case checks the baud rate and parity
    ''' LoadFront picks for that protocol.
    ''' </summary>
    <Theory>
    <InlineData(1, 9600, IO.Ports.Parity.None)>
    <InlineData(2, 57600, IO.Ports.Parity.None)>
    <InlineData(3, 9600, IO.Ports.Parity.Even)>
    Public Sub ThePortFollowsTheScaleProtocol(vaga As Integer, baud As Integer, parity As IO.Ports.Parity)
        Save("127.0.0.1", "3308", 1, "7", vaga)
        Using port As New ScalePort(7), f = Loaded()
            Assert.Equal(baud, f.SerialPort1.BaudRate)
            Assert.Equal(parity, f.SerialPort1.Parity)
            f.SerialPort1.Close()
        End Using
    End Sub

    ''' <summary>
    ''' With no COM setting and scale 0, loading still fills the three server entries but leaves the
    ''' serial port closed.
    ''' </summary>
    <Fact>
    Public Sub AFirstStartWithoutACOMSettingLoadsWithoutAPort()
        Save("127.0.0.1", "3308", 1, "", 0)
        Using f = Loaded()
            Assert.Equal(3, f.ComboBoxServer.Items.Count)
            Assert.False(f.SerialPort1.IsOpen)
        End Using
    End Sub

    ''' <summary>
    ''' Port 3399 has no server, so the only dialog is the connection message and no scales are
    ''' listed; Dialogs is created first so its timer can answer that box.
    ''' </summary>
    <Fact>
    Public Sub AnUnreachableServerIsReported()
        Save("127.0.0.1", "3399", 1, "7", 1)
        Using d As New Dialogs(), f As New Form1
            CallPrivate(f, "LoadFront")
            Assert.Equal({"Ne mogu da povezem sa serverom!"}, d.Texts)
            Assert.Equal(0, f.ComboBoxVaga.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Server 2 takes its scales from smosnovnipodaci; with scale 0 saved, the test expects exactly
    ''' one dialog starting "Error: " and only the scale from that schema.
    ''' </summary>
    <Fact>
    Public Sub ServerTwoListsItsScales()
        Sql("INSERT INTO smosnovnipodaci.mernihuredjaji VALUES (5, 'Vaga SM', 3)")
        Save("127.0.0.1", "3308", 2, "7", 0)
        Using d As New Dialogs(), f = Loaded()
            Assert.Equal("ScaleMaster", f.ComboBoxServer.Text)
            Assert.StartsWith("Error: ", d.Texts.Single())
            Assert.Equal({"Vaga SM"}, f.ComboBoxVaga.Items.Cast(Of DictionaryEntry).Select(Function(x) x.Key))
        End Using
    End Sub

    <Fact>
    Public Sub ATickReadsTheScaleShowsAndLogsAChangedWeight()
        Using port As New ScalePort(7), f = Loaded()
            ' In protocol 3 the tick parses this frame and shows the weight with a trailing " kg
            ' ".
            port.Send("ST,GS,+ 12340.00kg" & vbCrLf)
            CallPrivate(f, "TimerVaga_Tick", f, EventArgs.Empty)
            Assert.Equal(Format(12340.0, "### ##0.00") & " kg ", f.LabelTezina.Text)
            ' A data-received event leaves the bytes of this protocol to the timer.
            port.Send("ST,GS,+ 12340.00kg" & vbCrLf)
            ' DataReceived leaves the bytes in the buffer for protocol 3, which the nonzero
            ' BytesToRead confirms. The second tick then reads them, and after both ticks the log
            ' holds exactly one row, weight 12340 with TipVaga 1, which the grid also shows.
            CallPrivate(f, "SerialPort1_DataReceived", f.SerialPort1, Nothing)
            Assert.True(f.SerialPort1.BytesToRead > 0)
            CallPrivate(f, "TimerVaga_Tick", f, EventArgs.Empty)
            Dim log = Sql($"SELECT Tezina, TipVaga FROM {Db}.LogVaga")
            Assert.Equal(1, log.Rows.Count)
            Assert.Equal(12340.0, log.Rows(0)(0))
            Assert.Equal(1, log.Rows(0)(1))
            Assert.Equal(1, f.DataGridView1.Rows.Count)
            f.SerialPort1.Close()
        End Using
    End Sub

    ''' <summary>Mono never raises DataReceived, so the test calls it as the port would.</summary>
    <Fact>
    Public Sub TheProtocol2ReaderLogsTheWeightAndReportsAnUnreachableDatabase()
        ' Scale 4 uses protocol 2, whose reader works from DataReceived instead of the timer.
        Sql($"INSERT INTO {Db}.mernihuredjaji VALUES (4, 'Vaga D', 2)")
        Save("127.0.0.1", "3308", 1, "7", 4)
        Using port As New ScalePort(7), f = Loaded(), d As New Dialogs()
            ' Reading Handle creates the window handle, so a BeginInvoke from the handler has a
            ' window to post to, and Pump runs the posted call.
            Dim window = f.Handle ' for BeginInvoke
            ' Fifty filler bytes, a carriage return, then "  012345", which this protocol reads as
            ' 12.345 and shows with " kg RAW".
            port.Send(New String("x"c, 50) & vbCr & "  012345")
            CallPrivate(f, "SerialPort1_DataReceived", f.SerialPort1, Nothing)
            Pump(200)
            Assert.Equal(Format(12.345, "### ##0.00") & " kg RAW", f.LabelTezina.Text)
            Assert.Equal(12.345, Sql($"SELECT Tezina FROM {Db}.LogVaga").Rows(0)(0))
            ' The form's database port now points at 3399, so the next reading fails to log; the
            ' connector's message is shown and the row count stays at one.
            DB_PORT = "3399"
            port.Send(New String("x"c, 50) & vbCr & "  023456")
            CallPrivate(f, "SerialPort1_DataReceived", f.SerialPort1, Nothing)
            Pump(200)
            Assert.Equal({"Unable to connect to any of the specified MySQL hosts."}, d.Texts)
            Assert.Equal(1, Sql($"SELECT COUNT(*) FROM {Db}.LogVaga").Rows(0)(0))
            f.SerialPort1.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheTipVaga9TimerReadsAndLogsTheWeight()
        ' My.MySettings is reached through reflection, and its Default instance gets TipVaga 9 so
        ' that Timer1_Tick takes the reading path. The Finally block sets it back to 0 even if an
        ' assert fails.
        Dim settings = GetType(Form1).Assembly.GetType("MonitoringVaga.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TipVaga") = 9
        Try
            Using port As New ScalePort(7), f = Loaded()
                port.Send("ST,GS,  1234.5kg" & vbCrLf)
                CallPrivate(f, "Timer1_Tick", f, EventArgs.Empty)
                Assert.Equal(Format(1234.5, "### ##0.00") & " kg STABLE", f.LabelTezina.Text)
                Dim log = Sql($"SELECT Tezina, TipVaga, Status FROM {Db}.LogVaga")
                Assert.Equal(1234.5, log.Rows(0)(0))
                Assert.Equal(9, log.Rows(0)(1))
                Assert.Equal("STABLE", log.Rows(0)(2))
                f.SerialPort1.Close()
            End Using
        Finally
            settings("TipVaga") = 0
        End Try
    End Sub

    ''' <summary>
    ''' Worked frames: protocol 2 reads "  012345" as 12.345 and takes the sign from a leading
    ''' minus. Protocol 4 reads "000000 00123400" as 1234.0. Protocol 9 reads "ABCDEF12345k" as
    ''' 12.345.
    ''' </summary>
    <Theory>
    <InlineData(2, "xx" & vbCr & "  012345", 12.345)>
    <InlineData(2, "xx" & vbCr & " -012345", -12.345)>
    <InlineData(3, "ST,GS,+ 12340.50kg" & vbCrLf, 12340.5)>
    <InlineData(3, "ST,GS,- 00012.00kg" & vbCrLf, -12.0)>
    <InlineData(4, ChrW(2) & "000000 00123400" & vbCr, 1234.0)>
    <InlineData(4, ChrW(2) & "000000-00123400" & vbCr, -1234.0)>
    <InlineData(6, "WN1234.50kg" & vbCrLf, 1234.5)>
    <InlineData(8, "US,GS,  1234.5kg" & vbCrLf, 1234.5)>
    <InlineData(9, ChrW(2) & "ABCDEF12345k" & vbCrLf, 12.345)>
    <InlineData(10, "{ 1234.5 kg}" & vbCrLf, 1234.5)>
    <InlineData(11, "T -250 kg" & vbCrLf, -250.0)>
    <InlineData(12, "G  640.5@" & vbCrLf, 640.5)>
    Public Sub EachProtocolGivesTheWeight(protocol As Integer, frame As String, weight As Double)
        Using f As New Form1
            ' MerlegAdatFeldolgozas is called directly on raw ASCII bytes, and the third argument
            ' compares the result to three decimal places.
            Assert.Equal(weight, f.MerlegAdatFeldolgozas(Text.Encoding.ASCII.GetBytes(frame), protocol), 3)
        End Using
    End Sub

    ''' <summary>
    ''' One Form1 must serve both calls: a frame with no weight returns the last valid value, here
    ''' 100, for protocols 3, 6, 11 and 12.
    ''' </summary>
    <Theory>
    <InlineData(3, "ST,GS,+ 00100.00kg" & vbCrLf)>
    <InlineData(6, "WN0100.00kg" & vbCrLf)>
    <InlineData(11, "T 100 kg" & vbCrLf)>
    <InlineData(12, "100.0@" & vbCrLf)>
    Public Sub AFrameWithoutWeightKeepsTheLastValidOne(protocol As Integer, frame As String)
        Using f As New Form1
            f.MerlegAdatFeldolgozas(Text.Encoding.ASCII.GetBytes(frame), protocol)
            Assert.Equal(100.0, f.MerlegAdatFeldolgozas(Text.Encoding.ASCII.GetBytes("noise without a weight" & vbCrLf), protocol))
        End Using
    End Sub

    <Fact>
    Public Sub SearchingAServerListsItsScales()
        ' With no address, port or server saved, the first search reports that no server is
        ' selected, and port 3399 reports the failed connection. Port 3308 then lists the three
        ' yearly-schema scales, and server index 1 appends the smosnovnipodaci scale; the items
        ' are DictionaryEntry values keyed by the scale name.
        Save("", "", 0, "7", 0)
        Sql("INSERT INTO smosnovnipodaci.mernihuredjaji VALUES (5, 'Vaga SM', 3)")
        Using d As New Dialogs(), f = Loaded()
            CallPrivate(f, "cmdTraziVaga_Click", f, EventArgs.Empty)
            f.ComboBoxServer.SelectedIndex = 0
            f.txtServerAdresa.Text = "127.0.0.1"
            f.txtPort.Text = "3399"
            CallPrivate(f, "cmdTraziVaga_Click", f, EventArgs.Empty)
            Assert.Equal({"Nije odabran server!", "Ne mogu da povezem sa serverom!"}, d.Texts)
            f.txtPort.Text = "3308"
            CallPrivate(f, "cmdTraziVaga_Click", f, EventArgs.Empty)
            Assert.Equal({"Vaga A", "Vaga B", "Vaga C"}, f.ComboBoxVaga.Items.Cast(Of DictionaryEntry).Select(Function(x) x.Key))
            f.ComboBoxServer.SelectedIndex = 1
            CallPrivate(f, "cmdTraziVaga_Click", f, EventArgs.Empty)
            Assert.Equal("Vaga SM", f.ComboBoxVaga.Items.Cast(Of DictionaryEntry).Last().Key)
        End Using
    End Sub

    <Fact>
    Public Sub SavingAsksTheCodeAScaleAndAPort()
        Save("", "", 0, "7", 0)
        Using f = Loaded()
            f.txtServerAdresa.Text = "127.0.0.1"
            f.txtPort.Text = "3308"
            f.ComboBoxVaga.Text = "Vaga X"
            ' Answers go out in order. Each save first asks in an InputBox titled "Security",
            ' answered "2026" or the wrong "1111", and each Nothing lets the next message box take
            ' OK. The expected texts show the checks run in this order: code, server, scale, then
            ' COM port.
            Using d As New Dialogs("2026", Nothing, "1111", Nothing, "2026", Nothing, "2026")
                CallPrivate(f, "cmdSave_Click", f, EventArgs.Empty)
                f.ComboBoxServer.SelectedIndex = 0
                CallPrivate(f, "cmdTraziVaga_Click", f, EventArgs.Empty)
                CallPrivate(f, "cmdSave_Click", f, EventArgs.Empty)
                CallPrivate(f, "cmdSave_Click", f, EventArgs.Empty)
                ' Index 1 is "Vaga B", whose id 2 ends up in IDVaga, while server index 0 saves as
                ' IDServer 1.
                f.ComboBoxVaga.SelectedIndex = 1
                f.txtCOM.Text = ""
                CallPrivate(f, "cmdSave_Click", f, EventArgs.Empty)
                Assert.Equal({"Security", "Nije odabran server!", "Security", "Hibás kód!", "Security", "Nije odabrana vaga!", "Security", "Nije unet COM port!"}, d.Texts)
            End Using
            ' With a COM port set and the accepted code, the save passes every check, writes the
            ' settings and disposes the form.
            f.txtCOM.Text = "4"
            Using d As New Dialogs("2026")
                CallPrivate(f, "cmdSave_Click", f, EventArgs.Empty)
                Assert.True(f.IsDisposed)
            End Using
        End Using
        Assert.Equal("2", GetSetting("MonitoringVaga", "Settings", "IDVaga", ""))
        Assert.Equal("4", GetSetting("MonitoringVaga", "Settings", "COM", ""))
        Assert.Equal("1", GetSetting("MonitoringVaga", "Settings", "IDServer", ""))
        Assert.Equal("3308", GetSetting("MonitoringVaga", "Settings", "ServerPort", ""))
    End Sub

    <Fact>
    Public Sub ThePanelOpensAndClosesAndTheWindowRefusesClose()
        ' Starting from "▼▼▼", a click grows the form to 644 and flips the label to "▲▲▲"; a
        ' second click shrinks it back to 359.
        Using f As New Form1
            f.labelPanel.Text = "▼▼▼"
            CallPrivate(f, "labelPanel_Click", f, EventArgs.Empty)
            Assert.Equal(644, f.Height)
            Assert.Equal("▲▲▲", f.labelPanel.Text)
            CallPrivate(f, "labelPanel_Click", f, EventArgs.Empty)
            Assert.Equal(359, f.Height)
            Dim closing = 0
            AddHandler f.FormClosing, Sub() closing += 1
            ' This message is WM_SYSCOMMAND with SC_CLOSE; FormClosing is never raised, so the
            ' form's WndProc swallows the close command.
            Dim close = Message.Create(f.Handle, &H112, New IntPtr(&HF060), IntPtr.Zero)
            CallPrivate(f, "WndProc", close)
            Assert.Equal(0, closing)
        End Using
    End Sub

    ''' <summary>
    ''' Clears every setting, including COM, once each test finishes.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Save("", "", 0, "", 0)
    End Sub
End Class
