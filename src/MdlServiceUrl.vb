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
End Module
