Module MdlServiceUrl
    ''' <summary>
    ''' With the environment setting PBFS_SERVICE_URL set (e.g. http://127.0.0.1:8750), an outside
    ''' address http(s)://HOST/PATH?QUERY becomes PBFS_SERVICE_URL/HOST/PATH?QUERY; unset, the
    ''' address is used as written.
    ''' </summary>
    Public Function ServiceUrl(ByVal url As String) As String
        Dim serviceBase As String = Environment.GetEnvironmentVariable("PBFS_SERVICE_URL")
        If String.IsNullOrEmpty(serviceBase) Then Return url
        Dim address As New Uri(url)
        Return serviceBase.TrimEnd("/"c) & "/" & address.Host & address.PathAndQuery & address.Fragment
    End Function

    ''' <summary>
    ''' Opens a web page in the desktop's browser: Process.Start(url) on Windows; Mono cannot start
    ''' a URL that way, so elsewhere the page goes to xdg-open.
    ''' </summary>
    Public Sub OpenInBrowser(ByVal url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", url)
        Else
            Process.Start(url)
        End If
    End Sub
End Module
