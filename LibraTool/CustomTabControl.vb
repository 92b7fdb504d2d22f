''' <summary>
''' Tab headers have a fixed size of 100x30. The selected tab is filled light gray, the others gray,
''' and all text is black.
''' </summary>
Public Class CustomTabControl
    Inherits TabControl

    Public Sub New()

        ' With UserPaint on, OnPaint decides what is drawn. In the designer it draws the headers
        ' itself through OnDrawItem.
        Me.SetStyle(ControlStyles.UserPaint, True)
        DrawMode = TabDrawMode.OwnerDrawFixed
        SizeMode = TabSizeMode.Fixed
        ItemSize = New Size(100, 30) ' Set the default size of the tab headers

    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        Dim g As Graphics = e.Graphics
        ' e.Index must be a valid page index. The design-time loop in OnPaint only passes 0 to
        ' Count - 1.
        Dim tabPage As TabPage = Me.TabPages(e.Index)
        Dim tabArea As Rectangle = Me.GetTabRect(e.Index)

        ' Customize the drawing of your tab item here
        Dim tabBackColor As Color = If(Me.SelectedIndex = e.Index, Color.LightGray, Color.Gray)
        Dim tabForeColor As Color = Color.Black

        ' Draw the custom tab item
        Using brush As New SolidBrush(tabBackColor)
            Using textBrush As New SolidBrush(tabForeColor)
                ' Fill the background of the tab area
                g.FillRectangle(brush, tabArea)

                ' Draw the tab text
                TextRenderer.DrawText(g, tabPage.Text, Me.Font, tabArea, tabForeColor)
            End Using
        End Using
    End Sub


    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If Me.DesignMode Then
            ' Paint the control's background

            MyBase.OnPaint(e)


            ' Draw the custom tab header area
            For i As Integer = 0 To Me.TabPages.Count - 1
                Dim tabArea As Rectangle = Me.GetTabRect(i)
                Dim state As DrawItemState = If(i = Me.SelectedIndex, DrawItemState.Selected, DrawItemState.None)
                OnDrawItem(New DrawItemEventArgs(e.Graphics, Me.Font, tabArea, i, state))
            Next
        Else
            ' At run time the base paint is followed by clearing the whole surface to the parent's
            ' BackColor. Without a parent, nothing is cleared.
            MyBase.OnPaint(e)
            If Me.Parent IsNot Nothing Then
                e.Graphics.Clear(Me.Parent.BackColor)
            End If
        End If
    End Sub

End Class
