''' <summary>
''' A form where the user picks one of four analysis combo boxes and a pattern-recognition
''' algorithm, then starts an AI answer calculation. Choosing in any of the four analysis boxes
''' stores that box's name in Analyze and resets every other box, with isClearing blocking the
''' re-entrant change events this causes. The Settings dialog supplies SelectedCriteria. The Select
''' button fills in defaults, runs AutoCalculateAnswersCode with the criteria and algorithm, and
''' then closes other open forms.
''' </summary>
Public Class SetAnwersAIOptions
    ''' <summary>
    ''' Criteria name, a count and an optional second number; Item1 stays Nothing until the settings
    ''' dialog is accepted, which btnSelect_Click treats as "use defaults".
    ''' </summary>
    Private SelectedCriteria As (String, Integer?, Integer?)
    Private SelectedAlgorithm As String ' Holds the selected algorithm
    Private isClearing As Boolean = False ' Flag to prevent recursive calls

    Private Sub cmbAIAll_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAIAll.SelectedIndexChanged
        If Not isClearing Then
            HandleComboBoxSelection(cmbAIAll)
            ClearOtherComboBoxes(cmbAIAll)
        End If
    End Sub

    Private Sub cmbAILastTwo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAILastTwo.SelectedIndexChanged
        If Not isClearing Then
            HandleComboBoxSelection(cmbAILastTwo)
            ClearOtherComboBoxes(cmbAILastTwo)
        End If
    End Sub

    Private Sub cmbAIPatterns_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAIPatterns.SelectedIndexChanged
        If Not isClearing Then
            HandleComboBoxSelection(cmbAIPatterns)
            ClearOtherComboBoxes(cmbAIPatterns)
        End If
    End Sub

    Private Sub cmbAIBetweenLast_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAIBetweenLast.SelectedIndexChanged
        If Not isClearing Then
            HandleComboBoxSelection(cmbAIBetweenLast)
            ClearOtherComboBoxes(cmbAIBetweenLast)
        End If
    End Sub

    Private Sub cmbPatternRecognitionAlgorithm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPatternRecognitionAlgorithm.SelectedIndexChanged
        If Not isClearing Then
            ' Choosing an analysis box resets this box to -1 while the flag is set, so this
            ' handler is skipped and SelectedAlgorithm keeps its last value.
            SelectedAlgorithm = cmbPatternRecognitionAlgorithm.SelectedItem.ToString()
            Console.WriteLine($"Selected Algorithm: {SelectedAlgorithm}")
        End If
    End Sub

    Private Sub HandleComboBoxSelection(comboBox As ComboBox)
        ' The control's own name is stored, not its selected item.
        Analyze = comboBox.Name ' e.g., "cmbAIAll"
        Console.WriteLine($"Selected ComboBox: {Analyze}")
    End Sub

    Private Sub ClearOtherComboBoxes(selectedComboBox As ComboBox)
        ' Each SelectedIndex = -1 below raises that box's SelectedIndexChanged; the flag makes
        ' those handlers do nothing, so Analyze is not overwritten and no clearing recursion
        ' starts.
        isClearing = True ' Set flag to true
        Try
            If selectedComboBox IsNot cmbAIAll Then cmbAIAll.SelectedIndex = -1
            If selectedComboBox IsNot cmbAILastTwo Then cmbAILastTwo.SelectedIndex = -1
            If selectedComboBox IsNot cmbAIPatterns Then cmbAIPatterns.SelectedIndex = -1
            If selectedComboBox IsNot cmbAIBetweenLast Then cmbAIBetweenLast.SelectedIndex = -1
            If selectedComboBox IsNot cmbPatternRecognitionAlgorithm Then cmbPatternRecognitionAlgorithm.SelectedIndex = -1

        Finally
            ' Resetting in Finally keeps the handlers working even if a clear throws.
            isClearing = False ' Reset flag
        End Try
        ' Focus returns to the chosen box after the others have changed.
        selectedComboBox.Focus()
    End Sub

    Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' Ensure we have default values if not set
        If SelectedCriteria.Item1 Is Nothing Then
            ' Used only when settings were never confirmed: "Most Likely" with a count of 1.
            SelectedCriteria = ("Most Likely", 1, Nothing)
        End If

        If SelectedAlgorithm Is Nothing Then
            SelectedAlgorithm = "K-Nearest Neighbors (KNN)"
        End If

        ' Prepare historical data
        Dim historicalData As New Dictionary(Of String, Dictionary(Of Integer, Integer))
        ' Fixed sample data, each entry mapping an integer key to a value.
        historicalData("Example1") = New Dictionary(Of Integer, Integer) From {{1, 100}, {2, 200}, {3, 300}}
        historicalData("Example2") = New Dictionary(Of Integer, Integer) From {{1, 150}, {2, 250}, {3, 350}}

        ' Initialize the settings class
        Dim aiSettings As New SetAnswersAISettings()

        ' Initialize the AutoCalculateAnswersCode class with settings
        Dim autoCalculateAnswers As New AutoCalculateAnswersCode(historicalData, SelectedAlgorithm, aiSettings)

        ' Apply the selected criteria and algorithm
        If SelectedCriteria.Item2.HasValue AndAlso SelectedCriteria.Item3.HasValue Then
            ' Both numbers are present, so both are passed.
            autoCalculateAnswers.ApplyCriteria(SelectedCriteria.Item1, SelectedCriteria.Item2.Value, SelectedCriteria.Item3.Value)
        ElseIf SelectedCriteria.Item2.HasValue Then
            ' Only the count is set; the default tuple ("Most Likely", 1, Nothing) takes this
            ' branch.
            autoCalculateAnswers.ApplyCriteria(SelectedCriteria.Item1, SelectedCriteria.Item2.Value, Nothing)
        Else
            ' Neither number is set, so the count falls back to 1.
            autoCalculateAnswers.ApplyCriteria(SelectedCriteria.Item1, 1, Nothing) ' Default count
        End If

        ' Set the selected pattern recognition algorithm
        autoCalculateAnswers.SetPatternRecognitionAlgorithm(SelectedAlgorithm)

        ' Calculate the Set Answers using AI
        autoCalculateAnswers.AutoCalculateAnswersAI()

        ' Close all other forms except FrmPBFS and SetAnswers
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' ToList snapshots OpenForms first, because closing forms changes the collection while
            ' it is being looped. This form is closed as well.
            If frm IsNot FrmPBFS AndAlso frm IsNot SetAnswers Then
                frm.Close()
            End If
        Next
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        ' Using disposes the dialog once it closes. SelectedCriteria is copied only on OK, so
        ' Cancel keeps the previous criteria.
        Using settingsForm As New SetAnswersAISettings()
            If settingsForm.ShowDialog() = DialogResult.OK Then
                SelectedCriteria = settingsForm.SelectedCriteria
            End If
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
