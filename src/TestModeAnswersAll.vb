' Filled by issue #5
Public Class TestModeAnswersAll
    Inherits Form
    Friend WithEvents dgvTMAA As New DataGridView()
    Friend WithEvents btnSaveTMA As New Button()

    Public Sub SaveDataGridViewToFile(filePath As String)
    End Sub
End Class
