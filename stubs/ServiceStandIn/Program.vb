' Stands in for nothing itself: the console start of the service stand-in (see StandInServer.vb).
' Usage: mono ServiceStandIn.exe PORT [DATAFOLDER]

Module Program
    Function Main(args As String()) As Integer
        Dim port As Integer
        If args.Length < 1 OrElse Not Integer.TryParse(args(0), port) OrElse port < 1 OrElse port > 65535 Then
            Console.Error.WriteLine("Usage: ServiceStandIn.exe PORT [DATAFOLDER]")
            Return 2
        End If

        Dim server As StandInServer = StandInServer.Start(port, If(args.Length > 1, args(1), Nothing))
        Console.WriteLine($"Service stand-in on {server.BaseUrl}/ (data: {server.DataFolder})")
        ' stdin may be /dev/null, so wait on nothing that reads it; the process ends when killed.
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Module
