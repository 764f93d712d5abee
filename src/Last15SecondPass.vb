Imports System.IO

''' <summary>
''' Last15's pass over PB_Drawings_Compare_Top.txt (the drawings without the latest one) into the
''' _Top arrays. In test mode it is positioned by TestModeiCount_T.
''' </summary>
Public Class Last15SecondPass
    ''' <summary>
    ''' Each line holds five two-digit numbers at columns 1, 4, 7, 10 and 13, and the bonus at 16;
    ''' line n fills BothLastA_Top, FirstLastA_Top and SecondLastA_Top 5n-4 to 5n and
    ''' BothLast_PBA_Top(n).
    ''' </summary>
    Public Sub Last15WithSingles_Second_Pass()
        Dim l2 As Integer = 0
        Dim fp As Integer = 1
        Dim pbint As Integer = 1
        ' Nothing is loaded unless CKFT exists.
        If File.Exists(CKFT) Then
            ' Sized after the count, so iData holds every line.
            DbCountl15Top("PB_Drawings_Compare_Top.txt")
            Dim iData(countTotal15T) As String
            Using R As New StreamReader(CKFT)
                ' In test mode the lines before TestModeiCount_T are skipped once.
                If Test_Mode = True Then
                    For x = 1 To TestModeiCount_T - 1
                        R.ReadLine()
                    Next
                End If
                Do While R.Peek >= 0
                    l2 += 1
                    iData(l2) = R.ReadLine
                    For k As Integer = 0 To 4
                        If BothLastADynamic = True Then
                            ' Only BothLastA_Top is filled here, as integers; a value that does
                            ' not convert leaves its slot unchanged.
                            If IsNumeric(Mid(iData(l2), 3 * k + 1, 2)) Then BothLastA_Top(fp + k) = CInt(Mid(iData(l2), 3 * k + 1, 2))
                        Else
                            BothLastA_Top(fp + k) = Mid(iData(l2), 3 * k + 1, 2)
                            FirstLastA_Top(fp + k) = Mid(iData(l2), 3 * k + 1, 1)
                            SecondLastA_Top(fp + k) = Mid(iData(l2), 3 * k + 2, 1)
                        End If
                    Next
                    If BothLastADynamic = False Then BothLast_PBA_Top(pbint) = Mid(iData(l2), 16, 2)
                    pbint += 1
                    fp += 5
                Loop
            End Using
        End If
    End Sub

End Class
