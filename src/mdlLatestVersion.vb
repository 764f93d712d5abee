' Fetches the latest version string from an update service as JSON, stores it in latestVersion and
' returns it. Any failure ends in the string "Error": a network error, an empty body, unparsable
' JSON, or a status other than success. Exceptions are shown in a message box, and non-success
' messages are written to the console.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports System.Net

Module mdlLatestVersion

    Public Function LatestVer() As String
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(ServiceUrl("https://updates.example/app/check_update.php")), HttpWebRequest)
            request.Method = "GET"
            request.ContentType = "application/json"
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using reader As New StreamReader(response.GetResponseStream())
                    Dim json As String = reader.ReadToEnd()
                    If String.IsNullOrEmpty(json) Then
                        Throw New Exception("Response from server is null or empty.")
                    End If
                    Dim responseData As JObject = JObject.Parse(json)
                    If responseData Is Nothing Then
                        Throw New Exception("Failed to parse JSON response.")
                    End If
                    ' A missing status key makes the indexer return Nothing, so ToString throws
                    ' and the catch below reports it.
                    If responseData("status").ToString() = "success" Then
                        latestVersion = responseData("latestVersion").ToString()

                        Return latestVersion
                    Else
                        Console.WriteLine(String.Format("Error: {0}", responseData("message")))
                    End If
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("Error occurred: {0}", ex.Message))
        End Try
        Return "Error"
    End Function

End Module
