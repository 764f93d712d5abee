Module NextNumber
    ''' <summary>
    ''' An empty sequence throws at Max.
    ''' </summary>
    Private Function PredictNextNumber(ByVal sequence As List(Of Integer)) As Integer
        Dim countMap As New Dictionary(Of Integer, Integer)
        For Each num As Integer In sequence
            If countMap.ContainsKey(num) Then
                countMap(num) += 1
            Else
                countMap.Add(num, 1)
            End If
        Next

        ' The most frequent number is predicted; a tie goes to the one seen first in the sequence.
        Dim maxCount As Integer = countMap.Values.Max()
        Return sequence.First(Function(n) countMap(n) = maxCount)
    End Function

    Sub Main()
        Dim sequence As New List(Of Integer) From {34, 34, 32, 33, 32, 32, 34, 34, 30, 32, 34}
        Dim nextNumber As Integer = PredictNextNumber(sequence)
        MsgBox(String.Format("The next number is: {0}", nextNumber))
    End Sub
End Module
