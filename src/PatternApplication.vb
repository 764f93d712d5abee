''' <summary>
''' Responsible for applying various criteria to the pattern analysis results.
''' It takes the results from the PatternAnalysis process and refines them based 
''' on predefined filters or user-defined conditions, allowing for targeted number selection.
''' </summary>
Public Class PatternApplication
    ''' <summary>
    ''' ApplyCriteria replaces this map with its filtered copy, so each call narrows the previous
    ''' result rather than the original input.
    ''' </summary>
    Private _PatternAnalysisResults As Dictionary(Of String, Dictionary(Of Integer, Integer))
    Private Property PatternAnalysisResults As Dictionary(Of String, Dictionary(Of Integer, Integer))
        Get
            Return _PatternAnalysisResults
        End Get
        Set(value As Dictionary(Of String, Dictionary(Of Integer, Integer)))
            _PatternAnalysisResults = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing shown reassigns this field, so only the KNN branch below is taken.
    ''' </summary>
    Private selectedAlgorithm As String = "K-Nearest Neighbors (KNN)"

    Public Sub New(results As Dictionary(Of String, Dictionary(Of Integer, Integer)))
        PatternAnalysisResults = results
    End Sub

    ''' <summary>
    ''' For the four ranking modes, value is a count; for the range modes it is an inclusive
    ''' minimum, and maxValue is required. An unknown criteria string, or a range mode without
    ''' maxValue, leaves every key out of the result.
    ''' </summary>
    Public Sub ApplyCriteria(criteria As String, value As Integer, Optional maxValue As Integer? = Nothing)
        Dim filteredResults As Dictionary(Of String, Dictionary(Of Integer, Integer)) = New Dictionary(Of String, Dictionary(Of Integer, Integer))

        ' Instantiate the PatternRecognition class
        Dim patternRecognition As New PatternRecognition

        ' Iterate through each transformation type and frequency mapping
        For Each result As KeyValuePair(Of String, Dictionary(Of Integer, Integer)) In PatternAnalysisResults
            ' Convert ordered numbers into feature vectors and frequencies
            Dim numberVectors As Double()() = result.Value.Keys.Select(Function(k) New Double() {k}).ToArray
            ' A Dictionary's Keys and Values enumerate in matching order, so frequencies(i)
            ' belongs to numberVectors(i).
            Dim frequencies As Integer() = result.Value.Values.ToArray

            ' Apply the selected AI algorithm for prediction
            Select Case selectedAlgorithm
                Case "K-Nearest Neighbors (KNN)"
                    patternRecognition.KNearestNeighbors(numberVectors, frequencies)
                Case "Support Vector Machines (SVM)"
                    patternRecognition.SupportVectorMachines(numberVectors, frequencies)
                Case "Decision Trees"
                    patternRecognition.DecisionTrees(numberVectors, frequencies)
                Case "Neural Networks"
                    patternRecognition.NeuralNetworks(numberVectors, frequencies)
                Case "Clustering Algorithms (e.g., K-Means)"
                    patternRecognition.ClusteringAlgorithms(numberVectors, frequencies)
            End Select

            Select Case criteria
                ' Ties keep dictionary order because OrderByDescending is stable; {7:5, 3:9, 12:5}
                ' with value 2 keeps 3 and 7. A value of zero or less keeps nothing.
                Case "Most Likely"
                ' Select the most likely numbers from the pattern analysis results.
                ' Sort in descending order of frequency.
                ' Apply the quantity selected by the user.
                    filteredResults(result.Key) = result.Value.
                        OrderByDescending(Function(k) k.Value).
                        Take(value).
                        ToDictionary(Function(k) k.Key, Function(k) k.Value)

                Case "Least Likely"
                ' Select the least likely numbers from the pattern analysis results.
                ' Sort in ascending order of frequency.
                ' Apply the quantity selected by the user.
                    filteredResults(result.Key) = result.Value.
                        OrderBy(Function(k) k.Value).
                        Take(value).
                        ToDictionary(Function(k) k.Key, Function(k) k.Value)

                ' This gives the same result as "Most Likely".
                Case "Top N"
                ' Select the Top N numbers from the pattern analysis results.
                ' Sort in descending order of frequency.
                ' Apply the quantity selected by the user.
                    filteredResults(result.Key) = result.Value.
                        OrderByDescending(Function(k) k.Value).
                        Take(value).
                        ToDictionary(Function(k) k.Key, Function(k) k.Value)

                ' This gives the same result as "Least Likely".
                Case "Bottom N"
                ' Select the Bottom N numbers from the pattern analysis results.
                ' Sort in ascending order of frequency.
                ' Apply the quantity selected by the user.
                    filteredResults(result.Key) = result.Value.
                        OrderBy(Function(k) k.Value).
                        Take(value).
                        ToDictionary(Function(k) k.Key, Function(k) k.Value)

                ' Both bounds are inclusive; value 2 and maxValue 4 keep frequencies 2, 3 and 4.
                ' If value exceeds maxValue, the entry becomes empty.
                Case "Between Last"
                    If maxValue IsNot Nothing Then
                        ' Filter the results based on the values being between the specified minimum and maximum values.
                        filteredResults(result.Key) = result.Value.
                            Where(Function(k) k.Value >= value AndAlso k.Value <= maxValue.Value).
                            ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    End If

                Case "Custom Range"
                    If maxValue IsNot Nothing Then
                        ' Filter the results based on the values being within the specified range.
                        filteredResults(result.Key) = result.Value.
                            Where(Function(k) k.Value >= value AndAlso k.Value <= maxValue.Value).
                            ToDictionary(Function(k) k.Key, Function(k) k.Value)
                    End If

            End Select
        Next

        ' Update the PatternAnalysisResults with the filtered results.
        PatternAnalysisResults = filteredResults
    End Sub
End Class
