Module MdlRand
    Private ReadOnly generator As New Random()

    ''' <summary>
    ''' A random whole number from low to high, both included.
    ''' </summary>
    Public Function Rand(ByVal low As Integer, ByVal high As Integer) As Integer
        Return generator.Next(low, high + 1)
    End Function
End Module
