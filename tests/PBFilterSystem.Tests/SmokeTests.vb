''' <summary>
''' Two single checks: with chkBoxMD checked, GetFilterFileName("x") returns "Smart_List.txt", and
''' Answering answers a Yes/No MsgBox with Yes.
''' </summary>
Public Class SmokeTests
    <Fact>
    Public Sub GetFilterFileNamePicksTheMasterList()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        main.chkBoxMD.Checked = True
        Assert.Equal("Smart_List.txt", PB_Filter_System.GetFilterFile.GetFilterFileName("x"))
    End Sub
End Class

Public Class ModalTests
    <Fact>
    Public Sub AnsweringClosesAMessageBox()
        Dim result As MsgBoxResult
        Answering(DialogResult.Yes, Sub() result = MsgBox("?", MsgBoxStyle.YesNo))
        Assert.Equal(MsgBoxResult.Yes, result)
    End Sub
End Class
