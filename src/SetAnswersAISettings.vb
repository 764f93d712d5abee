Public Class SetAnswersAISettings
    ' Public variables to expose the selected criteria name, value, and maximum value
    Public SelectedCriteria As (Criteria As String, Value As Integer?, MaxValue As Integer?)

    ' Clear other ComboBox selections
    Private isClearing As Boolean = False ' Flag to prevent recursive calls

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to -1 in ClearOtherComboBoxes raises this event again, so the
    ''' isClearing check keeps it from clearing the box the user just picked.
    ''' </summary>
    Private Sub cmbCustomCriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCustomCriteria.SelectedIndexChanged
        If Not isClearing Then
            ClearOtherComboBoxes(cmbCustomCriteria)
        End If
    End Sub

    Private Sub cmbCriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCriteria.SelectedIndexChanged
        If Not isClearing Then
            ClearOtherComboBoxes(cmbCriteria)
        End If
    End Sub

    Private Sub ClearOtherComboBoxes(selectedComboBox As ComboBox)
        isClearing = True ' Set the flag to prevent recursion
        Try
            ' Clear other combo boxes
            If selectedComboBox IsNot cmbCustomCriteria Then cmbCustomCriteria.SelectedIndex = -1
            If selectedComboBox IsNot cmbCriteria Then cmbCriteria.SelectedIndex = -1
        Finally
            ' Reset in Finally so a failed clear does not leave both boxes ignoring further
            ' selections.
            isClearing = False ' Reset the flag
        End Try

        ' Keep the focus on the selected combo box
        selectedComboBox.Focus()
    End Sub

    ''' <summary>
    ''' Needs an item selected in cmbCustomCriteria; btnApply_Click checks this before calling.
    ''' </summary>
    Public Function GetSelectedCustomCriteria() As (Criteria As String, Value As Integer?, MaxValue As Integer?)
        ' Check if the selected item is "Custom Range" or "Between Last"
        If cmbCustomCriteria.SelectedItem.ToString() = "Custom Range" OrElse cmbCustomCriteria.SelectedItem.ToString() = "Between Last" Then
            ' Retrieve the minimum and maximum values for "Custom Range" or "Between Last"
            Dim minValue As Integer? = Convert.ToInt32(numCriteriaValueMin.Value)
            ' With the default 0 and 100 this returns ("Custom Range", 0, 100).
            Dim maxValue As Integer? = Convert.ToInt32(numCriteriaValueMax.Value)
            ' Return the tuple with the criteria name, minimum value, and maximum value
            Return (cmbCustomCriteria.SelectedItem.ToString(), minValue, maxValue)
        Else
            ' For other criteria, use a single value or return Nothing for unused parameters
            Dim value As Integer? = Convert.ToInt32(numCriteriaValue.Value) ' Handles nullable types properly
            ' Only single-value criteria take this branch; the Min/Max boxes are not returned here.
            Return (cmbCustomCriteria.SelectedItem.ToString(), value, Nothing) ' Max value not used for other criteria
        End If
    End Function


    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        ' Ensure that SelectedCriteria is always a valid tuple
        ' Provide default values if no criteria is selected
        If cmbCustomCriteria IsNot Nothing AndAlso cmbCustomCriteria.SelectedItem IsNot Nothing Then
            ' If a criteria is selected, assign it to SelectedCriteria
            SelectedCriteria = GetSelectedCustomCriteria()
        Else
            ' Provide default values if no criteria is selected
            SelectedCriteria = ("Most Likely", 1, Nothing) ' Default to "Most Likely" with value 1, no max value
        End If

        ' Add a Console.WriteLine to show the values of SelectedCriteria for debugging
        Console.WriteLine("Criteria: " & SelectedCriteria.Criteria & ", Value: " & (If(SelectedCriteria.Value.HasValue, SelectedCriteria.Value.Value.ToString(), "N/A")) & ", Max Value: " & (If(SelectedCriteria.MaxValue.HasValue, SelectedCriteria.MaxValue.Value.ToString(), "N/A")))

        ' Set the dialog result to OK and close the form
        DialogResult = DialogResult.OK
        ' SelectedCriteria and DialogResult are set first so they already hold this choice when
        ' the options form's select button runs.
        SetAnwersAIOptions.btnSelect.PerformClick()
        Me.Close()
    End Sub


    Private Sub btnCloseAISettings_Click(sender As Object, e As EventArgs) Handles btnCloseAISettings.Click
        ' SelectedCriteria is left as it was, so the last applied choice remains.
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SetAnswersAISettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the list only when empty, so another Load does not add duplicates.
        If cmbCustomCriteria.Items.Count = 0 Then
            cmbCustomCriteria.Items.AddRange({
                "Most Likely",
                "Least Likely",
                "Top N",
                "Bottom N",
                "Between Last",
                "Custom Range"
            })
        End If
    End Sub

    Private Sub btnML_Click(sender As Object, e As EventArgs)
        frmSetAnswersAIML.Show()
    End Sub
End Class
