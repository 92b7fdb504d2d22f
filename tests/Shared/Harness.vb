' Test helpers shared by both test projects: they answer the modal dialogs that the code under
' test opens (MsgBox, MessageBox, InputBox, its own dialogs) and keep their texts, run SQL on the
' database stand-in, make the pty of the serial stand-in, and call a form's private members.
Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient

Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of Object)
    Private WithEvents poll As New Timer With {.Interval = 50}

    ''' <summary>Each answer serves the next dialog: a DialogResult for a message box, a String for
    ''' an InputBox (Nothing cancels it), an Action(Of Form) for any other dialog. Without an answer
    ''' a message box gets OK, an InputBox Cancel, and another dialog is closed.</summary>
    Public Sub New(ParamArray answers As Object())
        Me.answers = New Queue(Of Object)(answers)
        poll.Start()
    End Sub

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible OrElse f.Tag Is Me Then Continue For
            f.Tag = Me
            Dim answer = If(answers.Count > 0, answers.Dequeue(), Nothing)
            Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
            If message IsNot Nothing Then
                Texts.Add(message.GetValue(f))
                f.DialogResult = If(TypeOf answer Is DialogResult, answer, DialogResult.OK)
            ElseIf TypeOf answer Is Action(Of Form) Then
                Texts.Add(f.Text)
                CType(answer, Action(Of Form))(f)
            ElseIf box IsNot Nothing AndAlso f.GetType() Is GetType(Form) Then
                Texts.Add(f.Text)
                box.Text = If(answer, "")
                f.DialogResult = If(answer Is Nothing, DialogResult.Cancel, DialogResult.OK)
            Else
                Texts.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        poll.Dispose()
    End Sub
End Class

Public Module Harness
    Public Const Server As String = "server=127.0.0.1;port=3308;user=libratool;password=YOUR_DB_PASSWORD;"

    Public Function Sql(query As String, ParamArray values As Object()) As DataTable
        Using conn As New MySqlConnection(Server), cmd As New MySqlCommand(query, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            conn.Open()
            Dim table As New DataTable
            table.Load(cmd.ExecuteReader())
            Return table
        End Using
    End Function

    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static
        Dim t = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Dim m = t.GetMethods(flags).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Takes up the quit message that Application.Exit leaves behind (where the code
    ''' closes the program), which would otherwise end the next dialog at once.</summary>
    Public Sub TakeQuitMessage()
        Using f As New Form, t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub() f.Close()
            t.Start()
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>Lets the form's timers and posted calls run for a while.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module

''' <summary>The serial stand-in's pty pair: ./COMn is the port side that the program opens (with
''' stubs/serial/bin/modemlines.so preloaded), ./COMn.scale the scale side that Send writes to.</summary>
Public Class ScalePort
    Implements IDisposable
    Private ReadOnly socat As Process
    Public ReadOnly Name As String

    Public Sub New(number As Integer)
        Name = "COM" & number
        File.Delete(Name) : File.Delete(Name & ".scale")
        socat = Process.Start(New ProcessStartInfo("socat", $"pty,raw,echo=0,link=./{Name} pty,raw,echo=0,link=./{Name}.scale") With {.UseShellExecute = False})
        For i = 1 To 100
            If File.Exists(Name) AndAlso File.Exists(Name & ".scale") Then Exit For
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Public Sub Send(text As String)
        Using s As New FileStream(Name & ".scale", FileMode.Open, FileAccess.Write)
            Dim bytes = System.Text.Encoding.GetEncoding(28591).GetBytes(text)
            s.Write(bytes, 0, bytes.Length)
        End Using
        Threading.Thread.Sleep(100)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
    End Sub
End Class
