' Saves the form's checkbox and loading-image choices to a key:value text file under the
' application's Database\Login folder, and restores them when the form opens. On load, the form
' reads that file, or creates it from the defaults if it is missing, and then sets each control
' from the resulting dictionary. CheckedChanged handlers are attached only after that, so each
' later toggle rewrites the whole file. The button saves once more, then hides and disposes the
' form. The save, load and defaults methods must use the same key names, because loading looks
' each key up directly.
Imports System.IO

Public Class frmLoginSettings
    ' Load event
    Private Sub frmLoginSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadCheckboxStates()
        ' Handlers are attached after loading so that setting Checked from the file does not start
        ' a save for every control.
        AddCheckboxEventHandlers()
    End Sub

    ' Method to save checkbox states
    Private Sub SaveCheckboxStates()
        ' Boolean.ToString gives "True" or "False", which Boolean.Parse reads back on load. When
        ' no image is selected, the default "Loading Ball" entry is saved in its place.
        Dim checkboxStates As New Dictionary(Of String, String) From {
        {"chkShowSplashScreen", chkShowSplashScreen.Checked.ToString()},
        {"chkEnableCount", chkEnableCount.Checked.ToString()},
        {"chkEnableBetweenLast", chkEnableBetweenLast.Checked.ToString()},
        {"chkEnableBetweenAverage", chkEnableBetweenAverage.Checked.ToString()},
        {"chkEnableProbability", chkEnableProbability.Checked.ToString()},
        {"chkEnableProbabilityPval", chkEnableProbabilityPval.Checked.ToString()},
        {"chkEnableHotCold", chkEnableHotCold.Checked.ToString()},
        {"chkEnablePairs", chkEnablePairs.Checked.ToString()},
        {"chkEnableFrequency", chkEnableFrequency.Checked.ToString()},
        {"chkEnableHistory", chkEnableHistory.Checked.ToString()},
        {"cmbLoadingImage", If(cmbLoadingImage.SelectedItem, GetDefaultCheckboxStates()("cmbLoadingImage")).ToString()}
    }

        ' StreamWriter replaces the whole file on each save and needs the Database\Login folder to
        ' exist already.
        Using writer As New StreamWriter(String.Format("{0}\Database\Login\checkbox_states.txt", My.Application.Info.DirectoryPath))
            For Each pair As KeyValuePair(Of String, String) In checkboxStates
                ' Each line is written in dictionary order as key:value, for example
                ' chkEnableCount:True.
                writer.WriteLine(String.Format("{0}:{1}", pair.Key, pair.Value))
            Next
        End Using
    End Sub

    ' Button1 Click event
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False ' Disable button to prevent re-clicking
        Try
            ' Saving comes before the form is hidden and disposed, while the controls still hold
            ' the user's choices.
            SaveCheckboxStates()
            Application.DoEvents() ' Ensure UI remains responsive
            Me.Visible = False
            Dispose()
            Close()

        Finally
            ' Finally runs even if saving throws, so the button becomes clickable again.
            Button1.Enabled = True
        End Try
    End Sub

    ' Add event handlers for checkboxes
    Private Sub AddCheckboxEventHandlers()
        AddHandler chkShowSplashScreen.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableCount.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableBetweenLast.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableBetweenAverage.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableProbability.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableProbabilityPval.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableHotCold.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnablePairs.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableFrequency.CheckedChanged, AddressOf CheckboxChanged
        AddHandler chkEnableHistory.CheckedChanged, AddressOf CheckboxChanged
    End Sub

    ' Event handler for checkbox state changed
    Private Sub CheckboxChanged(sender As Object, e As EventArgs)
        ' Any toggled checkbox rewrites every entry, not just its own. The combo box gets no
        ' handler here, so its value is saved only alongside the checkboxes or from the button.
        SaveCheckboxStates()
    End Sub

    ' Method to load checkbox states
    Private Sub LoadCheckboxStates()
        Dim filePath As String = String.Format("{0}\Database\Login\checkbox_states.txt", My.Application.Info.DirectoryPath)
        Dim checkboxStates As Dictionary(Of String, String)

        ' Check if file exists
        If Not File.Exists(filePath) Then
            ' Create the file with default values
            checkboxStates = GetDefaultCheckboxStates()

            ' Write the default states to the file
            Using writer As New StreamWriter(filePath)
                ' Defaults are written in the same key:value format that the else branch reads
                ' back.
                For Each pair As KeyValuePair(Of String, String) In checkboxStates
                    writer.WriteLine(String.Format("{0}:{1}", pair.Key, pair.Value))
                Next
            End Using
        Else
            ' Read the existing states from the file
            checkboxStates = New Dictionary(Of String, String)

            Using reader As New StreamReader(filePath)
                While Not reader.EndOfStream
                    ' For a line such as chkEnableHistory:False, parts(0) is the key and parts(1)
                    ' the value. If a key appears twice, the later line replaces the earlier one.
                    Dim parts As String() = reader.ReadLine().Split(":"c)
                    checkboxStates(parts(0)) = parts(1)
                End While
            End Using
        End If

        ' Set checkbox states based on values from the dictionary
        chkShowSplashScreen.Checked = Boolean.Parse(checkboxStates("chkShowSplashScreen"))
        ' Each lookup throws if its key is missing from the dictionary. Boolean.Parse accepts true
        ' or false in any letter case with surrounding whitespace, and throws on other text.
        chkEnableCount.Checked = Boolean.Parse(checkboxStates("chkEnableCount"))
        chkEnableBetweenLast.Checked = Boolean.Parse(checkboxStates("chkEnableBetweenLast"))
        chkEnableBetweenAverage.Checked = Boolean.Parse(checkboxStates("chkEnableBetweenAverage"))
        chkEnableProbability.Checked = Boolean.Parse(checkboxStates("chkEnableProbability"))
        chkEnableProbabilityPval.Checked = Boolean.Parse(checkboxStates("chkEnableProbabilityPval"))
        chkEnableHotCold.Checked = Boolean.Parse(checkboxStates("chkEnableHotCold"))
        chkEnablePairs.Checked = Boolean.Parse(checkboxStates("chkEnablePairs"))
        chkEnableFrequency.Checked = Boolean.Parse(checkboxStates("chkEnableFrequency"))
        chkEnableHistory.Checked = Boolean.Parse(checkboxStates("chkEnableHistory"))
        cmbLoadingImage.SelectedItem = checkboxStates("cmbLoadingImage")
    End Sub

    ' Method to get default checkbox states
    Private Function GetDefaultCheckboxStates() As Dictionary(Of String, String)
        ' A new dictionary is built on every call. It is used both to create a missing file and as
        ' the image fallback in SaveCheckboxStates.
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
End Class
