Imports System.Reflection
Imports LibraTool

' The moisture meters: Form1_Load starts the reader named in the settings, and a printout written
' by the serial stand-in fills the moisture fields. Mono never raises DataReceived, so the tests
' call the reader's SerialPort_DataReceived after the bytes are written.
<Collection("LibraTool")>
Public Class MoistureMeterTests
    Implements IDisposable

    Private Const Printout As String = "KUKURUZ" & vbCrLf & "14,26 %" & vbCrLf &
        "72,44" & ChrW(&HA0) & "kg/hl" & vbCrLf & "21,3 DEG. C" & vbCrLf & "===================="

    Private Function Started(name As String, com As String, ParamArray answers As Object()) As Form1
        If name <> "" Then
            SaveSetting("LibraTool", "Settings", "VlagometarName", name)
            SaveSetting("LibraTool", "Settings", "VlagometarCOM", com)
        End If
        FreshDatabase()
        Return LogIn("0000", If(answers.Length > 0, answers, {"1234"}))
    End Function

    ''' <summary>The meter writes the printout and the reader takes it in. Mono's ReadExisting waits
    ''' for a byte when none is pending, so the line end after the marker comes while the reader
    ''' waits its 100 ms, as a meter's trailing bytes do.</summary>
    Private Shared Sub Print(port As ScalePort, meter As Object, text As String)
        port.Send(text)
        Dim lineEnd = Threading.Tasks.Task.Run(Sub()
                                                   Threading.Thread.Sleep(50)
                                                   port.Send(vbCrLf)
                                               End Sub)
        CallPrivate(meter, "SerialPort_DataReceived", Nothing, Nothing)
        lineEnd.Wait()
    End Sub

    Private Shared Function Member(target As Object, name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If GetSetting("LibraTool", "Settings", "VlagometarName") <> "" Then
            DeleteSetting("LibraTool", "Settings", "VlagometarName")
            DeleteSetting("LibraTool", "Settings", "VlagometarCOM")
        End If
    End Sub

    <Theory>
    <InlineData("GAC 2100", GetType(GAC2100Reader), 1200)>
    <InlineData("GAC 2500", GetType(GAC2500Reader), 9600)>
    Public Sub APrintoutFillsMoistureHectolitreAndTemperatureUntilTheFormCloses(name As String, reader As Type, baud As Integer)
        Using port As New ScalePort(5)
            Dim f = Started(name, "5")
            Dim meter = Member(f, "nedvessegMero")
            Assert.IsType(reader, meter)
            Dim serial As IO.Ports.SerialPort = Member(meter, "serialPort")
            Assert.Equal(baud, serial.BaudRate)
            Assert.Equal("COM5", serial.PortName)
            Print(port, meter, Printout)
            Assert.Equal(14.3.ToString("F1"), f.tbVlaga.Text)
            Assert.Equal(72.4.ToString("F1"), f.tbHektolitar.Text)
            Assert.Equal(21.3.ToString("F1"), f.tbTemperatura.Text)
            f.Close()
            TakeQuitMessage()
            Assert.False(serial.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub APrintoutWithoutMoistureChangesNothing()
        Using port As New ScalePort(5)
            Dim f = Started("GAC 2500", "5")
            Dim meter = Member(f, "nedvessegMero")
            f.tbVlaga.Text = "9" : f.tbHektolitar.Text = "8" : f.tbTemperatura.Text = "7"
            Print(port, meter, Printout.Replace("14,26 %", "12 %"))
            Assert.Equal({"9", "8", "7"}, {f.tbVlaga.Text, f.tbHektolitar.Text, f.tbTemperatura.Text})
            DirectCast(meter, INedvessegMero).Leallitas()
        End Using
    End Sub

    <Theory>
    <InlineData("GAC 3000", "5")>
    <InlineData("", "")>
    Public Sub AnUnknownOrMissingMeterStartsNone(name As String, com As String)
        Dim f = Started(name, com)
        Assert.Null(Member(f, "nedvessegMero"))
        Assert.Equal({"Promena"}, LastDialogs)
    End Sub

    <Fact>
    Public Sub APortThatDoesNotOpenIsReportedAndTheFormStillLoads()
        Dim f = Started("GAC 2100", "6", DialogResult.OK, "1234")
        Assert.NotNull(f)
        Assert.Equal(2, LastDialogs.Count)
        Assert.StartsWith("Vlagometar - ", LastDialogs(0))
        Assert.NotNull(f.adgUnlockedMeasureHistory.DataSource)
    End Sub
End Class
