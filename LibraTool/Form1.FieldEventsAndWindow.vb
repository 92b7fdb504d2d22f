' Handles the main form's measuring screen and its window frame. A simulation button runs a fixed
' 10000 kg load through the three deduction routines and shows the figures they leave in
' GlobalisParameterek. The partner, driver, product and registration fields fill from full tables
' on Enter. When one of them is left holding an unmatched name, the matching tab opens with the
' text copied over. Typing in these fields sets logOutSecond back to 300, while a timer and a
' meter event push readings into the fields. On first show, user 1 must replace a PIN of 0000.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Net.NetworkInformation
Imports LibraTool.GlobalisParameterek
Imports Microsoft.Reporting.WinForms
Imports System.Security.Cryptography
Imports System.Management
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a trial deduction for a fixed 10000 kg load. It uses the simulation inputs with the
    ''' control and minimum thresholds typed on the settings tab, and the product key is derived
    ''' from tbNewProductName.
    ''' </summary>
    Private Sub btnSimulacija_Click(sender As Object, e As EventArgs) Handles btnSimulacija.Click

        ' Each Double is read with ConvertToDouble, so a box that is empty or holds no number
        ' counts as 0.
        Dim Vlaga As Double = GlobalisParameterek.ConvertToDouble(tbSimulacijaVlaga.Text)
        Dim Primesa As Double = GlobalisParameterek.ConvertToDouble(tbSimulacijaPrimesa.Text)
        Dim Hektolitar As Double = GlobalisParameterek.ConvertToDouble(tbSimulacijaHektolitar.Text)

        Dim VlagaControl As Double = GlobalisParameterek.ConvertToDouble(tbVlagaControl.Text)
        Dim MinVlagaControl As Double = GlobalisParameterek.ConvertToDouble(tbMinVlagaControl.Text)

        Dim PrimesaControl As Double = GlobalisParameterek.ConvertToDouble(tbPrimesaControl.Text)
        Dim MinPrimesaControl As Double = GlobalisParameterek.ConvertToDouble(tbMinPrimesaControl.Text)

        Dim HektoControl As Double = GlobalisParameterek.ConvertToDouble(tbHektoControl.Text)
        Dim MinHektoControl As Double = GlobalisParameterek.ConvertToDouble(tbMinHektoControl.Text)


        ' If the name matches none of the five groups below, product stays Nothing and is passed
        ' to all three routines as such.
        Dim product As String

        ' Groups are tried in order and the first match wins, so "kukuruz buza" maps to "kukuruz".
        ' Each test lowercases the name, and Contains covers the exact-match case too. For
        ' example, "Psenica II" becomes "psenica ii", which contains "psenica". Each group folds
        ' two spellings into one key, so "kukorica" also gives "kukuruz".
        If tbNewProductName.Text.ToLower = "kukuruz" Or tbNewProductName.Text.ToLower = "kukorica" Or tbNewProductName.Text.ToLower.Contains("kukuruz") Or tbNewProductName.Text.ToLower.Contains("kukorica") Then
            product = "kukuruz"
        ElseIf tbNewProductName.Text.ToLower = "buza" Or tbNewProductName.Text.ToLower = "psenica" Or tbNewProductName.Text.ToLower.Contains("buza") Or tbNewProductName.Text.ToLower.Contains("psenica") Then
            product = "psenica"
        ElseIf tbNewProductName.Text.ToLower = "napraforgo" Or tbNewProductName.Text.ToLower = "suncokret" Or tbNewProductName.Text.ToLower.Contains("napraforgo") Or tbNewProductName.Text.ToLower.Contains("suncokret") Then
            product = "suncokret"
        ElseIf tbNewProductName.Text.ToLower = "repce" Or tbNewProductName.Text.ToLower = "repice" Or tbNewProductName.Text.ToLower.Contains("repce") Or tbNewProductName.Text.ToLower.Contains("repice") Then
            product = "repice"
        ElseIf tbNewProductName.Text.ToLower = "arpa" Or tbNewProductName.Text.ToLower = "jecam" Or tbNewProductName.Text.ToLower.Contains("arpa") Or tbNewProductName.Text.ToLower.Contains("jecam") Then
            product = "jecam"
        End If

        ' The three routines take their arguments in different orders. The load weight is third
        ' for moisture and impurity but fifth for hectolitre weight, and the minimum threshold
        ' sits in a different slot in each, so any change must follow each signature separately.
        vlagaCalculation(VlagaControl, Vlaga, 10000, MinVlagaControl, product)
        primesaCalculation(PrimesaControl, Primesa, 10000, product, MinPrimesaControl)
        HektolitarCalculation(HektoControl, Hektolitar, MinHektoControl, product, 10000)

        ' These labels read values that the three calls above store in GlobalisParameterek, so
        ' they must stay after those calls or they will show the previous run's results.
        lblSimulacijaPrimesaPercent.Text = GlobalisParameterek.printPrimesaMinusPercent & "%"
        lblSimulacijaVlagaPercent.Text = GlobalisParameterek.printVlagaMinusPercent & "%"
        lblSimulacijaHektolitarPercent.Text = GlobalisParameterek.printHektoMinusPercent & "%"

        lblSimulacijaPrimesaKG.Text = GlobalisParameterek.printPrimesaMinusKG & " kg"
        lblSimulacijaVlagaKG.Text = GlobalisParameterek.printVlagaMinusKG & " kg"
        lblSimulacijaHektolitarKG.Text = GlobalisParameterek.printHektoMinusKG & " kg"


    End Sub

    ''' <summary>
    ''' Checking one of the pair clears the other. The cleared button raises its own CheckedChanged,
    ''' sees Checked False and does nothing, so the two handlers do not bounce back and forth.
    ''' </summary>
    Private Sub rbOtkup_CheckedChanged(sender As Object, e As EventArgs) Handles rbOtkup.CheckedChanged
        If rbOtkup.Checked = True Then
            rbProdaja.Checked = False
        End If
    End Sub

    Private Sub rbProdaja_CheckedChanged(sender As Object, e As EventArgs) Handles rbProdaja.CheckedChanged
        If rbProdaja.Checked = True Then
            rbOtkup.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old one instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub tbVlaga_Enter(sender As Object, e As EventArgs) Handles tbVlaga.Enter
        tbVlaga.SelectAll()
    End Sub

    Private Sub tbPrimesa_Enter(sender As Object, e As EventArgs) Handles tbPrimesa.Enter
        tbPrimesa.SelectAll()
    End Sub

    Private Sub tbHektolitar_Enter(sender As Object, e As EventArgs) Handles tbHektolitar.Enter
        tbHektolitar.SelectAll()
    End Sub

    Private Sub tbAflatox_Enter(sender As Object, e As EventArgs) Handles tbAflatox.Enter
        tbAflatox.SelectAll()
    End Sub

    Private Sub tbTemperatura_Enter(sender As Object, e As EventArgs) Handles tbTemperatura.Enter
        tbTemperatura.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter moves focus along moisture, impurity, hectolitre and aflatoxin. When the next field is
    ''' disabled, focus jumps straight to the note field.
    ''' </summary>
    Private Sub tbVlaga_KeyUp(sender As Object, e As KeyEventArgs) Handles tbVlaga.KeyUp
        If e.KeyCode = Keys.Enter Then
            If tbPrimesa.Enabled = True Then
                tbPrimesa.Focus()
            Else
                tbNapomena.Focus()
            End If
        End If
    End Sub

    Private Sub tbPrimesa_KeyUp(sender As Object, e As KeyEventArgs) Handles tbPrimesa.KeyUp
        If e.KeyCode = Keys.Enter Then
            If tbHektolitar.Enabled = True Then
                tbHektolitar.Focus()
            Else
                tbNapomena.Focus()
            End If
        End If
    End Sub

    Private Sub tbHektolitar_KeyUp(sender As Object, e As KeyEventArgs) Handles tbHektolitar.KeyUp
        If e.KeyCode = Keys.Enter Then
            If tbAflatox.Enabled = True Then
                tbAflatox.Focus()
            Else
                tbNapomena.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Enter only focuses the send button; the user still has to press it.
    ''' </summary>
    Private Sub tbNapomena_KeyUp(sender As Object, e As KeyEventArgs) Handles tbNapomena.KeyUp
        If e.KeyCode = Keys.Enter Then
            btnSendWeightData.Focus()
        End If
    End Sub

    Private Sub Timervaga2_Tick(sender As Object, e As EventArgs) Handles Timervaga2.Tick

    End Sub

    ''' <summary>
    ''' Because the handler is Async, the UI thread stays free while the weight is fetched, and the
    ''' text box is updated when the result returns.
    ''' </summary>
    Private Async Sub TimerVaga_Tick(sender As Object, e As EventArgs) Handles TimerVaga.Tick
        ' The scale logger writes each weight into logvaga; the newest one of the configured scale
        ' is shown, or 0 when it wrote none in the last ten minutes.
        tbMeasureWeight.Text = Await GlobalisParameterek.GetUltimaTezinaVageAsync(IDIzabranVaga)
    End Sub

    ''' <summary>
    ''' Ten limit columns, matched by their Name, are shown rounded to two decimals with a percent
    ''' sign, so 14.567 appears as "14.57%". Setting FormattingApplied stops the grid from
    ''' formatting the value again. Null or non-numeric cells keep the default formatting, and
    ''' renaming one of these columns removes it from this list.
    ''' </summary>
    Private Sub adgProducts_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles adgProducts.CellFormatting
        If Me.adgProducts.Columns(e.ColumnIndex).Name = "Aflatoxin Donja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Aflatoxin Gornja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Vlaga Donja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Vlaga Gornja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Primesa Donja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Primesa Gornja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Temp Donja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Temp Gornja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Hekto Donja Granica" Or Me.adgProducts.Columns(e.ColumnIndex).Name = "Hekto Gornja Granica" Then
            If e.Value IsNot Nothing AndAlso IsNumeric(e.Value) Then
                e.Value = Math.Round(Convert.ToDouble(e.Value), 2).ToString() & "%"
                e.FormattingApplied = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only once more than two characters are typed. It then loads the whole table through
    ''' getFunction on every call, passes it to setTextBoxes with the box, and moves focus on. The
    ''' function returns no value, and callers ignore the result.
    ''' </summary>
    Public Function tbMKeyUp(ByVal textBox As TextBox, ByVal getFunction As Func(Of DataTable), ByVal nextFocusControl As Control)
        If textBox.Text.Length > 2 Then
            Dim dt As DataTable = getFunction()
            GlobalisParameterek.setTextBoxes(textBox, dt)
            nextFocusControl.Focus()
        End If
    End Function

    ''' <summary>
    ''' A box that has text but no selected ID is treated as a new entry. The handler sets
    ''' newDataFromMeasure, switches tcMain to the given tab and copies the typed text into that
    ''' tab's field. An empty box is left alone.
    ''' </summary>
    Public Function tbMLeave(ByVal textbox As TextBox, ByVal outerTextBox As Guna.UI2.WinForms.Guna2TextBox, ByVal tcIndex As Integer, ByVal isNewFromMeasure As Boolean)
        Dim selectedId = GlobalisParameterek.GetSelectedIdFromTextBox(textbox)
        If String.IsNullOrEmpty(selectedId) AndAlso textbox.Text.Length > 0 Then
            GlobalisParameterek.newDataFromMeasure = isNewFromMeasure
            tcMain.SelectTab(tcIndex)
            outerTextBox.Text = textbox.Text
        End If
    End Function

    ''' <summary>
    ''' The lookup chain runs partner, driver, product, registration. Each Enter fills the current
    ''' box and hands focus to the next one.
    ''' </summary>
    Private Sub tbMPartner_KeyUp(sender As Object, e As KeyEventArgs) Handles tbMPartner.KeyUp
        If e.KeyCode = Keys.Enter Then
            tbMKeyUp(tbMPartner, AddressOf Partneri.getAllPartners, tbMVozac)
        End If
    End Sub

    Private Sub tbMPartner_Leave(sender As Object, e As EventArgs) Handles tbMPartner.Leave
        ' Tab 2 holds new partners. The other lookups use tab 3 for drivers, tab 1 for products
        ' and tab 4 for registrations.
        tbMLeave(tbMPartner, tbNewPartner, 2, True)
    End Sub

    Private Sub tbMVozac_KeyUp(sender As Object, e As KeyEventArgs) Handles tbMVozac.KeyUp
        If e.KeyCode = Keys.Enter Then
            tbMKeyUp(tbMVozac, AddressOf Drivers.getAllDrivers, tbMProduct)
        End If
    End Sub

    Private Sub tbMVozac_Leave(sender As Object, e As EventArgs) Handles tbMVozac.Leave
        tbMLeave(tbMVozac, tbNewDriver, 3, True)
    End Sub

    Private Sub tbMProduct_KeyUp(sender As Object, e As KeyEventArgs) Handles tbMProduct.KeyUp
        If e.KeyCode = Keys.Enter And tbMProduct.Text.Length > 2 Then
            tbMKeyUp(tbMProduct, AddressOf Products.getAllProducts, tbMRegistracija)
        End If

    End Sub

    Private Sub tbMProduct_Leave(sender As Object, e As EventArgs) Handles tbMProduct.Leave
        tbMLeave(tbMProduct, tbNewProductName, 1, True)
    End Sub

    ''' <summary>
    ''' The two tests differ only in whether the moisture field is enabled. That decides whether
    ''' focus continues to tbVlaga or skips to the note field, and exactly one of them can match a
    ''' given key press.
    ''' </summary>
    Private Sub tbMRegistracija_KeyUp(sender As Object, e As KeyEventArgs) Handles tbMRegistracija.KeyUp
        If e.KeyCode = Keys.Enter And tbVlaga.Enabled = True And tbMRegistracija.Text.Length > 2 Then
            tbMKeyUp(tbMRegistracija, AddressOf Registration.getAllRegistration, tbVlaga)
        End If

        If e.KeyCode = Keys.Enter And tbVlaga.Enabled = False And tbMRegistracija.Text.Length > 2 Then
            tbMKeyUp(tbMRegistracija, AddressOf Registration.getAllRegistration, tbNapomena)
        End If
    End Sub

    Private Sub tbMRegistracija_Leave(sender As Object, e As EventArgs) Handles tbMRegistracija.Leave
        tbMLeave(tbMRegistracija, tbNewRegistration, 4, True)
    End Sub

    ''' <summary>
    ''' Product text is re-checked on every change, so extraMeasureDataController runs per keystroke
    ''' as well as resetting logOutSecond.
    ''' </summary>
    Private Sub tbMProduct_TextChanged(sender As Object, e As EventArgs) Handles tbMProduct.TextChanged
        extraMeasureDataController()
        logOutSecond = 300
    End Sub


    Private Sub tbMPartner_Enter(sender As Object, e As EventArgs) Handles tbMPartner.Enter
        tbMPartner.SelectAll()
    End Sub

    Private Sub tbMVozac_Enter(sender As Object, e As EventArgs) Handles tbMVozac.Enter
        tbMVozac.SelectAll()
    End Sub

    Private Sub tbMProduct_Enter(sender As Object, e As EventArgs) Handles tbMProduct.Enter
        tbMProduct.SelectAll()
    End Sub

    Private Sub tbMRegistracija_Enter(sender As Object, e As EventArgs) Handles tbMRegistracija.Enter
        tbMRegistracija.SelectAll()
    End Sub

    ''' <summary>
    ''' Click selects all as well as Enter, because clicking into a box that already has focus
    ''' raises no Enter event.
    ''' </summary>
    Private Sub tbMPartner_Click(sender As Object, e As EventArgs) Handles tbMPartner.Click
        tbMPartner.SelectAll()
    End Sub

    Private Sub tbMVozac_Click(sender As Object, e As EventArgs) Handles tbMVozac.Click
        tbMVozac.SelectAll()
    End Sub

    Private Sub tbMProduct_Click(sender As Object, e As EventArgs) Handles tbMProduct.Click
        tbMProduct.SelectAll()
    End Sub

    Private Sub tbMRegistracija_Click(sender As Object, e As EventArgs) Handles tbMRegistracija.Click
        tbMRegistracija.SelectAll()
    End Sub

    ''' <summary>
    ''' This button only sets logOutSecond back to 300.
    ''' </summary>
    Private Sub Guna2Button1_Click_1(sender As Object, e As EventArgs) Handles Guna2Button1.Click
        logOutSecond = 300
    End Sub


    Private Sub adgUnlockedMeasureHistory_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles adgUnlockedMeasureHistory.CellDoubleClick
        ' Проверяем, что клик произошел по строке
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        ' The ID comes from the first selected row rather than from e.RowIndex. It matches the
        ' double-clicked row only when clicking selects that whole row.
        CurrentMerenjeId = Me.adgUnlockedMeasureHistory.SelectedRows(0).Cells("ID").Value.ToString()


        ' CurrentMerenjeId is assigned before the modal dialog opens, and the same default form
        ' instance is shown each time.
        CurrentMerenje.ShowDialog()
    End Sub

    Private Sub tbMPartner_TextChanged(sender As Object, e As EventArgs) Handles tbMPartner.TextChanged
        logOutSecond = 300
    End Sub

    Private Sub tbMVozac_TextChanged(sender As Object, e As EventArgs) Handles tbMVozac.TextChanged
        logOutSecond = 300
    End Sub

    Private Sub tbMRegistracija_TextChanged(sender As Object, e As EventArgs) Handles tbMRegistracija.TextChanged
        logOutSecond = 300
    End Sub

    Private Sub ToAnalitika_Click(sender As Object, e As EventArgs) Handles ToAnalitika.Click
        ' Unlike the default instances shown elsewhere in this file, a new Analitika is created on
        ' each click and disposed when its dialog closes.
        Using analitikaForm As New Analitika
            analitikaForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' On leaving, the text is rewritten as the parsed number. An empty or non-numeric entry
    ''' therefore becomes "0", and the value is written back in the current culture's format.
    ''' </summary>
    Private Sub tbVlaga_Leave(sender As Object, e As EventArgs) Handles tbVlaga.Leave
        tbVlaga.Text = GlobalisParameterek.ConvertToDouble(tbVlaga.Text)
    End Sub

    ''' <summary>
    ''' GotFocus, Enter and MouseClick all select the text, so the box is ready for overwriting
    ''' whether reached by Tab, code or mouse.
    ''' </summary>
    Private Sub tbVlaga_GotFocus(sender As Object, e As EventArgs) Handles tbVlaga.GotFocus
        tbVlaga.SelectAll()
    End Sub

    Private Sub tbVlaga_MouseClick(sender As Object, e As MouseEventArgs) Handles tbVlaga.MouseClick
        tbVlaga.SelectAll()
    End Sub

    Private Sub tbAflatox_GotFocus(sender As Object, e As EventArgs) Handles tbAflatox.GotFocus
        tbAflatox.SelectAll()
    End Sub

    Private Sub tbAflatox_MouseClick(sender As Object, e As MouseEventArgs) Handles tbAflatox.MouseClick
        tbAflatox.SelectAll()
    End Sub

    Private Sub tbAflatox_Leave(sender As Object, e As EventArgs) Handles tbAflatox.Leave
        tbAflatox.Text = GlobalisParameterek.ConvertToDouble(tbAflatox.Text)
    End Sub

    Private Sub tbTemperatura_GotFocus(sender As Object, e As EventArgs) Handles tbTemperatura.GotFocus
        tbTemperatura.SelectAll()
    End Sub

    Private Sub tbTemperatura_MouseClick(sender As Object, e As MouseEventArgs) Handles tbTemperatura.MouseClick
        tbTemperatura.SelectAll()
    End Sub

    Private Sub tbTemperatura_Leave(sender As Object, e As EventArgs) Handles tbTemperatura.Leave
        tbTemperatura.Text = GlobalisParameterek.ConvertToDouble(tbTemperatura.Text)
    End Sub


    Private Sub tbPrimesa_GotFocus(sender As Object, e As EventArgs) Handles tbPrimesa.GotFocus
        tbPrimesa.SelectAll()
    End Sub

    Private Sub tbPrimesa_MouseClick(sender As Object, e As MouseEventArgs) Handles tbPrimesa.MouseClick
        tbPrimesa.SelectAll()
    End Sub

    Private Sub tbPrimesa_Leave(sender As Object, e As EventArgs) Handles tbPrimesa.Leave
        tbPrimesa.Text = GlobalisParameterek.ConvertToDouble(tbPrimesa.Text)
    End Sub

    Private Sub tbHektolitar_GotFocus(sender As Object, e As EventArgs) Handles tbHektolitar.GotFocus
        tbHektolitar.SelectAll()
    End Sub

    Private Sub tbHektolitar_MouseClick(sender As Object, e As MouseEventArgs) Handles tbHektolitar.MouseClick
        tbHektolitar.SelectAll()
    End Sub

    Private Sub tbHektolitar_Leave(sender As Object, e As EventArgs) Handles tbHektolitar.Leave
        tbHektolitar.Text = GlobalisParameterek.ConvertToDouble(tbHektolitar.Text)
    End Sub

    ''' <summary>
    ''' This handler and the next two are empty and declared without a Handles clause.
    ''' </summary>
    Private Sub cbProduct_SelectedIndexChanged(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub rbLager_CheckedChanged_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Declared without Handles; the wired close button is exitButton below.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        ExitApplication()
    End Sub

    ''' <summary>
    ''' Only a left-button press on the title panel starts dragging the window.
    ''' </summary>
    Private Sub Guna2Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Guna2Panel1.MouseDown
        If e.Button = MouseButtons.Left Then
            MoveForm(Me.Handle, False)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        MinimizeForm(Me.Handle)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        ChangeWindowState(Me.Handle)
    End Sub


    Private Sub exitButton_Click(sender As Object, e As EventArgs) Handles exitButton.Click
        ExitApplication()
    End Sub

    ''' <summary>
    ''' Checked is flipped by hand so the button's look alternates together with each
    ''' ChangeWindowState call.
    ''' </summary>
    Private Sub windowStateButton_Click(sender As Object, e As EventArgs) Handles windowStateButton.Click
        windowStateButton.Checked = Not windowStateButton.Checked
        ChangeWindowState(Me.Handle)
    End Sub

    Private Sub minimizeButton_Click(sender As Object, e As EventArgs) Handles minimizeButton.Click
        MinimizeForm(Me.Handle)
    End Sub

    ''' <summary>
    ''' The caption buttons darken to gray 70,70,70 on hover and turn transparent again on leave.
    ''' </summary>
    Private Sub minimizeButton_MouseEnter(sender As Object, e As EventArgs) Handles minimizeButton.MouseEnter
        minimizeButton.BackColor = Color.FromArgb(70, 70, 70)
    End Sub

    Private Sub minimizeButton_MouseLeave(sender As Object, e As EventArgs) Handles minimizeButton.MouseLeave
        minimizeButton.BackColor = Color.Transparent
    End Sub

    Private Sub windowStateButton_MouseEnter(sender As Object, e As EventArgs) Handles windowStateButton.MouseEnter
        windowStateButton.BackColor = Color.FromArgb(70, 70, 70)
    End Sub

    Private Sub windowStateButton_MouseLeave(sender As Object, e As EventArgs) Handles windowStateButton.MouseLeave
        windowStateButton.BackColor = Color.Transparent
    End Sub

    Private Sub exitButton_MouseEnter(sender As Object, e As EventArgs) Handles exitButton.MouseEnter
        exitButton.BackColor = Color.FromArgb(70, 70, 70)
    End Sub

    Private Sub exitButton_MouseLeave(sender As Object, e As EventArgs) Handles exitButton.MouseLeave
        exitButton.BackColor = Color.Transparent
    End Sub

    Private Sub settingsButton_MouseEnter(sender As Object, e As EventArgs) Handles settingsButton.MouseEnter
        settingsButton.BackColor = Color.FromArgb(70, 70, 70)
    End Sub

    Private Sub settingsButton_MouseLeave(sender As Object, e As EventArgs) Handles settingsButton.MouseLeave
        settingsButton.BackColor = Color.Transparent
    End Sub

    Private Sub settingsButton_Click(sender As Object, e As EventArgs) Handles settingsButton.Click
        OsnovniPodaci.ShowDialog()
    End Sub

    Private Sub Guna2Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Guna2Panel1.Paint

    End Sub

    Private Sub Guna2Button2_Click(sender As Object, e As EventArgs) Handles Guna2Button2.Click
        EditMeasure.ShowDialog()
    End Sub

    ''' <summary>
    ''' Timer1 is stopped while currentComport changes and restarted afterwards, so its next tick
    ''' starts with the new port number. The handler is declared without Handles.
    ''' </summary>
    Private Sub Guna2NumericUpDown1_ValueChanged(sender As Object, e As EventArgs)
        Timer1.Stop()
        currentComport = Guna2NumericUpDown1.Value
        Timer1.Start()
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' userId is a String, and the comparison with 1 is made numerically. A stored value of
        ' "01" therefore also counts as user 1.
        Dim userId As String = Login.GetUser("ID")
        If userId = 1 Then
            Using conn As New MySql.Data.MySqlClient.MySqlConnection(connSettingsDatabase)
                conn.Open()

                Dim sql As String = "SELECT users.pin FROM users WHERE users.id='1'"
                Dim reader As MySql.Data.MySqlClient.MySqlDataReader
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(sql, conn)
                reader = cmd.ExecuteReader()
                Dim pin As String = ""
                ' The loop keeps the last row's PIN. If no row is found, pin stays empty and no
                ' prompt appears.
                Do While reader.Read()
                    pin = reader.GetString(0)
                Loop

                If pin = "0000" Then
                    Dim newPin As String = InputBox("Molim vas promenite sifra za ulogovanje", "Promena", "")
                    ' InputBox returns an empty string on Cancel, so cancelling and entering a
                    ' blank both set ZatvarajAplikacija instead of saving. So does a PIN that is not
                    ' all digits, which the login would never accept.
                    If String.IsNullOrWhiteSpace(newPin) OrElse Not newPin.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then
                        ZatvarajAplikacija = True
                    Else
                        ' A second connection is opened because the first still has an open
                        ' reader, and a MySQL connection cannot run another command while a reader
                        ' is open on it.
                        Using conn2 As New MySql.Data.MySqlClient.MySqlConnection(connSettingsDatabase)
                            conn2.Open()

                            ' The new PIN is sent as a parameter rather than joined into the SQL
                            ' text.
                            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand("UPDATE users SET pin=@pin WHERE id=@id", conn2)
                            cmd1.Parameters.AddWithValue("@pin", newPin)
                            cmd1.Parameters.AddWithValue("@id", 1)
                            cmd1.ExecuteNonQuery()

                        End Using
                    End If
                End If
            End Using
        End If
        ' This runs for every user, so a ZatvarajAplikacija flag set anywhere before Shown also
        ' closes the form here.
        If ZatvarajAplikacija Then Me.Close()
    End Sub

    ''' <summary>
    ''' The meter may raise its event off the UI thread. Invoke runs the update on the UI thread and
    ''' waits until it finishes.
    ''' </summary>
    Private Sub OnMeresErkezett(eredmeny As NedvessegEredmeny) Handles nedvessegMero.MeresErkezett
        If Me.InvokeRequired Then
            Me.Invoke(Sub() FrissitGUI(eredmeny))
        Else
            FrissitGUI(eredmeny)
        End If
    End Sub

    ''' <summary>
    ''' Each reading is shown with one decimal, so 13.46 becomes "13.5". Setting Text from code
    ''' raises no Leave event, so the ConvertToDouble rewrite is not applied here.
    ''' </summary>
    Private Sub FrissitGUI(eredmeny As NedvessegEredmeny)
        tbVlaga.Text = eredmeny.Nedvesseg.ToString("F1")
        tbHektolitar.Text = eredmeny.Hektolitersuly.ToString("F1")
        tbTemperatura.Text = eredmeny.Homerseklet.ToString("F1")
    End Sub

    ''' <summary>
    ''' The meter is stopped when the form closes. The null test covers a form that closes before
    ''' the meter was created.
    ''' </summary>
    Private Sub FormMeres_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If nedvessegMero IsNot Nothing Then
            nedvessegMero.Leallitas()
        End If
    End Sub

    ''' <summary>
    ''' The Finally block makes sure the base Dispose runs even if disposing components throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
