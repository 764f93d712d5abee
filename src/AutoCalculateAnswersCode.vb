' Reads the first number from each line of up to 29 input files, Filter1.txt to Filter29.txt under
' Database\Previous\TestMode, ranks those numbers by frequency in several ways, and puts one
' chosen pair per file on the labels of the SetAnswers form. Each Analyze method fills its own
' 29-slot arrays, using slot i-1 for file i, then sets UpdateAnswersAI and calls UpdateAnswers.
' UpdateAnswers picks the matching Handle method, which turns the arrays into the SetAnswersAI and
' SetAnswersbAI strings; it then writes a report under Database\AI and refreshes the labels. The
' arrays live as long as the instance, so a file skipped in a later run keeps the values from an
' earlier run. The pattern path also splits files into 25-number blocks, merges the block counts
' into PatternAnalysisResults, records statistics and opens a visualization dialog; ApplyCriteria
' can then narrow that dictionary.
Option Strict Off
Imports System.IO
Imports System.Text
Imports System.Linq

Public Class AutoCalculateAnswersCode
    ''' <summary>
    ''' Algorithm name read by ApplyCriteria. The constructor sets it, and ApplyCriteria replaces an
    ''' empty value with the KNN name. It is a different field from selectedAlgorithm, which
    ''' SetPatternRecognitionAlgorithm writes.
    ''' </summary>
    Private Property selectedAlgorithm1 As String
    ''' <summary>
    ''' Settings form passed to the constructor. ApplyCriteria filters only when this object, its
    ''' cmbCustomCriteria combo and that combo's selected item are all present.
    ''' </summary>
    Private Property SetAnswersAISettings As SetAnswersAISettings
    ''' <summary>
    ''' Slot i-1 belongs to Filter{i}.txt. AnalyzePattern fills these four arrays from the
    ''' block-change totals, and HandlePatternsOption may overwrite their zeros in place.
    ''' </summary>
    Public Property mostLikelyNumbersPattern As Integer() ' Array to store the most likely numbers based on pattern analysis
    Public Property secondMostLikelyNumbersPattern As Integer() ' Array to store the second most likely numbers based on pattern analysis
    Public Property leastLikelyNumbersPattern As Integer() ' Array to store the least likely numbers based on pattern analysis
    Public Property secondLeastLikelyNumbersPattern As Integer() ' Array to store the second least likely numbers based on pattern analysis
    ''' <summary>
    ''' Keys are block labels such as "Block 1 to 25" plus the key "Changes", each mapped to
    ''' number-to-count totals. AnalyzePattern replaces the whole dictionary with sums across files,
    ''' and ApplyCriteria replaces it with a filtered copy.
    ''' </summary>
    Public Property PatternAnalysisResults As Dictionary(Of String, Dictionary(Of Integer, Integer)) ' Dictionary to store the results of pattern analysis
    ''' <summary>
    ''' Twenty-nine slots, indexes 0 to 28, one per filter file, for the all-rows analysis. A slot
    ''' whose file is missing or unreadable keeps its last value, which starts at 0.
    ''' </summary>
    Dim mostLikelyNumbersAll(28) As Integer
    Dim secondMostLikelyNumbersAll(28) As Integer
    Dim leastLikelyNumbersAll(28) As Integer
    Dim secondLeastLikelyNumbersAll(28) As Integer
    ''' <summary>
    ''' Same layout, filled by AnalyzeLastTwoRows from only the final two parsed numbers of each
    ''' file.
    ''' </summary>
    Dim mostLikelyNumbersLastTwo(28) As Integer
    Dim secondMostLikelyNumbersLastTwo(28) As Integer
    Dim leastLikelyNumbersLastTwo(28) As Integer
    Dim secondLeastLikelyNumbersLastTwo(28) As Integer
    ''' <summary>
    ''' Same layout, filled by AnalyzeBetweenLast from absolute differences between numbers in a
    ''' file, so these hold difference sizes rather than values read from the file.
    ''' </summary>
    Dim mostLikelyNumbersBetweenLast(28) As Integer
    Dim secondMostLikelyNumbersBetweenLast(28) As Integer
    Dim leastLikelyNumbersBetweenLast(28) As Integer
    Dim secondLeastLikelyNumbersBetweenLast(28) As Integer
    ''' <summary>
    ''' Same layout, filled by AnalyzeLeastCommon and AnalyzeMostCommon. No Handle method reads
    ''' these four arrays, so their values reach only the console and the two Results_Analyze*Common
    ''' reports.
    ''' </summary>
    Dim leastCommonNumbers(28) As Integer
    Dim secondLeastCommonNumbers(28) As Integer
    Dim mostCommonNumbers(28) As Integer
    Dim secondMostCommonNumbers(28) As Integer
    ''' <summary>
    ''' Mode key set by each Analyze method just before it calls UpdateAnswers. "All", "LastTwo",
    ''' "Patterns" and "BetweenLast" each select a Handle method; "MostCommon" and "LeastCommon"
    ''' match no case there.
    ''' </summary>
    Dim UpdateAnswersAI As String
    ''' <summary>
    ''' Prefix for the input file names: slot i is read from Filter{i}.txt, with i running from 1 to
    ''' 29.
    ''' </summary>
    Dim filterFileAI As String = "Filter"
    ''' <summary>
    ''' Text for the sAF labels. The array has 30 slots (0 to 29), but the Handle methods and
    ''' UpdateSetAnswersList use only 0 to 28. Integers are assigned into it by implicit conversion,
    ''' which Option Strict Off permits.
    ''' </summary>
    Dim SetAnswersAI(29) As String
    ''' <summary>
    ''' Partner text for the sAF…b labels, filled at the same index as SetAnswersAI in every Handle
    ''' branch.
    ''' </summary>
    Dim SetAnswersbAI(29) As String
    ''' <summary>
    ''' Written by SetPatternRecognitionAlgorithm and read in AutoCalculateAnswersAI. ApplyCriteria
    ''' reads selectedAlgorithm1 instead.
    ''' </summary>
    Dim selectedAlgorithm As String  ' Global variable to store the selected algorithm

    ''' <summary>
    ''' Stores the algorithm name and the settings form, and allocates the four pattern arrays with
    ''' 29 slots each. PatternAnalysisResults starts as a new empty dictionary until AnalyzePattern
    ''' fills it.
    ''' </summary>
    Public Sub New(ByVal results As Dictionary(Of String, Dictionary(Of Integer, Integer)), ByVal algorithm As String, ByVal settings As SetAnswersAISettings)
        selectedAlgorithm1 = algorithm
        Me.SetAnswersAISettings = settings

        mostLikelyNumbersPattern = New Integer(28) {}
        secondMostLikelyNumbersPattern = New Integer(28) {}
        leastLikelyNumbersPattern = New Integer(28) {}
        secondLeastLikelyNumbersPattern = New Integer(28) {}
        PatternAnalysisResults = New Dictionary(Of String, Dictionary(Of Integer, Integer))()
    End Sub

    ''' <summary>
    ''' Rebuilds PatternAnalysisResults from its current rows, applying one rule per call. Each row
    ''' maps a block label to number counts, and the rule keeps a subset of those pairs. An empty
    ''' criteria falls back to "Most Likely". An empty algorithm name falls back to the KNN name,
    ''' and that name stays stored afterwards.
    ''' </summary>
    Public Sub ApplyCriteria(ByVal criteria As String, ByVal value As Integer, Optional ByVal maxValue As Integer? = Nothing)
        Dim dataSet As New Dictionary(Of String, Dictionary(Of Integer, Integer))
        Dim pr As New PatternRecognition()

        If String.IsNullOrEmpty(criteria) Then
            criteria = "Most Likely"
        End If

        If String.IsNullOrEmpty(selectedAlgorithm1) Then
            selectedAlgorithm1 = "K-Nearest Neighbors (KNN)"
        End If

        ' The filter runs only when the settings form has a chosen custom criterion. Rows are
        ' visited in dictionary order, and the "Changes" row is included like any block.
        If SetAnswersAISettings IsNot Nothing AndAlso SetAnswersAISettings.cmbCustomCriteria IsNot Nothing AndAlso SetAnswersAISettings.cmbCustomCriteria.SelectedItem IsNot Nothing Then
            For Each row In PatternAnalysisResults
                ' Shapes the row for the algorithm call: each number becomes a one-feature point
                ' and its count becomes that point's label. Keys and Values enumerate the same
                ' pairs in the same order, so points and labels line up.
                Dim data As Double()() = row.Value.Keys.Select(Function(k) New Double() {k}).ToArray()
                Dim labels As Integer() = row.Value.Values.ToArray()
                Dim predictions As Integer() = New Integer() {}

                ' Apply the selected pattern recognition algorithm
                Select Case selectedAlgorithm1
                    Case "K-Nearest Neighbors (KNN)"
                        pr.KNearestNeighbors(data, labels)
                    Case "Support Vector Machines (SVM)"
                        pr.SupportVectorMachines(data, labels)
                    Case "Decision Trees"
                        pr.DecisionTrees(data, labels)
                    Case "Neural Networks"
                        pr.NeuralNetworks(data, labels)
                    Case "Clustering Algorithms (e.g., K-Means)"
                        pr.ClusteringAlgorithms(data, labels)
                    ' Unknown names run the KNN routine, the same as the default name set above.
                    Case Else
                        pr.KNearestNeighbors(data, labels)
                End Select

                ' Example row {3:5, 8:2, 1:7} with value 2: "Most Likely" keeps {1:7, 3:5} and
                ' "Least Likely" keeps {8:2, 3:5}. "Top N" and unknown names give the first
                ' result, "Bottom N" the second. A value of 0 or less makes Take return an empty
                ' row; a value larger than the row keeps it whole.
                Select Case criteria
                    Case "Most Likely"
                        dataSet(row.Key) = row.Value.OrderByDescending(Function(k) k.Value).Take(value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    Case "Least Likely"
                        dataSet(row.Key) = row.Value.OrderBy(Function(k) k.Value).Take(value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    Case "Top N"
                        dataSet(row.Key) = row.Value.OrderByDescending(Function(k) k.Value).Take(value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    Case "Bottom N"
                        dataSet(row.Key) = row.Value.OrderBy(Function(k) k.Value).Take(value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    Case "Between Last"
                        ' Range rules keep pairs whose count lies between value and maxValue,
                        ' inclusive: value 2 and maxValue 5 keep {3:5, 8:2} from the example row.
                        ' Without maxValue, a message box appears once per row and that row is
                        ' left out of the result.
                        If maxValue.HasValue Then
                            dataSet(row.Key) = row.Value.Where(Function(k) k.Value >= value AndAlso k.Value <= maxValue.Value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                        Else
                            MessageBox.Show("Please specify a maximum value for 'Between Last'.")
                        End If
                    Case "Custom Range"
                        If maxValue.HasValue Then
                            dataSet(row.Key) = row.Value.Where(Function(k) k.Value >= value AndAlso k.Value <= maxValue.Value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                        Else
                            MessageBox.Show("Please specify a maximum value for 'Custom Range'.")
                        End If
                    Case Else
                        dataSet(row.Key) = row.Value.OrderByDescending(Function(k) k.Value).Take(value).ToDictionary(Function(k) k.Key, Function(k) k.Value)
                End Select
            Next
        End If

        ' Assigns even when no filtering ran, so a call without a selected criterion leaves
        ' PatternAnalysisResults empty.
        Me.PatternAnalysisResults = dataSet
    End Sub

    ' Method to set the pattern recognition algorithm
    Public Sub SetPatternRecognitionAlgorithm(algorithm As String)
        ' Changes only selectedAlgorithm; ApplyCriteria keeps using the name stored through the
        ' constructor.
        selectedAlgorithm = algorithm  ' Set the global variable
    End Sub

    ''' <summary>
    ''' Hides the SetAnswers form, then runs the Analyze method chosen by the value of Analyze; an
    ''' unmatched value runs none. Each Analyze method finishes through UpdateAnswers, whose label
    ''' refresh shows the form again.
    ''' </summary>
    Public Sub AutoCalculateAnswersAI()
        SetAnswers.Visible = False
        ' AI functionality: Analyze files and calculate most and least likely next numbers
        Select Case Analyze
            Case "cmbAIAll"
                AnalyzeAllRows()
            Case "cmbAILastTwo"
                AnalyzeLastTwoRows()
            Case "cmbAIPatterns"
                AnalyzePattern()
            Case "cmbAIBetweenLast"
                AnalyzeBetweenLast()
        End Select

        ' Apply the selected pattern recognition algorithm
        Select Case selectedAlgorithm
            Case "K-Nearest Neighbors (KNN)"
            Case "Support Vector Machines (SVM)"
            Case "Decision Trees"
            Case "Neural Networks"
            Case "Clustering Algorithms (e.g., K-Means)"
        End Select
    End Sub


    ''' <summary>
    ''' Returns, in file order, the leading integer of every line that has one. Each line is split
    ''' on single spaces, and leading zeros are trimmed from its first token: "007 12" gives 7. A
    ''' token of only zeros such as "00" trims to an empty string, fails to parse and is logged like
    ''' any other bad line. Lines are streamed, so a missing or locked file raises during the loop,
    ''' and the calling methods catch that.
    ''' </summary>
    Private Function ReadFirstNumberFromFile(filePath As String) As List(Of Integer)
        Dim numberList As New List(Of Integer)()

        For Each line In File.ReadLines(filePath)
            Dim parts As String() = line.Split(" "c)
            Dim firstNumber As Integer

            ' A line that begins with a space, such as " 42", has an empty first token and is
            ' rejected.
            If Integer.TryParse(parts(0).TrimStart("0"c), firstNumber) Then
                numberList.Add(firstNumber)
            Else
                Console.WriteLine($"FormatException: Invalid number format in file {filePath}. Content: {line}")
            End If
        Next

        Return numberList
    End Function

    ''' <summary>
    ''' Single-line form of the same parsing rule. The list holds one element when the first token
    ''' parses and is empty otherwise.
    ''' </summary>
    Private Function ReadFirstNumberFromLine(line As String) As List(Of Integer)
        Dim numberList As New List(Of Integer)()
        Dim parts As String() = line.Split(" "c)
        Dim firstNumber As Integer

        If Integer.TryParse(parts(0).TrimStart("0"c), firstNumber) Then
            numberList.Add(firstNumber)
        Else
            Console.WriteLine($"FormatException: Invalid number format in line: {line}")
        End If

        Return numberList
    End Function

    ''' <summary>
    ''' Keeps at most the final two entries. {4,9,9} becomes {9,9}, which the shared analysis turns
    ''' into (9,0,0,0); arrays shorter than two pass through whole.
    ''' </summary>
    Public Function GetMostAndLeastLikelyNextNumbersLastTwo(numbers As Integer()) As (Integer, Integer, Integer, Integer)
        ' Filter the numbers to use only the last two entries
        Dim lastTwoNumbers As Integer() = numbers.Skip(Math.Max(0, numbers.Length - 2)).ToArray()
        Return GetMostAndLeastLikelyNextNumbers(lastTwoNumbers)
    End Function

    ''' <summary>
    ''' Counts occurrences and returns the two numbers with the highest counts. For {2,9,2,4,9,2}
    ''' the counts are 2:3, 9:2 and 4:1, giving (2,9). A missing position is reported as 0, so an
    ''' empty array gives (0,0) and one distinct value v gives (v,0). Equal counts keep dictionary
    ''' order because OrderByDescending is a stable sort.
    ''' </summary>
    Public Function GetMostCommonNumbers(numbers As Integer()) As (Integer, Integer)
        ' Dictionary to store counts of each number
        Dim numberCounts As New Dictionary(Of Integer, Integer)()

        ' Count occurrences of each number
        For Each num In numbers
            If numberCounts.ContainsKey(num) Then
                numberCounts(num) += 1
            Else
                numberCounts(num) = 1
            End If
        Next

        ' Sort numbers by their occurrence counts in descending order
        Dim sortedCounts = numberCounts.OrderByDescending(Function(pair) pair.Value).ToList()

        ' Retrieve the two most common numbers
        Dim mostCommon As Integer = If(sortedCounts.Count > 0, sortedCounts(0).Key, 0)
        Dim secondMostCommon As Integer = If(sortedCounts.Count > 1, sortedCounts(1).Key, 0)

        ' Return results as a tuple
        Return (mostCommon, secondMostCommon)
    End Function

    ''' <summary>
    ''' Ascending counterpart of GetMostCommonNumbers: the same {2,9,2,4,9,2} gives (4,9), because 4
    ''' occurs once and 9 occurs twice.
    ''' </summary>
    Public Function GetLeastCommonNumbers(numbers As Integer()) As (Integer, Integer)
        ' Dictionary to store counts of each number
        Dim numberCounts As New Dictionary(Of Integer, Integer)()

        ' Count occurrences of each number
        For Each num In numbers
            If numberCounts.ContainsKey(num) Then
                numberCounts(num) += 1
            Else
                numberCounts(num) = 1
            End If
        Next

        ' Sort numbers by their occurrence counts in ascending order
        Dim sortedCounts = numberCounts.OrderBy(Function(pair) pair.Value).ToList()

        ' Retrieve the two least common numbers
        Dim leastCommon As Integer = If(sortedCounts.Count > 0, sortedCounts(0).Key, 0)
        Dim secondLeastCommon As Integer = If(sortedCounts.Count > 1, sortedCounts(1).Key, 0)

        ' Return results as a tuple
        Return (leastCommon, secondLeastCommon)
    End Function

    ''' <summary>
    ''' Converts the sequence into absolute steps between neighbours before the shared ranking:
    ''' {3,8,6} becomes {5,2}. An array of fewer than two numbers has no steps and ranks to
    ''' (0,0,0,0).
    ''' </summary>
    Public Function GetMostAndLeastLikelyNextNumbersBetweenLast(numbers As Integer()) As (Integer, Integer, Integer, Integer)
        ' Calculate the differences between consecutive numbers
        Dim differences As New List(Of Integer)()
        For i As Integer = 1 To numbers.Length - 1
            differences.Add(Math.Abs(numbers(i) - numbers(i - 1)))
        Next

        ' Apply the analysis on the differences
        Return GetMostAndLeastLikelyNextNumbers(differences.ToArray())
    End Function

    ' Method to get detailed pattern analysis results
    Public Function GetPatternAnalysisResults(numbers As Integer()) As Dictionary(Of String, Dictionary(Of Integer, Integer))
        ' Splits the numbers into consecutive blocks of 25 and records the counts of each block
        ' under a label numbered from 1. With 60 numbers the labels are "Block 1 to 25", "Block 26
        ' to 50" and "Block 51 to 60", and the last block holds 10. The "Changes" entry adds, for
        ' each number present in a block after the first, its count minus its count in the
        ' previous block. A number seen 3, 5 and then 1 times accumulates (5-3)+(1-5) = -2. An
        ' empty array returns only an empty "Changes" entry.
        Dim blockResults As New Dictionary(Of String, Dictionary(Of Integer, Integer))()
        Dim cumulativeChanges As New Dictionary(Of Integer, Integer)()

        For i As Integer = 0 To numbers.Length - 1 Step 25
            Dim end_ As Integer = Math.Min(i + 24, numbers.Length - 1)
            Dim block() As Integer = numbers.Skip(i).Take(end_ - i + 1).ToArray()

            ' Calculate counts for this block
            Dim numberCounts As New Dictionary(Of Integer, Integer)()
            For Each num As Integer In block
                If numberCounts.ContainsKey(num) Then
                    numberCounts(num) += 1
                Else
                    numberCounts(num) = 1
                End If
            Next

            blockResults($"Block {i + 1} to {end_ + 1}") = numberCounts

            ' Calculate changes from the previous block
            If i > 0 Then
                ' The previous label is rebuilt from i: for i = 25 it is "Block 1 to 25". This
                ' matches because every block before the last holds exactly 25 numbers.
                Dim previousBlock = blockResults($"Block {i - 24} to {i}")
                For Each numberCount In numberCounts
                    Dim previousCount As Integer = If(previousBlock.ContainsKey(numberCount.Key), previousBlock(numberCount.Key), 0)
                    ' Positive when the number occurs more often than in the previous block,
                    ' negative when less often. A number absent from the current block adds
                    ' nothing for that block.
                    Dim change As Integer = numberCount.Value - previousCount

                    If cumulativeChanges.ContainsKey(numberCount.Key) Then
                        cumulativeChanges(numberCount.Key) += change
                    Else
                        cumulativeChanges(numberCount.Key) = change
                    End If
                Next
            End If
        Next

        ' Kept in the same dictionary as the block counts, so code that sums every entry, such as
        ' AggregatePatternData, adds these signed changes into its totals.
        blockResults("Changes") = cumulativeChanges
        Return blockResults
    End Function

    ''' <summary>
    ''' Overwrites the file. For each entry it writes the key followed by a colon, then lines such
    ''' as "Number: 7, Count/Change: 3", then a blank line. Write errors are not caught here and
    ''' reach the caller.
    ''' </summary>
    Public Sub SavePatternAnalysisResultsToFile(results As Dictionary(Of String, Dictionary(Of Integer, Integer)), filePath As String)
        Using writer As New StreamWriter(filePath)
            For Each blockResult In results
                writer.WriteLine($"{blockResult.Key}:")
                For Each numberCount In blockResult.Value
                    writer.WriteLine($"Number: {numberCount.Key}, Count/Change: {numberCount.Value}")
                Next
                writer.WriteLine()
            Next
        End Using
    End Sub
    ' Method to get detailed pattern analysis results
    Public Function GetDetailedPatternAnalysisResults(numbers As Integer()) As Dictionary(Of String, Dictionary(Of Integer, Integer))
        ' Same block counting and change totals as GetPatternAnalysisResults, giving identical
        ' output for the same input; AnalyzePattern calls the other function.
        Dim blockResults As New Dictionary(Of String, Dictionary(Of Integer, Integer))()
        Dim cumulativeChanges As New Dictionary(Of Integer, Integer)()

        For i As Integer = 0 To numbers.Length - 1 Step 25
            Dim end_ As Integer = Math.Min(i + 24, numbers.Length - 1)
            Dim block() As Integer = numbers.Skip(i).Take(end_ - i + 1).ToArray()

            ' Calculate counts for this block
            Dim numberCounts As New Dictionary(Of Integer, Integer)()
            For Each num As Integer In block
                If numberCounts.ContainsKey(num) Then
                    numberCounts(num) += 1
                Else
                    numberCounts(num) = 1
                End If
            Next

            blockResults($"Block {i + 1} to {end_ + 1}") = numberCounts

            ' Calculate changes from the previous block
            If i > 0 Then
                Dim previousBlock = blockResults($"Block {i - 24} to {i}")
                For Each numberCount In numberCounts
                    Dim previousCount As Integer = If(previousBlock.ContainsKey(numberCount.Key), previousBlock(numberCount.Key), 0)
                    Dim change As Integer = numberCount.Value - previousCount

                    If cumulativeChanges.ContainsKey(numberCount.Key) Then
                        cumulativeChanges(numberCount.Key) += change
                    Else
                        cumulativeChanges(numberCount.Key) = change
                    End If
                Next
            End If
        Next

        blockResults("Changes") = cumulativeChanges
        Return blockResults
    End Function

    ''' <summary>
    ''' Frequency ranking without the distinctness adjustments of GetMostAndLeastLikelyNextNumbers.
    ''' For {4,4,9} the ranking is [4,9] and the result is (4,9,9,4): the least likely pair is just
    ''' the last and next-to-last ranked numbers, so it can repeat the most likely ones. One
    ''' distinct value v gives (v,0,v,0).
    ''' </summary>
    Public Function GetMostAndLeastLikelyNextNumbersPattern(numbers As Integer()) As (Integer, Integer, Integer, Integer)
        ' Initialize a dictionary to count occurrences of each number
        Dim numberCount As New Dictionary(Of Integer, Integer)()

        ' Count the occurrences of each number in the array
        For Each num As Integer In numbers
            If numberCount.ContainsKey(num) Then
                numberCount(num) += 1
            Else
                numberCount(num) = 1
            End If
        Next

        ' Sort the numbers by their occurrence count in descending order
        Dim sortedNumbers = numberCount.OrderByDescending(Function(pair) pair.Value).ToList()

        ' The most likely and second most likely next numbers are those that occur most frequently
        Dim mostLikely As Integer = If(sortedNumbers.Count > 0, sortedNumbers(0).Key, 0)
        Dim secondMostLikely As Integer = If(sortedNumbers.Count > 1, sortedNumbers(1).Key, 0)

        ' The least likely and second least likely next numbers are those that occur least frequently
        Dim leastLikely As Integer = If(sortedNumbers.Count > 0, sortedNumbers.Last().Key, 0)
        Dim secondLeastLikely As Integer = If(sortedNumbers.Count > 1, sortedNumbers(sortedNumbers.Count - 2).Key, 0)

        Return (mostLikely, secondMostLikely, leastLikely, secondLeastLikely)
    End Function

    ''' <summary>
    ''' Returns up to k values from data, nearest to target first, measured by absolute distance.
    ''' With data {10,4,7,12}, k = 2 and target 8, the distances are 2, 4, 1 and 4, so the result is
    ''' [7,10]. Equal distances keep input order. A k of 0 or less gives an empty list, and a k
    ''' larger than the count returns every value, reordered.
    ''' </summary>
    Public Function KNearestNeighbors(data As List(Of Integer), k As Integer, target As Integer) As List(Of Integer)
        Dim distances As New List(Of (Integer, Double))()

        For Each num In data
            Dim distance As Double = Math.Abs(num - target)
            distances.Add((num, distance))
        Next

        distances = distances.OrderBy(Function(x) x.Item2).Take(k).ToList()

        Return distances.Select(Function(x) x.Item1).ToList()
    End Function

    ' Utility function to get most and least likely next numbers
    Public Function GetMostAndLeastLikelyNextNumbers(numbers As Integer()) As (Integer, Integer, Integer, Integer)
        ' Initialize a dictionary to count occurrences of each number
        Dim numberCount As New Dictionary(Of Integer, Integer)()

        ' Count the occurrences of each number in the array
        For Each num As Integer In numbers
            If numberCount.ContainsKey(num) Then
                numberCount(num) += 1
            Else
                numberCount(num) = 1
            End If
        Next

        ' Sort numbers by their occurrence counts in descending order
        Dim sortedCounts = numberCount.OrderByDescending(Function(pair) pair.Value).ToList()

        ' Output or use the counts for debugging
        ' For example, let's print them for now
        Console.WriteLine("Counts:")
        ' Prints the raw counts in dictionary order, before the ranking is used; this output does
        ' not affect the returned tuple.
        For Each pair In numberCount
            Console.WriteLine($"Number: {pair.Key}, Count: {pair.Value}")
        Next

        ' The most likely and second most likely next numbers are those that occur most frequently
        Dim mostLikely As Integer = If(sortedCounts.Count > 0, sortedCounts(0).Key, 0)
        ' sortedCounts lists the distinct numbers from most to least frequent, with ties in
        ' dictionary order because the sort is stable. The first two entries give the most likely
        ' pair and the last two give the least likely pair. Any missing position becomes 0, so
        ' empty input starts as all zeros.
        Dim secondMostLikely As Integer = If(sortedCounts.Count > 1, sortedCounts(1).Key, 0)

        ' The least likely and second least likely next numbers are those that occur least frequently
        Dim leastLikely As Integer = If(sortedCounts.Count > 0, sortedCounts.Last().Key, 0)
        Dim secondLeastLikely As Integer = If(sortedCounts.Count > 1, sortedCounts(sortedCounts.Count - 2).Key, 0)

        ' Adjust if the most likely and least likely numbers are the same and ensure distinct results
        If leastLikely = mostLikely Then
            ' Stops one number from filling both top roles. For {6,6} the ranking is [6]: least
            ' likely starts as 6, equals most likely, and becomes 0 because fewer than three
            ' numbers are ranked. The final result is (6,0,0,0).
            leastLikely = If(sortedCounts.Count > 2, sortedCounts(sortedCounts.Count - 3).Key, 0)
        End If
        ' The second least likely must differ from the other three, or the fourth-from-last entry
        ' is used instead. For {4,4,9}, ranked [4,9], it starts as 4, matches most likely and
        ' becomes 0, giving (4,9,9,0). For {5,5,5,3,3,7,1}, ranked [5,3,7,1], nothing collides and
        ' the result is (5,3,1,7).
        If secondLeastLikely = secondMostLikely OrElse secondLeastLikely = leastLikely OrElse secondLeastLikely = mostLikely Then
            secondLeastLikely = If(sortedCounts.Count > 3, sortedCounts(sortedCounts.Count - 4).Key, 0)
        End If

        ' With fewer than four distinct numbers the fourth value is set to 0 whatever the checks
        ' above chose, so short inputs return 0 in that position.
        If sortedCounts.Count < 4 Then
            secondLeastLikely = 0
        End If

        ' Output or use the most likely and least likely numbers for debugging
        Console.WriteLine($"Most likely: {mostLikely}")
        Console.WriteLine($"Second most likely: {secondMostLikely}")
        Console.WriteLine($"Least likely: {leastLikely}")
        Console.WriteLine($"Second least likely: {secondLeastLikely}")

        Return (mostLikely, secondMostLikely, leastLikely, secondLeastLikely)
    End Function


    ''' <summary>
    ''' Reads each existing filter file, stores its two most frequent leading numbers at slot i-1
    ''' and logs them, then prints all 29 slots. Missing, unreadable or empty files are skipped and
    ''' their slots keep earlier values. "MostCommon" matches no case in UpdateAnswers, so the
    ''' labels are refreshed with whatever SetAnswersAI already holds. The report goes to
    ''' Results_AnalyzeMostCommon.txt.
    ''' </summary>
    Public Sub AnalyzeMostCommon()
        For i As Integer = 1 To 29

            ' The path is built from the application's install folder, not the working directory,
            ' so the inputs depend on where the executable is located.
            Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")


            If Not File.Exists(filePath) Then
                Console.WriteLine($"File: {filePath} does not exist.")
                Continue For
            End If

            Dim numbers As List(Of Integer)
            Try
                numbers = ReadFirstNumberFromFile(filePath)
                ' An empty list means no line parsed. Skipping keeps the slot's previous values
                ' instead of storing (0,0).
                If numbers.Count = 0 Then
                    Console.WriteLine($"No valid numbers read from file: {filePath}")
                    Continue For
                End If
            Catch ex As Exception
                Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                Continue For
            End Try

            ' Call the GetMostCommonNumbers function with the array of numbers
            Dim results = GetMostCommonNumbers(numbers.ToArray())
            mostCommonNumbers(i - 1) = results.Item1
            secondMostCommonNumbers(i - 1) = results.Item2

            Console.WriteLine($"File: {filePath}")
            Console.WriteLine($"Most common number: {results.Item1}")
            Console.WriteLine($"Second most common number: {results.Item2}")
            Console.WriteLine()
        Next

        ' Display the stored results after the loop
        Console.WriteLine("Stored Results for AnalyzeMostCommon:")
        For i As Integer = 0 To 28
            Console.WriteLine($"File: Filter{i + 1}.txt")
            Console.WriteLine($"Most common: {mostCommonNumbers(i)}")
            Console.WriteLine($"Second most common: {secondMostCommonNumbers(i)}")
            Console.WriteLine()
        Next
        UpdateAnswersAI = "MostCommon"
        UpdateAnswers()
        SaveAnalyzeMostCommonResults()
    End Sub
    ''' <summary>
    ''' Same flow as AnalyzeMostCommon but with GetLeastCommonNumbers. The report is
    ''' Results_AnalyzeLeastCommon.txt, and the labels again receive the current SetAnswersAI
    ''' values.
    ''' </summary>
    Public Sub AnalyzeLeastCommon()
        For i As Integer = 1 To 29

            Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")

            If Not File.Exists(filePath) Then
                Console.WriteLine($"File: {filePath} does not exist.")
                Continue For
            End If

            Dim numbers As List(Of Integer)
            Try
                numbers = ReadFirstNumberFromFile(filePath)
                If numbers.Count = 0 Then
                    Console.WriteLine($"No valid numbers read from file: {filePath}")
                    Continue For
                End If
            Catch ex As Exception
                Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                Continue For
            End Try

            ' Call the GetLeastCommonNumbers function with the array of numbers
            Dim results = GetLeastCommonNumbers(numbers.ToArray())
            leastCommonNumbers(i - 1) = results.Item1
            secondLeastCommonNumbers(i - 1) = results.Item2

            Console.WriteLine($"File: {filePath}")
            Console.WriteLine($"Least common number: {results.Item1}")
            Console.WriteLine($"Second least common number: {results.Item2}")
            Console.WriteLine()
        Next

        ' Display the stored results after the loop
        Console.WriteLine("Stored Results for AnalyzeLeastCommon:")
        For i As Integer = 0 To 28
            Console.WriteLine($"File: Filter{i + 1}.txt")
            Console.WriteLine($"Least common: {leastCommonNumbers(i)}")
            Console.WriteLine($"Second least common: {secondLeastCommonNumbers(i)}")
            Console.WriteLine()
        Next
        UpdateAnswersAI = "LeastCommon"
        UpdateAnswers()
        SaveAnalyzeLeastCommonResults()
    End Sub
    ''' <summary>
    ''' Ranks the leading numbers of each whole file with GetMostAndLeastLikelyNextNumbers and
    ''' stores the four results at slot i-1. A file that parses to no numbers is not skipped here
    ''' and stores (0,0,0,0). UpdateAnswers then runs HandleAllOption, which can replace zeros in
    ''' these arrays. The report is written inside UpdateAnswers and again at the end, so the final
    ''' file holds the adjusted values.
    ''' </summary>
    Public Sub AnalyzeAllRows()
        For i As Integer = 1 To 29

            Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")

            If Not File.Exists(filePath) Then
                Console.WriteLine($"File: {filePath} does not exist.")
                Continue For
            End If

            Dim numbers As List(Of Integer)
            Try
                numbers = ReadFirstNumberFromFile(filePath)
            Catch ex As Exception
                Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                Continue For
            End Try

            ' Call the GetMostAndLeastLikelyNextNumbers function with the array of numbers
            Dim results = GetMostAndLeastLikelyNextNumbers(numbers.ToArray())
            mostLikelyNumbersAll(i - 1) = results.Item1
            secondMostLikelyNumbersAll(i - 1) = results.Item2
            leastLikelyNumbersAll(i - 1) = results.Item3
            secondLeastLikelyNumbersAll(i - 1) = results.Item4

            Console.WriteLine($"File: {filePath}")
            Console.WriteLine($"Most likely next number: {results.Item1}")
            Console.WriteLine($"Second most likely next number: {results.Item2}")
            Console.WriteLine($"Least likely next number: {results.Item3}")
            Console.WriteLine($"Second least likely next number: {results.Item4}")
            Console.WriteLine()
        Next

        ' Display the stored results after the loop
        Console.WriteLine("Stored Results for AnalyzeAllRows:")
        For i As Integer = 0 To 28
            Console.WriteLine($"File: Filter{i + 1}.txt")
            Console.WriteLine($"Most likely: {mostLikelyNumbersAll(i)}")
            Console.WriteLine($"Second most likely: {secondMostLikelyNumbersAll(i)}")
            Console.WriteLine($"Least likely: {leastLikelyNumbersAll(i)}")
            Console.WriteLine($"Second least likely: {secondLeastLikelyNumbersAll(i)}")
            Console.WriteLine()
        Next
        UpdateAnswersAI = "All"
        UpdateAnswers()
        SaveAnalyzeAllRowsResults()
    End Sub
    ''' <summary>
    ''' Same per-file flow as AnalyzeAllRows, but it ranks only the last two parsed numbers and
    ''' skips empty files. A file ending in 12, 12 gives (12,0,0,0); one ending in 3, 8 gives
    ''' (3,8,8,0).
    ''' </summary>
    Public Sub AnalyzeLastTwoRows()
        For i As Integer = 1 To 29
            Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")

            If Not File.Exists(filePath) Then
                Console.WriteLine($"File: {filePath} does not exist.")
                Continue For
            End If

            Dim numbers As List(Of Integer)
            Try
                numbers = ReadFirstNumberFromFile(filePath)
                If numbers.Count = 0 Then
                    Console.WriteLine($"No valid numbers read from file: {filePath}")
                    Continue For
                End If
            Catch ex As Exception
                Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                Continue For
            End Try

            ' Use only the last two numbers for analysis
            Dim lastTwoNumbers As List(Of Integer) = numbers.Skip(Math.Max(0, numbers.Count - 2)).ToList()

            ' Analyze the last two numbers
            Dim results = GetMostAndLeastLikelyNextNumbers(lastTwoNumbers.ToArray())
            mostLikelyNumbersLastTwo(i - 1) = results.Item1
            secondMostLikelyNumbersLastTwo(i - 1) = results.Item2
            leastLikelyNumbersLastTwo(i - 1) = results.Item3
            secondLeastLikelyNumbersLastTwo(i - 1) = results.Item4

            Console.WriteLine($"File: {filePath}")
            Console.WriteLine($"Most likely next number (Last Two): {results.Item1}")
            Console.WriteLine($"Second most likely next number (Last Two): {results.Item2}")
            Console.WriteLine($"Least likely next number (Last Two): {results.Item3}")
            Console.WriteLine($"Second least likely next number (Last Two): {results.Item4}")
            Console.WriteLine()
        Next

        ' Display the stored results after the loop
        Console.WriteLine("Stored Results for AnalyzeLastTwoRows:")
        For i As Integer = 0 To 28
            Console.WriteLine($"File: Filter{i + 1}.txt")
            Console.WriteLine($"Most likely (Last Two): {mostLikelyNumbersLastTwo(i)}")
            Console.WriteLine($"Second most likely (Last Two): {secondMostLikelyNumbersLastTwo(i)}")
            Console.WriteLine($"Least likely (Last Two): {leastLikelyNumbersLastTwo(i)}")
            Console.WriteLine($"Second least likely (Last Two): {secondLeastLikelyNumbersLastTwo(i)}")
            Console.WriteLine()
        Next
        UpdateAnswersAI = "LastTwo"
        UpdateAnswers()
        SaveAnalyzeLastTwoResults()
    End Sub

    ''' <summary>
    ''' Runs the block analysis on each filter file and adds the per-label counts of all files into
    ''' cumulativeResults. From each file's "Changes" entry it stores the numbers with the largest
    ''' and smallest total change into the four pattern slots. It then publishes the merged
    ''' dictionary, writes the report and refreshes the labels. After that it appends statistics,
    ''' waits on the visualization dialog and logs frequency notes. If no file yields numbers, the
    ''' aggregated data is empty and the statistics step throws.
    ''' </summary>
    Public Sub AnalyzePattern()
        ' Initialize a dictionary to store cumulative results across all files
        Dim cumulativeResults As New Dictionary(Of String, Dictionary(Of Integer, Integer))()

        For i As Integer = 1 To 29
            Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")

            If Not File.Exists(filePath) Then
                Console.WriteLine($"File: {filePath} does not exist.")
                Continue For
            End If

            Dim numbers As List(Of Integer)
            Try
                numbers = ReadFirstNumberFromFile(filePath)
                If numbers Is Nothing OrElse numbers.Count = 0 Then
                    Console.WriteLine($"No valid numbers read from file: {filePath}")
                    Continue For
                End If
            Catch ex As Exception
                Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                Continue For
            End Try

            ' Call the GetPatternAnalysisResults function with the array of numbers
            Dim detailedPatternAnalysisResults = GetPatternAnalysisResults(numbers.ToArray())
            If detailedPatternAnalysisResults Is Nothing Then
                Console.WriteLine($"No detailed results for file: {filePath}")
                Continue For
            End If

            ' Consolidate the detailed results into cumulativeResults
            For Each blockResult In detailedPatternAnalysisResults
                ' Blocks with the same label from different files are added together, so "Block 1
                ' to 25" ends up counting the first 25 numbers of every file. The "Changes"
                ' entries are summed the same way.
                If Not cumulativeResults.ContainsKey(blockResult.Key) Then
                    cumulativeResults(blockResult.Key) = New Dictionary(Of Integer, Integer)()
                End If

                For Each numberCount In blockResult.Value
                    If cumulativeResults(blockResult.Key).ContainsKey(numberCount.Key) Then
                        cumulativeResults(blockResult.Key)(numberCount.Key) += numberCount.Value
                    Else
                        cumulativeResults(blockResult.Key)(numberCount.Key) = numberCount.Value
                    End If
                Next
            Next

            ' Extract and store the most and least likely numbers from the detailed results
            If detailedPatternAnalysisResults.ContainsKey("Changes") Then
                Dim changes As Dictionary(Of Integer, Integer) = detailedPatternAnalysisResults("Changes")
                If changes IsNot Nothing Then
                    ' Orders the signed changes: highest first for the likely pair, lowest first
                    ' for the unlikely pair. A file of 25 numbers or fewer has an empty "Changes"
                    ' entry, so FirstOrDefault returns a default pair with Key 0 and all four
                    ' slots become 0. With only one changed number, most and least likely are that
                    ' same number and both second places are 0.
                    Dim mostLikely = changes.OrderByDescending(Function(kv) kv.Value).FirstOrDefault()
                    Dim secondMostLikely = changes.OrderByDescending(Function(kv) kv.Value).Skip(1).FirstOrDefault()
                    Dim leastLikely = changes.OrderBy(Function(kv) kv.Value).FirstOrDefault()
                    Dim secondLeastLikely = changes.OrderBy(Function(kv) kv.Value).Skip(1).FirstOrDefault()

                    ' Store the most and least likely numbers
                    mostLikelyNumbersPattern(i - 1) = mostLikely.Key
                    secondMostLikelyNumbersPattern(i - 1) = secondMostLikely.Key
                    leastLikelyNumbersPattern(i - 1) = leastLikely.Key
                    secondLeastLikelyNumbersPattern(i - 1) = secondLeastLikely.Key

                    Console.WriteLine($"File: {filePath}")
                    Console.WriteLine($"Most likely next number (Pattern): {mostLikely.Key}")
                    Console.WriteLine($"Second most likely next number (Pattern): {secondMostLikely.Key}")
                    Console.WriteLine($"Least likely next number (Pattern): {leastLikely.Key}")
                    Console.WriteLine($"Second least likely next number (Pattern): {secondLeastLikely.Key}")
                    Console.WriteLine()
                End If
            End If
        Next

        ' Store the cumulative results in the PatternAnalysisResults property
        PatternAnalysisResults = cumulativeResults

        ' Save cumulative results to a file
        Dim filePathCumulative As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\PatternAnalysisResults.txt")
        ' Overwrites the report before UpdateAnswers runs. The same dictionary is written again at
        ' the end of this method, because nothing in between changes cumulativeResults.
        SavePatternAnalysisResultsToFile(cumulativeResults, filePathCumulative)

        UpdateAnswersAI = "Patterns"
        UpdateAnswers()
        SaveAnalyzePatternsResults()

        ' Aggregate data and perform statistical analysis
        Dim aggregatedData = AggregatePatternData(cumulativeResults)
        Dim statistics = CalculateStatistics(aggregatedData)
        Console.WriteLine($"Mean: {statistics("Mean")}, Median: {statistics("Median")}, Mode: {statistics("Mode")}, Standard Deviation: {statistics("StandardDeviation")}")
        ' The statistics line is appended to PatternStatistics.txt, so each run adds one more
        ' line.
        Dim filePathStatistics As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\PatternStatistics.txt")
        SaveStatisticsToFile(statistics, filePathStatistics)

        ' Visualize the data
        Dim visualizationForm As New VisualizationForm(aggregatedData)
        ' ShowDialog blocks here until the window closes, so the pattern log and the final save
        ' wait for the user.
        visualizationForm.ShowDialog()

        ' Perform advanced pattern analysis
        Dim identifiedPatterns = IdentifyPatterns(aggregatedData)
        For Each pattern In identifiedPatterns
            Console.WriteLine(pattern)
        Next

        SavePatternAnalysisResultsToFile(cumulativeResults, filePathCumulative)
    End Sub

    ''' <summary>
    ''' Adds every inner dictionary into one number-to-total map, block labels and "Changes" alike.
    ''' For {"Block 1 to 25": {7:3}, "Block 26 to 50": {7:5}, "Changes": {7:2}} the result is
    ''' {7:10}.
    ''' </summary>
    Public Function AggregatePatternData(results As Dictionary(Of String, Dictionary(Of Integer, Integer))) As Dictionary(Of Integer, Integer)
        Dim aggregatedData As New Dictionary(Of Integer, Integer)()

        For Each blockResult In results
            For Each numberCount In blockResult.Value
                If aggregatedData.ContainsKey(numberCount.Key) Then
                    aggregatedData(numberCount.Key) += numberCount.Value
                Else
                    aggregatedData(numberCount.Key) = numberCount.Value
                End If
            Next
        Next

        Return aggregatedData
    End Function
    ''' <summary>
    ''' Computes the mean, median, mode and population standard deviation of the map's values, which
    ''' are the totals rather than the numbers. Empty data makes Average and First throw
    ''' InvalidOperationException, so callers must pass at least one entry.
    ''' </summary>
    Public Function CalculateStatistics(data As Dictionary(Of Integer, Integer)) As Dictionary(Of String, Double)
        Dim statistics As New Dictionary(Of String, Double)()
        Dim values As New List(Of Integer)(data.Values)

        ' Calculate mean
        Dim mean As Double = values.Average()

        ' Calculate median
        Dim median As Double
        Dim sortedValues = values.OrderBy(Function(v) v).ToList()
        Dim count As Integer = sortedValues.Count
        ' An even count averages the two middle values: sorted {2,5,7,9} uses indexes 2 and 1,
        ' giving (7+5)/2 = 6. An odd count takes the middle value: {1,3,8} gives 3.
        If count Mod 2 = 0 Then
            median = (sortedValues(count \ 2) + sortedValues((count \ 2) - 1)) / 2.0
        Else
            median = sortedValues(count \ 2)
        End If

        ' Calculate mode
        Dim mode As Integer = values.GroupBy(Function(v) v).OrderByDescending(Function(g) g.Count()).First().Key

        ' Calculate standard deviation
        Dim standardDeviation As Double = Math.Sqrt(values.Average(Function(v) Math.Pow(v - mean, 2)))

        ' Store statistics in dictionary
        statistics("Mean") = mean
        ' The mode is the most repeated total, with ties going to the value seen first, because
        ' GroupBy keeps first-appearance order and the sort is stable. The standard deviation
        ' divides by n: totals {2,4} have mean 3 and deviation 1.
        statistics("Median") = median
        statistics("Mode") = mode
        statistics("StandardDeviation") = standardDeviation

        Return statistics
    End Function

    ''' <summary>
    ''' Prints each number and its total to the console in dictionary order; AnalyzePattern shows
    ''' VisualizationForm instead.
    ''' </summary>
    Public Sub VisualizeData(data As Dictionary(Of Integer, Integer))
        ' Example of visualizing data using Console output
        For Each numberCount In data
            Console.WriteLine($"Number: {numberCount.Key}, Count: {numberCount.Value}")
        Next
    End Sub
    ''' <summary>
    ''' Marks totals above 50 as highly frequent and totals below 10 as less frequent. Totals from
    ''' 10 to 50, inclusive, produce no line.
    ''' </summary>
    Public Function IdentifyPatterns(data As Dictionary(Of Integer, Integer)) As List(Of String)
        Dim patterns As New List(Of String)()

        ' Example of simple pattern detection
        For Each numberCount In data
            If numberCount.Value > 50 Then
                patterns.Add($"Number {numberCount.Key} is highly frequent with {numberCount.Value} occurrences.")
            ElseIf numberCount.Value < 10 Then
                patterns.Add($"Number {numberCount.Key} is less frequent with {numberCount.Value} occurrences.")
            End If
        Next

        Return patterns
    End Function
    ''' <summary>
    ''' Runs AnalyzePattern first, which already saves statistics and shows the visualization once.
    ''' It then repeats the statistics, shows the settings dialog modally and applies the criterion
    ''' read from it. The tuple's second item must have a value, because its Value is read on both
    ''' branches. ApplyCriteria checks the settings object given to the constructor, not this
    ''' dialog. results still points to the unfiltered dictionary, so everything after the filter
    ''' uses unfiltered data, and one call appends two statistics lines.
    ''' </summary>
    Private Sub AnalyzePatternsAndIdentifyTrends()
        AnalyzePattern()
        Dim results As Dictionary(Of String, Dictionary(Of Integer, Integer)) = Me.PatternAnalysisResults
        Dim aggregatedData = AggregatePatternData(results)
        Dim statistics = CalculateStatistics(aggregatedData)
        Console.WriteLine($"Mean: {statistics("Mean")}, Median: {statistics("Median")}, Mode: {statistics("Mode")}, Standard Deviation: {statistics("StandardDeviation")}")
        Dim selectAllAnswersAISettingsForm As New SetAnswersAISettings()
        selectAllAnswersAISettingsForm.ShowDialog()
        ' Retrieve custom criteria and apply to filters
        Dim selectedCriteria = selectAllAnswersAISettingsForm.GetSelectedCustomCriteria()
        If selectedCriteria.Item3.HasValue Then
            ApplyCriteria(selectedCriteria.Item1, selectedCriteria.Item2.Value, selectedCriteria.Item3.Value)
        Else
            ApplyCriteria(selectedCriteria.Item1, selectedCriteria.Item2.Value)
        End If
        ' Save statistics to a file
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\PatternStatistics.txt")
        SaveStatisticsToFile(statistics, filePath)

        ' Visualize the data
        Dim visualizationForm As New VisualizationForm(aggregatedData)
        visualizationForm.ShowDialog()

        ' Perform advanced pattern analysis
        Dim identifiedPatterns = IdentifyPatterns(aggregatedData)
        For Each pattern In identifiedPatterns
            Console.WriteLine(pattern)
        Next

        ' Save cumulative results to a file
        Dim filePathCumulative As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\PatternAnalysisResults.txt")
        SavePatternAnalysisResultsToFile(results, filePathCumulative)
    End Sub

    ''' <summary>
    ''' Opens the file in append mode, creating it if needed, and adds one line. The dictionary must
    ''' hold the four keys that CalculateStatistics writes, or the lookup throws
    ''' KeyNotFoundException.
    ''' </summary>
    Public Sub SaveStatisticsToFile(statistics As Dictionary(Of String, Double), filePath As String)
        Using writer As New StreamWriter(filePath, True)
            writer.WriteLine($"Mean: {statistics("Mean")}, Median: {statistics("Median")}, Mode: {statistics("Mode")}, Standard Deviation: {statistics("StandardDeviation")}")
        End Using
    End Sub

    ''' <summary>
    ''' Processes files 1 to 29 concurrently, since Parallel.For excludes its upper bound of 30, and
    ''' returns only when all iterations have finished. Each iteration reads its own file and writes
    ''' only slot i-1 of the four BetweenLast arrays, so no two iterations write the same slot.
    ''' Their console lines may interleave. Return inside the lambda skips one file, like Continue
    ''' For in the other Analyze methods.
    ''' </summary>
    Public Sub AnalyzeBetweenLast()
        ' Use Parallel.For to process files concurrently
        Dim parallelOptions As New ParallelOptions() With {
        .MaxDegreeOfParallelism = Environment.ProcessorCount
    }
        Parallel.For(1, 30, parallelOptions, Sub(i)
                                                 Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\Previous\TestMode", $"{filterFileAI}{i}.txt")

                                                 If Not File.Exists(filePath) Then
                                                     Console.WriteLine($"File: {filePath} does not exist.")
                                                     Return
                                                 End If

                                                 Dim numbers As List(Of Integer)

                                                 Try
                                                     numbers = ReadFirstNumberFromFile(filePath)
                                                     If numbers.Count = 0 Then
                                                         Console.WriteLine($"No valid numbers read from file: {filePath}")
                                                         Return
                                                     End If
                                                 Catch ex As Exception
                                                     Console.WriteLine($"Exception: An error occurred while reading the file {filePath}. {ex.Message}")
                                                     Return
                                                 End Try

                                                 ' Analyze the pattern or changes between consecutive numbers
                                                 Dim differences As New List(Of Integer)
                                                 ' Takes the absolute difference of every pair of
                                                 ' positions, not just neighbours: {3,8,6} gives
                                                 ' |8-3| = 5, |6-3| = 3 and |6-8| = 2. A file of n
                                                 ' numbers yields n(n-1)/2 differences, 4950 for 100
                                                 ' numbers. A single number yields none, which ranks
                                                 ' to (0,0,0,0).
                                                 For num As Integer = 1 To numbers.Count - 1
                                                     For prevNum As Integer = 0 To num - 1
                                                         Dim difference As Integer = Math.Abs(numbers(num) - numbers(prevNum))
                                                         differences.Add(difference)
                                                     Next
                                                 Next

                                                 ' Call the GetMostAndLeastLikelyNextNumbers function with the array of differences
                                                 Dim results = GetMostAndLeastLikelyNextNumbers(differences.ToArray())
                                                 mostLikelyNumbersBetweenLast(i - 1) = results.Item1
                                                 secondMostLikelyNumbersBetweenLast(i - 1) = results.Item2
                                                 leastLikelyNumbersBetweenLast(i - 1) = results.Item3
                                                 secondLeastLikelyNumbersBetweenLast(i - 1) = results.Item4

                                                 Console.WriteLine($"File: {filePath}")
                                                 Console.WriteLine($"Most likely next number (Between Last): {results.Item1}")
                                                 Console.WriteLine($"Second most likely next number (Between Last): {results.Item2}")
                                                 Console.WriteLine($"Least likely next number (Between Last): {results.Item3}")
                                                 Console.WriteLine($"Second least likely next number (Between Last): {results.Item4}")
                                                 Console.WriteLine()
                                             End Sub)

        ' Display the stored results after the loop
        Console.WriteLine("Stored Results for AnalyzeBetweenLast:")
        For i As Integer = 0 To 28
            Console.WriteLine($"File: Filter{i + 1}.txt")
            Console.WriteLine($"Most likely (Between Last): {mostLikelyNumbersBetweenLast(i)}")
            Console.WriteLine($"Second most likely (Between Last): {secondMostLikelyNumbersBetweenLast(i)}")
            Console.WriteLine($"Least likely (Between Last): {leastLikelyNumbersBetweenLast(i)}")
            Console.WriteLine($"Second least likely (Between Last): {secondLeastLikelyNumbersBetweenLast(i)}")
            Console.WriteLine()
        Next
        UpdateAnswersAI = "BetweenLast"
        UpdateAnswers()
        SaveAnalyzeBetweenLastResults()
    End Sub

    ''' <summary>
    ''' Dispatches on UpdateAnswersAI. The four known modes run their Handle method and rewrite the
    ''' matching report; every mode ends with a label refresh. The Handle methods also refresh the
    ''' labels, so a matched mode refreshes them twice.
    ''' </summary>
    Public Sub UpdateAnswers()
        Console.WriteLine($"UpdateAnswersAI: {UpdateAnswersAI}")
        Select Case UpdateAnswersAI
            Case "All"
                HandleAllOption()
                SaveAnalyzeAllRowsResults()
            Case "LastTwo"
                HandleLastTwoOption()
                SaveAnalyzeLastTwoResults()
            Case "Patterns"
                HandlePatternsOption()
                SaveAnalyzePatternsResults()
            Case "BetweenLast"
                HandleBetweenLastOption()
                SaveAnalyzeBetweenLastResults()
        End Select
        UpdateSetAnswersList()
    End Sub

    ''' <summary>
    ''' Turns the all-rows arrays into 29 label pairs according to the text selected in cmbAIAll; an
    ''' item must be selected, since its ToString is read directly. Best pairs most likely with
    ''' second most likely, Worst pairs least with second least, and Both pairs most with least. For
    ''' slots 1 to 28, a zero first value is replaced by its partner or by 1, and a zero partner by
    ''' 1; these changes are written back into the arrays. Slot 0 keeps its zeros. Each pair is
    ''' stored smaller first.
    ''' </summary>
    Private Sub HandleAllOption()
        If SetAnwersAIOptions.cmbAIAll.SelectedItem.ToString = "Calculate Best Answers" Then
            For i As Integer = 0 To mostLikelyNumbersAll.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersAll(i) = 0 Then
                    mostLikelyNumbersAll(i) = If(secondMostLikelyNumbersAll(i) <> 0, secondMostLikelyNumbersAll(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondMostLikelyNumbersAll(i) = 0 Then
                    secondMostLikelyNumbersAll(i) = 1
                End If

                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersAll(i) <= secondMostLikelyNumbersAll(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersAll(i)
                    SetAnswersbAI(i) = secondMostLikelyNumbersAll(i)
                Else
                    SetAnswersAI(i) = secondMostLikelyNumbersAll(i)
                    SetAnswersbAI(i) = mostLikelyNumbersAll(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIAll.SelectedItem.ToString = "Calculate Worst Answers" Then
            For i As Integer = 0 To leastLikelyNumbersAll.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersAll(i) = 0 Then
                    leastLikelyNumbersAll(i) = If(secondLeastLikelyNumbersAll(i) <> 0, secondLeastLikelyNumbersAll(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondLeastLikelyNumbersAll(i) = 0 Then
                    secondLeastLikelyNumbersAll(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If leastLikelyNumbersAll(i) <= secondLeastLikelyNumbersAll(i) Then
                    SetAnswersAI(i) = leastLikelyNumbersAll(i)
                    SetAnswersbAI(i) = secondLeastLikelyNumbersAll(i)
                Else
                    SetAnswersAI(i) = secondLeastLikelyNumbersAll(i)
                    SetAnswersbAI(i) = leastLikelyNumbersAll(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIAll.SelectedItem.ToString = "Calculate Both Answers" Then
            For i As Integer = 0 To mostLikelyNumbersAll.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersAll(i) = 0 Then
                    mostLikelyNumbersAll(i) = If(leastLikelyNumbersAll(i) <> 0, leastLikelyNumbersAll(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersAll(i) = 0 Then
                    leastLikelyNumbersAll(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersAll(i) <= leastLikelyNumbersAll(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersAll(i)
                    SetAnswersbAI(i) = leastLikelyNumbersAll(i)
                Else
                    SetAnswersAI(i) = leastLikelyNumbersAll(i)
                    SetAnswersbAI(i) = mostLikelyNumbersAll(i)
                End If
            Next
        End If
        ' A selection that matches none of the three texts leaves the strings unchanged, but the
        ' labels are still refreshed with the previous text.
        UpdateSetAnswersList()
    End Sub
    ''' <summary>
    ''' Same rules as HandleAllOption, applied to the last-two arrays and the cmbAILastTwo
    ''' selection. A slot after 0 holding (12,0,0,0) becomes "1" and "12" in Best mode, because the
    ''' zero second value turns into 1 and the smaller value comes first.
    ''' </summary>
    Private Sub HandleLastTwoOption()
        If SetAnwersAIOptions.cmbAILastTwo.SelectedItem.ToString = "Calculate Best Answers" Then
            For i As Integer = 0 To mostLikelyNumbersLastTwo.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersLastTwo(i) = 0 Then
                    mostLikelyNumbersLastTwo(i) = If(secondMostLikelyNumbersLastTwo(i) <> 0, secondMostLikelyNumbersLastTwo(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondMostLikelyNumbersLastTwo(i) = 0 Then
                    secondMostLikelyNumbersLastTwo(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersLastTwo(i) <= secondMostLikelyNumbersLastTwo(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = secondMostLikelyNumbersLastTwo(i)
                Else
                    SetAnswersAI(i) = secondMostLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = mostLikelyNumbersLastTwo(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAILastTwo.SelectedItem.ToString = "Calculate Worst Answers" Then
            For i As Integer = 0 To leastLikelyNumbersLastTwo.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersLastTwo(i) = 0 Then
                    leastLikelyNumbersLastTwo(i) = If(secondLeastLikelyNumbersLastTwo(i) <> 0, secondLeastLikelyNumbersLastTwo(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondLeastLikelyNumbersLastTwo(i) = 0 Then
                    secondLeastLikelyNumbersLastTwo(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If leastLikelyNumbersLastTwo(i) <= secondLeastLikelyNumbersLastTwo(i) Then
                    SetAnswersAI(i) = leastLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = secondLeastLikelyNumbersLastTwo(i)
                Else
                    SetAnswersAI(i) = secondLeastLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = leastLikelyNumbersLastTwo(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAILastTwo.SelectedItem.ToString = "Calculate Both Answers" Then
            For i As Integer = 0 To mostLikelyNumbersLastTwo.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersLastTwo(i) = 0 Then
                    mostLikelyNumbersLastTwo(i) = If(leastLikelyNumbersLastTwo(i) <> 0, leastLikelyNumbersLastTwo(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersLastTwo(i) = 0 Then
                    leastLikelyNumbersLastTwo(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersLastTwo(i) <= leastLikelyNumbersLastTwo(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = leastLikelyNumbersLastTwo(i)
                Else
                    SetAnswersAI(i) = leastLikelyNumbersLastTwo(i)
                    SetAnswersbAI(i) = mostLikelyNumbersLastTwo(i)
                End If
            Next
        End If
        UpdateSetAnswersList()
    End Sub
    ''' <summary>
    ''' Same rules, applied to the four public pattern arrays and the cmbAIPatterns selection.
    ''' Because those arrays are public properties, zero replacements made here are seen by any
    ''' other code reading them from this instance.
    ''' </summary>
    Private Sub HandlePatternsOption()
        If SetAnwersAIOptions.cmbAIPatterns.SelectedItem.ToString = "Calculate Best Answers" Then
            For i As Integer = 0 To mostLikelyNumbersPattern.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersPattern(i) = 0 Then
                    mostLikelyNumbersPattern(i) = If(secondMostLikelyNumbersPattern(i) <> 0, secondMostLikelyNumbersPattern(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondMostLikelyNumbersPattern(i) = 0 Then
                    secondMostLikelyNumbersPattern(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersPattern(i) <= secondMostLikelyNumbersPattern(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = secondMostLikelyNumbersPattern(i)
                Else
                    SetAnswersAI(i) = secondMostLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = mostLikelyNumbersPattern(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIPatterns.SelectedItem.ToString = "Calculate Worst Answers" Then
            For i As Integer = 0 To leastLikelyNumbersPattern.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersPattern(i) = 0 Then
                    leastLikelyNumbersPattern(i) = If(secondLeastLikelyNumbersPattern(i) <> 0, secondLeastLikelyNumbersPattern(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondLeastLikelyNumbersPattern(i) = 0 Then
                    secondLeastLikelyNumbersPattern(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If leastLikelyNumbersPattern(i) <= secondLeastLikelyNumbersPattern(i) Then
                    SetAnswersAI(i) = leastLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = secondLeastLikelyNumbersPattern(i)
                Else
                    SetAnswersAI(i) = secondLeastLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = leastLikelyNumbersPattern(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIPatterns.SelectedItem.ToString = "Calculate Both Answers" Then
            For i As Integer = 0 To mostLikelyNumbersPattern.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersPattern(i) = 0 Then
                    mostLikelyNumbersPattern(i) = If(leastLikelyNumbersPattern(i) <> 0, leastLikelyNumbersPattern(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersPattern(i) = 0 Then
                    leastLikelyNumbersPattern(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersPattern(i) <= leastLikelyNumbersPattern(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = leastLikelyNumbersPattern(i)
                Else
                    SetAnswersAI(i) = leastLikelyNumbersPattern(i)
                    SetAnswersbAI(i) = mostLikelyNumbersPattern(i)
                End If
            Next
        End If
        UpdateSetAnswersList()
    End Sub
    ''' <summary>
    ''' Same rules, applied to the between-last arrays, which hold difference sizes, and to the
    ''' cmbAIBetweenLast selection.
    ''' </summary>
    Private Sub HandleBetweenLastOption()
        If SetAnwersAIOptions.cmbAIBetweenLast.SelectedItem.ToString = "Calculate Best Answers" Then
            For i As Integer = 0 To mostLikelyNumbersBetweenLast.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersBetweenLast(i) = 0 Then
                    mostLikelyNumbersBetweenLast(i) = If(secondMostLikelyNumbersBetweenLast(i) <> 0, secondMostLikelyNumbersBetweenLast(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondMostLikelyNumbersBetweenLast(i) = 0 Then
                    secondMostLikelyNumbersBetweenLast(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersBetweenLast(i) <= secondMostLikelyNumbersBetweenLast(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = secondMostLikelyNumbersBetweenLast(i)
                Else
                    SetAnswersAI(i) = secondMostLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = mostLikelyNumbersBetweenLast(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIBetweenLast.SelectedItem.ToString = "Calculate Worst Answers" Then
            For i As Integer = 0 To leastLikelyNumbersBetweenLast.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersBetweenLast(i) = 0 Then
                    leastLikelyNumbersBetweenLast(i) = If(secondLeastLikelyNumbersBetweenLast(i) <> 0, secondLeastLikelyNumbersBetweenLast(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And secondLeastLikelyNumbersBetweenLast(i) = 0 Then
                    secondLeastLikelyNumbersBetweenLast(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If leastLikelyNumbersBetweenLast(i) <= secondLeastLikelyNumbersBetweenLast(i) Then
                    SetAnswersAI(i) = leastLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = secondLeastLikelyNumbersBetweenLast(i)
                Else
                    SetAnswersAI(i) = secondLeastLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = leastLikelyNumbersBetweenLast(i)
                End If
            Next
        ElseIf SetAnwersAIOptions.cmbAIBetweenLast.SelectedItem.ToString = "Calculate Both Answers" Then
            For i As Integer = 0 To mostLikelyNumbersBetweenLast.Length - 1
                ' Check if the most likely number is 0 for any index beyond the first
                If i > 0 And mostLikelyNumbersBetweenLast(i) = 0 Then
                    mostLikelyNumbersBetweenLast(i) = If(leastLikelyNumbersBetweenLast(i) <> 0, leastLikelyNumbersBetweenLast(i), 1)
                End If
                ' Check if the second most likely number is 0 for any index beyond the first
                If i > 0 And leastLikelyNumbersBetweenLast(i) = 0 Then
                    leastLikelyNumbersBetweenLast(i) = 1
                End If
                ' Swap if the second most likely number is less than the most likely number
                If mostLikelyNumbersBetweenLast(i) <= leastLikelyNumbersBetweenLast(i) Then
                    SetAnswersAI(i) = mostLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = leastLikelyNumbersBetweenLast(i)
                Else
                    SetAnswersAI(i) = leastLikelyNumbersBetweenLast(i)
                    SetAnswersbAI(i) = mostLikelyNumbersBetweenLast(i)
                End If
            Next
        End If
        UpdateSetAnswersList()
    End Sub

    ''' <summary>
    ''' Writes SetAnswersAI(i) and SetAnswersbAI(i) to the labels named sAF{i+1} and sAF{i+1}b for i
    ''' from 0 to 28. Controls.Find with True also searches nested containers of the SetAnswers
    ''' form. It then switches tabPBFS to index 4 and shows the form. A null array is recreated with
    ''' 29 empty slots.
    ''' </summary>
    Public Sub UpdateSetAnswersList()
        ' Ensure SetAnswersAI and SetAnswersbAI arrays are not null
        If SetAnswersAI Is Nothing Then
            SetAnswersAI = New String(28) {}
        End If
        If SetAnswersbAI Is Nothing Then
            SetAnswersbAI = New String(28) {}
        End If
        ' Ensure that the form instance is initialized
        If My.Forms.m_SetAnswers Is Nothing Then
            ' A new SetAnswers instance is assigned only when none exists yet; otherwise the
            ' existing form is reused and its labels are overwritten.
            My.Forms.SetAnswers = New SetAnswers()
        End If
        ' Clear existing text
        For i As Integer = 0 To 28
            ' The first pass blanks both labels of every slot, so a label whose slot holds Nothing
            ' ends up empty instead of showing text from an earlier run.
            Dim lblName As Control = My.Forms.SetAnswers.Controls.Find($"sAF{i + 1}", True).FirstOrDefault()
            Dim lblNameb As Control = My.Forms.SetAnswers.Controls.Find($"sAF{i + 1}b", True).FirstOrDefault()

            If lblName IsNot Nothing Then lblName.Text = ""
            lblNameb.Text = ""
        Next
        Try
            ' Update labels
            For i As Integer = 0 To 28
                Dim lblName As Control = My.Forms.SetAnswers.Controls.Find($"sAF{i + 1}", True).FirstOrDefault()
                Dim lblNameb As Control = My.Forms.SetAnswers.Controls.Find($"sAF{i + 1}b", True).FirstOrDefault()

                ' The b label is written only when the matching sAF label exists. Text comes from
                ' slot i, so label sAF1 shows slot 0.
                If lblName IsNot Nothing Then
                    lblName.Text = SetAnswersAI(i)
                    lblNameb.Text = SetAnswersbAI(i)
                End If
            Next

            iTab = FrmPBFS.tabPBFS.TabPages.Count
            FrmPBFS.tabPBFS.SelectedIndex = 4
            SetAnswers.Show()
        Catch ex As Exception
            ' Errors in the fill pass or the tab switch are logged and not rethrown, so the
            ' calling Handle or Analyze method carries on.
            Console.WriteLine($"Exception: An error occurred while updating SetAnswersList. {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Shared helper that puts the same text on both labels of one 1-based slot, for example sAF3
    ''' and sAF3b for index 3. Controls(name) looks only among the form's direct children, unlike
    ''' the Controls.Find search in UpdateSetAnswersList.
    ''' </summary>
    Public Shared Sub UpdateSetAnswersText(index As Integer, value As String)
        ' Identify the text boxes by name
        Dim sAFIdentifier As String = $"sAF{index}"
        Dim sAFbIdentifier As String = $"sAF{index}b"

        ' Here we directly set the text of the UI component associated with index
        SetAnswers.Controls(sAFIdentifier).Text = value
        SetAnswers.Controls(sAFbIdentifier).Text = value
    End Sub

    ''' <summary>
    ''' Replaces the whole file with the given text. Any failure, including a missing Database\AI
    ''' folder, is logged and swallowed so the analysis continues.
    ''' </summary>
    Public Sub SaveResultsToFile(results As String, filePath As String)
        Try
            File.WriteAllText(filePath, results)
            Console.WriteLine($"Results successfully saved to {filePath}")
        Catch ex As Exception
            Console.WriteLine($"Error: Unable to save results to file. {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current all-rows arrays, including zero replacements made by HandleAllOption, as
    ''' 29 five-line records separated by blank lines.
    ''' </summary>
    Public Sub SaveAnalyzeAllRowsResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzeAllRows.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzeAllRows:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Most likely: {mostLikelyNumbersAll(i)}")
            results.AppendLine($"Second most likely: {secondMostLikelyNumbersAll(i)}")
            results.AppendLine($"Least likely: {leastLikelyNumbersAll(i)}")
            results.AppendLine($"Second least likely: {secondLeastLikelyNumbersAll(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub

    ''' <summary>
    ''' Same record layout for the last-two arrays, written to Results_AnalyzeLastTwo.txt.
    ''' </summary>
    Public Sub SaveAnalyzeLastTwoResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzeLastTwo.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzeLastTwo:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Most likely: {mostLikelyNumbersLastTwo(i)}")
            results.AppendLine($"Second most likely: {secondMostLikelyNumbersLastTwo(i)}")
            results.AppendLine($"Least likely: {leastLikelyNumbersLastTwo(i)}")
            results.AppendLine($"Second least likely: {secondLeastLikelyNumbersLastTwo(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub

    ''' <summary>
    ''' Same layout for the four pattern arrays. Slots of files skipped in this run still show their
    ''' earlier values.
    ''' </summary>
    Public Sub SaveAnalyzePatternsResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzePatterns.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzePatterns:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Most likely: {mostLikelyNumbersPattern(i)}")
            results.AppendLine($"Second most likely: {secondMostLikelyNumbersPattern(i)}")
            results.AppendLine($"Least likely: {leastLikelyNumbersPattern(i)}")
            results.AppendLine($"Second least likely: {secondLeastLikelyNumbersPattern(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub
    ''' <summary>
    ''' Same layout for the between-last arrays, whose values are difference sizes rather than
    ''' values from the files.
    ''' </summary>
    Public Sub SaveAnalyzeBetweenLastResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzeBetweenLast.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzeBetweenLast:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Most likely: {mostLikelyNumbersBetweenLast(i)}")
            results.AppendLine($"Second most likely: {secondMostLikelyNumbersBetweenLast(i)}")
            results.AppendLine($"Least likely: {leastLikelyNumbersBetweenLast(i)}")
            results.AppendLine($"Second least likely: {secondLeastLikelyNumbersBetweenLast(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub

    ''' <summary>
    ''' Three-line records holding the file name, the most common value and the second most common
    ''' value, written from the arrays filled by AnalyzeMostCommon.
    ''' </summary>
    Public Sub SaveAnalyzeMostCommonResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzeMostCommon.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzeMostCommon:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Most common: {mostCommonNumbers(i)}")
            results.AppendLine($"Second most common: {secondMostCommonNumbers(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub
    ''' <summary>
    ''' Least-common counterpart of SaveAnalyzeMostCommonResults, reading the arrays filled by
    ''' AnalyzeLeastCommon.
    ''' </summary>
    Public Sub SaveAnalyzeLeastCommonResults()
        Dim filePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Database\AI\Results_AnalyzeLeastCommon.txt")
        Dim results As New StringBuilder()

        results.AppendLine("Stored Results for AnalyzeLeastCommon:")
        For i As Integer = 0 To 28
            results.AppendLine($"File: Filter{i + 1}.txt")
            results.AppendLine($"Least common: {leastCommonNumbers(i)}")
            results.AppendLine($"Second least common: {secondLeastCommonNumbers(i)}")
            results.AppendLine()
        Next

        SaveResultsToFile(results.ToString(), filePath)
    End Sub
End Class
