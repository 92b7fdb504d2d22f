''' <summary>
''' Login form that prepares settings and the database on load, then turns a numeric PIN into a
''' stored user session. A successful PIN lookup writes ID, username and role as "key=value" strings
''' into My.Settings.user and opens Form1. Afterwards row 1 of osnovnipodaci is copied into
''' My.Settings.osnovni the same way. GetUser and GetOsnovni read those strings back, and the click
''' logger gets its operator name from here.
''' </summary>
Public Class Login

    Dim operaterData As Object
    Dim osnovniData As Object

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call ActivateLicense()
        StartPosition = FormStartPosition.CenterScreen
        LoadSettingsFile()
        ' When DB_error is True after LoadSettingsFile, the database is not loaded and a
        ' database_selector dialog is shown modally instead.
        If DB_error = False Then
            CreateOrLoadDatabase()
            OsnovniPodaci.LoadOsnovniPodaci() ' === Az osnovni adatok betöltése
            OsnovniPodaci.getOsnovniPodaci() ' adatok lekérdezése és a felület feltöltése
        Else
            Dim DBselector As New database_selector
            DBselector.ShowDialog()
        End If

    End Sub

    Private Sub Guna2Button1_Click(sender As Object, e As EventArgs) Handles Guna2Button1.Click
        Dim SQLcommand As String
        'felhasználói adatok lekérdezése
        If My.Settings.user Is Nothing Then
        Else
            ' The collection is cleared first because AddItem only appends and GetUser returns the
            ' first match, so old entries would shadow the new login.
            My.Settings.user.Clear() ' Töröljük a felhasználó adatait
        End If
        Dim pin As String = Guna2TextBox1.Text
        ' Only a non-empty string of ASCII digits reaches the query. Input such as "12a" or an
        ' empty box skips the query and is reported as a wrong PIN.
        If pin.Length > 0 AndAlso pin.All(Function(ch) ch >= "0"c AndAlso ch <= "9"c) Then
            SQLcommand = "SELECT * from users WHERE PIN=" & pin & ";"
            operaterData = getDataFromSettings(SQLcommand)
        Else
            operaterData = Nothing
        End If
        If operaterData Is Nothing Then
            MessageBox.Show("Pogrešan pin")
        Else
            If operaterData.Rows.Count = 0 Then
                MessageBox.Show("Pogrešan pin")
            Else

                ' Columns 0, 1 and 3 are stored, and column 2 is skipped. If several rows match,
                ' each one appends its keys, and GetUser keeps returning the first row's values.
                For Each operater In operaterData.Rows
                    AddItem("ID", operater(0))
                    AddItem("username", operater(1))
                    AddItem("role", operater(3))
                Next
                Form1.Show()
            End If
        End If

        'osnovni adatok lekérdezése
        If My.Settings.osnovni Is Nothing Then
        Else
            My.Settings.osnovni.Clear()
        End If
        ' This runs after every attempt, including a wrong PIN.
        SQLcommand = "SELECT * FROM osnovnipodaci WHERE ID = 1"
        osnovniData = getDataFromSettings(SQLcommand)
        If osnovniData Is Nothing Then
            MessageBox.Show("Valami hiba")
        Else
            If osnovniData.Rows.Count = 0 Then
            Else
                For Each t In osnovniData.Rows
                    ' A null column is stored as empty text. A missing column ends this row's keys;
                    ' those already added stay saved.
                    Try
                        AddItemOsnovni("naziv", t(1).ToString())
                        AddItemOsnovni("pib", t(2).ToString())
                        AddItemOsnovni("adresa", t(3).ToString())
                        AddItemOsnovni("grad", t(6).ToString())
                    Catch ex As Exception
                    End Try

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Duplicates are not checked, and settings are saved on each call. A value containing '=' such
    ''' as "username=a=b" splits into three parts, so GetUser and GetOsnovni will not return it.
    ''' </summary>
    Public Sub AddItem(key As String, value As String)
        If My.Settings.user Is Nothing Then
            My.Settings.user = New System.Collections.Specialized.StringCollection()
        End If
        My.Settings.user.Add(key & "=" & value)
        My.Settings.Save()
    End Sub
    Public Sub AddItemOsnovni(key As String, value As String)
        If My.Settings.osnovni Is Nothing Then
            My.Settings.osnovni = New System.Collections.Specialized.StringCollection()
        End If
        My.Settings.osnovni.Add(key & "=" & value)
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Returns Nothing when the collection is missing or when no entry has exactly one '=' with a
    ''' matching key.
    ''' </summary>
    Public Function GetUser(key As String) As String
        If My.Settings.user IsNot Nothing Then
            For Each item As String In My.Settings.user
                Dim parts() As String = item.Split("="c)
                If parts.Length = 2 AndAlso parts(0) = key Then
                    Return parts(1)
                End If
            Next
        End If
        Return Nothing
    End Function
    Public Function GetOsnovni(key As String) As String
        If My.Settings.osnovni IsNot Nothing Then
            For Each item As String In My.Settings.osnovni
                Dim parts() As String = item.Split("="c)
                If parts.Length = 2 AndAlso parts(0) = key Then
                    Return parts(1)
                End If
            Next
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Removes only the first entry that starts with the key and '=', so "ID" does not match
    ''' "IDx=5". The save happens only when something was removed.
    ''' </summary>
    Public Sub RemoveItem(key As String)
        If My.Settings.user IsNot Nothing Then
            Dim keyToRemove As String = Nothing
            For Each item As String In My.Settings.user
                If item.StartsWith(key & "=") Then
                    keyToRemove = item
                    Exit For
                End If
            Next

            If keyToRemove IsNot Nothing Then
                My.Settings.user.Remove(keyToRemove)
                My.Settings.Save()
            End If
        End If
    End Sub
    Private Sub Guna2TextBox1_TextChanged(sender As Object, e As EventArgs) Handles Guna2TextBox1.TextChanged

    End Sub

    Private Sub Guna2TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Guna2TextBox1.KeyPress

    End Sub

    Private Sub Guna2TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles Guna2TextBox1.KeyDown
        'Identifikáció gomb lenyomás
        If e.KeyCode = Keys.Enter Then
            Guna2Button1.Focus()
            Guna2Button1.PerformClick()
        End If
    End Sub

    Private Sub Guna2Button2_Click(sender As Object, e As EventArgs) Handles Guna2Button2.Click
        Application.Exit()
    End Sub

End Class
