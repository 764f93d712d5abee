Imports PB_Filter_System.Filters

''' <summary>
''' Filters 2, 3, 4, 5, 7, 17, 19, 20, 22 and 28 run as the Filters tab runs them: mode box, filter
''' boxes and answer files set, then the start button's handler.
''' </summary>
Public Class FilterTests
    ' Drawings newest first: white balls, then the Powerball.
    Private Shared ReadOnly History As String() = {"12 23 34 45 56 07", "03 14 25 36 47 18", "05 16 27 38 49 20", "06 17 28 39 50 21"}

    ''' <summary>
    ''' Lays out the history, the list and the answer ranges (filter, low, high), checks the
    ''' filters' boxes and starts the chain; normal mode reads Smart_List.txt, test mode
    ''' Smart_List--(Test).txt.
    ''' </summary>
    Private Shared Sub RunChain(list As String(), testMode As Boolean, ParamArray ranges As Integer()())
        WriteData("Database/PB_Drawings_Compare.txt", History)
        WriteData(If(testMode, "Database/Filters/Smart_List--(Test).txt", "Database/Filters/Smart_List.txt"), list)
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/Previous/TestMode/Failed"))
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database/Answers/SAP"))
        For n As Integer = 1 To 3
            DeleteData($"Database/Filters/lotto_filter{n}.txt")
        Next
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        For n As Integer = 1 To 29
            DirectCast(main.Controls.Find($"ChkFilter{n}", True)(0), CheckBox).Checked = False
        Next
        For Each range In ranges
            WriteData($"Database/Answers/sAf{range(0)}.txt", CStr(range(1)))
            WriteData($"Database/Answers/sAf{range(0)}b.txt", CStr(range(2)))
            DirectCast(main.Controls.Find($"ChkFilter{range(0)}", True)(0), CheckBox).Checked = True
        Next
        main.chkBoxTM.Checked = testMode
        main.chkBoxMD.Checked = Not testMode
        PB_Filter_System.My.Settings.AutoRun = False
        FilterNumber = 0
        filterFile = "Smart_List.txt"
        TestModeiCount = 0
        ' The main window loads the last drawings when it starts; test mode reloads them per line.
        Dim last As New Last15()
        last.Last15WithSingles()
        Answering(DialogResult.No, Sub() main.CmdStartm_Click(Nothing, EventArgs.Empty))
    End Sub

    Private Shared Sub AssertKeeps(filter As Integer, low As Integer, high As Integer, keep As String, reject As String)
        RunChain({keep, reject}, False, {filter, low, high})
        Assert.Equal({keep}, ReadData("Database/Filters/lotto_filter1.txt"))
    End Sub

    <Fact>
    Public Sub Filter02KeepsLinesWithoutReversedNumbers()
        ' 31 follows 13 and 43 is the last drawing's 34 reversed: 32 of 34 checks pass.
        AssertKeeps(2, 33, 34, "01 02 03 04 05 06", "13 31 43 50 60 03")
    End Sub
End Class
