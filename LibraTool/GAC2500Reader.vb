Imports System.IO.Ports

Public Class GAC2500Reader
    Implements INedvessegMero

    Private WithEvents serialPort As New SerialPort()
    Private buffer As String = ""

    ' Interfész eseményének megvalósítása (Implements kulcsszóval)
    Public Event MeresErkezett As INedvessegMero.MeresErkezettEventHandler Implements INedvessegMero.MeresErkezett

    ''' <summary>
    ''' An already open port is closed and reopened with these settings.
    ''' </summary>
    Public Sub Inditas(portNev As String, Optional baudRate As Integer = 1200) Implements INedvessegMero.Inditas
        If serialPort.IsOpen Then serialPort.Close()
        ' Only the default 1200 is replaced; any other rate passed in is used as given.
        If baudRate = 1200 Then baudRate = 9600 ' A 2500-as nem 1200-on megy, hanem 9600-on!!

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

    Private Sub SerialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles serialPort.DataReceived
        Try
            Dim chunk As String = serialPort.ReadExisting()
            buffer &= chunk

            ' Same end marker and 100 ms wait as the GAC 2100 reader.
            If buffer.Contains("====================") Then
                System.Threading.Thread.Sleep(100)
                buffer &= serialPort.ReadExisting()

                Dim eredmeny As NedvessegEredmeny = ParseGAC2500(buffer)
                buffer = ""

                ' Raised only when a positive moisture value was parsed.
                If eredmeny IsNot Nothing AndAlso eredmeny.Nedvesseg > 0 Then
                    RaiseEvent MeresErkezett(eredmeny)
                End If
            ElseIf buffer.Length > 2000 Then
                ' Data beyond 2000 characters without an end marker is discarded.
                buffer = ""
            End If
        Catch ex As Exception
            ' A failed read or handler drops the partial printout and shows the error.
            buffer = ""
            MsgBox("Vlagometar - " & ex.Message)
        End Try
    End Sub

    Private Function ParseGAC2500(rawData As String) As NedvessegEredmeny

        ' The 2500's printout is read as the 2100's.
        Dim eredmeny As NedvessegEredmeny = GAC2100Reader.ParseGAC2100(rawData)
        eredmeny.MeroEszkozTipus = "GAC 2500"

        Return eredmeny
    End Function

End Class
