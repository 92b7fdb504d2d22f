' Stand-in for Guna.UI2.WinForms, written from this project's callers (LibraTool) with only the
' members they use. Cosmetic settings (radius, borders, shadows, animation, state colours) are only stored.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Guna.UI2.WinForms.Enums
    Public Enum ShadowMode
        Circle
    End Enum
End Namespace

Namespace Guna.UI2.WinForms

    Public Class ShadowDecorationState
        Public Property Mode As Enums.ShadowMode
        Public Property Parent As Control
    End Class

    Public Class ButtonState
        Public Property BorderColor As Color
        Public Property FillColor As Color
        Public Property ForeColor As Color
        Public Property Image As Image
        Public Property ImageSize As Size
        Public Property Parent As Control
    End Class

    Public Class ButtonImages
        Public Property CheckedImage As Image
        Public Property HoveredImage As Image
        Public Property ImageAlign As HorizontalAlignment = HorizontalAlignment.Center
        Public Property ImageSize As Size
        Public Property Parent As Control
    End Class

    Public Class TextBoxState
        Public Property BorderColor As Color
        Public Property FillColor As Color
        Public Property ForeColor As Color
        Public Property PlaceholderForeColor As Color
        Public Property Parent As Control
    End Class

    Public Class NumericUpDownState
        Public Property BorderColor As Color
        Public Property FillColor As Color
        Public Property ForeColor As Color
        Public Property UpDownButtonFillColor As Color
        Public Property UpDownButtonForeColor As Color
        Public Property Parent As Control
    End Class

    Public Class CheckBoxState
        Public Property BorderColor As Color
        Public Property BorderRadius As Integer
        Public Property BorderThickness As Integer
        Public Property FillColor As Color
        Public Property InnerColor As Color
        Public Property InnerOffset As Integer
    End Class

    Friend Module Painting
        ' Draws img centred in bounds (or at the left/right edge) at size sz; an empty sz fits the image into bounds.
        Sub DrawImage(g As Graphics, img As Image, bounds As Rectangle, sz As Size, Optional align As HorizontalAlignment = HorizontalAlignment.Center)
            If img Is Nothing Then Return
            If sz.IsEmpty Then
                Dim f = Math.Min(1.0, Math.Min(bounds.Width / Math.Max(1, img.Width), bounds.Height / Math.Max(1, img.Height)))
                sz = New Size(CInt(img.Width * f), CInt(img.Height * f))
            End If
            Dim x = bounds.X + (bounds.Width - sz.Width) \ 2
            If align = HorizontalAlignment.Left Then x = bounds.X + 8
            If align = HorizontalAlignment.Right Then x = bounds.Right - sz.Width - 8
            g.DrawImage(img, New Rectangle(x, bounds.Y + (bounds.Height - sz.Height) \ 2, sz.Width, sz.Height))
        End Sub

        Sub FlatLook(b As ButtonBase)
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderSize = 0
        End Sub
    End Module

    Public Class Guna2Button
        Inherits Button
        Private _fill As Color = Color.Empty
        Private _checked As Boolean
        Private _hover As Boolean
        Private _image As Image
        Public ReadOnly Property CheckedState As New ButtonState
        Public ReadOnly Property HoverState As New ButtonState
        Public ReadOnly Property CustomImages As New ButtonImages
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property Animated As Boolean
        Public Property BorderRadius As Integer
        Public Property BorderColor As Color
        Public Property CustomBorderColor As Color
        Public Property PressedColor As Color
        Public Property ImageSize As Size = New Size(20, 20)
        Public Shadows Property ImageAlign As HorizontalAlignment = HorizontalAlignment.Center

        Public Sub New()
            FlatLook(Me)
        End Sub

        Public Property FillColor As Color
            Get
                Return _fill
            End Get
            Set(value As Color)
                _fill = value
                BackColor = value
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Invalidate()
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True : Invalidate() : MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False : Invalidate() : MyBase.OnMouseLeave(e)
        End Sub

        ''' <summary>
        ''' Only the drawn image follows the hover and checked states here, and CheckedState and
        ''' HoverState colours are never applied; Guna's Guna2Button paints those fill, border and
        ''' text colours while it is checked or hovered.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim img = _image, sz = ImageSize, al = ImageAlign
            Dim custom = If(_checked AndAlso CustomImages.CheckedImage IsNot Nothing, CustomImages.CheckedImage,
                            If(_hover, CustomImages.HoveredImage, Nothing))
            If custom IsNot Nothing Then
                img = custom : al = CustomImages.ImageAlign
                If Not CustomImages.ImageSize.IsEmpty Then sz = CustomImages.ImageSize
            ElseIf _hover AndAlso HoverState.Image IsNot Nothing Then
                img = HoverState.Image
            End If
            DrawImage(e.Graphics, img, ClientRectangle, sz, al)
        End Sub
    End Class

    Public Class Guna2ImageButton
        Inherits Button
        Private _checked As Boolean
        Private _hover As Boolean
        Private _image As Image
        Public ReadOnly Property CheckedState As New ButtonState
        Public ReadOnly Property HoverState As New ButtonState
        Public ReadOnly Property PressedState As New ButtonState
        Public Property ImageSize As Size

        Public Sub New()
            FlatLook(Me)
        End Sub

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Invalidate()
            End Set
        End Property

        Public Shadows Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True : Invalidate() : MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False : Invalidate() : MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim img = If(_checked AndAlso CheckedState.Image IsNot Nothing, CheckedState.Image,
                         If(_hover AndAlso HoverState.Image IsNot Nothing, HoverState.Image, _image))
            Dim sz = If(_hover AndAlso Not HoverState.ImageSize.IsEmpty, HoverState.ImageSize, ImageSize)
            DrawImage(e.Graphics, img, ClientRectangle, sz)
        End Sub
    End Class

    Public Class Guna2ImageCheckBox
        Inherits CheckBox
        Private _image As Image
        Public ReadOnly Property CheckedState As New ButtonState
        Public ReadOnly Property HoverState As New ButtonState
        Public ReadOnly Property PressedState As New ButtonState

        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
            FlatLook(Me)
        End Sub

        Public Shadows Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            Invalidate()
            MyBase.OnCheckedChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawImage(e.Graphics, If(Checked AndAlso CheckedState.Image IsNot Nothing, CheckedState.Image, _image), ClientRectangle, Size.Empty)
        End Sub
    End Class

    Public Class Guna2TextBox
        Inherits TextBox
        Private _fill As Color = Color.White
        Private _outerBack As Color = Color.Transparent
        Private _default As String = ""
        Private _placeholder As String = ""
        Private _placeholderColor As Color = Color.Gray
        Private _placeholderLabel As Label
        Public ReadOnly Property DisabledState As New TextBoxState
        Public ReadOnly Property FocusedState As New TextBoxState
        Public ReadOnly Property HoverState As New TextBoxState
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property Animated As Boolean
        Public Property BorderColor As Color
        Public Property BorderRadius As Integer
        Public Property BorderThickness As Integer = 1
        Public Property IconRight As Image

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
            MyBase.BackColor = _fill
        End Sub

        ' BackColor is the area around the rounded box in the original; the text area shows FillColor.
        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                _outerBack = value
            End Set
        End Property

        Public Property FillColor As Color
            Get
                Return _fill
            End Get
            Set(value As Color)
                _fill = value
                If value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property

        Public Property DefaultText As String
            Get
                Return _default
            End Get
            Set(value As String)
                _default = value
                Text = value
            End Set
        End Property

        Public Property PlaceholderText As String
            Get
                Return _placeholder
            End Get
            Set(value As String)
                _placeholder = If(value, "")
                UpdatePlaceholder()
            End Set
        End Property

        Public Property PlaceholderForeColor As Color
            Get
                Return _placeholderColor
            End Get
            Set(value As Color)
                _placeholderColor = value
                UpdatePlaceholder()
            End Set
        End Property

        ' The placeholder is a grey label over the empty, unfocused box; clicking it focuses the box.
        Private Sub UpdatePlaceholder()
            If _placeholderLabel Is Nothing Then
                If String.IsNullOrEmpty(_placeholder) Then Return
                _placeholderLabel = New Label With {.AutoSize = False, .Dock = DockStyle.Fill, .Cursor = Cursors.IBeam}
                AddHandler _placeholderLabel.MouseDown, Sub(s, e) Focus()
                Controls.Add(_placeholderLabel)
            End If
            _placeholderLabel.Text = _placeholder
            _placeholderLabel.ForeColor = _placeholderColor
            Dim v = If(Multiline, "Top", "Middle")
            Dim h = If(TextAlign = HorizontalAlignment.Center, "Center", If(TextAlign = HorizontalAlignment.Right, "Right", "Left"))
            _placeholderLabel.TextAlign = CType([Enum].Parse(GetType(ContentAlignment), v & h), ContentAlignment)
            _placeholderLabel.Visible = _placeholder.Length > 0 AndAlso TextLength = 0 AndAlso Not Focused
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            UpdatePlaceholder()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            UpdatePlaceholder()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            UpdatePlaceholder()
        End Sub

        Protected Overrides Sub OnTextAlignChanged(e As EventArgs)
            UpdatePlaceholder()
            MyBase.OnTextAlignChanged(e)
        End Sub
    End Class

    Public Class Guna2CheckBox
        Inherits CheckBox
        Public ReadOnly Property CheckedState As New CheckBoxState
        Public ReadOnly Property UncheckedState As New CheckBoxState
        Public Property Animated As Boolean
        Public Property CheckMarkColor As Color
    End Class

    Public Class Guna2RadioButton
        Inherits RadioButton
        Public ReadOnly Property CheckedState As New CheckBoxState
        Public ReadOnly Property UncheckedState As New CheckBoxState
        Public Property Animated As Boolean
    End Class

    Public Class Guna2Panel
        Inherits Panel
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property BorderColor As Color
    End Class

    Public Class Guna2GroupBox
        Inherits GroupBox
        Private _fill As Color = Color.Empty
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property BorderColor As Color
        Public Property BorderThickness As Integer = 1
        Public Property CustomBorderColor As Color
        Public Property CustomBorderThickness As Padding
        Public Property TextAlign As HorizontalAlignment

        Public Property FillColor As Color
            Get
                Return _fill
            End Get
            Set(value As Color)
                _fill = value
                BackColor = value
            End Set
        End Property
    End Class

    Public Class Guna2NumericUpDown
        Inherits NumericUpDown
        Public ReadOnly Property DisabledState As New NumericUpDownState
        Public ReadOnly Property FocusedState As New NumericUpDownState
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property UpDownButtonFillColor As Color

        ' The inner edit box cannot take a transparent colour, so such values are ignored.
        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                If value.A = 255 Then MyBase.BackColor = value
            End Set
        End Property
    End Class

    Public Class Guna2ProgressBar
        Inherits ProgressBar
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property GradientMode As LinearGradientMode
        Public Property ProgressColor As Color
        Public Property ProgressColor2 As Color
        Public Property TextRenderingHint As System.Drawing.Text.TextRenderingHint
    End Class

    Public Class Guna2CircleProgressBar
        Inherits Control
        Private _value As Integer
        Private _maximum As Integer = 100
        Private _fill As Color = Color.Gainsboro
        Private _progress As Color = Color.SteelBlue
        Private _showPercentage As Boolean
        Public ReadOnly Property ShadowDecoration As New ShadowDecorationState
        Public Property ProgressColor2 As Color
        Public Event ValueChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property Value As Integer
            Get
                Return _value
            End Get
            Set(value As Integer)
                value = Math.Max(0, Math.Min(_maximum, value))
                If value = _value Then Return
                _value = value
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = Math.Max(1, value)
                If _value > _maximum Then Me.Value = _maximum
                Invalidate()
            End Set
        End Property

        Public Sub Increment(value As Integer)
            Me.Value = _value + value
        End Sub

        Public Property FillColor As Color
            Get
                Return _fill
            End Get
            Set(value As Color)
                _fill = value : Invalidate()
            End Set
        End Property

        Public Property ProgressColor As Color
            Get
                Return _progress
            End Get
            Set(value As Color)
                _progress = value : Invalidate()
            End Set
        End Property

        Public Property ShowPercentage As Boolean
            Get
                Return _showPercentage
            End Get
            Set(value As Boolean)
                _showPercentage = value : Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim w = Math.Max(2, Math.Min(Width, Height) \ 10)
            Dim r = New Rectangle(w \ 2 + 1, w \ 2 + 1, Math.Min(Width, Height) - w - 2, Math.Min(Width, Height) - w - 2)
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using p As New Pen(_fill, w)
                g.DrawEllipse(p, r)
            End Using
            Using p As New Pen(_progress, w)
                If _value > 0 Then g.DrawArc(p, r, -90, CSng(360.0 * _value / _maximum))
            End Using
            If _showPercentage Then
                Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(CInt(100.0 * _value / _maximum).ToString() & "%", Font, b, New RectangleF(r.X, r.Y, r.Width, r.Height), sf)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>
    ''' This control has an empty body here, so it draws nothing and a click does nothing; Guna's
    ''' Guna2ControlBox paints a window caption button and closes, minimizes or maximizes its form
    ''' when clicked.
    ''' </summary>
    Public Class Guna2ControlBox
        Inherits Control
    End Class

    ''' <summary>
    ''' This control has an empty body here, so it shows no indicator at all; Guna's
    ''' Guna2WinProgressIndicator draws an animated busy indicator.
    ''' </summary>
    Public Class Guna2WinProgressIndicator
        Inherits Control
    End Class

End Namespace
