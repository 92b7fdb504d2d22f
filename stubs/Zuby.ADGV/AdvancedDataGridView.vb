' Stand-in for Zuby.ADGV (AdvancedDataGridView), which NuGet does not serve here. It holds only the
' members this project's callers use: the grid is a plain DataGridView (no filter/sort menus), and
' the three library-only properties the designers set are just kept.
Imports System.Windows.Forms

Namespace Zuby.ADGV

    Public Class AdvancedDataGridView
        Inherits DataGridView

        Public Property FilterAndSortEnabled As Boolean = True
        Public Property FilterStringChangedInvokeBeforeDatasourceUpdate As Boolean = True
        Public Property SortStringChangedInvokeBeforeDatasourceUpdate As Boolean = True

    End Class

End Namespace
