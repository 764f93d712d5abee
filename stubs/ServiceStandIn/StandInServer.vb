' Stands in for every outside web host PB Filter System calls. With PBFS_SERVICE_URL set, the
' program turns https://HOST/PATH?QUERY (or http://) into http://127.0.0.1:PORT/HOST/PATH?QUERY,
' so this server reads HOST from the first path segment and answers as that host would.
' Routes (anything else is 404):
'   www.google.com                                  internet check, any 200 page
'   accounts-api.example/app/login.php              POST username, password           (Accounts)
'   accounts-api.example/app/check_email.php        GET ?email=                       (Accounts)
'   accounts-api.example/app/create_account.php     POST username, password, email    (Accounts)
'   service.example/app/request_password_reset.php  POST email                        (Accounts)
'   app-portal.example/app/reset_password.php       POST token, password              (Accounts)
'   lottery-tools.example/payment.php, app-portal.example/payment.php                 (Billing)
'   updates.example/app/check_update.php, downloads.example/download/PBFS_x_y_z.exe   (Updates)
'   www.texaslottery.com/.../Powerball/index.html and .../Winning_Numbers/print.html_2013354932.html,
'   www.lotteryusa.com/powerball/, www.lotterypowerpicks.com/pb_hotcold.htm         (LotteryPages)

''' <summary>
''' An HttpListener on http://127.0.0.1:PORT/ that answers for the program's outside hosts.
''' Requests are answered one at a time on a background thread.
''' </summary>
Public Class StandInServer
    Implements IDisposable

    Private Const TexasPowerball As String = "www.texaslottery.com/export/sites/lottery/games/powerball/"

    Private ReadOnly _listener As New HttpListener()
    Private _thread As Thread

    Public ReadOnly Property Port As Integer
    Public ReadOnly Property DataFolder As String

    ''' <summary>The value for PBFS_SERVICE_URL, e.g. http://127.0.0.1:8750.</summary>
    Public ReadOnly Property BaseUrl As String
        Get
            Return "http://127.0.0.1:" & Port
        End Get
    End Property

    Private Sub New(port As Integer, dataFolder As String)
        Me.Port = port
        Me.DataFolder = Path.GetFullPath(dataFolder)
    End Sub

    ''' <summary>The data folder used when none is given: "data" beside the exe.</summary>
    Public Shared Function DefaultDataFolder() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    End Function

    ''' <summary>Starts listening on 127.0.0.1:port with the given data folder (created if missing).</summary>
    Public Shared Function Start(port As Integer, Optional dataFolder As String = Nothing) As StandInServer
        Dim server As New StandInServer(port, If(dataFolder, DefaultDataFolder()))
        Directory.CreateDirectory(server.DataFolder)
        server._listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        server._listener.Start()
        server._thread = New Thread(AddressOf server.Listen) With {.IsBackground = True, .Name = "ServiceStandIn"}
        server._thread.Start()
        Return server
    End Function

    Public Sub [Stop]()
        If _listener.IsListening Then _listener.Stop()
        _listener.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub

    Private Sub Listen()
        Do While _listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = _listener.GetContext()
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is InvalidOperationException
                Exit Do ' Stop was called.
            End Try

            Dim reply As Reply
            Try
                reply = Answer(context.Request)
            Catch ex As Exception
                reply = Reply.Text(500, "Stand-in error: " & ex.Message)
            End Try
            Try
                reply.Send(context.Response)
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is IOException
                ' The client went away; nothing to do.
            End Try
        Loop
    End Sub

    ''' <summary>Computes the reply to one request from its host segment, path, query and form.</summary>
    Public Function Answer(request As HttpListenerRequest) As Reply
        Dim route As String = Uri.UnescapeDataString(request.Url.AbsolutePath).TrimStart("/"c)
        Dim key As String = route.ToLowerInvariant()
        Dim isPost As Boolean = request.HttpMethod = "POST"
        Dim form As Dictionary(Of String, String) = If(isPost, ReadForm(request), New Dictionary(Of String, String))

        If key = "www.google.com" OrElse key.StartsWith("www.google.com/") Then
            Return Reply.Html(200, "<!DOCTYPE html>" & vbLf & "<html><head><title>Google</title></head><body>Search</body></html>")
        End If

        If key.StartsWith("downloads.example/download/") Then
            Dim file As String = Updates.FindDownload(DataFolder, route.Substring("downloads.example/download/".Length))
            Return If(file Is Nothing, Reply.NotFound(), Reply.File(file))
        End If

        Select Case key
            Case "accounts-api.example/app/login.php"
                If Not isPost Then Return Reply.PostOnly()
                Return Reply.Json(Accounts.Login(DataFolder, Field(form, "username"), Field(form, "password")))
            Case "accounts-api.example/app/check_email.php"
                Return Reply.Json(Accounts.CheckEmail(DataFolder, If(request.QueryString("email"), "")))
            Case "accounts-api.example/app/create_account.php"
                If Not isPost Then Return Reply.PostOnly()
                Return Reply.Json(Accounts.Create(DataFolder, Field(form, "username"), Field(form, "password"), Field(form, "email")))
            Case "service.example/app/request_password_reset.php"
                If Not isPost Then Return Reply.PostOnly()
                Return Reply.Json(Accounts.RequestReset(DataFolder, Field(form, "email")))
            Case "app-portal.example/app/reset_password.php"
                If Not isPost Then Return Reply.PostOnly()
                Return Reply.Json(Accounts.ResetPassword(DataFolder, Field(form, "token"), Field(form, "password")))
            Case "lottery-tools.example/payment.php", "app-portal.example/payment.php"
                Return Reply.Html(200, Billing.PaymentPage(route.Split("/"c)(0), If(request.QueryString("username"), "")))
            Case "updates.example/app/check_update.php"
                Return Reply.Json(Updates.CheckUpdate(DataFolder))
            Case TexasPowerball & "index.html"
                Return Reply.Html(200, LotteryPages.LatestDrawingPage(LotteryPages.Load(DataFolder)))
            Case TexasPowerball & "winning_numbers/print.html_2013354932.html"
                Return Reply.Html(200, LotteryPages.HistoryPage(LotteryPages.Load(DataFolder)))
            Case "www.lotteryusa.com/powerball", "www.lotteryusa.com/powerball/"
                Return Reply.Html(200, LotteryPages.NextDrawingPage(LotteryPages.Load(DataFolder)))
            Case "www.lotterypowerpicks.com/pb_hotcold.htm"
                Return Reply.Html(200, LotteryPages.HotColdPage(LotteryPages.Load(DataFolder)))
            Case Else
                Return Reply.NotFound()
        End Select
    End Function

    ''' <summary>Reads an application/x-www-form-urlencoded body ("+" and %XX decoded).</summary>
    Private Shared Function ReadForm(request As HttpListenerRequest) As Dictionary(Of String, String)
        Dim fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim body As String
        Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
            body = reader.ReadToEnd()
        End Using
        For Each pair As String In body.Split("&"c)
            If pair.Length = 0 Then Continue For
            Dim parts() As String = pair.Split({"="c}, 2)
            fields(WebUtility.UrlDecode(parts(0))) = If(parts.Length > 1, WebUtility.UrlDecode(parts(1)), "")
        Next
        Return fields
    End Function

    Private Shared Function Field(form As Dictionary(Of String, String), name As String) As String
        Dim value As String = Nothing
        Return If(form.TryGetValue(name, value), value, "")
    End Function
End Class

''' <summary>One HTTP reply: status, content type and body bytes.</summary>
Public Class Reply
    Public Property Status As Integer
    Public Property ContentType As String
    Public Property Body As Byte()

    Public Shared Function Text(status As Integer, content As String, Optional contentType As String = "text/plain; charset=utf-8") As Reply
        Return New Reply With {.Status = status, .ContentType = contentType, .Body = Encoding.UTF8.GetBytes(content)}
    End Function

    Public Shared Function Html(status As Integer, content As String) As Reply
        Return Text(status, content, "text/html; charset=utf-8")
    End Function

    Public Shared Function Json(content As JObject) As Reply
        Return Text(200, content.ToString(Newtonsoft.Json.Formatting.None), "application/json; charset=utf-8")
    End Function

    Public Shared Function File(path As String) As Reply
        Return New Reply With {.Status = 200, .ContentType = "application/octet-stream", .Body = IO.File.ReadAllBytes(path)}
    End Function

    Public Shared Function NotFound() As Reply
        Return Text(404, "Not found")
    End Function

    Public Shared Function PostOnly() As Reply
        Return Text(405, "Use POST")
    End Function

    Public Sub Send(response As HttpListenerResponse)
        response.StatusCode = Status
        response.ContentType = ContentType
        response.ContentLength64 = Body.Length
        response.OutputStream.Write(Body, 0, Body.Length)
        response.OutputStream.Close()
    End Sub
End Class
