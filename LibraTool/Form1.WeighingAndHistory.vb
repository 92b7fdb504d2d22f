' Runs the weighing screen: it starts new measurements, closes open ones with a second weighing,
' reads the weight from a serial scale, soft-deletes history rows and switches tabs. The send and
' lock buttons first look for any camera with a non-empty URL in the settings database. If one
' exists, they open the modal CheckImages dialog with its buttons and the shared newMerenje,
' lockMerenje and viewImages flags set for that mode. If none exists, they call SendMerenjeForm or
' UpdateMerenjeForm directly. A scale reading spans two calls: PreuzmiTezinaOdVage pauses Timer1
' and sends a request, and Vaga2 parses the reply into tbMeasureWeight and resumes Timer1. After
' every change both history grids are reloaded through Merenje.
Imports Guna.UI2.WinForms
Imports System.Threading
Imports System.Management
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Net.Http
Imports Emgu.CV
Imports Newtonsoft.Json

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the open measurement selected in the unlocked grid, using tbMeasureWeight as the
    ''' second weighing. The order is: read the stored first weighing, write brutto, tara and netto,
    ''' store the images, read the quality values, run the deductions, write nettobonkg and reload
    ''' the grids. The final resets of lockMerenje and rbOtkup also run when no row is selected, but
    ''' not on the early exits after a message.
    ''' </summary>
    Public Function UpdateMerenjeForm()
        ' The user closing the row is recorded as operater2, separate from whoever started it.
        Dim currentUserID As String = Login.GetUser("ID")
        If Me.adgUnlockedMeasureHistory.SelectedRows.Count > 0 Then
            Dim isNormalMeasure As Boolean = False
            Dim Tara As Double = 0
            Dim ID As String = Me.adgUnlockedMeasureHistory.SelectedRows(0).Cells("ID").Value.ToString()
            ' One connection is reused for every step and is opened again before each block, so
            ' each block must close it before the next Open.
            Dim conn As New MySqlConnection(connNormalDatabase)
            conn.Open()
            Try
                Using sqlCmd As New MySqlCommand("SELECT prazanmerenje, brutto, tara from merenje WHERE id=@id;", conn)
                    sqlCmd.Parameters.AddWithValue("id", ID)
                    Dim reader As MySqlDataReader = sqlCmd.ExecuteReader()
                    While (reader.Read())
                        ' When prazanmerenje is true the row was started with an empty truck, so
                        ' the first reading is in tara; otherwise it is in brutto. If no row
                        ' matches the id, Tara stays 0 and any positive reading is treated as a
                        ' normal measure.
                        Tara = If(reader("prazanmerenje"), reader("tara"), reader("brutto"))
                    End While
                End Using
            Catch ex As Exception
                ' Without the first weighing the row is not closed.
                MsgBox(ex.Message)
                conn.Close()
                Exit Function
            End Try
            conn.Close()
            ' btnSetMeasureLock_Click calls this only after the text converts to a number above
            ' zero.
            Dim newBrutto As Double = Double.Parse(Me.tbMeasureWeight.Text)
            ' The first weighing is in brutto, or in tara for an empty truck. A higher second
            ' reading means the truck came in empty and left loaded, so the first reading is the
            ' tare. For example, first 12000 and now 30000 gives netto 18000.
            If newBrutto > Tara Then
                isNormalMeasure = True
            End If
            conn.Open()
            Try
                If isNormalMeasure Then
                    If newBrutto - Tara < 0 Then
                        MsgBox("Neto tezina u minusu!")
                        Exit Function
                    End If
                    ' The new reading becomes brutto and the stored first reading becomes tara.
                    ' PrazanMerenje is set to 1 so the row records that it was closed this way.
                    Using sqlCmd As New MySqlCommand("UPDATE merenje SET zavrsen = @zavrsen, operater2=@operater2, DMerenje=@DMerenje, brutto=@brutto, tara=@tara, netto=@netto, PrazanMerenje=@PrazanMerenje WHERE ID=@id", conn)
                        sqlCmd.Parameters.AddWithValue("@zavrsen", True)
                        sqlCmd.Parameters.AddWithValue("@operater2", currentUserID)
                        sqlCmd.Parameters.AddWithValue("@DMerenje", Now())
                        sqlCmd.Parameters.AddWithValue("@brutto", newBrutto)
                        sqlCmd.Parameters.AddWithValue("@tara", Tara)
                        sqlCmd.Parameters.AddWithValue("@netto", newBrutto - Tara)
                        sqlCmd.Parameters.AddWithValue("@PrazanMerenje", 1)
                        sqlCmd.Parameters.AddWithValue("@id", ID)
                        sqlCmd.ExecuteNonQuery()
                    End Using
                Else
                    ' Here the truck arrived loaded and now leaves lighter, so the new reading is
                    ' the tare and the stored brutto is kept. For example, first 30000 and now
                    ' 12000 gives netto 18000. Equal readings also land here and give netto 0.
                    If Tara - newBrutto < 0 Then
                        MsgBox("Neto tezina u minusu!")
                        Exit Function
                    End If
                    Using sqlCmd As New MySqlCommand("UPDATE merenje SET zavrsen = @zavrsen, operater2=@operater2, DMerenje=@DMerenje, netto=@netto, tara=@tara WHERE ID=@id", conn)
                        sqlCmd.Parameters.AddWithValue("@zavrsen", True)
                        sqlCmd.Parameters.AddWithValue("@operater2", currentUserID)
                        sqlCmd.Parameters.AddWithValue("@DMerenje", Now())
                        sqlCmd.Parameters.AddWithValue("@netto", Tara - newBrutto)
                        sqlCmd.Parameters.AddWithValue("@tara", newBrutto)
                        sqlCmd.Parameters.AddWithValue("@id", ID)
                        sqlCmd.ExecuteNonQuery()
                    End Using
                End If
            Catch ex As Exception
                ' A row that could not be closed gets no images and no deductions.
                MsgBox(ex.Message)
                conn.Close()
                Exit Function
            End Try
            conn.Close()
            ' Images are stored only after the row has been closed successfully, keyed by the same
            ' id.
            Kamere.sendImagesToDB(ID)
            conn.Open()
            ' The LEFT JOIN still returns a measurement whose article has no match; kategorija is
            ' then NULL and the deduction step is skipped.
            Dim sqlCheckArtikli As String = "SELECT merenje.vlaga as vlaga, merenje.hektolitar as hektolitar,merenje.netto as netto,merenje.primesa as primesa, merenje.aflatox as aflatox, merenje.aflatoxincontrol as aflatoxcontrol, merenje.hektolitarcontrol as hektolitarcontrol, merenje.primesacontrol as primesacontrol, merenje.vlagacontrol as vlagacontrol, merenje.aflatoxinmincontrol as aflatoxinmincontrol, merenje.hektolitarmincontrol as hektolitarmincontrol, merenje.primesamincontrol as primesamincontrol, merenje.vlagamincontrol as vlagamincontrol, libratool_settings.artikli.kategorija as kategorija FROM merenje LEFT JOIN libratool_settings.artikli ON merenje.Artikli = libratool_settings.artikli.id WHERE merenje.id=@id"
            Dim sqlArtikliCmd As New MySqlCommand(sqlCheckArtikli, conn)
            ' These are untyped Object locals. If the reader returns no row they stay Nothing, and
            ' the kategorija test below then skips the deductions.
            Dim vlaga, hektolitar, primesa, aflatox, kategorija, vlagacontrol, primesacontrol, hektolitarcontrol, aflatoxcontrol, netto, vlagamincontrol, primesamincontrol, aflatoxinmincontrol, hektolitarmincontrol
            Using sqlArtikliCmd
                sqlArtikliCmd.Parameters.AddWithValue("@id", ID)
                Using reader = sqlArtikliCmd.ExecuteReader
                    While reader.Read
                        ' A quality value that was never measured is NULL and counts as 0.
                        vlaga = If(IsDBNull(reader("vlaga")), 0, reader("vlaga"))
                        hektolitar = If(IsDBNull(reader("hektolitar")), 0, reader("hektolitar"))
                        primesa = If(IsDBNull(reader("primesa")), 0, reader("primesa"))
                        aflatox = If(IsDBNull(reader("aflatox")), 0, reader("aflatox"))
                        kategorija = reader("kategorija")
                        ' Unlike the measured values above, the thresholds and netto are passed on
                        ' exactly as read, including DBNull.
                        vlagacontrol = reader("vlagacontrol")
                        primesacontrol = reader("primesacontrol")
                        hektolitarcontrol = reader("hektolitarcontrol")
                        aflatoxcontrol = reader("aflatoxcontrol")
                        vlagamincontrol = reader("vlagamincontrol")
                        primesamincontrol = reader("primesamincontrol")
                        hektolitarmincontrol = reader("hektolitarmincontrol")
                        aflatoxinmincontrol = reader("aflatoxinmincontrol")
                        netto = reader("netto")
                    End While
                End Using
            End Using
            conn.Close()
            ' Deductions run only when the article has a real category: not Nothing, not DBNull,
            ' not blank and not the literal text "null".
            If kategorija IsNot Nothing AndAlso Not IsDBNull(kategorija) AndAlso kategorija.ToString().Trim() <> "" AndAlso kategorija.ToString().ToLower() <> "null" Then
                vlagaCalculation(vlagacontrol, vlaga, netto, vlagamincontrol, kategorija)
                primesaCalculation(primesacontrol, primesa, netto, kategorija, primesamincontrol)
                HektolitarCalculation(hektolitarcontrol, hektolitar, hektolitarmincontrol, kategorija, netto)
                ' The three calculations leave their results in the form fields printVlagaMinusKG,
                ' printPrimesaMinusKG and printHektoMinusKG, which are added to netto with
                ' whatever sign they carry. For example, netto 18000 with fields -300, -100 and 0
                ' gives 17600.
                Dim nettoBonKG = netto + printVlagaMinusKG + printPrimesaMinusKG + printHektoMinusKG
                conn.Open()
                Using sqlUpdate As New MySqlCommand("UPDATE merenje SET nettobonkg = @nettobonkg WHERE id = @id", conn)
                    sqlUpdate.Parameters.AddWithValue("@nettobonkg", nettoBonKG)
                    sqlUpdate.Parameters.AddWithValue("@id", ID)
                    sqlUpdate.ExecuteNonQuery()
                End Using
                conn.Close()
                ' The fields are cleared so the next closing does not add this row's deductions
                ' again. They are cleared only inside this branch.
                printVlagaMinusKG = 0
                printPrimesaMinusKG = 0
                printHektoMinusKG = 0
            End If
            ' The grids are rebuilt so the closed row shows in its new state.
            adgUnlockedMeasureHistory.DataSource = Merenje.getUnlockedMerenje()
            adgLockedMeasureHistory.DataSource = Merenje.getLockedMerenje()
        End If
        lockMerenje = False
        rbOtkup.Checked = True
    End Function

    ''' <summary>
    ''' Starts a new measurement. It requires one of the five transaction-type options, a weight
    ''' above zero, and ids for partner, driver, product and registration. A separate message
    ''' appears for each missing id, followed by one summary message. currentWeight holds the scale
    ''' text while the modal dialog or the direct save runs, and is set back to 0 on every path.
    ''' </summary>
    Public Sub btnSendWeightData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendWeightData.Click
        If rbOtkup.Checked = True Or rbProdaja.Checked = True Or rbLager.Checked = True Or rbKupovina.Checked = True Or rbUsluzno.Checked = True Then
            ' Empty or non-numeric scale text counts as zero.
            If GlobalisParameterek.ConvertToDouble(Me.tbMeasureWeight.Text) > 0 Then

                currentWeight = Me.tbMeasureWeight.Text
                Dim hasEmptyvalue As Boolean = False
                ' An empty id from GetSelectedIdFromTextBox counts as a missing field; no save
                ' happens while any of the four is missing.
                If GetSelectedIdFromTextBox(tbMPartner) Is "" Or GetSelectedIdFromTextBox(tbMVozac) Is "" Or GetSelectedIdFromTextBox(tbMProduct) Is "" Or GetSelectedIdFromTextBox(tbMRegistracija) Is "" Then
                    hasEmptyvalue = True
                End If
                If GetSelectedIdFromTextBox(tbMPartner) Is "" Then
                    MessageBox.Show("Morate uneti važećeg partnera.")
                End If
                If GetSelectedIdFromTextBox(tbMVozac) Is "" Then
                    MessageBox.Show("Morate uneti važećeg vozača.")
                End If
                If GetSelectedIdFromTextBox(tbMProduct) Is "" Then
                    MessageBox.Show("Morate uneti važećeg roba.")
                End If
                If GetSelectedIdFromTextBox(tbMRegistracija) Is "" Then
                    MessageBox.Show("Morate uneti važećeg registracija.")
                End If
                If hasEmptyvalue Then
                    MessageBox.Show("Molimo te da popuniš sva polja")
                Else
                    ' newMerenje marks this as a new measurement. Only the dialog's send button is
                    ' enabled, so CheckImages can finish only by saving, not by locking.
                    newMerenje = True
                    viewImages = False
                    CheckImages.btnLockMerenje.Enabled = False
                    CheckImages.btnSendMerenje.Enabled = True
                    Dim isCameraSet As Boolean = False
                    ' Every camera row is read; one non-empty ConnectionUrl is enough to route
                    ' through the image dialog.
                    Using sqlConnection As New MySqlConnection(connSettingsDatabase)

                        sqlConnection.Open()

                        Dim sqlKamere As String = "SELECT kamere.ConnectionUrl FROM kamere"
                        Dim sqlCommand As MySqlCommand = New MySqlCommand(sqlKamere, sqlConnection)

                        Dim readerKamere As MySqlDataReader = sqlCommand.ExecuteReader
                        Dim kameraUrl = ""
                        While readerKamere.Read
                            kameraUrl = readerKamere.GetString(0)
                            If Len(kameraUrl) > 0 Then
                                isCameraSet = True
                            End If
                        End While
                    End Using
                    ' ShowDialog is modal, so the reset of currentWeight below waits until the
                    ' dialog closes.
                    If isCameraSet Then
                        CheckImages.ShowDialog()
                    Else
                        SendMerenjeForm()
                    End If
                End If
            Else
                MessageBox.Show("Težina ne može biti nula.")
            End If
        Else
            MessageBox.Show("Odaberite: otkup ili prodaja za ovo merenje.")
        End If
        currentWeight = 0
    End Sub

    ''' <summary>
    ''' The lock counterpart of sending: lockMerenje is set and only the dialog's lock button is
    ''' enabled. With cameras, closing is left to the dialog and this handler returns at once.
    ''' Without cameras, UpdateMerenjeForm closes the selected row directly. The button is enabled
    ''' only while an unlocked row is selected, as set by the SelectionChanged handler below.
    ''' </summary>
    Private Sub btnSetMeasureLock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSetMeasureLock.Click
        If GlobalisParameterek.ConvertToDouble(Me.tbMeasureWeight.Text) > 0 Then
            lockMerenje = True
            viewImages = False
            CheckImages.btnLockMerenje.Enabled = True
            CheckImages.btnSendMerenje.Enabled = False
            Dim isCameraSet As Boolean = False
            Using sqlConnection As New MySqlConnection(connSettingsDatabase)

                sqlConnection.Open()

                Dim sqlKamere As String = "SELECT kamere.ConnectionUrl FROM kamere"
                Dim sqlCommand As MySqlCommand = New MySqlCommand(sqlKamere, sqlConnection)

                Dim readerKamere As MySqlDataReader = sqlCommand.ExecuteReader
                Dim kameraUrl = ""
                While readerKamere.Read
                    kameraUrl = readerKamere.GetString(0)
                    If Len(kameraUrl) > 0 Then
                        isCameraSet = True
                    End If
                End While
            End Using
            If isCameraSet Then
                CheckImages.ShowDialog()
                Return
            Else
                UpdateMerenjeForm()
            End If
        Else
            MessageBox.Show("Težina ne može biti nula.")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the lock button usable only while an open measurement is selected.
    ''' </summary>
    Private Sub adgUnlockedMeasureHistory_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles adgUnlockedMeasureHistory.SelectionChanged
        If adgUnlockedMeasureHistory.SelectedRows.Count > 0 Then
            btnSetMeasureLock.Enabled = True
        Else
            btnSetMeasureLock.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adding rows only ever disables the button when the grid is still empty; enabling it is left
    ''' to SelectionChanged.
    ''' </summary>
    Private Sub adgUnlockedMeasureHistory_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles adgUnlockedMeasureHistory.RowsAdded
        If (adgUnlockedMeasureHistory.Rows.Count > 0) Then
        Else
            btnSetMeasureLock.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When the last open row is removed, the lock button is turned off.
    ''' </summary>
    Private Sub adgUnlockedMeasureHistory_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles adgUnlockedMeasureHistory.RowsRemoved
        If (adgUnlockedMeasureHistory.Rows.Count > 0) Then
        Else
            btnSetMeasureLock.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It shows the return value of PreuzmiTezinaOdVage for scale type 1 and
    ''' port 3, not the weight itself.
    ''' </summary>
    Private Sub Guna2Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

        MessageBox.Show(PreuzmiTezinaOdVage(1, 3))
    End Sub

    ''' <summary>
    ''' Always returns 0, including when the port cannot be opened. The real weight arrives later
    ''' through Timervaga2 and Vaga2, which starts Timer1 again.
    ''' </summary>
    Public Function PreuzmiTezinaOdVage(TipVaga As Integer, comport As Integer) As Double
        'UCITAVANJE TEZINE SA SERIJSKOG PORTA
        Timer1.Stop()

        ' The port name comes from the currentComport field; for example, 3 gives COM3.
        SerialPort1.PortName = "COM" & currentComport

        'Serial Port parameters
        SerialPort1.BaudRate = 9600

        ' Open throws when the port does not exist or is already in use.
        Try
            SerialPort1.Open()
        Catch ex As Exception
            ' No Vaga2 follows, so Timer1 is started again here.
            Timer1.Start()
            Return 0
        End Try

        Dim Pribavi_Vt As Double = 0
        ' The array holds indices 0 to 30. Only indices 1 to 6 are filled, the rest stay 0, and
        ' all 31 bytes are written.
        Dim BufferZaSlanje(30) As Byte
        BufferZaSlanje(1) = 129
        BufferZaSlanje(2) = Convert.ToByte(" "c)
        BufferZaSlanje(3) = Convert.ToByte("N"c)
        BufferZaSlanje(4) = Convert.ToByte("E"c)
        BufferZaSlanje(5) = Convert.ToByte("T"c)
        BufferZaSlanje(6) = Convert.ToByte("?"c)
        SerialPort1.Write(BufferZaSlanje, 0, BufferZaSlanje.Length)
        ' The port is left open here; Vaga2 reads the answer and closes it.
        Timervaga2.Start()

        Return Pribavi_Vt
    End Function

    ''' <summary>
    ''' Reads the scale's reply, which has been waiting in the serial buffer since
    ''' PreuzmiTezinaOdVage. It copies up to 100 bytes into bBuffer starting at index 1, finds the
    ''' first byte equal to 64, and builds the weight from the five ASCII digits at offsets -6 to -2
    ''' before it. The port is closed, Timervaga2 is stopped and Timer1 is restarted whether or not
    ''' a reply arrived.
    ''' </summary>
    Sub Vaga2()

        Dim VagaStatus As String

        Dim jj As Integer = 0
        Dim bBuffer(100) As Byte

        If SerialPort1.IsOpen Then
            Dim br As Integer = SerialPort1.BytesToRead
            If br > 0 Then
                While SerialPort1.BytesToRead > 0
                    jj += 1

                    ' Past 100 bytes the remaining input is drained with ReadExisting and not
                    ' parsed, so bBuffer is never written beyond its last index.
                    If jj > 100 Then 'MAX
                        VagaStatus = SerialPort1.ReadExisting
                        Exit While
                    End If
                    bBuffer(jj) = SerialPort1.ReadByte
                End While

                ' Subtracting 48 turns an ASCII digit into its value. For example, the bytes for
                ' "01250", then any byte, then 64 give 0*10000 + 1*1000 + 2*100 + 5*10 + 0 = 1250.
                ' The byte just before the 64 is skipped.
                For i As Integer = 1 To 100

                    If bBuffer(i) = 64 Then
                        Dim Vrijednost As Integer = 0
                        Vrijednost += (bBuffer(i - 6) - 48) * 10000
                        Vrijednost += (bBuffer(i - 5) - 48) * 1000
                        Vrijednost += (bBuffer(i - 4) - 48) * 100
                        Vrijednost += (bBuffer(i - 3) - 48) * 10
                        Vrijednost += (bBuffer(i - 2) - 48) * 1
                        ' If no byte equal to 64 is found, the text box keeps its previous value.
                        tbMeasureWeight.Text = Vrijednost
                        Exit For
                    End If
                Next
            End If
            SerialPort1.Close()
        End If

        ' Stopped even when the port was not open, so the timer does not call this again.
        Timervaga2.Stop()

        'UCITAVANJE TEZINE SA SERIJSKOG PORTA


        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It closes the connection held by DatabaseControl.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        DatabaseControl.closeConnection()
    End Sub

    ''' <summary>
    ''' Opens CheckImages only to view images, with both its send and lock buttons disabled. Without
    ''' a camera URL nothing happens.
    ''' </summary>
    Private Sub btnViewCameraImages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnViewCameraImages.Click
        Dim isCameraSet As Boolean = False
        Using sqlConnection As New MySqlConnection(connSettingsDatabase)

            sqlConnection.Open()

            Dim sqlKamere As String = "SELECT kamere.ConnectionUrl FROM kamere"
            Dim sqlCommand As MySqlCommand = New MySqlCommand(sqlKamere, sqlConnection)

            Dim readerKamere As MySqlDataReader = sqlCommand.ExecuteReader
            Dim kameraUrl = ""
            While readerKamere.Read
                kameraUrl = readerKamere.GetString(0)
                If Len(kameraUrl) > 0 Then
                    isCameraSet = True
                End If
            End While
        End Using
        If isCameraSet Then
            viewImages = True
            CheckImages.btnLockMerenje.Enabled = False
            CheckImages.btnSendMerenje.Enabled = False
            CheckImages.ShowDialog()
        End If
    End Sub

    Private Sub btnToMeasures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToMeasures.Click
        MerenjeSlike.ShowDialog()
    End Sub

    ''' <summary>
    ''' A soft delete: the row stays in the table with Deleted = 1. The unlocked selection wins when
    ''' both grids have one. The id is parsed into a Long before it is joined into the SQL text, so
    ''' a non-numeric id updates nothing, though the grids are still reloaded.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Dim idValue As Long
        If Me.adgUnlockedMeasureHistory.SelectedRows.Count > 0 Then
            Dim ID As String = Me.adgUnlockedMeasureHistory.SelectedRows(0).Cells("ID").Value.ToString()
            If Long.TryParse(ID, idValue) Then
                rawUpdateQueryToNormalDb("UPDATE merenje SET Deleted = 1 WHERE ID=" & idValue)
            End If
            adgUnlockedMeasureHistory.DataSource = Merenje.getUnlockedMerenje()
            adgLockedMeasureHistory.DataSource = Merenje.getLockedMerenje()
        ElseIf Me.adgLockedMeasureHistory.SelectedRows.Count > 0 Then
            Dim ID As String = Me.adgLockedMeasureHistory.SelectedRows(0).Cells("ID").Value.ToString()
            If Long.TryParse(ID, idValue) Then
                rawUpdateQueryToNormalDb("UPDATE merenje SET Deleted = 1 WHERE ID=" & idValue)
            End If
            adgUnlockedMeasureHistory.DataSource = Merenje.getUnlockedMerenje()
            adgLockedMeasureHistory.DataSource = Merenje.getLockedMerenje()
        End If
        rbOtkup.Checked = True
    End Sub

    ''' <summary>
    ''' Clearing the locked grid's selection leaves SelectedRows empty, so clicking an open row
    ''' always disables printing; only locked rows can be printed.
    ''' </summary>
    Private Sub adgUnlockedMeasureHistory_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles adgUnlockedMeasureHistory.CellClick
        If e.RowIndex < 0 Then
            Return
        End If
        adgLockedMeasureHistory.ClearSelection()

        If Me.adgLockedMeasureHistory.SelectedRows.Count = 0 Then
            btnPrintDocument.Enabled = False
            Return
        Else
            btnPrintDocument.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing the unlocked selection makes btnDelete act on this locked row. It also lets the
    ''' unlocked grid's SelectionChanged turn the lock button off.
    ''' </summary>
    Private Sub adgLockedMeasureHistory_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles adgLockedMeasureHistory.CellClick
        If e.RowIndex < 0 Then
            Return
        End If
        adgUnlockedMeasureHistory.ClearSelection()
        ' selectedMerenjeToPrint is set from the selected locked row, when there is one.
        If Me.adgLockedMeasureHistory.SelectedRows.Count = 0 Then
            btnPrintDocument.Enabled = False
            Return
        Else
            selectedMerenjeToPrint = Me.adgLockedMeasureHistory.SelectedRows(0).Cells("ID").Value.ToString
            btnPrintDocument.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The tab buttons select tcMain pages 0 to 4 and clear newDataFromMeasure. The partner, driver
    ''' and registration pages also reload their grids on each visit.
    ''' </summary>
    Private Sub btnToMeasureTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToMeasureTab.Click
        tcMain.SelectTab(0)
        newDataFromMeasure = False
    End Sub

    Private Sub btnToProductsTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToProductsTab.Click
        tcMain.SelectTab(1)
        newDataFromMeasure = False
    End Sub

    Private Sub btnToPartnersTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToPartnersTab.Click
        tcMain.SelectTab(2)
        newDataFromMeasure = False
        adgPartners.DataSource = Partneri.getAllPartners()
    End Sub

    Private Sub btnToDriversTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToDriversTab.Click
        tcMain.SelectTab(3)
        newDataFromMeasure = False
        adgDrivers.DataSource = Drivers.getAllDrivers()
    End Sub

    Private Sub btnToRegistrationsTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnToRegistrationsTab.Click
        tcMain.SelectTab(4)
        newDataFromMeasure = False
        adgRegistrations.DataSource = Registration.getAllRegistration()
    End Sub
End Class
