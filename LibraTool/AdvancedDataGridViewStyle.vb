''' <summary>
''' The dark grid look the designer grids use: 64/64/64 background, 75/75/75 cells and headers,
''' white text, DimGray selection and grid lines, no outer or header borders. Only colours and
''' borders are set, so fonts, alignment and column sizing stay as each grid has them.
''' </summary>
Module AdvancedDataGridViewStyle

    Public Sub SetADGStyles(grid As DataGridView)
        Dim cellColor As Color = Color.FromArgb(75, 75, 75)

        grid.BackgroundColor = Color.FromArgb(64, 64, 64)
        grid.BorderStyle = BorderStyle.None
        grid.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
        grid.GridColor = Color.DimGray
        ' Without this the header style below is ignored and the system look is drawn.
        grid.EnableHeadersVisualStyles = False
        grid.RowHeadersVisible = False

        For Each style As DataGridViewCellStyle In {grid.DefaultCellStyle, grid.RowsDefaultCellStyle, grid.AlternatingRowsDefaultCellStyle, grid.ColumnHeadersDefaultCellStyle}
            style.BackColor = cellColor
            style.ForeColor = Color.White
            style.SelectionBackColor = Color.DimGray
            style.SelectionForeColor = Color.White
        Next
    End Sub

End Module
