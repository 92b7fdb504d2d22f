' Reads a grain moisture meter's printouts from a serial port and turns each one into a
' NedvessegEredmeny. Inditas opens the port. Each DataReceived call then adds text to a shared
' buffer until a line of equals signs ends a printout. The buffer is then parsed and cleared, and
' MeresErkezett is raised only for a positive moisture value. ParseGAC2100 is shared so that
' another reader can reuse it on the same format.
Imports System.IO.Ports
Imports System.Text.RegularExpressions

Public Class GAC2100Reader
    Implements INedvessegMero

    Private WithEvents serialPort As New SerialPort()
    ''' <summary>
    ''' Holds partial reads across DataReceived calls; it is cleared after each parse, on error, and
    ''' past 2000 characters without a separator.
    ''' </summary>
    Private buffer As String = ""

    Public Event MeresErkezett As INedvessegMero.MeresErkezettEventHandler Implements INedvessegMero.MeresErkezett

    Public Sub Inditas(portNev As String, Optional baudRate As Integer = 1200) Implements INedvessegMero.Inditas
        ' PortName cannot be set while the port is open, so closing first lets Inditas be called
        ' again.
        If serialPort.IsOpen Then serialPort.Close()
        serialPort.PortName = portNev
        serialPort.BaudRate = baudRate
        serialPort.DataBits = 8
        serialPort.Parity = Parity.None
        serialPort.StopBits = StopBits.One
        serialPort.Handshake = Handshake.None
        ' Latin-1 keeps a non-breaking space (byte A0) as one, where the default ASCII makes it "?".
        serialPort.Encoding = System.Text.Encoding.GetEncoding(28591)
        serialPort.Open()
    End Sub

    Public Sub Leallitas() Implements INedvessegMero.Leallitas
        If serialPort.IsOpen Then serialPort.Close()
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a worker thread, so MeresErkezett handlers run there too, not on
    ''' the UI thread.
    ''' </summary>
    Private Sub SerialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        Try
            Dim chunk As String = serialPort.ReadExisting()
            buffer &= chunk
            If buffer.Contains("====================") Then
                ' The pause lets the lines after the separator arrive before the final read.
                System.Threading.Thread.Sleep(100)
                buffer &= serialPort.ReadExisting()
                Dim eredmeny As NedvessegEredmeny = ParseGAC2100(buffer)
                buffer = ""
                ' Missing or unparsable moisture leaves Nedvesseg at 0, so that printout is
                ' dropped silently.
                If eredmeny IsNot Nothing AndAlso eredmeny.Nedvesseg > 0 Then
                    RaiseEvent MeresErkezett(eredmeny)
                End If
            ElseIf buffer.Length > 2000 Then
                buffer = ""
            End If
        Catch ex As Exception
            ' A failed read or handler drops the partial printout and shows the error.
            buffer = ""
            MsgBox("Vlagometar - " & ex.Message)
        End Try
    End Sub

    Friend Shared Function ParseGAC2100(rawData As String) As NedvessegEredmeny
        Dim eredmeny As New NedvessegEredmeny()
        eredmeny.MeroEszkozTipus = "GAC 2100"
        eredmeny.NyersSzoveg = rawData

        Try
            ' Tisztítás
            Dim cleanData As String = rawData.Replace(Chr(&HA0), " "c)
            ' Tabs and carriage returns become spaces so the \s* gaps below match across them.
            cleanData = Regex.Replace(cleanData, "[\t\r]", " ")

            ' 1. Nedvesség
            Dim mNed As Match = Regex.Match(cleanData, "(?<val>\d+[\.,]\d+)\s*%")
            If mNed.Success Then
                ' Itt cseréljük: "8,24" -> "8.24", így a Parse biztosan működni fog
                Dim dotted As String = mNed.Groups("val").Value.Replace(",", ".")
                Double.TryParse(dotted, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, eredmeny.Nedvesseg)
            End If

            ' 2. Hektoliter súly
            Dim mHl As Match = Regex.Match(cleanData, "(?<val>\d+[\.,]\d+)\s*kg\s*/\s*hl", RegexOptions.IgnoreCase)
            If mHl.Success Then
                Dim dotted As String = mHl.Groups("val").Value.Replace(",", ".")
                Double.TryParse(dotted, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, eredmeny.Hektolitersuly)
            End If

            ' 3. Hőmérséklet
            Dim mTemp As Match = Regex.Match(cleanData, "(?<val>\d+[\.,]\d+)\s*DEG\.\s*C", RegexOptions.IgnoreCase)
            If mTemp.Success Then
                Dim dotted As String = mTemp.Groups("val").Value.Replace(",", ".")
                Double.TryParse(dotted, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, eredmeny.Homerseklet)
            End If

            ' 4. Növény (Szó keresése)
            Dim mNov As Match = Regex.Match(cleanData, "(KUKURUZ|PSENICA|JEČAM|SUNCOKRET|SOJA)", RegexOptions.IgnoreCase)
            If mNov.Success Then eredmeny.NovenyNev = mNov.Value

            Return eredmeny
        Catch ex As Exception
            ' Any exception yields Nothing, which DataReceived treats as no result.
            Return Nothing
        End Try
    End Function

End Class
