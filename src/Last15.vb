Imports System.IO

Public Class Last15
    ''' <summary>
    ''' Reads the drawings file line by line into the shared arrays. Each line holds five two-digit
    ''' numbers at columns 1, 4, 7, 10 and 13, and the bonus at 16.
    ''' </summary>
    Public Sub Last15WithSingles()
        Dim sfilename As String
        Dim l2 As Integer
        sfilename = "PB_Drawings_Compare.txt"
        DbCountl15(sfilename)
        ' Indexed from 1, so the file must hold no more than CountTotal15 lines.
        Dim iData(mdlPublic.CountTotal15) As String
        l2 = 0
        Dim fp, sp, tp, frp, fip As Integer
        Dim fpo, spo, tpo, frpo, fipo As Integer
        ' Each line fills five consecutive slots: line n uses indices 5n-4 to 5n, so the third
        ' line fills 11 to 15.
        fp = 1 : sp = fp + 1 : tp = fp + 2 : frp = fp + 3 : fip = fp + 4
        fpo = 1 : spo = fpo + 1 : tpo = fpo + 2 : frpo = fpo + 3 : fipo = fpo + 4
        Dim pbint As Integer = 1
        ' Nothing is loaded unless CKF exists.
        If File.Exists(CKF) Then
            If Test_Mode = True And BothLastADynamic = False Then
                Using R As New StreamReader(My.Application.Info.DirectoryPath & "/Database/" & "PB_Drawings_Compare.txt")
                    Do While R.Peek >= 0
                        Dim y As Integer = TestModeiCount - 1
                        For x = 1 To y
                            R.ReadLine()
                        Next
                        l2 += 1
                        iData(l2) = R.ReadLine
                        BothLastA(fp) = Mid(iData(l2), 1, 2)
                        fpo = Mid(iData(l2), 1, 2)
                        BothLastA(sp) = Mid(iData(l2), 4, 2)
                        spo = Mid(iData(l2), 4, 2)
                        BothLastA(tp) = Mid(iData(l2), 7, 2)
                        tpo = Mid(iData(l2), 7, 2)
                        BothLastA(frp) = Mid(iData(l2), 10, 2)
                        frpo = Mid(iData(l2), 10, 2)
                        BothLastA(fip) = Mid(iData(l2), 13, 2)
                        fipo = Mid(iData(l2), 13, 2)
                        BothLast_PBA(pbint) = Mid(iData(l2), 16, 2)
                        ' Each number is also split into its first and second digit for the
                        ' FirstLast and SecondLast arrays; "07" gives "0" and "7".
                        FirstLast_PBA(pbint) = Mid(iData(l2), 16, 1)
                        SecondLast_PBA(pbint) = Mid(iData(l2), 17, 1)
                        FirstLastA(fip) = Mid(iData(l2), 13, 1)
                        FirstLastA(frp) = Mid(iData(l2), 10, 1)
                        FirstLastA(tp) = Mid(iData(l2), 7, 1)
                        FirstLastA(sp) = Mid(iData(l2), 4, 1)
                        FirstLastA(fp) = Mid(iData(l2), 1, 1)
                        SecondLastA(fip) = Mid(iData(l2), 14, 1)
                        SecondLastA(frp) = Mid(iData(l2), 11, 1)
                        SecondLastA(tp) = Mid(iData(l2), 8, 1)
                        SecondLastA(sp) = Mid(iData(l2), 5, 1)
                        SecondLastA(fp) = Mid(iData(l2), 2, 1)
                        pbint += 1
                        fp += 5
                        sp += 5
                        tp += 5
                        frp += 5
                        fip += 5
                    Loop
                End Using
            End If
            If Test_Mode = False And BothLastADynamic = False Then
                Using R As New StreamReader(My.Application.Info.DirectoryPath & "/Database/" & "PB_Drawings_Compare.txt")
                    Do While R.Peek >= 0
                        l2 += 1
                        iData(l2) = R.ReadLine
                        BothLastA(fp) = Mid(iData(l2), 1, 2)
                        BothLastA(sp) = Mid(iData(l2), 4, 2)
                        BothLastA(tp) = Mid(iData(l2), 7, 2)
                        BothLastA(frp) = Mid(iData(l2), 10, 2)
                        BothLastA(fip) = Mid(iData(l2), 13, 2)
                        BothLast_PBA(pbint) = Mid(iData(l2), 16, 2)
                        FirstLast_PBA(pbint) = Mid(iData(l2), 16, 1)
                        SecondLast_PBA(pbint) = Mid(iData(l2), 17, 1)
                        FirstLastA(fip) = Mid(iData(l2), 13, 1)
                        FirstLastA(frp) = Mid(iData(l2), 10, 1)
                        FirstLastA(tp) = Mid(iData(l2), 7, 1)
                        FirstLastA(sp) = Mid(iData(l2), 4, 1)
                        FirstLastA(fp) = Mid(iData(l2), 1, 1)
                        SecondLastA(fip) = Mid(iData(l2), 14, 1)
                        SecondLastA(frp) = Mid(iData(l2), 11, 1)
                        SecondLastA(tp) = Mid(iData(l2), 8, 1)
                        SecondLastA(sp) = Mid(iData(l2), 5, 1)
                        SecondLastA(fp) = Mid(iData(l2), 2, 1)
                        pbint += 1
                        fp += 5
                        sp += 5
                        tp += 5
                        frp += 5
                        fip += 5
                    Loop
                End Using
            End If
            If BothLastADynamic = True Then
                ' A value that fails to convert leaves its slot unchanged and reading continues
                ' with the next statement.
                On Error Resume Next
                Using R As New StreamReader(My.Application.Info.DirectoryPath & "/Database/" & "PB_Drawings_Compare.txt")
                    Do While R.Peek >= 0
                        If Test_Mode = True Then
                            Dim y As Integer = TestModeiCount - 1
                            For x = 1 To y
                                R.ReadLine()
                            Next
                        End If
                        l2 += 1
                        iData(l2) = R.ReadLine
                        ' Only BothLastA is filled here, as integers; the digit and bonus arrays
                        ' keep whatever they held before.
                        BothLastA(fp) = Convert.ToInt32(Mid(iData(l2), 1, 2))
                        BothLastA(sp) = Convert.ToInt32(Mid(iData(l2), 4, 2))
                        BothLastA(tp) = Convert.ToInt32(Mid(iData(l2), 7, 2))
                        BothLastA(frp) = Convert.ToInt32(Mid(iData(l2), 10, 2))
                        BothLastA(fip) = Convert.ToInt32(Mid(iData(l2), 13, 2))
                        pbint += 1
                        fp += 5
                        sp += 5
                        tp += 5
                        frp += 5
                        fip += 5
                    Loop
                End Using
                On Error GoTo 0
            End If
        End If
    End Sub

End Class
