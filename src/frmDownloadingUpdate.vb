Imports System.IO
Imports System.Net.Http

Public Class frmDownloadingUpdate
    ''' <summary>
    ''' Calls mdlLatestVersion.LatestVer and then returns the latestVersion value, not the string
    ''' that call produces.
    ''' </summary>
    Private Function GetLatestVersionFromDatabase() As String
        mdlLatestVersion.LatestVer()
        Return latestVersion
    End Function

    Private Async Sub frmDownloadingUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Dots become underscores to form the file name, so "2.1.0" gives "2_1_0" and
        ' PBFS_2_1_0.exe.
        Dim strLatestVer As String = mdlLatestVersion.LatestVer().Replace(".", "_")
        Dim strDownloadFile As String = ServiceUrl($"https://downloads.example/download/PBFS_{strLatestVer}.exe")
        Dim updateDir As String = $"{My.Application.Info.DirectoryPath}\Update"
        Dim updateFilePath As String = $"{updateDir}\PBFS_Update.exe"
        ' FileStream with FileMode.Create does not create missing folders, so the Update folder
        ' must exist before the download.
        If Not Directory.Exists(updateDir) Then
            Directory.CreateDirectory(updateDir)
        End If
        ' Awaiting inside the Load handler lets the form show and keep handling messages while the
        ' download runs.
        Await DownloadFileDirectAsync(strDownloadFile, updateFilePath)
    End Sub

    Public Async Function DownloadFileDirectAsync(url As String, filePath As String) As Task
        Try
            Using client As New HttpClient()
                ' Use HttpCompletionOption.ResponseHeadersRead to start receiving the response as soon as headers are available.
                Using response As HttpResponseMessage = Await client.GetAsync(url, HttpCompletionOption.ResponseHeadersRead)
                    ' A non-success status throws here, so the Catch shows the error and nothing
                    ' is written or launched.
                    response.EnsureSuccessStatusCode()
                    Using stream As Stream = Await response.Content.ReadAsStreamAsync()
                        ' FileMode.Create overwrites any earlier download, and FileShare.None
                        ' blocks other access until the stream is disposed.
                        Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write, FileShare.None, 8192, True)
                            ' A missing Content-Length gives 0, which turns off percentage updates
                            ' below.
                            Dim contentLength As Long = response.Content.Headers.ContentLength.GetValueOrDefault(0)
                            Dim buffer(8191) As Byte ' 8KB buffer
                            Dim totalBytesRead As Long = 0
                            Dim bytesRead As Integer

                            If progressBarDownload IsNot Nothing Then
                                progressBarDownload.Value = 0
                                progressBarDownload.Maximum = 100
                            End If
                            frmLogin.Close()
                            ' Asynchronously read the stream into the buffer
                            Do
                                ' ReadAsync returns 0 only at end of stream, which ends the loop.
                                bytesRead = Await stream.ReadAsync(buffer, 0, buffer.Length)
                                If bytesRead > 0 Then
                                    Await fs.WriteAsync(buffer, 0, bytesRead)
                                    totalBytesRead += bytesRead
                                    If progressBarDownload IsNot Nothing AndAlso contentLength > 0 Then
                                        ' For example, 3000 of 7000 bytes gives 300000 / 7000 =
                                        ' 42.86, which CInt rounds to 43.
                                        Dim percentComplete As Integer = CInt((totalBytesRead * 100) / contentLength)
                                        progressBarDownload.Value = percentComplete
                                        lblDownloading.Text = "Downloading " & percentComplete & "%"
                                        Application.DoEvents()
                                    End If
                                End If
                            Loop While bytesRead > 0
                        End Using
                    End Using
                End Using
            End Using
            lblDownloading.Text = "Download Complete... (Getting Ready For Updates)"
            lblDownloading.Text = "Installing Updates"
            Application.DoEvents()
            ' This runs after the Using blocks, so the file is fully flushed and closed before it
            ' is started.
            System.Diagnostics.Process.Start(filePath) ' Launch the installer or executable
            Await Task.Delay(3000) ' Wait for 3 seconds before closing the current application
            Application.Exit() ' Close the current application

        Catch ex As Exception
            ' Network, HTTP, file and launch failures all end here, and the application stays
            ' open.
            MessageBox.Show("Error downloading file: " & ex.Message)
        End Try
    End Function
End Class
