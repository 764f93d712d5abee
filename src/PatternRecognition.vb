''' <summary>
''' The recognition algorithms that SetAnwersAIOptions offers. Each takes one feature vector per
''' row (data) with its known label (a count) and returns one prediction per row: a label learnt
''' from the other rows, or for k-means the index of the row's cluster.
''' </summary>
Public Class PatternRecognition

    ' Euclidean distance between two feature vectors
    Private Function Distance(a As Double(), b As Double()) As Double
        Return Math.Sqrt(a.Select(Function(v, i) (v - b(i)) ^ 2).Sum())
    End Function

    ' Scales every feature to 0..1 so no feature outweighs another
    Private Function Scale(data As Double()()) As Double()()
        Dim width As Integer = data(0).Length
        Dim mins = Enumerable.Range(0, width).Select(Function(j) data.Min(Function(r) r(j))).ToArray()
        Dim maxs = Enumerable.Range(0, width).Select(Function(j) data.Max(Function(r) r(j))).ToArray()
        Return data.Select(Function(r) r.Select(Function(v, j) If(maxs(j) = mins(j), 0.0, (v - mins(j)) / (maxs(j) - mins(j)))).ToArray()).ToArray()
    End Function

    ''' <summary>
    ''' Each row takes the most common label of its 3 nearest other rows (itself when alone).
    ''' </summary>
    Public Function KNearestNeighbors(data As Double()(), labels As Integer()) As Integer()
        Dim k As Integer = 3
        Dim predictions(data.Length - 1) As Integer
        For i As Integer = 0 To data.Length - 1
            Dim row As Integer = i
            Dim nearest = Enumerable.Range(0, data.Length).Where(Function(j) j <> row OrElse data.Length = 1).
                OrderBy(Function(j) Distance(data(row), data(j))).Take(k)
            predictions(i) = nearest.GroupBy(Function(j) labels(j)).OrderByDescending(Function(g) g.Count()).First().Key
        Next
        Return predictions
    End Function

    ''' <summary>
    ''' Linear support vector machines, one against the rest per label, trained by sub-gradient
    ''' descent on the hinge loss; each row takes the label whose machine scores it highest.
    ''' </summary>
    Public Function SupportVectorMachines(data As Double()(), labels As Integer()) As Integer()
        If data.Length = 0 Then Return New Integer() {} ' an empty block (no changes) has nothing to learn
        Dim x = Scale(data)
        Dim classes = labels.Distinct().ToArray()
        Dim weights(classes.Length - 1)() As Double
        Dim bias(classes.Length - 1) As Double
        Dim lambda As Double = 0.01
        Dim rate As Double = 0.05
        Dim score = Function(w As Double(), b As Double, r As Double()) r.Select(Function(v, j) v * w(j)).Sum() + b
        For c As Integer = 0 To classes.Length - 1
            Dim w(x(0).Length - 1) As Double
            For epoch As Integer = 1 To 300
                For i As Integer = 0 To x.Length - 1
                    Dim y As Double = If(labels(i) = classes(c), 1.0, -1.0)
                    Dim margin As Double = y * score(w, bias(c), x(i))
                    For j As Integer = 0 To w.Length - 1
                        w(j) -= rate * (lambda * w(j) - If(margin < 1, y * x(i)(j), 0))
                    Next
                    If margin < 1 Then bias(c) += rate * y
                Next
            Next
            weights(c) = w
        Next
        Return x.Select(Function(r) classes(Enumerable.Range(0, classes.Length).
            OrderByDescending(Function(c) score(weights(c), bias(c), r)).First())).ToArray()
    End Function

    ''' <summary>
    ''' A classification tree: each node splits on the feature and threshold that leave the
    ''' purest halves (Gini), to a depth of 4; a leaf predicts its most common label.
    ''' </summary>
    Public Function DecisionTrees(data As Double()(), labels As Integer()) As Integer()
        If data.Length = 0 Then Return New Integer() {} ' an empty block (no changes) has nothing to learn
        Dim predictions(data.Length - 1) As Integer
        GrowTree(data, labels, Enumerable.Range(0, data.Length).ToList(), 4, predictions)
        Return predictions
    End Function

    Private Sub GrowTree(data As Double()(), labels As Integer(), rows As List(Of Integer), depth As Integer, predictions As Integer())
        Dim gini = Function(part As IEnumerable(Of Integer)) 1 - part.GroupBy(Function(r) labels(r)).Sum(Function(g) (g.Count() / part.Count()) ^ 2)
        Dim bestLeft As List(Of Integer) = Nothing
        Dim bestRight As List(Of Integer) = Nothing
        Dim bestScore As Double = gini(rows)
        If depth > 0 Then
            For f As Integer = 0 To data(0).Length - 1
                Dim feature As Integer = f
                For Each threshold In rows.Select(Function(r) data(r)(feature)).Distinct()
                    Dim left = rows.Where(Function(r) data(r)(feature) <= threshold).ToList()
                    Dim right = rows.Where(Function(r) data(r)(feature) > threshold).ToList()
                    If left.Count = 0 OrElse right.Count = 0 Then Continue For
                    Dim score As Double = (left.Count * gini(left) + right.Count * gini(right)) / rows.Count
                    If score < bestScore Then
                        bestScore = score
                        bestLeft = left
                        bestRight = right
                    End If
                Next
            Next
        End If
        If bestLeft Is Nothing Then
            ' A leaf: every row in it gets the leaf's most common label
            Dim leafLabel As Integer = rows.GroupBy(Function(r) labels(r)).OrderByDescending(Function(g) g.Count()).First().Key
            For Each r In rows
                predictions(r) = leafLabel
            Next
        Else
            GrowTree(data, labels, bestLeft, depth - 1, predictions)
            GrowTree(data, labels, bestRight, depth - 1, predictions)
        End If
    End Sub

    ''' <summary>
    ''' A network with one hidden layer of 8 sigmoid units and a softmax output per label,
    ''' trained by back-propagation; each row takes the label with the highest output.
    ''' </summary>
    Public Function NeuralNetworks(data As Double()(), labels As Integer()) As Integer()
        If data.Length = 0 Then Return New Integer() {} ' an empty block (no changes) has nothing to learn
        Dim x = Scale(data)
        Dim classes = labels.Distinct().ToArray()
        Dim inputs As Integer = x(0).Length
        Dim hidden As Integer = 8
        Dim rnd As New Random(1)
        ' Weights of each unit; the last one is its bias
        Dim w1 = Enumerable.Range(0, hidden).Select(Function(h) Enumerable.Range(0, inputs + 1).Select(Function(j) rnd.NextDouble() * 2 - 1).ToArray()).ToArray()
        Dim w2 = Enumerable.Range(0, classes.Length).Select(Function(c) Enumerable.Range(0, hidden + 1).Select(Function(j) rnd.NextDouble() * 2 - 1).ToArray()).ToArray()
        Dim forward = Function(r As Double()) w1.Select(Function(w) 1 / (1 + Math.Exp(-(r.Select(Function(v, j) v * w(j)).Sum() + w(inputs))))).ToArray()
        Dim output = Function(h As Double())
                         Dim z = w2.Select(Function(w) Math.Exp(h.Select(Function(v, j) v * w(j)).Sum() + w(hidden))).ToArray()
                         Return z.Select(Function(v) v / z.Sum()).ToArray()
                     End Function
        Dim rate As Double = 0.5
        For epoch As Integer = 1 To 300
            For i As Integer = 0 To x.Length - 1
                Dim h = forward(x(i))
                Dim o = output(h)
                ' Error of each output against the row's label (softmax with cross-entropy)
                Dim row As Integer = i
                Dim err = o.Select(Function(v, c) v - If(classes(c) = labels(row), 1.0, 0.0)).ToArray()
                For u As Integer = 0 To hidden - 1
                    Dim unit As Integer = u
                    Dim grad As Double = Enumerable.Range(0, classes.Length).Sum(Function(c) err(c) * w2(c)(unit)) * h(u) * (1 - h(u))
                    For j As Integer = 0 To inputs - 1
                        w1(u)(j) -= rate * grad * x(i)(j)
                    Next
                    w1(u)(inputs) -= rate * grad
                Next
                For c As Integer = 0 To classes.Length - 1
                    For u As Integer = 0 To hidden - 1
                        w2(c)(u) -= rate * err(c) * h(u)
                    Next
                    w2(c)(hidden) -= rate * err(c)
                Next
            Next
        Next
        Return x.Select(Function(r)
                            Dim o = output(forward(r))
                            Return classes(Array.IndexOf(o, o.Max()))
                        End Function).ToArray()
    End Function

    ''' <summary>
    ''' K-means with up to 3 clusters seeded on rows spread through the data; the labels are not
    ''' used. Returns each row's cluster index.
    ''' </summary>
    Public Function ClusteringAlgorithms(data As Double()(), labels As Integer()) As Integer()
        Dim k As Integer = Math.Min(3, data.Length)
        Dim centroids = Enumerable.Range(0, k).Select(Function(c) data(c * (data.Length - 1) \ Math.Max(1, k - 1)).ToArray()).ToArray()
        Dim clusters(data.Length - 1) As Integer
        For iteration As Integer = 1 To 100
            Dim changed As Boolean = False
            For i As Integer = 0 To data.Length - 1
                Dim row As Integer = i
                Dim nearest As Integer = Enumerable.Range(0, k).OrderBy(Function(c) Distance(data(row), centroids(c))).First()
                If nearest <> clusters(i) Then changed = True
                clusters(i) = nearest
            Next
            ' Each centroid moves to the mean of its rows
            For c As Integer = 0 To k - 1
                Dim cluster As Integer = c
                Dim members = Enumerable.Range(0, data.Length).Where(Function(i) clusters(i) = cluster).ToList()
                If members.Count > 0 Then centroids(c) = Enumerable.Range(0, data(0).Length).Select(Function(j) members.Average(Function(i) data(i)(j))).ToArray()
            Next
            If Not changed AndAlso iteration > 1 Then Exit For
        Next
        Return clusters
    End Function
End Class
