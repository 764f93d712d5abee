''' <summary>
''' Fills the grid on the BetweenLastSetAnswers form with 58 columns, set out as 29 Answer/Between
''' pairs with one pair per filter. It then adds 11 rows, read from indexes 1 through 11 of the
''' numbered y and astbds arrays. The columns must be set up first because each row is a 58-value
''' string array placed into them by position. The grid goes to SetDataGridViewStyles only after all
''' rows are added.
''' </summary>
Public Class BetweenLastSetAnswers
    Sub bw()
        ' dvg and frmBetweenLastSetAnswers.dgvBLSA, which the later lines use directly, are the
        ' same control.
        Dim dvg As DataGridView = frmBetweenLastSetAnswers.dgvBLSA

        dvg.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ' ColumnCount must be set before the Columns(n) lines, which need each index to exist
        ' already. Even indexes hold a filter's answer and odd indexes its Between value, so
        ' column 2k belongs to Filter k+1; for example column 10 is Filter 6.
        dvg.ColumnCount = 58
        dvg.Columns(0).Name = "Answer: (Filter 1)"
        dvg.Columns(1).Name = "Between:"
        dvg.Columns(2).Name = "Answer: (Filter 2)"
        dvg.Columns(3).Name = "Between:"
        dvg.Columns(4).Name = "Answer: (Filter 3)"
        dvg.Columns(5).Name = "Between:"
        dvg.Columns(6).Name = "Answer: (Filter 4)"
        dvg.Columns(7).Name = "Between:"
        dvg.Columns(8).Name = "Answer: (Filter 5)"
        dvg.Columns(9).Name = "Between:"
        dvg.Columns(10).Name = "Answer: (Filter 6)"
        dvg.Columns(11).Name = "Between:"
        dvg.Columns(12).Name = "Answer: (Filter 7)"
        dvg.Columns(13).Name = "Between:"
        dvg.Columns(14).Name = "Answer: (Filter 8)"
        dvg.Columns(15).Name = "Between:"
        dvg.Columns(16).Name = "Answer: (Filter 9)"
        dvg.Columns(17).Name = "Between:"
        dvg.Columns(18).Name = "Answer: (Filter 10)"
        dvg.Columns(19).Name = "Between:"
        dvg.Columns(20).Name = "Answer: (Filter 11)"
        dvg.Columns(21).Name = "Between:"
        dvg.Columns(22).Name = "Answer: (Filter 12)"
        dvg.Columns(23).Name = "Between:"
        dvg.Columns(24).Name = "Answer: (Filter 13)"
        dvg.Columns(25).Name = "Between:"
        dvg.Columns(26).Name = "Answer: (Filter 14)"
        dvg.Columns(27).Name = "Between:"
        dvg.Columns(28).Name = "Answer: (Filter 15)"
        dvg.Columns(29).Name = "Between:"
        dvg.Columns(30).Name = "Answer: (Filter 16)"
        dvg.Columns(31).Name = "Between:"
        dvg.Columns(32).Name = "Answer: (Filter 17)"
        dvg.Columns(33).Name = "Between:"
        dvg.Columns(34).Name = "Answer: (Filter 18)"
        dvg.Columns(35).Name = "Between:"
        dvg.Columns(36).Name = "Answer: (Filter 19)"
        dvg.Columns(37).Name = "Between:"
        dvg.Columns(38).Name = "Answer: (Filter 20)"
        dvg.Columns(39).Name = "Between:"
        dvg.Columns(40).Name = "Answer: (Filter 21)"
        dvg.Columns(41).Name = "Between:"
        dvg.Columns(42).Name = "Answer: (Filter 22)"
        dvg.Columns(43).Name = "Between:"
        dvg.Columns(44).Name = "Answer: (Filter 23)"
        dvg.Columns(45).Name = "Between:"
        dvg.Columns(46).Name = "Answer: (Filter 24)"
        dvg.Columns(47).Name = "Between:"
        dvg.Columns(48).Name = "Answer: (Filter 25)"
        dvg.Columns(49).Name = "Between:"
        dvg.Columns(50).Name = "Answer: (Filter 26)"
        dvg.Columns(51).Name = "Between:"
        dvg.Columns(52).Name = "Answer: (Filter 27)"
        dvg.Columns(53).Name = "Between:"
        dvg.Columns(54).Name = "Answer: (Filter 28)"
        dvg.Columns(55).Name = "Between:"
        dvg.Columns(56).Name = "Answer: (Filter 29)"
        dvg.Columns(57).Name = "Between:"

        ' x is not declared in this method. The test comes after the body, so x runs 1 through 11
        ' and adds 11 rows. Index 0 of the arrays is never read, and each array needs at least 12
        ' elements. Existing rows are not cleared, so each call adds 11 more.
        x = 1
        Do
            ' Values are placed by position: y12(x) lands in column 22, Answer (Filter 12), and
            ' astbds12(x) lands in column 23.
            Dim row = New String() {y1(x), astbds1(x), y2(x), astbds2(x), y3(x), astbds3(x), y4(x), astbds4(x), y5(x), astbds5(x), y6(x), astbds6(x), y7(x), astbds7(x), y8(x), astbds8(x), y9(x), astbds9(x), y10(x), astbds10(x), y11(x), astbds11(x), y12(x), astbds12(x), y13(x), astbds13(x), y14(x), astbds14(x), y15(x), astbds15(x), y16(x), astbds16(x), y17(x), astbds17(x), y18(x), astbds18(x), y19(x), astbds19(x), y20(x), astbds20(x), y21(x), astbds21(x), y22(x), astbds22(x), y23(x), astbds23(x), y24(x), astbds24(x), y25(x), astbds25(x), y26(x), astbds26(x), y27(x), astbds27(x), y28(x), astbds28(x), y29(x), astbds29(x)}
            frmBetweenLastSetAnswers.dgvBLSA.Rows.Add(row)
            x += 1

        Loop Until x > 11

        SetDataGridViewStyles(frmBetweenLastSetAnswers.dgvBLSA)

    End Sub
End Class
