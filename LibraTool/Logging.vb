''' <summary>
''' Logs clicks on a form's controls and ToolStrip items into the clicklog table. WireClicks starts
''' a recursive walk that attaches handlers. Each handler builds a pipe-separated line, and
''' SendLogToDB splits that line back into fields and inserts them with the username read from
''' Login. The shared hooked set keeps repeated walks from attaching a second handler to the same
''' control.
''' </summary>
Module Logging

    ' Bejegyzés változója
    Private ReadOnly hooked As New HashSet(Of Control)

    Public Sub WireClicks(root As Control)
        AddLogEventForEveryControl(root)
    End Sub

    ''' <summary>
    ''' The walk is depth-first, and the ToolStrip loop runs for every parent, so a ToolStrip nested
    ''' inside a panel is reached when the walk recurses into that panel.
    ''' </summary>
    Private Sub AddLogEventForEveryControl(parent As Control)
        ' === Hozzá rendeli a kattintás (enter) esetén való loggolást az összes Control-hoz
        For Each ctl As Control In parent.Controls
            If Not hooked.Contains(ctl) Then
                RemoveHandler ctl.Click, AddressOf LogClick
                AddHandler ctl.Click, AddressOf LogClick
                hooked.Add(ctl)
            End If
            If ctl.HasChildren Then AddLogEventForEveryControl(ctl)
        Next

        ' Toolstrip elemek
        For Each ts In parent.Controls.OfType(Of ToolStrip)()
            For Each item As ToolStripItem In ts.Items
                ' Removed first, so a second call on the same root wires each item once.
                RemoveHandler item.Click, AddressOf LogToolStripItemClick
                AddHandler item.Click, AddressOf LogToolStripItemClick
            Next
        Next
    End Sub

    ' === Kattintásra loggol
    Private Sub LogClick(sender As Object, e As EventArgs)
        Dim c = DirectCast(sender, Control)
        ' FindForm can return Nothing, which leaves the form field empty.
        SendLogToDB($"{DateTime.Now:yyyy-MM-dd HH:mm:ss} | {c.FindForm()?.Name} | {c.Name} | {c.Text}")
    End Sub

    Private Sub LogToolStripItemClick(sender As Object, e As EventArgs)
        Dim t = DirectCast(sender, ToolStripItem)
        SendLogToDB($"{DateTime.Now:yyyy-MM-dd HH:mm:ss} | ToolStrip | {t.Name} | {t.Text}")
    End Sub

    Private Sub SendLogToDB(logLine As String)
        Dim connection As New MySql.Data.MySqlClient.MySqlConnection(GlobalisParameterek.connNormalDatabase)

        Try
            connection.Open()

            ' === Értékek elkészítése
            Dim formName As String = logLine.Split("|"c)(1).Trim()
            Dim controlName As String = logLine.Split("|"c)(2).Trim()
            Dim datum As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            ' Before anyone logs in, GetUser returns Nothing, ToString throws, and the Catch below
            ' drops the row.
            Dim operater As String = Login.GetUser("username").ToString()

            ' === SQL parancs
            Dim command As New MySql.Data.MySqlClient.MySqlCommand("INSERT INTO clicklog (formname, controlname, datum, operater) VALUES (@formname, @controlname, @datum, @operater)", connection)

            ' === Paraméterek hozzáadása
            command.Parameters.AddWithValue("@formname", formName)
            command.Parameters.AddWithValue("@controlname", controlName)
            command.Parameters.AddWithValue("@datum", datum)
            command.Parameters.AddWithValue("@operater", operater)

            command.ExecuteNonQuery()
        Catch ex As Exception
            Console.WriteLine($"Hiba a log küldésekor: {ex.Message}")
        Finally
            ' This runs even when Open failed, so the connection is closed on every path.
            connection.Close()
        End Try
    End Sub
End Module
