''' <summary>
''' AI and ML answers: the recognition algorithms, the pattern visualization, the AI options'
''' Calculate and the ML.NET FastTree training of frmSetAnswersAIML.
''' </summary>
Public Class AITests

    ' Lays out Filter1..29.txt of test mode: filter n logs answers n, n+1, n+1, n+2 ... (rows lines)
    Private Sub WriteTestModeLogs(rows As Integer)
        For n As Integer = 1 To 29
            Dim filter As Integer = n
            WriteData($"Database/Previous/TestMode/Filter{n}.txt",
                      Enumerable.Range(0, rows).Select(Function(i) $"{filter + (i Mod 3)} 01 02 03 04 05").ToArray())
        Next
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/AI"))
        For n As Integer = 1 To 29
            WriteData($"Database/Answers/sAf{n}.txt", "0")
            WriteData($"Database/Answers/sAf{n}b.txt", "0")
        Next
    End Sub

    <Fact>
    Public Sub EachRecognitionMethodPredictsEveryRow()
        ' Numbers 1..12 with their counts: low numbers seen often, high numbers seldom
        Dim data As Double()() = Enumerable.Range(1, 12).Select(Function(n) New Double() {n}).ToArray()
        Dim labels As Integer() = {9, 9, 9, 9, 5, 5, 5, 5, 1, 1, 1, 1}
        Dim pr As New PatternRecognition()

        For Each predict As Func(Of Double()(), Integer(), Integer()) In {
                New Func(Of Double()(), Integer(), Integer())(AddressOf pr.KNearestNeighbors),
                AddressOf pr.SupportVectorMachines, AddressOf pr.DecisionTrees, AddressOf pr.NeuralNetworks}
            Dim predictions = predict(data, labels)
            Assert.Equal(12, predictions.Length)
            ' Each learns the groups well enough to give most rows their own count (a linear SVM
            ' cannot cut the middle group off in one dimension)
            Assert.True(predictions.Where(Function(p, i) p = labels(i)).Count() >= 8, String.Join(",", predictions))
            ' An empty block (a file with no changes) gives no predictions
            Assert.Empty(predict(New Double()() {}, New Integer() {}))
        Next

        ' K-means gives a cluster index per row: the three runs of numbers fall in three clusters
        Dim clusters = pr.ClusteringAlgorithms(data, labels)
        Assert.Equal(12, clusters.Length)
        Assert.Equal(3, clusters.Distinct().Count())
        Assert.Equal(clusters(0), clusters(3))
        Assert.NotEqual(clusters(0), clusters(11))
    End Sub

    <Fact>
    Public Sub VisualizationFormShowsEachNumberAndItsCount()
        Using form As New VisualizationForm(New Dictionary(Of Integer, Integer) From {{12, 3}, {7, 5}, {30, -1}})
            Dim grid = form.Controls.OfType(Of DataGridView)().Single()
            Dim shown = grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) $"{r.Cells(0).Value}:{r.Cells(1).Value}")
            Assert.Equal({"7:5", "12:3", "30:-1"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateFillsSetAnswersForTheChosenAnalysis()
        WriteTestModeLogs(6)
        DeleteData("Database/AI/Results_AnalyzeAllRows.txt")
        Dim options = PB_Filter_System.My.Forms.SetAnwersAIOptions
        options.Show()
        ' Answers All, both answers: the least and the most likely answer of each filter's log
        options.cmbAIAll.SelectedItem = "Calculate Both Answers"
        options.btnSelect.PerformClick()

        Dim answers = PB_Filter_System.My.Forms.SetAnswers
        Assert.True(answers.Visible)
        ' Filter 5 logged 5, 6, 7 twice each: the most likely is 5 and the least likely 7
        Assert.Equal("5", answers.sAF5.Text)
        Assert.Equal("7", answers.sAF5b.Text)
        Assert.Equal("29", answers.sAF29.Text)
        Assert.Equal("31", answers.sAF29b.Text)
        Assert.Contains("Most likely: 5", File.ReadAllText(IO.Path.Combine(AppDir, "Database/AI/Results_AnalyzeAllRows.txt")))
        answers.Close()
    End Sub

    <Fact>
    Public Sub TrainingWritesThePredictedAnswerFiles()
        WriteTestModeLogs(12)
        DeleteData("Database/Previous/TestMode/AllTestMode.txt")
        ' Not the first run: the click trains (and marks the next click as a first run)
        PB_Filter_System.My.Settings.FirstRun = False
        ' The grid's save is silent until a save has run (an earlier test's start-up sets it).
        TMAASM = False
        PB_Filter_System.My.Settings.WindowSizeTraining = "3"
        PB_Filter_System.My.Settings.AnswerTrain = "Best Answers"
        PB_Filter_System.My.Forms.FrmPBFS.chkBoxTM.Checked = False
        PB_Filter_System.My.Forms.SetAnswers.Show()
        Dim ml = PB_Filter_System.My.Forms.frmSetAnswersAIML
        ml.Show()
        ml.btnTrainFromFile.PerformClick()

        ' AllTestMode.txt holds one row per logged answer, 29 filters a row
        Dim rows = ReadData("Database/Previous/TestMode/AllTestMode.txt")
        Assert.Equal(12, rows.Length)
        Assert.Equal(29, rows(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Length)
        ' Each filter gets a predicted range within the answers logged (1 to 31)
        For n As Integer = 1 To 29
            Dim low As Integer = CInt(File.ReadAllText(IO.Path.Combine(AppDir, $"Database/Answers/sAf{n}.txt")))
            Dim high As Integer = CInt(File.ReadAllText(IO.Path.Combine(AppDir, $"Database/Answers/sAf{n}b.txt")))
            Assert.InRange(low, 1, 31)
            Assert.InRange(high, low, 31)
        Next
        ' SetAnswers shows the new ranges
        Assert.Equal(File.ReadAllText(IO.Path.Combine(AppDir, "Database/Answers/sAf29b.txt")), PB_Filter_System.My.Forms.SetAnswers.sAF29b.Text)
        Assert.True(PB_Filter_System.My.Settings.FirstRun)
        PB_Filter_System.My.Forms.SetAnswers.Close()
    End Sub
End Class
