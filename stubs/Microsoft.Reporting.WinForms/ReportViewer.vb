' Stand-in for Microsoft.Reporting.WinForms.ReportViewer (ReportViewerControl.Winforms), which NuGet
' does not serve here. It holds only the members this project's callers use. It renders nothing of
' the report's layout: RefreshReport draws the report's parameters, name and value one per line.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Class ReportViewer
        Inherits Control

        Private _lines As New List(Of String)
        Private _mode As DisplayMode = DisplayMode.Normal

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport()
        Public ReadOnly Property ServerReport As New ServerReport()

        Public ReadOnly Property DisplayMode As DisplayMode
            Get
                Return _mode
            End Get
        End Property

        Public Sub SetDisplayMode(mode As DisplayMode)
            _mode = mode
        End Sub

        ''' <summary>Takes the parameter values as they are now and draws them.</summary>
        Public Sub RefreshReport()
            Dim lines As New List(Of String)
            Dim name = LocalReport.ReportEmbeddedResource
            If Not LocalReport.ReportFound Then
                lines.Add("Report not found: " & name)
            Else
                lines.Add(name)
            End If
            For Each p In LocalReport.GetParameters()
                lines.Add(p.Name & ": " & String.Join(", ", p.Values.Select(AddressOf Shorten)))
            Next
            _lines = lines
            Invalidate()
        End Sub

        ''' <summary>Long Base64 text (pictures) is shown by its start and length only.</summary>
        Private Shared Function Shorten(value As String) As String
            If value Is Nothing Then Return ""
            If value.Length > 64 AndAlso value.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "+"c OrElse c = "/"c OrElse c = "="c) Then
                Return value.Substring(0, 16) & "... (" & value.Length & " chars)"
            End If
            Return value
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using brush As New SolidBrush(ForeColor)
                Dim y = 4.0F
                For Each line In _lines
                    e.Graphics.DrawString(line, Font, brush, 4.0F, y)
                    y += Font.GetHeight(e.Graphics) + 2
                Next
            End Using
        End Sub

    End Class

    Public Class ServerReport
        Public Property BearerToken As String
    End Class

End Namespace
