<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lays out the program's data files in the test output folder (the program's own folder when it
''' runs from the tests) and answers the modal boxes a job opens.
''' </summary>
Public Module TestSupport
    Public ReadOnly Property AppDir As String = PB_Filter_System.My.Application.Info.DirectoryPath

    ''' <summary>Writes lines to a file under the program folder, making its folder.</summary>
    Public Sub WriteData(relativePath As String, ParamArray lines As String())
        Dim fullPath As String = IO.Path.Combine(AppDir, relativePath)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(fullPath))
        File.WriteAllLines(fullPath, lines)
    End Sub

    Public Function ReadData(relativePath As String) As String()
        Return File.ReadAllLines(IO.Path.Combine(AppDir, relativePath))
    End Function

    Public Sub DeleteData(relativePath As String)
        Dim fullPath As String = IO.Path.Combine(AppDir, relativePath)
        If File.Exists(fullPath) Then File.Delete(fullPath)
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers every modal box that opens (MsgBox, CustomMessageBox,
    ''' a ShowDialog form) with answer, so the run does not wait on a person.
    ''' </summary>
    Public Sub Answering(answer As DialogResult, action As Action)
        Dim mainForms As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Using closer As New Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                                            If box.Modal AndAlso Not mainForms.Contains(box) Then box.DialogResult = answer
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
    End Sub

    ''' <summary>The main window shown (its start-up work skipped, subscription granted) on a tab.</summary>
    Public Function MainWindowOn(tab As Integer) As FrmPBFS
        Dim main = PB_Filter_System.My.Forms.FrmPBFS
        If Not main.Visible Then Splash_Load = True : main.Show()
        expiredYN = "True"
        main.SetActivationControls(True)
        main.tabPBFS.SelectedIndex = tab
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Clicks a button as a person would, also where PerformClick skips it (a control that cannot take focus).</summary>
    Public Sub Click(button As Button)
        GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs a window's save: the Save As box gets a file of the test folder as its name, the boxes
    ''' after it get OK.
    ''' Returns the lines written.
    ''' </summary>
    Public Function SavedAs(save As Button) As String()
        Dim csv = IO.Path.Combine(AppDir, "saved-as.txt")
        If File.Exists(csv) Then File.Delete(csv)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Not before.Contains(f)).ToList()
                                       Dim name = box.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                       If name Is Nothing Then box.DialogResult = DialogResult.OK : Continue For
                                       name.Text = csv
                                       box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                   Next
                               End Sub
            t.Start()
            save.PerformClick()
        End Using
        Return File.ReadAllLines(csv)
    End Function

    ''' <summary>A file of the repository, from its root.</summary>
    Public Function RepoPath(relativePath As String, <Runtime.CompilerServices.CallerFilePath> Optional file As String = "") As String
        Return IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(file), "../..", relativePath))
    End Function

    ''' <summary>
    ''' Runs action with a fake xdg-open first on PATH (and the repository's stubs/notepad after it);
    ''' returns what the fake was handed, or Nothing when nothing came within 10 s.
    ''' </summary>
    Public Function HandedToXdgOpen(action As Action) As String
        Dim fake As String = IO.Path.Combine(IO.Path.GetTempPath(), "pbfs-xdg-open")
        Dim opened As String = IO.Path.Combine(fake, "opened")
        Directory.CreateDirectory(fake)
        File.WriteAllText(IO.Path.Combine(fake, "xdg-open"), $"#!/bin/sh{vbLf}echo ""$*"" > ""{opened}""{vbLf}")
        Process.Start("chmod", $"+x ""{fake}/xdg-open""").WaitForExit()
        If File.Exists(opened) Then File.Delete(opened)
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", $"{fake}:{RepoPath("stubs/notepad")}:{oldPath}")
        Try
            action()
            Dim waited = Stopwatch.StartNew
            Do Until File.Exists(opened) OrElse waited.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(100)
            Loop
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Return If(File.Exists(opened), File.ReadAllText(opened).Trim, Nothing)
    End Function
End Module
