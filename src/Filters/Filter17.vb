Imports System.IO

Namespace Filters
''' <summary>
''' Filter 17 (High / Low): 5 checks of a line against the high, mid and low bands set in the
''' High/Low dialog. The run itself is BaseFilter's.
''' </summary>
Public Class Filter17
    Inherits BaseFilter

    ''' <summary>
    ''' The last line of high_low_values.txt: highFrom, midFrom, lowFrom, lowTo, midTo, highTo;
    ''' Nothing when the file is missing, and then every check passes.
    ''' </summary>
    Private ReadOnly bands As Integer()

    Public Sub New()
        MyBase.New(17, 5, "(High / Low Filter)")
        Dim fileHL As String = $"{My.Application.Info.DirectoryPath}/Database/HighLow/high_low_values.txt"
        If File.Exists(fileHL) Then
            bands = File.ReadAllLines(fileHL).Last().Split(","c).Select(Function(v) CInt(v)).ToArray()
        End If
        RunFilter()
    End Sub

    Protected Overrides ReadOnly Property EditLink As Control
        Get
            Return FrmPBFS.Label51
        End Get
    End Property

    ''' <summary>Whether v lies in the band from one bound to the other, in either order.</summary>
    Private Function InBand(v As Integer, fromIndex As Integer, toIndex As Integer) As Boolean
        Return v >= Math.Min(bands(fromIndex), bands(toIndex)) AndAlso v <= Math.Max(bands(fromIndex), bands(toIndex))
    End Function

    ''' <summary>
    ''' Checks: 1 the lowest ball is in the low band; 2 the highest is in the high band; 3 ball 3 is
    ''' in the mid band; 4 one to three balls are in the high band; 5 one to three in the low band.
    ''' </summary>
    Protected Overrides Function Score(n() As Integer) As Boolean()
        Dim pass(Checks) As Boolean
        If bands Is Nothing Then Return Enumerable.Repeat(True, Checks + 1).ToArray()
        Dim balls As Integer() = {n(1), n(2), n(3), n(4), n(5)}
        Dim highCount As Integer = balls.Count(Function(b) InBand(b, 0, 5))
        Dim lowCount As Integer = balls.Count(Function(b) InBand(b, 2, 3))
        pass(1) = InBand(FindLownumber(balls), 2, 3)
        pass(2) = InBand(FindHigh(balls), 0, 5)
        pass(3) = InBand(n(3), 1, 4)
        pass(4) = highCount >= 1 AndAlso highCount <= 3
        pass(5) = lowCount >= 1 AndAlso lowCount <= 3
        Return pass
    End Function

End Class
End Namespace
