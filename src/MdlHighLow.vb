''' <summary>
''' Finds the largest or smallest element of an integer array by seeding each search with the first
''' element.
''' </summary>
Module MdlHighLow

    Public Function FindHigh(ByVal highn() As Integer) As Integer

        ' An empty array fails here with an index error, because element 0 is read before the
        ' loop.
        Dim maxNum As Integer = highn(0)

        For i = 0 To highn.Length - 1
            If highn(i) > maxNum Then
                maxNum = highn(i)
            End If
        Next i

        Return maxNum
    End Function

    Public Function FindLownumber(ByVal lown() As Integer) As Integer

        Dim minNum As Integer = lown(0)

        For i = 0 To lown.Length - 1
            If lown(i) < minNum Then
                minNum = lown(i)
            End If
        Next i

        Return minNum
    End Function

End Module
