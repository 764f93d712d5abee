''' <summary>
''' Returns pi as 4 × atan(1), because atan(1) equals a quarter-pi.
''' </summary>
Public Class Getpi
    Public Function GetPi() As Double
        Return 4 * Math.Atan(1) 'tangent
    End Function
End Class
