' Asks a remote endpoint for the latest version and reports whether it is newer than the version
' passed in. The JSON reply must carry a status of "success" and a latestVersion, which is also
' stored in latestVersion outside this function for other code to read. Any exception, including
' network and parse errors, is shown in a message box and yields False.
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Module mdlCheckForUpdate
    Public Function IsUpdateAvailable(currentVersion As String) As Boolean
        Try
            Dim url As String = ServiceUrl("https://updates.example/app/check_update.php")
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.Method = "GET"
            request.ContentType = "application/json"
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                    Dim responseData As String = reader.ReadToEnd()

                    ' Check if responseData is null or empty
                    If String.IsNullOrEmpty(responseData) Then
                        Throw New Exception("Response from server is null or empty.")
                    End If

                    ' Parse JSON
                    Dim jsonObject As JObject = JObject.Parse(responseData)
                    If jsonObject Is Nothing Then
                        Throw New Exception("Failed to parse JSON response.")
                    End If

                    If jsonObject("status").ToString() = "success" Then
                        latestVersion = jsonObject("latestVersion").ToString()
                        Dim latest As Version = Nothing
                        Dim current As Version = Nothing
                        ' Version compares part by part numerically, so 1.10 beats 1.9.
                        If Version.TryParse(latestVersion, latest) AndAlso Version.TryParse(currentVersion, current) Then
                            Return latest > current
                        End If
                        ' When either string is not a valid Version, string order decides
                        ' character by character, so "2.0-beta" counts as newer than "10.0-beta".
                        Return latestVersion > currentVersion
                    Else
                        ' Non-success replies only log the message and fall through to False.
                        Console.WriteLine($"Error: {jsonObject("message")}")
                    End If
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error occurred: " & ex.Message)
        End Try
        Return False
    End Function

End Module
