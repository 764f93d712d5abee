''' <summary>
''' Averages the first size elements; for example {2,3,4} with size 2 gives 2.5.
''' </summary>
Module MdlGetAverage
    Public Function GetAverage(ByVal arr As Integer(), ByVal size As Integer) As Double

        Dim sum As Integer = 0

        For i = 0 To size - 1
            sum += arr(i)
        Next i

        Return sum / size

    End Function
End Module
