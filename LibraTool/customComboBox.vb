' Builds a dark, flat combo box from a borderless TextBox the user types into and a hidden
' ComboBox that holds the items, data binding and selection. The control paints its own
' background, border and down arrow, which turn from dim gray to white while the pointer is over
' it or the text box has focus. Clicking the control opens the combo's list, picking an item
' copies its text into the text box, and pressing Enter selects the item whose text matches
' exactly. Properties forward to one of the two inner controls, and two custom events report
' selection changes and Enter presses.
Imports System.Drawing.Drawing2D
Public Class customComboBox
    Inherits UserControl

    Private combo As New ComboBox
    Private txtInput As New TextBox

    ''' <summary>
    ''' Only OnPaint reads these hover and focus flags. Each handler that changes one calls
    ''' Invalidate, so the border and arrow repaint at once.
    ''' </summary>
    Private isOnMouse As Boolean = False
    Private isFocused As Boolean = False

    Public Sub New()
        Size = New Size(200, 40)


        DoubleBuffered = True


        BackColor = Color.Transparent

        With txtInput
            .BorderStyle = BorderStyle.None
            .Font = New Font("Segoe UI", 10)
            .BackColor = Color.FromArgb(75, 75, 75)
            .ForeColor = Color.White
            .Location = New Point(10, 10)
            ' This leaves 40 pixels on the right for the arrow: at the default width of 200 the
            ' text box spans x = 10 to 170 and the arrow is centred at x = 180.
            .Width = Width - 40
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right 
        End With

        With combo
            .DropDownStyle = ComboBoxStyle.DropDown
            .FlatStyle = FlatStyle.Flat
            ' The combo is never shown. The painted border and arrow stand in for it, while it
            ' keeps the items, binding and selection that the properties below forward to.
            .Visible = False
            .BackColor = Color.fromargb(75, 75, 75)
            .AutoCompleteMode = AutoCompleteMode.Append
            ' This is set from the width at construction only, and OnResize does not update it.
            .DropDownWidth = Width
            .ForeColor = Color.White
        End With

        AddHandler combo.SelectedIndexChanged, AddressOf Combo_SelectedIndexChanged
        AddHandler MouseClick, AddressOf customComboBox_MouseClick
        AddHandler txtInput.KeyUp, AddressOf TxtInput_Keyup

        ' Hover is tracked on both the text box and the control, because moving onto the text box
        ' raises MouseLeave on the control and then MouseEnter on the text box, which leaves
        ' isOnMouse true. These handlers take no parameters, which AddHandler accepts through
        ' relaxed delegate conversion.
        AddHandler txtInput.mouseEnter, AddressOf combo_mouseEnter
        AddHandler txtInput.mouseLeave, AddressOf combo_mouseLeave

        AddHandler mouseEnter, AddressOf combo_mouseEnter
        AddHandler mouseLeave, AddressOf combo_mouseLeave
        ' Only the text box's focus counts toward the highlighted state.
        AddHandler txtInput.gotfocus, AddressOf combo_focus
        AddHandler txtInput.lostfocus, AddressOf combo_defocus

        Controls.Add(txtInput)
        Controls.Add(combo)
    End Sub


    Public Sub combo_focus(ByVal sender As Object, ByVal e As System.EventArgs)
        isFocused = True
        Invalidate()
    End Sub

    Public Sub combo_defocus(ByVal sender As Object, ByVal e As System.EventArgs)
        isFocused = False
        Invalidate()
    End Sub

    Public Sub combo_mouseEnter()
        isOnMouse = True
        Invalidate()
    End Sub
    Public Sub combo_mouseLeave()
        isOnMouse = False
        Invalidate()
    End Sub


    Public Event KeyUpCustom As KeyEventHandler

    Private Sub TxtInput_Keyup(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only Enter with some text acts; other keys and an empty box raise no event.
        ' FindStringExact ignores case, so with items Alpha and Beta, typing beta selects index 1,
        ' and text that matches nothing clears the selection to -1.
        If e.KeyCode = Keys.Enter And txtInput.Text.Count > 0 Then
            Dim result As Integer = combo.FindStringExact(txtInput.Text)
            If result >= 0 Then
                combo.SelectedIndex = result
            Else
                combo.SelectedIndex = -1
            End If

            ' This is raised after any resulting selection change has been handled. The sender is
            ' the inner text box.
            RaiseEvent KeyUpCustom(sender, e)
        End If
    End Sub

    Public Event CustomSelectedIndexChange As EventHandler


    Public Sub Combo_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        ' Copying combo.Text replaces the typed text with the item's own spelling, such as beta
        ' with Beta. When the selection is cleared the typed text stays, but the event is still
        ' raised.
        If Not combo.SelectedItem Is Nothing Then
            txtInput.Text = combo.Text
            txtInput.Focus()
        End If
        RaiseEvent CustomSelectedIndexChange(sender, e)
    End Sub

    Private Sub customComboBox_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Clicks on the text box go to the text box, so only clicks on the painted margin open the
        ' list.
        combo.DroppedDown = True
    End Sub

    Public ReadOnly Property Items As ComboBox.ObjectCollection
        Get
            Return combo.Items
        End Get
    End Property

    Public Property TextCustom As String
        Get
            Return txtInput.Text
        End Get
        Set(value As String)
            txtInput.Text = value
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' The rectangle is one pixel short of the size so the right and bottom edges of the border
        ' fall inside the client area.
        Dim rect As New Rectangle(0, 0, Width - 1, Height - 1)
        Using bg As New SolidBrush(Color.FromArgb(75, 75, 75))
            g.FillRectangle(bg, rect)
        End Using

        If isOnMouse Or isFocused Then
            Using pen As New Pen(Color.White, 2)
                g.DrawRectangle(pen, rect)
            End Using

            Dim arrowColor As Color = Color.White
            Dim arrowSize As Integer = 6
            Dim arrowX As Integer = Width - 20
            Dim arrowY As Integer = Height \ 2

            ' This is a downward triangle: with a height of 40 and a width of 200, arrowY is 20
            ' and the points are (174, 17), (186, 17) and (180, 23).
            Dim arrowPoints As Point() = {New Point(arrowX - arrowSize, arrowY - arrowSize \ 2), New Point(arrowX + arrowSize, arrowY - arrowSize \ 2), New Point(arrowX, arrowY + arrowSize \ 2)}

            Using brush As New SolidBrush(arrowColor)
                g.FillPolygon(brush, arrowPoints)
            End Using
        Else
            Using pen As New Pen(Color.DimGray, 2)
                g.DrawRectangle(pen, rect)
            End Using

            Dim arrowColor As Color = Color.DimGray
            Dim arrowSize As Integer = 6
            Dim arrowX As Integer = Width - 20
            Dim arrowY As Integer = Height \ 2

            Dim arrowPoints As Point() = {New Point(arrowX - arrowSize, arrowY - arrowSize \ 2), New Point(arrowX + arrowSize, arrowY - arrowSize \ 2), New Point(arrowX, arrowY + arrowSize \ 2)}

            Using brush As New SolidBrush(arrowColor)
                g.FillPolygon(brush, arrowPoints)
            End Using

        End If

    End Sub
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        txtInput.Width = Width - 40
    End Sub


    Public Property DataSource As Object
        Get
            Return combo.DataSource
        End Get
        Set(value As Object)
            combo.DataSource = value
        End Set
    End Property

    Public Property AutoCompleteModeCustom As AutoCompleteMode
        Get
            Return txtInput.AutoCompleteMode
        End Get
        Set(value As AutoCompleteMode)
            txtInput.AutoCompleteMode = value
        End Set
    End Property

    Public Property AutoCompleteSourceCustom As AutoCompleteSource
        Get
            Return txtInput.AutoCompleteSource
        End Get
        Set(value As AutoCompleteSource)
            txtInput.AutoCompleteSource = value
        End Set
    End Property

    Public Property AutoCompleteCustomCollection As AutoCompleteStringCollection
        Get
            Return txtInput.AutoCompleteCustomSource
        End Get
        Set(value As AutoCompleteStringCollection)
            txtInput.AutoCompleteCustomSource = value
        End Set
    End Property

    Public Property DisplayMember As String
        Get
            Return combo.DisplayMember
        End Get
        Set(value As String)
            combo.DisplayMember = value
        End Set
    End Property

    Public Property ValueMember As String
        Get
            Return combo.ValueMember
        End Get
        Set(value As String)
            combo.ValueMember = value
        End Set
    End Property

    Public Property SelectedValue As Object
        Get
            Return combo.SelectedValue
        End Get
        Set(value As Object)
            combo.SelectedValue = value
            ' Setting Nothing leaves the typed text as it is, while any other value copies the
            ' combo's text after the selection.
            If value IsNot Nothing Then
                txtInput.Text = combo.Text
            End If
        End Set
    End Property
    Public Property SelectedIndex As Integer
        Get
            Return combo.SelectedIndex
        End Get
        Set(value As Integer)
            ' Changing the index also fires Combo_SelectedIndexChanged, which raises
            ' CustomSelectedIndexChange and, when an item is selected, moves focus to the text
            ' box.
            combo.SelectedIndex = value
            txtInput.Text = combo.Text
        End Set
    End Property
End Class
