Module mdlDataGridViewHelper
    ''' <summary>
    ''' Sets only look and full-row selection. Cells with their own style keep it over these
    ''' defaults.
    ''' </summary>
    Public Sub SetDataGridViewStyles(ByVal dgv As DataGridView)
        Dim dgv_MainI = dgv

        ' Set the default cell style for the DataGridView
        dgv_MainI.DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

        ' Set grid lines and background color
        dgv_MainI.GridColor = Drawing.Color.Black
        dgv_MainI.BackgroundColor = Color.LightGray

        ' Set the selection color
        dgv_MainI.DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
        dgv_MainI.DefaultCellStyle.SelectionForeColor = Color.Black
        ' Set selection mode to FullRowSelect
        dgv_MainI.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' Rows color
        dgv_MainI.RowsDefaultCellStyle.BackColor = Color.White
        ' Rows at odd indexes (1, 3, 5…) take this colour over the white above.
        dgv_MainI.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow

    End Sub

    ''' <summary>
    ''' Turns on double buffering, which DataGridView keeps in a protected property.
    ''' </summary>
    Public Sub EnableDoubleBuffering(ByVal dgv As DataGridView)
        GetType(DataGridView).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(dgv, True, Nothing)
    End Sub
End Module
