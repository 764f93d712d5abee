Imports System.Globalization
Imports ServiceStandIn

''' <summary>
''' The jobs that read the outside services (Refresh, Update Database, filter 25's hot/cold numbers,
''' the internet check), each against the service stand-in started here on its own port.
''' </summary>
Public Class ServiceTests
    Private Const Port As Integer = 8761

    ''' <summary>The stand-in's made-up drawings (its data folder beside the test assembly), newest first: "MM/dd/yyyy W1 W2 W3 W4 W5 PB PP JACKPOT".</summary>
    Private Shared Function Drawings() As String()()
        ' Keeps only lines that split into exactly nine fields: date, five balls, Powerball, Power
        ' Play, jackpot.
        Return File.ReadAllLines(IO.Path.Combine(StandInServer.DefaultDataFolder(), "drawings.txt")).
            Select(Function(line) line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).
            Where(Function(f) f.Length = 9).ToArray()
    End Function

    ''' <summary>Runs action with the stand-in up and PBFS_SERVICE_URL pointing at it.</summary>
    Private Shared Sub WithStandIn(action As Action)
        Dim server = StandInServer.Start(Port)
        Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", server.BaseUrl)
        Try
            action()
        Finally
            server.Stop()
            Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub RefreshFillsTheLatestDrawing()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        ' Cleared so the check below proves the refresh wrote the date.
        main.lblDd.Text = ""
        WithStandIn(Sub() Click(main.btnUpdatePB_Numbers))

        Dim newest = Drawings()(0)
        Assert.Equal(newest(0), main.lblDd.Text)
        ' CInt followed by ToString drops the leading zero: "07" becomes "7", as the labels show
        ' it.
        Assert.Equal(newest.Skip(1).Take(6).Select(Function(n) CInt(n).ToString()),
                     {main.lblWb1.Text, main.lblWb2.Text, main.lblWb3.Text, main.lblWb4.Text, main.lblWb5.Text, main.lblPb.Text})
        Assert.Equal(newest(7), main.lblPp.Text)
        ' The refresh also copies the first ball and the Powerball into the module fields WODraw1
        ' and PoDraw1.
        Assert.Equal(main.lblWb1.Text, WODraw1)
        Assert.Equal(main.lblPb.Text, PoDraw1)
        Assert.Equal($"Est. Annuitized Jackpot: ${newest(8)} Million", main.Label28.Text)
        Assert.StartsWith("Est. Cash Value: $", main.Label11.Text)
        Dim nextDate = LotteryPages.NextDrawingDate(Date.ParseExact(newest(0), "MM/dd/yyyy", CultureInfo.InvariantCulture))
        Assert.Equal("Next Drawing: " & nextDate.ToString("ddd, MMM d, yyyy", CultureInfo.InvariantCulture), main.lblNext_Drawing.Text)
    End Sub

    <Fact>
    Public Sub UpdateDatabaseWritesTheHistoryInTheReadersFormat()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        ' Earlier contents are replaced, not appended to.
        WriteData("Database/PB_Drawings_Compare.txt", "old row")
        WriteData("Database/PB_Drawings_Compare_Top.txt", "old row")
        WriteData("Database/Filters/Smart_List--(Test).txt", "old row")
        Directory.CreateDirectory(IO.Path.Combine(AppDir, "Database", "Other"))
        ' Removed first so the "True" checked below is what this run wrote.
        DeleteData("Database/Other/Updated_Database.txt")
        main.lblDd.Text = Drawings()(0)(0)

        ' No answers the question the update asks.
        WithStandIn(Sub() Answering(DialogResult.No, Sub() Click(main.cmdUpdateDB)))

        ' Fields (date, W1 to W5, PB, PP, jackpot) become the six numbers, Power Play padded to
        ' two digits ("2" becomes "02"), then "$jackpot Million" and the date.
        Dim expected = Drawings().Select(Function(f) $"{String.Join(" ", f.Skip(1).Take(6))} {CInt(f(7)):00} ${f(8)} Million {f(0)}").ToArray()
        Assert.Equal(expected, ReadData("Database/PB_Drawings_Compare.txt"))
        ' The Top file holds every drawing but the newest.
        Assert.Equal(expected.Skip(1), ReadData("Database/PB_Drawings_Compare_Top.txt"))
        ' Substring(0, 17) keeps six two-digit numbers and their five spaces: 6 × 2 + 5 = 17.
        Assert.Equal(expected.Select(Function(line) line.Substring(0, 17)), ReadData("Database/Filters/Smart_List--(Test).txt"))
        ' Stats reads the jackpot and date at fixed columns.
        Assert.All(ReadData("Database/PB_Drawings_Compare.txt"), Sub(line) Assert.Matches("^(\d\d ){7}\$\d\d Million \d\d/\d\d/\d{4}$", line))
        Assert.Equal({"True"}, ReadData("Database/Other/Updated_Database.txt"))
        Assert.True(main.cmdUpdateDB.Enabled)
    End Sub

    <Fact>
    Public Sub UpdateDatabaseNeedsADrawingDateFirst()
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        WriteData("Database/PB_Drawings_Compare.txt", "old row")
        main.lblDd.Text = "Last Drawing"

        ' "Last Drawing" is not a date, so the click throws FormatException. The compare file is
        ' then expected gone and the button enabled.
        WithStandIn(Sub() Assert.Throws(Of FormatException)(Sub() main.CmdUpdateDB_Click(main.cmdUpdateDB, EventArgs.Empty)))

        Assert.False(File.Exists(IO.Path.Combine(AppDir, "Database", "PB_Drawings_Compare.txt")))
        Assert.True(main.cmdUpdateDB.Enabled)
    End Sub

    <Fact>
    Public Sub HotColdExtractionReadsTheStandInsLists()
        Dim result As LotteryNumbers = Nothing
        WithStandIn(Sub() result = LotteryNumberExtractor.ExtractLotteryNumbers())

        Dim ranked = LotteryPages.HotColdRanking(LotteryPages.Load(StandInServer.DefaultDataFolder()))
        ' Integer division picks a third of the ranked numbers, for example 69 \ 3 = 23 hot and 23
        ' cold.
        Dim third = ranked.Count \ 3
        ' Hot is the start of the ranking and cold its end, each sorted ascending and written with
        ' two digits.
        Assert.Equal(ranked.Take(third).OrderBy(Function(n) n).Select(Function(n) n.ToString("00")), result.WarmHotArray)
        Assert.Equal(ranked.Skip(ranked.Count - third).OrderBy(Function(n) n).Select(Function(n) n.ToString("00")), result.CoolColdArray)
    End Sub

    <Fact>
    Public Sub InternetCheckFollowsTheStandIn()
        Dim online As Boolean
        WithStandIn(Sub() online = CheckForInternetConnection())
        Assert.True(online)

        Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", $"http://127.0.0.1:{Port}")
        Try
            Assert.False(CheckForInternetConnection())
        Finally
            Environment.SetEnvironmentVariable("PBFS_SERVICE_URL", Nothing)
        End Try
    End Sub
End Class
