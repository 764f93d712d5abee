' Stands in for the lottery sites the program reads line by line:
'   www.texaslottery.com/export/sites/lottery/Games/Powerball/index.html     the latest drawing
'   .../Powerball/Winning_Numbers/print.html_2013354932.html                  the drawing history
'   www.lotteryusa.com/powerball/                                             the next drawing date
'   www.lotterypowerpicks.com/pb_hotcold.htm                                  warm/hot and cool/cold numbers
' Every page is computed from DATAFOLDER/drawings.txt: one made-up drawing per line, newest first,
' "MM/dd/yyyy W1 W2 W3 W4 W5 PB PP JACKPOT" with the jackpot in millions of dollars.
' Pages use LF line ends only, as the program splits on LF.

''' <summary>One drawing of drawings.txt.</summary>
Public Class Drawing
    Public Property DrawDate As Date
    Public Property WhiteBalls As Integer()
    Public Property PowerBall As Integer
    Public Property PowerPlay As Integer
    Public Property JackpotMillions As Integer

    ''' <summary>"$20 Million": the program keeps this text in an 11-character column.</summary>
    Public ReadOnly Property JackpotText As String
        Get
            Return $"${JackpotMillions} Million"
        End Get
    End Property
End Class

''' <summary>The lottery pages, in the line layout the program's parsers expect.</summary>
Public Module LotteryPages
    ''' <summary>How many recent drawings the hot/cold page counts.</summary>
    Public Const HotColdDrawings As Integer = 50

    Public Function Load(dataFolder As String) As List(Of Drawing)
        Dim drawings As New List(Of Drawing)
        For Each line As String In File.ReadAllLines(Path.Combine(dataFolder, "drawings.txt"))
            Dim f() As String = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length <> 9 Then Continue For
            drawings.Add(New Drawing With {
                .DrawDate = Date.ParseExact(f(0), "MM/dd/yyyy", CultureInfo.InvariantCulture),
                .WhiteBalls = f.Skip(1).Take(5).Select(Function(n) CInt(n)).ToArray(),
                .PowerBall = CInt(f(6)), .PowerPlay = CInt(f(7)), .JackpotMillions = CInt(f(8))})
        Next
        If drawings.Count = 0 Then Throw New InvalidDataException("drawings.txt holds no drawings.")
        Return drawings
    End Function

    ''' <summary>
    ''' index.html (GetPowerBallNumbers): the date heading, the five lines after the ball list tag,
    ''' the Powerball item, and the Power Play line that ends its scan; then the first h1/h3 "sans"
    ''' lines give the annuity and cash value.
    ''' </summary>
    Public Function LatestDrawingPage(drawings As List(Of Drawing)) As String
        Dim latest As Drawing = drawings(0)
        Dim lines As New List(Of String) From {
            "<!DOCTYPE html>",
            "<html><head><meta charset=""utf-8""><title>Powerball - Texas Lottery</title></head><body>",
            "<section id=""LastDraw"">",
            $"<h2>Powerball Winning Numbers for {DateText(latest.DrawDate)} are:</h2>",
            "<ol class=""winningNumberBalls"">"}
        lines.AddRange(latest.WhiteBalls.Select(Function(n) $"<li><span>{n}</span></li>"))
        lines.Add($"<li><span class=""powerball"">{latest.PowerBall}</span></li>")
        lines.Add("</ol>")
        lines.Add($"<div class=""megaplier""><h4 class=""sans"">Power Play: <span class=""megaplier"">{latest.PowerPlay}</span></h4></div>")
        lines.Add("</section>")
        lines.Add("<p>Est. Annuitized Jackpot:</p>")
        lines.Add($"<h1 class=""sans"">{latest.JackpotText}</h1>")
        lines.Add("<p>Est. Cash Value:</p>")
        lines.Add($"<h3 class=""sans"">${(latest.JackpotMillions * 0.46).ToString("0.0", CultureInfo.InvariantCulture)} Million</h3>")
        lines.Add("</body></html>")
        Return String.Join(vbLf, lines) & vbLf
    End Function

    ''' <summary>
    ''' print.html_2013354932.html (GetLatestDrawingDetails): each "&lt;td&gt;" line starts a row of nine
    ''' cells on nine lines (date, W1..W5, PB, Power Play, jackpot) and the reader then skips to the
    ''' 14th line after it, so every row takes exactly 14 lines. Numbers are not zero-padded: the
    ''' program pads them itself.
    ''' </summary>
    Public Function HistoryPage(drawings As List(Of Drawing)) As String
        Dim lines As New List(Of String) From {
            "<!DOCTYPE html>",
            "<html><head><meta charset=""utf-8""><title>Powerball Past Winning Numbers</title></head><body>",
            "<table>",
            "<tr><th>Draw Date</th><th colspan=""5"">Winning Numbers</th><th>Powerball</th><th>Power Play</th><th>Jackpot</th></tr>"}
        For Each drawing As Drawing In drawings
            lines.Add("<tr>")
            lines.Add($"<td>{DateText(drawing.DrawDate)}</td>")
            lines.AddRange(drawing.WhiteBalls.Select(Function(n) $"<td>{n}</td>"))
            lines.Add($"<td>{drawing.PowerBall}</td>")
            lines.Add($"<td>{drawing.PowerPlay}</td>")
            lines.Add($"<td>{drawing.JackpotText}</td>")
            lines.Add("</tr>")
            lines.AddRange({"", "", ""}) ' pads the row to 14 lines
        Next
        lines.Add("</table>")
        lines.Add("</body></html>")
        Return String.Join(vbLf, lines) & vbLf
    End Function

    ''' <summary>lotteryusa.com/powerball/: the next drawing date is the line after the time tag.</summary>
    Public Function NextDrawingPage(drawings As List(Of Drawing)) As String
        Dim nextDate As Date = NextDrawingDate(drawings(0).DrawDate)
        Return String.Join(vbLf,
            "<!DOCTYPE html>",
            "<html><head><meta charset=""utf-8""><title>Powerball - LotteryUSA</title></head><body>",
            "<div class=""c-state-short-info"">",
            "<span class=""c-state-short-info__title"">Next Drawing</span>",
            "<time class=""c-state-short-info__subtitle"">",
            nextDate.ToString("ddd, MMM d, yyyy", CultureInfo.InvariantCulture),
            "</time>",
            "</div>",
            "</body></html>", "")
    End Function

    ''' <summary>Powerball draws on Monday, Wednesday and Saturday.</summary>
    Public Function NextDrawingDate(latest As Date) As Date
        Dim day As Date = latest.AddDays(1)
        Do Until day.DayOfWeek = DayOfWeek.Monday OrElse day.DayOfWeek = DayOfWeek.Wednesday OrElse day.DayOfWeek = DayOfWeek.Saturday
            day = day.AddDays(1)
        Loop
        Return day
    End Function

    ''' <summary>
    ''' pb_hotcold.htm: the text of the element p0tab0 is "Warm + Hot", the hot numbers, " Cool + Cold ",
    ''' then the cold numbers. From the white-ball counts of the recent drawings, the most drawn third
    ''' is warm/hot and the least drawn third cool/cold; each list is two-digit and ascending, as the
    ''' program keeps only a list's leading ascending run and compares "07"-style text.
    ''' </summary>
    Public Function HotColdPage(drawings As List(Of Drawing)) As String
        Dim ranked As List(Of Integer) = HotColdRanking(drawings)
        Dim third As Integer = ranked.Count \ 3
        Dim hot As String = String.Join(" ", ranked.Take(third).OrderBy(Function(n) n).Select(Function(n) n.ToString("00")))
        Dim cold As String = String.Join(" ", ranked.Skip(ranked.Count - third).OrderBy(Function(n) n).Select(Function(n) n.ToString("00")))
        Dim counted As Integer = Math.Min(HotColdDrawings, drawings.Count)
        Return String.Join(vbLf,
            "<!DOCTYPE html>",
            "<html><head><meta charset=""utf-8""><title>Powerball Hot and Cold Numbers</title></head><body>",
            $"<p>White ball frequencies of the last {counted} drawings, through {DateText(drawings(0).DrawDate)}.</p>",
            $"<div id=""p0tab0"">Warm + Hot {hot} Cool + Cold {cold}</div>",
            "</body></html>", "")
    End Function

    ''' <summary>White balls 1..69, most drawn first in the recent drawings (ties: lower number first).</summary>
    Public Function HotColdRanking(drawings As List(Of Drawing)) As List(Of Integer)
        Dim counts(69) As Integer
        For Each drawing As Drawing In drawings.Take(HotColdDrawings)
            For Each n As Integer In drawing.WhiteBalls
                counts(n) += 1
            Next
        Next
        Return Enumerable.Range(1, 69).OrderByDescending(Function(n) counts(n)).ThenBy(Function(n) n).ToList()
    End Function

    Private Function DateText(day As Date) As String
        Return day.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture)
    End Function
End Module
