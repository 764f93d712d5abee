' Trains a FastTree regression model on numbers gathered from up to 29 test-mode filter files. It
' turns the model's predictions into one answer per filter, writes them into the SetAnswers boxes
' and saves them to per-filter answer files. The train button's handler toggles the FirstRun
' setting, so one click hands off to a test-mode run on FrmPBFS. On the next click, if FrmPBFS's
' test-mode box is unchecked, it gathers the filter files into a grid, saves the grid as
' AllTestMode.txt and passes that path to TrainModel. TrainModel reads the file back as one flat
' list of numbers, builds sliding windows, normalizes them, trains, predicts and reduces the
' predictions per filter with the choice in cmbAnswerTrain. Window size, aggregation and auto-run
' choices are saved to My.Settings on change and restored on load, and all work runs on the UI
' thread with Application.DoEvents keeping labels repainted.
Imports System.IO
Imports Microsoft.ML
Imports Microsoft.ML.Data
Imports System.Windows.Forms
Public Class frmSetAnswersAIML

    ''' <summary>
    ''' Backing field for FileToCheck; during the load loop it holds the path of the filter file
    ''' being probed, and the last value left is the Filter29.txt path.
    ''' </summary>
    Private _fileToCheck As String

    Public Property FileToCheck As String
        Get
            Return _fileToCheck
        End Get
        Set(value As String)
            _fileToCheck = value
        End Set
    End Property

    ''' <summary>
    ''' Row type whose single Value is bound to column 0 by ML.NET text loaders through the
    ''' LoadColumn attribute.
    ''' </summary>
    Public Class DataPoint
        <LoadColumn(0)>
        Public Property Value As Single
    End Class
    Public Class CombinedDataPoint
        Public Property Value As Single
        Public Property Difference As Single
        Public Property Trend As Single
    End Class
    ''' <summary>
    ''' One training sample. ML.NET maps properties to columns by name, so Label and Feature0 to
    ''' Feature2 feed the pipeline in TrainModel, while Difference and Trend are filled but not
    ''' concatenated into Features.
    ''' </summary>
    Public Class SlidingWindowPoint
        Public Property Feature0 As Single
        Public Property Feature1 As Single
        Public Property Feature2 As Single
        Public Property Label As Single
        Public Property Difference As Single
        Public Property Trend As Single
    End Class
    ''' <summary>
    ''' Output type for the prediction engine; a regression trainer writes its result to a column
    ''' named Score, which binds to this property by name.
    ''' </summary>
    Public Class Prediction
        Public Property Score As Single
    End Class


    ''' <summary>
    ''' Alternates between two jobs on successive clicks through the FirstRun setting: launching
    ''' test mode on FrmPBFS, or building AllTestMode.txt and training from it.
    ''' </summary>
    Private Sub btnTrainFromFile_Click(sender As Object, e As EventArgs) Handles btnTrainFromFile.Click
        ' With FirstRun set and the user answering Yes, the flag is cleared and saved before test
        ' mode starts, so the next click takes the Else branch. Answering No leaves FirstRun set
        ' and falls through to the training check below.
        If My.Settings.FirstRun = True Then
            ' First run logic
            If CustomMessageBox.Show(vbCrLf & vbCrLf & "Run Test Mode?", "Run Test Mode?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If My.Settings.FirstRun Then
                    My.Settings.FirstRun = False
                    My.Settings.Save()
                    ' Close all forms except FrmPBFS 
                    For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If frm IsNot FrmPBFS Then
                            frm.Close()
                        End If
                    Next
                    ' Drives FrmPBFS's own controls: it checks test mode and all filters, switches
                    ' to tab index 1 and clicks the start button. The Exit Sub then ends this
                    ' click without any training.
                    Dim fm As FrmPBFS = FrmPBFS
                    lblPW.Visible = True
                    lblPW.Text = "Running Test Mode" & vbCrLf & "(Please Wait...)"
                    ' Everything runs on the UI thread, so DoEvents lets the new label text paint
                    ' before the long synchronous work that follows. It also lets other queued
                    ' clicks run in the middle of the work.
                    Application.DoEvents()
                    fm.chkBoxTM.Checked = True 'Sets to Test Mode
                    fm.tabPBFS.SelectedIndex = 1 'Takes it to Test Mode Tab
                    fm.chkAll.Checked = True 'Sets to All Filters
                    fm.cmdStartm.PerformClick() 'Starts Test Mode
                    Application.DoEvents()
                    Exit Sub
                End If
            End If
        Else
            ' A click while FirstRun is clear sets it again, so the following click offers test
            ' mode once more, and ticks chkBoxMD on FrmPBFS.
            My.Settings.FirstRun = True
            My.Settings.Save()
            FrmPBFS.chkBoxMD.Checked = True
            Application.DoEvents()
        End If

        ' Training only runs when FrmPBFS is not in test mode; otherwise the block is skipped and
        ' this form is hidden below.
        If FrmPBFS.chkBoxTM.Checked = False Then
            FrmPBFS.Label5.Text = "Please Wait... (Loading Test Mode Stats)"
            lblPW.Text = "Loading Test Mode Stats" & vbCrLf & "Please Wait..."
            lblPW.Visible = True
            Application.DoEvents()
            ' The array has 30 slots (0 to 29), but only 0 to 28 receive lists, one per filter
            ' file. Slot 29 stays Nothing, which the null-conditional Count below treats as 0.
            Dim sAAll(0 To 29) As List(Of String)
            For i = 0 To 28
                sAAll(i) = New List(Of String)()
            Next
            ' Filter x goes to slot x - 1. A missing file leaves that slot as an empty list and
            ' only logs to the console, so its grid column ends up blank.
            For x = 1 To 29
                ' Specify the file path for the current filter file
                FileToCheck = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/Filter{x}.txt"

                If File.Exists(FileToCheck) Then
                    Dim sAF As String = $"Filter{x}.txt"
                    Using sReader As New StreamReader($"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/{sAF}")
                        While Not sReader.EndOfStream
                            Dim line As String = sReader.ReadLine()
                            ' Only the first whitespace-separated token of each non-blank line is
                            ' kept; a line of only spaces adds nothing, so rows of different files
                            ' need not line up.
                            Dim wordsInLine As List(Of String) = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries).ToList()
                            If wordsInLine.Count > 0 Then
                                sAAll(x - 1).Add(wordsInLine(0))
                            End If
                        End While
                    End Using
                Else
                    Console.WriteLine($"File not found: {FileToCheck}")
                End If
            Next

            'Update DataGridView TestModeAnswersAll with all 29 
            With TestModeAnswersAll.dgvTMAA
                ' Builds a 29-column grid named Filter 1 to Filter 29 on TestModeAnswersAll, one
                ' column per filter file.
                .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
                ' Emptied first: the start-up's TestModeAnswersAllCode.dd has filled it already.
                .Rows.Clear()
                .ColumnCount = 29
                For xx = 0 To 28
                    .Columns(xx).Name = "Filter " & (xx + 1)
                Next
            End With
            Application.DoEvents()
            ' Find the maximum number of rows among all columns
            Dim maxRowCount As Integer = sAAll.Max(Function(fd) If(fd?.Count, 0))
            'Add data to dgv
            For i = 0 To maxRowCount - 1
                ' The array bound is 28, giving 29 cells. A filter shorter than the longest one
                ' gets empty strings; for example, with Filter1 holding 3 values and Filter2
                ' holding 1, maxRowCount is 3 and rows 2 and 3 have an empty Filter 2 cell.
                Dim rowData As String() = New String(28) {}
                For y = 0 To 28
                    rowData(y) = If(sAAll(y).Count > i, sAAll(y)(i), String.Empty)
                Next
                TestModeAnswersAll.dgvTMAA.Rows.Add(rowData)
            Next
            ' Save updated data to file (AllTestMode.txt)
            Dim FilePathTMS As String = $"{My.Application.Info.DirectoryPath}/Database/Previous/TestMode/AllTestMode.txt"
            ' The old file is deleted first so the grid save starts from nothing. TrainModel then
            ' parses whatever SaveDataGridViewToFile writes, splitting each line on single spaces.
            If File.Exists(FilePathTMS) Then File.Delete(FilePathTMS)
            Application.DoEvents()
            TestModeAnswersAll.SaveDataGridViewToFile(FilePathTMS)
            ' Disabled before training so a click processed by the DoEvents calls inside
            ' TrainModel cannot start a second run; it is re-enabled only at the end of
            ' TrainModel.
            btnTrainFromFile.Enabled = False
            Application.DoEvents()
            TrainModel(FilePathTMS)
        End If

        If FrmPBFS.chkBoxTM.Checked Then
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the saved grid, builds sliding-window samples, trains FastTree on them and predicts
    ''' each window's next value. It reduces the predictions per filter, rounds them into sA and
    ''' sAb, and pushes them into SetAnswers and the answer files. An early exit on a bad window
    ''' size or too little data leaves btnTrainFromFile disabled.
    ''' </summary>
    Private Sub TrainModel(filePathTMS As String)
        FrmPBFS.Label5.Text = "Calculating (Set Answers) Predictions. Please Wait..."
        lblPW.Text = "Calculating (Set Answers) Predictions." & vbCrLf & "Please Wait..."
        lblPW.Visible = True
        Application.DoEvents()
        ' Load data from file into List(Of Single)
        Dim lines As String() = File.ReadAllLines(filePathTMS)
        Dim dataPointsList As New List(Of Single)

        ' Takes at most 29 space-separated tokens per line and keeps only those that parse as
        ' Single, in row-by-row order. An empty cell produces no value, which shifts the later
        ' values of that line left in the flat list.
        For Each line As String In lines
            Dim values As String() = line.Split(" "c) ' Split values by space
            For i As Integer = 0 To 28
                Dim value As Single
                If values.Length > i AndAlso Single.TryParse(values(i), value) Then
                    dataPointsList.Add(value)
                End If
            Next
        Next

        ' Determine window size
        Dim windowSize As Integer
        Try
            ' SelectedItem is Nothing when the saved window size matched no item; ToString then
            ' throws, and the catch reports it and stops without training.
            windowSize = Integer.Parse(WindowSizeComboBox.SelectedItem.ToString())
        Catch ex As Exception
            MessageBox.Show($"Invalid window size. Please select a valid value from the combo box. Error: {ex.Message}")
            Exit Sub
        End Try

        Dim dataPointsListWithWindow As New List(Of SlidingWindowPoint)

        ' Create the training data with multiple features and a larger window size
        For i As Integer = 0 To dataPointsList.Count - windowSize - 1
            dataPointsListWithWindow.Add(New SlidingWindowPoint() With {
        .Feature0 = dataPointsList(i),
        .Feature1 = dataPointsList(i + 1),
        .Feature2 = dataPointsList(i + windowSize - 1),
        .Difference = dataPointsList(i + 1) - dataPointsList(i),
        .Trend = (dataPointsList(i + windowSize - 1) - dataPointsList(i)) / (windowSize - 1),
        .Label = dataPointsList(i + windowSize)
    })
        Next


        ' Ensure there are enough data points to train the model
        If dataPointsList.Count < windowSize + 1 Then
            MessageBox.Show("Not enough data points for the selected window size.")
            Exit Sub
        End If

        ' Normalize the features and label
        Dim maxFeature As Single = dataPointsList.Max()
        Dim minFeature As Single = dataPointsList.Min()
        For Each sample As SlidingWindowPoint In dataPointsListWithWindow
            sample.Feature0 = (sample.Feature0 - minFeature) / (maxFeature - minFeature)
            sample.Feature1 = (sample.Feature1 - minFeature) / (maxFeature - minFeature)
            sample.Feature2 = (sample.Feature2 - minFeature) / (maxFeature - minFeature)
            sample.Label = (sample.Label - minFeature) / (maxFeature - minFeature)
        Next

        ' Step 1: Create and train the model
        Dim mlContextAll As New MLContext()

        ' Load the data from the collection
        Dim dataAll As IDataView = mlContextAll.Data.LoadFromEnumerable(dataPointsListWithWindow)

        ' Define the data processing pipeline with multiple features
        Dim pipelineAll = mlContextAll.Transforms.CopyColumns("Label", "Label").
        Append(mlContextAll.Transforms.Concatenate("Features", "Feature0", "Feature1", "Feature2")).
        Append(mlContextAll.Regression.Trainers.FastTree()).Fit(dataAll)

        ' Create a prediction engine for inference
        Dim predictionEngineAll = mlContextAll.Model.CreatePredictionEngine(Of SlidingWindowPoint, Prediction)(pipelineAll)

        ' Step 2: Apply the model for predictions
        Dim predictionsAll As Single() = New Single(dataPointsList.Count - windowSize - 1) {}

        For i As Integer = 0 To dataPointsListWithWindow.Count - 1
            Dim prediction = predictionEngineAll.Predict(dataPointsListWithWindow(i))
            ' Reverses the normalization. Continuing the example, a score of 0.4545 becomes
            ' 0.4545*11+4 ≈ 9.
            predictionsAll(i) = (prediction.Score * (maxFeature - minFeature)) + minFeature

            ' Print relevant information for debugging
            Console.WriteLine($"Window {i}: {dataPointsList(i)}, {dataPointsList(i + 1)}, {dataPointsList(i + windowSize - 1)} → Label: {dataPointsList(i + windowSize)}")

            Application.DoEvents()
        Next

        ' Dictionary to store predicted values for each column index (1 to 29)
        Dim predictedValues As New Dictionary(Of Integer, Single)()

        ' Loop over each column index (1 to 29)
        For columnIndex As Integer = 1 To 29

            Dim predictionsList As New List(Of Single)

            ' Collect prediction values for the current column from predictionsAll
            For j As Integer = 0 To predictionsAll.Count - 1
                If j Mod 29 + 1 = columnIndex Then
                    predictionsList.Add(predictionsAll(j))
                    ' Print predicted values for columns 1 to 29
                    Console.WriteLine($"Filter {j}: Predicted Value: {predictionsAll(j):F6}")
                End If
            Next

            ' Calculate the predicted value and store it in the dictionary
            If predictionsList.Count > 0 Then
                ' The strings in each Case must match the cmbAnswerTrain items exactly; any other
                ' item falls to Case Else and stores 0.
                Select Case cmbAnswerTrain.SelectedItem.ToString()
                    Case "Best Answers"
                        predictedValues(columnIndex) = predictionsList.Max()
                    Case "Worst Answers"
                        predictedValues(columnIndex) = predictionsList.Min()
                    Case "Average Answers"
                        predictedValues(columnIndex) = predictionsList.Average()
                    Case "Median Answers"
                        ' Takes the element at index Count \ 2 of the sorted list, so for an even
                        ' count it is the upper of the two middle values; for example, 2,5,7,9
                        ' gives index 2, which is 7.
                        predictedValues(columnIndex) = predictionsList.OrderBy(Function(x) x).ElementAt(predictionsList.Count \ 2)
                    Case "Most Frequent"
                        ' OrderByDescending is a stable sort, so when counts tie, the value whose
                        ' group appeared first in predictionsList wins. Values must be exactly
                        ' equal Singles to be grouped together.
                        Dim mostFrequentPrediction As Single = predictionsList.GroupBy(Function(x) x).OrderByDescending(Function(g) g.Count()).Select(Function(g) g.Key).FirstOrDefault()
                        predictedValues(columnIndex) = mostFrequentPrediction
                    Case "Weighted Average"
                        ' Create a weight vector (increasing weights for recent data points)
                        Dim weights As Double() = Enumerable.Range(1, predictionsList.Count).Select(Function(x) CDbl(x)).ToArray()
                        ' Calculate the weighted average
                        Dim weightedPredictions = predictionsList.Zip(weights, Function(value, weight) value * weight)
                        predictedValues(columnIndex) = weightedPredictions.Sum() / weights.Sum()
                    Case "Random Answers"
                        ' A new Random is created for each filter.
                        Dim randomNum As New Random()
                        predictedValues(columnIndex) = predictionsList(randomNum.Next(predictionsList.Count))
                    Case Else
                        predictedValues(columnIndex) = 0
                End Select
            End If
        Next

        'Set AF1 through AF29 with predicted values
        For i As Integer = 1 To 29
            ' Takes the aggregated value for filter i from predictedValues.
            ' Math.Round on a Double rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
            ' A filter with no predictions has no entry; the lookup throws, the exception is
            ' caught below and sA(i) keeps its old value.

            Try
                Select Case i
                    Case 1
                        sA(1) = Math.Round(predictedValues(i)).ToString
                    Case 2
                        sA(2) = Math.Round(predictedValues(i)).ToString
                    Case 3
                        sA(3) = Math.Round(predictedValues(i)).ToString
                    Case 4
                        sA(4) = Math.Round(predictedValues(i)).ToString
                    Case 5
                        sA(5) = Math.Round(predictedValues(i)).ToString
                    Case 6
                        sA(6) = Math.Round(predictedValues(i)).ToString
                    Case 7
                        sA(7) = Math.Round(predictedValues(i)).ToString
                    Case 8
                        sA(8) = Math.Round(predictedValues(i)).ToString
                    Case 9
                        sA(9) = Math.Round(predictedValues(i)).ToString
                    Case 10
                        sA(10) = Math.Round(predictedValues(i)).ToString
                    Case 11
                        sA(11) = Math.Round(predictedValues(i)).ToString
                    Case 12
                        sA(12) = Math.Round(predictedValues(i)).ToString
                    Case 13
                        sA(13) = Math.Round(predictedValues(i)).ToString
                    Case 14
                        sA(14) = Math.Round(predictedValues(i)).ToString
                    Case 15
                        sA(15) = Math.Round(predictedValues(i)).ToString
                    Case 16
                        sA(16) = Math.Round(predictedValues(i)).ToString
                    Case 17
                        sA(17) = Math.Round(predictedValues(i)).ToString
                    Case 18
                        sA(18) = Math.Round(predictedValues(i)).ToString
                    Case 19
                        sA(19) = Math.Round(predictedValues(i)).ToString
                    Case 20
                        sA(20) = Math.Round(predictedValues(i)).ToString
                    Case 21
                        sA(21) = Math.Round(predictedValues(i)).ToString
                    Case 22
                        sA(22) = Math.Round(predictedValues(i)).ToString
                    Case 23
                        sA(23) = Math.Round(predictedValues(i)).ToString
                    Case 24
                        sA(24) = Math.Round(predictedValues(i)).ToString
                    Case 25
                        sA(25) = Math.Round(predictedValues(i)).ToString
                    Case 26
                        sA(26) = Math.Round(predictedValues(i)).ToString
                    Case 27
                        sA(27) = Math.Round(predictedValues(i)).ToString
                    Case 28
                        sA(28) = Math.Round(predictedValues(i)).ToString
                    Case 29
                        sA(29) = Math.Round(predictedValues(i)).ToString
                End Select
                Console.WriteLine($"Rounded and updated Textbox sAF{i} with value: {Math.Round(predictedValues(i))}")
            Catch ex As Exception
                Console.WriteLine($"Error updating Textbox sAF{i}: {ex.Message}")
            End Try

        Next

        'Set AF1b through AF29b with predicted values
        For i As Integer = 1 To 29

            Try
                Select Case i
                    Case 1
                        sAb(1) = Math.Round(predictedValues(i)).ToString
                    Case 2
                        sAb(2) = Math.Round(predictedValues(i)).ToString
                    Case 3
                        sAb(3) = Math.Round(predictedValues(i)).ToString
                    Case 4
                        sAb(4) = Math.Round(predictedValues(i)).ToString
                    Case 5
                        sAb(5) = Math.Round(predictedValues(i)).ToString
                    Case 6
                        sAb(6) = Math.Round(predictedValues(i)).ToString
                    Case 7
                        sAb(7) = Math.Round(predictedValues(i)).ToString
                    Case 8
                        sAb(8) = Math.Round(predictedValues(i)).ToString
                    Case 9
                        sAb(9) = Math.Round(predictedValues(i)).ToString
                    Case 10
                        sAb(10) = Math.Round(predictedValues(i)).ToString
                    Case 11
                        sAb(11) = Math.Round(predictedValues(i)).ToString
                    Case 12
                        sAb(12) = Math.Round(predictedValues(i)).ToString
                    Case 13
                        sAb(13) = Math.Round(predictedValues(i)).ToString
                    Case 14
                        sAb(14) = Math.Round(predictedValues(i)).ToString
                    Case 15
                        sAb(15) = Math.Round(predictedValues(i)).ToString
                    Case 16
                        sAb(16) = Math.Round(predictedValues(i)).ToString
                    Case 17
                        sAb(17) = Math.Round(predictedValues(i)).ToString
                    Case 18
                        sAb(18) = Math.Round(predictedValues(i)).ToString
                    Case 19
                        sAb(19) = Math.Round(predictedValues(i)).ToString
                    Case 20
                        sAb(20) = Math.Round(predictedValues(i)).ToString
                    Case 21
                        sAb(21) = Math.Round(predictedValues(i)).ToString
                    Case 22
                        sAb(22) = Math.Round(predictedValues(i)).ToString
                    Case 23
                        sAb(23) = Math.Round(predictedValues(i)).ToString
                    Case 24
                        sAb(24) = Math.Round(predictedValues(i)).ToString
                    Case 25
                        sAb(25) = Math.Round(predictedValues(i)).ToString
                    Case 26
                        sAb(26) = Math.Round(predictedValues(i)).ToString
                    Case 27
                        sAb(27) = Math.Round(predictedValues(i)).ToString
                    Case 28
                        sAb(28) = Math.Round(predictedValues(i)).ToString
                    Case 29
                        sAb(29) = Math.Round(predictedValues(i)).ToString
                End Select
                Console.WriteLine($"Rounded and updated Textbox sAF{i}b with value: {Math.Round(predictedValues(i))}")
            Catch ex As Exception
                Console.WriteLine($"Error updating Textbox sAF{i}b: {ex.Message}")
            End Try

        Next

        ' Save the predicted values to a file within the application directory
        Using writer As New StreamWriter($"{My.Application.Info.DirectoryPath}\Database\Previous\TestMode\predictions.txt")
            For i As Integer = 0 To predictionsAll.Count - 1
                writer.WriteLine($"Filter {i + 1}: Predicted Value: {predictionsAll(i):F6}")
            Next
        End Using

        Console.WriteLine("Predictions successfully saved and populated.")
        FrmPBFS.Label5.Text = "Predictions successfully saved and populated.."
        lblPW.Text = "Predictions successfully saved" & vbCrLf & "and populated.."
        ' The predictions go into the SetAnswers boxes.
        For i As Integer = 1 To 29
            ' The boxes are found by name, sAF1 to sAF29 and sAF1b to sAF29b, on SetAnswers.
            SetAnswers.Controls("sAF" & i).Text = sA(i).ToString
            SetAnswers.Controls("sAF" & i & "b").Text = sAb(i).ToString
        Next
        For i As Integer = 1 To 29
            ' Assigning Text to a Single relies on implicit conversion; text that is not a number
            ' throws and leaves that box unchanged. The two values usually match, and they differ
            ' only where a filter kept older, different values in sA and sAb.
            Try
                ' Get values from both controls
                Dim value1 As Single = SetAnswers.Controls("sAF" & i).Text
                Dim value2 As Single = SetAnswers.Controls("sAF" & i & "b").Text

                ' Set the smaller value to AF1 through AF29
                SetAnswers.Controls("sAF" & i).Text = Math.Min(value1, value2).ToString

                ' Print debug information
                Console.WriteLine($"Ensured sAF{i} contains the smaller value: {Math.Min(value1, value2)}")
            Catch ex As Exception
                Console.WriteLine($"Error updating sAF{i}: {ex.Message}")
            End Try
        Next
        ' Copies the boxes, including the smaller-value adjustment, back into sA and sAb; the file
        ' writes below use these arrays.
        With SetAnswers
            sA(1) = .sAF1.Text
            sA(2) = .sAF2.Text
            sA(3) = .sAF3.Text
            sA(4) = .sAF4.Text
            sA(5) = .sAF5.Text
            sA(6) = .sAF6.Text
            sA(7) = .sAF7.Text
            sA(8) = .sAF8.Text
            sA(9) = .sAF9.Text
            sA(10) = .sAF10.Text
            sA(11) = .sAF11.Text
            sA(12) = .sAF12.Text
            sA(13) = .sAF13.Text
            sA(14) = .sAF14.Text
            sA(15) = .sAF15.Text
            sA(16) = .sAF16.Text
            sA(17) = .sAF17.Text
            sA(18) = .sAF18.Text
            sA(19) = .sAF19.Text
            sA(20) = .sAF20.Text
            sA(21) = .sAF21.Text
            sA(22) = .sAF22.Text
            sA(23) = .sAF23.Text
            sA(24) = .sAF24.Text
            sA(25) = .sAF25.Text
            sA(26) = .sAF26.Text
            sA(27) = .sAF27.Text
            sA(28) = .sAF28.Text
            sA(29) = .sAF29.Text

            sAb(1) = .sAF1b.Text
            sAb(2) = .sAF2b.Text
            sAb(3) = .sAF3b.Text
            sAb(4) = .sAF4b.Text
            sAb(5) = .sAF5b.Text
            sAb(6) = .sAF6b.Text
            sAb(7) = .sAF7b.Text
            sAb(8) = .sAF8b.Text
            sAb(9) = .sAF9b.Text
            sAb(10) = .sAF10b.Text
            sAb(11) = .sAF11b.Text
            sAb(12) = .sAF12b.Text
            sAb(13) = .sAF13b.Text
            sAb(14) = .sAF14b.Text
            sAb(15) = .sAF15b.Text
            sAb(16) = .sAF16b.Text
            sAb(17) = .sAF17b.Text
            sAb(18) = .sAF18b.Text
            sAb(19) = .sAF19b.Text
            sAb(20) = .sAF20b.Text
            sAb(21) = .sAF21b.Text
            sAb(22) = .sAF22b.Text
            sAb(23) = .sAF23b.Text
            sAb(24) = .sAF24b.Text
            sAb(25) = .sAF25b.Text
            sAb(26) = .sAF26b.Text
            sAb(27) = .sAF27b.Text
            sAb(28) = .sAF28b.Text
            sAb(29) = .sAF29b.Text
        End With
        ' ToList copies the open forms first, because closing a form removes it from
        ' Application.OpenForms during the loop. Every form except FrmPBFS is closed, including
        ' this one and SetAnswers, so the boxes are read back first.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm IsNot FrmPBFS Then
                frm.Close()
            End If
        Next
        Application.DoEvents()
        ' Writes each sA value on its own into Database/Answers/sAf{x}.txt. The file is deleted
        ' first, so opening it in append mode still leaves only the new value.
        x = 1
        Do Until x > 29
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If

            'Add Filter to Database Filter File
            Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}.txt"
            Using fs As New StreamWriter(filePath, True)
                fs.Write(sA(x))
                fs.Close()
            End Using
            x += 1
        Loop
        ' Same as the loop above for sAb, into files named sAf{x}b.txt.
        x = 1
        Do Until x > 29
            FileDel = $"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}b.txt"
            If File.Exists(FileDel) Then
                File.Delete(FileDel)
            End If

            'Add Filter to Database Filter File
            Dim filePath As String = $"{My.Application.Info.DirectoryPath}/Database/Answers/sAf{x}b.txt"
            Using fs As New StreamWriter(filePath, True)
                fs.Write(sAb(x))
                fs.Close()
            End Using
            x += 1
        Loop
        ' Re-enables training and brings SetAnswers to the front; this is only reached when
        ' TrainModel has run to the end.
        btnTrainFromFile.Enabled = True
        SetAnswers.Visible = True
        SetAnswers.TopMost = True
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Dispose closes this form and releases its controls, not just hiding it.
        Dispose()
    End Sub

    ''' <summary>
    ''' Restores the saved choices. Setting SelectedItem fires the SelectedIndexChanged handlers
    ''' below, which save the same value back. A saved value that matches no item leaves nothing
    ''' selected.
    ''' </summary>
    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles Me.Load
        ckbEnableAIAutoRun.Checked = My.Settings.AutoRun
        WindowSizeComboBox.SelectedItem = My.Settings.WindowSizeTraining
        cmbAnswerTrain.SelectedItem = My.Settings.AnswerTrain
    End Sub

    ''' <summary>
    ''' Shows the window-size help in the shared WindowSizeHelp control; a click on the form itself
    ''' hides it again.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        WindowSizeHelp.Visible = True
        WindowSizeHelp.Text = "The default Window Size is 3. " & vbCrLf & vbCrLf &
        "This size can be beneficial because the nature of the PowerBall or any lottery." & vbCrLf &
        "It’s compact and straightforward, allowing you to capture short-term patterns while keeping the dataset manageable. " & vbCrLf & vbCrLf &
        "1. **Focus on Short-Term Trends**:" & vbCrLf & vbCrLf &
        "   - A smaller window size (like 3) emphasizes immediate relationships between consecutive data points." & vbCrLf & vbCrLf &
        " For instance:" & vbCrLf &
        "     - In lottery predictions, a window of 3 captures short-term changes without being influenced by older trends." & vbCrLf &
        "     - It picks up quick anomalies or spikes." & vbCrLf & vbCrLf &
        "2. **Simplicity**:" & vbCrLf & vbCrLf &
        "   - Smaller windows are computationally lighter, allowing faster processing and training." & vbCrLf &
        " This can be particularly helpful when handling massive datasets or limited computing resources." & vbCrLf & vbCrLf &
        "3. **Avoiding Noise**:" & vbCrLf & vbCrLf &
        "   - With fewer data points per window, it minimizes the inclusion of irrelevant or noisy data (compared to larger windows that might capture unrelated fluctuations)." & vbCrLf & vbCrLf &
        "4. **Easier Interpretation**:" & vbCrLf & vbCrLf &
        "   - It’s easier to understand and analyze fewer variables per window, making it ideal for prototyping or exploratory data analysis." & vbCrLf & vbCrLf & vbCrLf &
        "### **Limitations of a Window Size of 3**" & vbCrLf & vbCrLf &
        "Using only 3 data points may not always be ideal, especially for capturing longer-term patterns:" & vbCrLf & vbCrLf &
        "1. **Lack of Context**:" & vbCrLf & vbCrLf &
        "   - Larger trends and relationships may be lost with such a small window size. For instance:" & vbCrLf &
        "     - A spike in one point might look significant but could be part of a broader pattern only visible with a larger window." & vbCrLf &
        "     - Trends or recurring behaviors might not be evident." & vbCrLf & vbCrLf &
        "2. **Potential Overfitting**:" & vbCrLf & vbCrLf &
        "   - Smaller windows may overemphasize short-term patterns, potentially leading to poor generalization in predictive models." & vbCrLf & vbCrLf &
        "3. **Sensitivity to Outliers**:" & vbCrLf & vbCrLf &
        "   - Short windows are more likely to be skewed by individual outliers because each data point has a higher weight in the analysis." & vbCrLf & vbCrLf & vbCrLf &
        "### **When to Adjust Window Size**" & vbCrLf & vbCrLf &
        "Choosing the ideal window size depends on the specifics of your dataset and analysis goals:" & vbCrLf & vbCrLf &
        "- **Increase the Window Size**:" & vbCrLf & vbCrLf &
        "  If you want to capture broader, long-term trends (e.g., cyclic data or long-term forecasting), consider increasing the window size to 5 or higher." & vbCrLf
    End Sub

    Private Sub frmSetAnswersAIML_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        If WindowSizeHelp.Visible = True Then
            WindowSizeHelp.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Help text for the aggregation choices, reusing the same WindowSizeHelp control as the
    ''' window-size help.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        WindowSizeHelp.Visible = True
        WindowSizeHelp.Text = "Best Answers:" & vbCrLf & "Picks only the best answers." & vbCrLf & vbCrLf &
    "Worst Answers:" & vbCrLf & "Picks only the worst answers." & vbCrLf & vbCrLf &
    "Average Answers:" & vbCrLf & "Picks the overall average answers." & vbCrLf & vbCrLf &
    "Median Answers:" & vbCrLf & "Instead of averaging, median finds the middle value, helping reduce the impact of extreme predictions." & vbCrLf & vbCrLf &
    "Most Frequent Answers:" & vbCrLf & "Picks the most commonly occurring prediction, useful when certain values repeat." & vbCrLf & vbCrLf &
    "Weighted Average Answers:" & vbCrLf & "Gives more importance to recent predictions by applying a weighted average." & vbCrLf & vbCrLf &
    "Random Answers:" & vbCrLf & "Picks a random value to introduce variation" & vbCrLf
    End Sub

    ''' <summary>
    ''' Each of these handlers saves the new choice at once, so it survives a restart and is
    ''' restored in the Load handler.
    ''' </summary>
    Private Sub ckbEnableAIAutoRun_CheckedChanged(sender As Object, e As EventArgs) Handles ckbEnableAIAutoRun.CheckedChanged
        My.Settings.AutoRun = ckbEnableAIAutoRun.Checked
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' SelectedItem can be Nothing here when the selection is cleared, and ToString on it would
    ''' then throw.
    ''' </summary>
    Private Sub WindowSizeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles WindowSizeComboBox.SelectedIndexChanged
        My.Settings.WindowSizeTraining = WindowSizeComboBox.SelectedItem.ToString
        My.Settings.Save()
    End Sub

    Private Sub cmbAnswerTrain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAnswerTrain.SelectedIndexChanged
        My.Settings.AnswerTrain = cmbAnswerTrain.SelectedItem.ToString
        My.Settings.Save()
    End Sub
End Class
