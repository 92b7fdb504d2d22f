''' <summary>
''' Gives borderless forms title-bar behaviour through their window handles. MoveForm releases mouse
''' capture and sends WM_NCLBUTTONDOWN with HTCAPTION, so Windows drags the form as if by its
''' caption; it does nothing when the form is maximized, or when the module flag isMaximized is set
''' and otherWindow is False. ChangeWindowState toggles a form between its saved oldBounds and the
''' current screen's working area, and that flag and those bounds are shared by every form.
''' AnimateButtonColor fades BackColor linearly in 17 steps (i from 0 to 16), each awaiting
''' durationMs \ 16 ms, so 320 ms gives 20 ms waits; starting a new fade cancels the running one
''' through a shared token.
''' </summary>
Module TitleBar
    Private oldBounds As Rectangle

    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Function ReleaseCapture() As Boolean

    End Function
    <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)>
    Public Function SendMessage(hWnd As IntPtr, msg As Integer, wParam As Integer, lParam As Integer) As Integer

    End Function

    Public isMaximized As Boolean = False

    Public fromColor As Color
    Public toColor As Color
    Const WM_NCLBUTTONDOWN = &HA1
    Const HTCAPTION = 2
    Public Sub ExitApplication()

        Application.Exit()
    End Sub
    Public Sub MoveForm(formHandle As IntPtr, otherWindow As Boolean)
        Dim targetForm As Form = CType(Control.FromHandle(formHandle), Form)
        If targetForm Is Nothing Then Return

        ' Ako je forma maximizirana, ne dozvoli pomeranje
        If targetForm.WindowState = FormWindowState.Maximized Then Return

        If Not isMaximized Or otherWindow Then
            ReleaseCapture()
            SendMessage(formHandle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub


    Public Sub MinimizeForm(formHandle As IntPtr)

        Dim targetForm As Form = CType(Control.FromHandle(formHandle), Form)
        If targetForm IsNot Nothing Then
            targetForm.WindowState = FormWindowState.Minimized
        End If

    End Sub
    Public Sub ChangeWindowState(formhandle As IntPtr)

        Dim targetFrm As Form = CType(Control.FromHandle(formhandle), Form)
        If targetFrm Is Nothing Then
            Exit Sub
        End If
        If Not isMaximized Then
            oldBounds = targetFrm.Bounds
            Dim currentScreen As Screen = Screen.FromControl(targetFrm)
            targetFrm.Location = currentScreen.WorkingArea.Location
            targetFrm.Size = currentScreen.WorkingArea.Size
            isMaximized = True

        Else
            targetFrm.Bounds = oldBounds
            isMaximized = False
        End If



    End Sub
    Public targetButton As Guna.UI2.WinForms.Guna2ImageButton

    Public isHovering As Boolean = False
    Public fadeStep As Integer = 0
    Private cancelFadeToken As Threading.CancellationTokenSource = Nothing
    Public Async Sub AnimateButtonColor(ctrl As Control,
                                     fromColor As Color,
                                     toColor As Color,
                                     durationMs As Integer)
        ' Otkaži prethodnu animaciju ako postoji
        cancelFadeToken?.Cancel()
        cancelFadeToken = New Threading.CancellationTokenSource()
        Dim token = cancelFadeToken.Token

        Dim steps As Integer = 16
        Dim stepTime As Integer = durationMs \ steps

        For i As Integer = 0 To steps
            If token.IsCancellationRequested Then Exit For

            Dim t As Double = i / steps
            Dim r As Integer = CInt(fromColor.R + (CInt(toColor.R) - fromColor.R) * t)
            Dim g As Integer = CInt(fromColor.G + (CInt(toColor.G) - fromColor.G) * t)
            Dim b As Integer = CInt(fromColor.B + (CInt(toColor.B) - fromColor.B) * t)

            ' Safe clamp
            r = Math.Max(0, Math.Min(255, r))
            g = Math.Max(0, Math.Min(255, g))
            b = Math.Max(0, Math.Min(255, b))

            ctrl.BackColor = Color.FromArgb(r, g, b)
            Await Threading.Tasks.Task.Delay(stepTime)
        Next
    End Sub

End Module
