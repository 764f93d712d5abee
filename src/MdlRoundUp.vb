Module MdlRoundUp
    ''' <summary>
    ''' Rounds value up (towards positive infinity) at the given number of decimal places.
    ''' </summary>
    Public Function RoundUp(ByVal value As Double, ByVal digits As Integer) As Double
        Dim scale As Double = Math.Pow(10, digits)
        Return Math.Ceiling(value * scale) / scale
    End Function
End Module
