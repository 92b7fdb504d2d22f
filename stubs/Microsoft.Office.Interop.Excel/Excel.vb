' Stand-in for Microsoft.Office.Interop.Excel, which NuGet does not serve here. It holds only the
' types and members GlobalisParameterek.ExportExcel names (Workbook, Worksheet, Range), so that code
' compiles; nothing calls it, and Excel itself is still reached only through CreateObject.
' Cells keep their values in memory; SaveAs writes them as a simple CSV file.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbook
        Public ReadOnly Property ActiveSheet As Worksheet = New Worksheet()

        Public Sub SaveAs(Filename As Object)
            File.WriteAllText(CStr(Filename), ActiveSheet.ToCsv())
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly _cells As New Dictionary(Of Tuple(Of Integer, Integer), Range)

        ''' <summary>Reading gives the cell's Range; assigning sets the cell's Value.</summary>
        Public Property Cells(row As Integer, column As Integer) As Object
            Get
                Dim key = Tuple.Create(row, column)
                Dim r As Range = Nothing
                If Not _cells.TryGetValue(key, r) Then
                    r = New Range()
                    _cells(key) = r
                End If
                Return r
            End Get
            Set(value As Object)
                CType(Cells(row, column), Range).Value = value
            End Set
        End Property

        Friend Function ToCsv() As String
            If _cells.Count = 0 Then Return ""
            Dim rows = _cells.Keys.Max(Function(k) k.Item1), cols = _cells.Keys.Max(Function(k) k.Item2)
            Dim sb As New System.Text.StringBuilder()
            For r = 1 To rows
                Dim fields As New List(Of String)
                For c = 1 To cols
                    Dim cell As Range = Nothing
                    Dim text = If(_cells.TryGetValue(Tuple.Create(r, c), cell) AndAlso cell.Value IsNot Nothing, cell.Value.ToString(), "")
                    fields.Add("""" & text.Replace("""", """""") & """")
                Next
                sb.AppendLine(String.Join(",", fields))
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Range
        Public Property Value As Object
        Public ReadOnly Property Interior As New Interior()
        Public ReadOnly Property Font As New Font()
    End Class

    Public Class Interior
        Public Property Color As Object
    End Class

    Public Class Font
        Public Property Color As Object
    End Class

End Namespace
