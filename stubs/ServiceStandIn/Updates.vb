' Stands in for the update service: updates.example/app/check_update.php (the latest version) and
' downloads.example/download/PBFS_x_y_z.exe (the installer). Both read DATAFOLDER/downloads: the
' latest version is the highest PBFS_x_y_z.exe there, compared numerically.

''' <summary>Versions and downloads from the downloads folder.</summary>
Public Module Updates
    Private ReadOnly InstallerName As New Regex("^PBFS_(\d+(?:_\d+){1,3})\.exe$", RegexOptions.IgnoreCase)

    ''' <summary>check_update.php: {"status":"success","latestVersion":"x.y.z"}; "0.0.0" when there is none.</summary>
    Public Function CheckUpdate(dataFolder As String) As JObject
        Dim latest As Version = Installers(dataFolder).Select(Function(i) i.Key).DefaultIfEmpty(New Version(0, 0, 0)).Max()
        Return New JObject From {{"status", "success"}, {"latestVersion", latest.ToString()}}
    End Function

    ''' <summary>The full path of the named installer, or Nothing when it is not in the folder.</summary>
    Public Function FindDownload(dataFolder As String, fileName As String) As String
        Return Installers(dataFolder).
            Where(Function(i) String.Equals(Path.GetFileName(i.Value), fileName, StringComparison.OrdinalIgnoreCase)).
            Select(Function(i) i.Value).FirstOrDefault()
    End Function

    ''' <summary>Each PBFS_x_y_z.exe in the downloads folder with its version.</summary>
    Private Function Installers(dataFolder As String) As List(Of KeyValuePair(Of Version, String))
        Dim found As New List(Of KeyValuePair(Of Version, String))
        Dim folder As String = Path.Combine(dataFolder, "downloads")
        If Not Directory.Exists(folder) Then Return found
        For Each file As String In Directory.GetFiles(folder)
            Dim match As Match = InstallerName.Match(Path.GetFileName(file))
            Dim version As Version = Nothing
            If match.Success AndAlso Version.TryParse(match.Groups(1).Value.Replace("_", "."), version) Then
                found.Add(New KeyValuePair(Of Version, String)(version, file))
            End If
        Next
        Return found
    End Function
End Module
