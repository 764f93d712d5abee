Imports AxWMPLib
Imports System.IO

''' <summary>
''' Splash form that loads the saved options, picks one of two looping videos, sizes itself to
''' match, and then closes once the main form reports that it is ready.
''' </summary>
Public Class Splash_Intro
    Private mediaFile As String
    Private mediaShow As Integer

    Public Sub Splash_Intro_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load checkbox states
        LoadCheckboxStates()


        ' mediaShow is set only by LoadMediaPlayer, which LoadCheckboxStates calls above, so this
        ' layout must come after that call; 1 is the 439-pixel layout and 2 the 500-pixel one.
        If mediaShow = 1 Then
            Me.AxWindowsMediaPlayer1.Size = New Size(439, 440)
            Me.lblInfo.Location = New Point(7, 439 - 25)
        End If
        If mediaShow = 2 Then
            Me.AxWindowsMediaPlayer1.Size = New Size(500, 500)
            Me.lblInfo.TextAlign = ContentAlignment.MiddleCenter
            Me.lblInfo.Location = New Point(7, 499 - 25)
        End If
        AutoScaleDimensions = New SizeF(8.0!, 20.0!)
        AutoScaleMode = AutoScaleMode.Font
        Me.AutoSize = False
        If mediaShow = 1 Then
        Me.ClientSize = New Size(439, 439)
        End If
        If mediaShow = 2 Then
            Me.ClientSize = New Size(500, 499)
        End If
        Me.Controls.Add(AxWindowsMediaPlayer1)
        ForeColor = Color.White

        Me.MaximizeBox = False

        ' Set media file
        AxWindowsMediaPlayer1.URL = mediaFile
        AxWindowsMediaPlayer1.uiMode = "none"
        ' Loop mode replays the video until the form closes, so the clip's length need not match
        ' the load time.
        AxWindowsMediaPlayer1.settings.setMode("loop", True)
        Me.AxWindowsMediaPlayer1.BackColor = Color.White
        Me.lblInfo.ForeColor = Color.Black

        If mediaShow = 1 Then
            Me.lblInfo.Size = New Size(430, 25)
        End If
        If mediaShow = 2 Then
            Me.lblInfo.Size = New Size(489, 25)
        End If


    End Sub

    ''' <summary>
    ''' The start-up work runs once the window is on screen (under Mono a form shows only after its
    ''' Load handler returns).
    ''' </summary>
    Private Sub Splash_Intro_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Show the form
        Me.Visible = True
        Splash_Load = True
        Reload_Stats.de()
        ' The work closes the splash itself before it shows the main window: a DoEvents here would take the
        ' quit message of a restart asked for there, and keep this process running.
        If IsDisposed Then Return
        ' DoEvents handles pending window messages so the form can paint before the ready check.
        Application.DoEvents()
        ' The splash closes only when the main form's label holds exactly this text; any other
        ' text leaves it open.
        If FrmPBFS.Label5.Text = "Select Filters To Run... (Ready)" Then
            Me.Visible = False
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 Me.Close()
                                                 Me.Dispose()
                                             End Sub))
        End If

    End Sub
    Private Sub LoadCheckboxStates()
        ' The state file sits under Database\Login next to the executable; if that folder is
        ' missing, creating the file throws.
        Dim stateFilePath As String = String.Format("{0}\Database\Login\checkbox_states.txt", My.Application.Info.DirectoryPath)
        Dim states As Dictionary(Of String, String)

        If Not File.Exists(stateFilePath) Then
            ' First time running, set all checkboxes to checked
            states = GetDefaultCheckboxStates()
            ' Each line is written as key:value, the form the reader below splits on.
            Using writer As New StreamWriter(stateFilePath)
                For Each kvp As KeyValuePair(Of String, String) In states
                    writer.WriteLine(String.Format("{0}:{1}", kvp.Key, kvp.Value))
                Next
            End Using
        Else
            ' Load the checkbox states from the file
            states = New Dictionary(Of String, String)()
            Using reader As New StreamReader(stateFilePath)
                While Not reader.EndOfStream
                    ' Only the first two parts are used; a line with no colon throws on line(1),
                    ' and a repeated key keeps its last value.
                    Dim line As String() = reader.ReadLine().Split(":"c)
                    states(line(0)) = line(1)
                End While
            End Using
        End If

        ' Every key below must be present or the lookup throws; Boolean.Parse accepts the True and
        ' False text that ToString writes.
        frmLoginSettings.chkShowSplashScreen.Checked = Boolean.Parse(states("chkShowSplashScreen"))
        frmLoginSettings.chkEnableCount.Checked = Boolean.Parse(states("chkEnableCount"))
        frmLoginSettings.chkEnableBetweenLast.Checked = Boolean.Parse(states("chkEnableBetweenLast"))
        frmLoginSettings.chkEnableBetweenAverage.Checked = Boolean.Parse(states("chkEnableBetweenAverage"))
        frmLoginSettings.chkEnableProbability.Checked = Boolean.Parse(states("chkEnableProbability"))
        frmLoginSettings.chkEnableProbabilityPval.Checked = Boolean.Parse(states("chkEnableProbabilityPval"))
        frmLoginSettings.chkEnableHotCold.Checked = Boolean.Parse(states("chkEnableHotCold"))
        frmLoginSettings.chkEnablePairs.Checked = Boolean.Parse(states("chkEnablePairs"))
        frmLoginSettings.chkEnableFrequency.Checked = Boolean.Parse(states("chkEnableFrequency"))
        frmLoginSettings.chkEnableHistory.Checked = Boolean.Parse(states("chkEnableHistory"))
        frmLoginSettings.cmbLoadingImage.SelectedItem = states("cmbLoadingImage")

        LoadMediaPlayer(states("cmbLoadingImage"))
    End Sub

    ''' <summary>
    ''' Defaults for the first run, the same as frmLoginSettings writes (its image list has no other
    ''' names, and saving from it needs one of them).
    ''' </summary>
    Private Function GetDefaultCheckboxStates() As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"chkShowSplashScreen", True.ToString()},
            {"chkEnableCount", True.ToString()},
            {"chkEnableBetweenLast", True.ToString()},
            {"chkEnableBetweenAverage", True.ToString()},
            {"chkEnableProbability", True.ToString()},
            {"chkEnableProbabilityPval", False.ToString()},
            {"chkEnableHotCold", True.ToString()},
            {"chkEnablePairs", True.ToString()},
            {"chkEnableFrequency", False.ToString()},
            {"chkEnableHistory", True.ToString()},
            {"cmbLoadingImage", "Loading Ball"}
        }
    End Function

    ''' <summary>
    ''' Any name other than the two listed falls back to the ball video with layout 1.
    ''' </summary>
    Public Sub LoadMediaPlayer(selectedOption As String)
        Select Case selectedOption
            Case "Loading Ball"

                mediaShow = 1
                mediaFile = String.Format("{0}\logo\Loading.mp4", My.Application.Info.DirectoryPath) ' Set Loading.mp4 file path
            Case "Loading Smart"
                mediaShow = 2
                mediaFile = String.Format("{0}\logo\Loading2.mp4", My.Application.Info.DirectoryPath) ' Set Loading2.mp4 file path
            Case Else
                mediaShow = 1
                mediaFile = String.Format("{0}\logo\Loading.mp4", My.Application.Info.DirectoryPath) ' Set default media file
        End Select


    End Sub

End Class
