' Fills a form's four combo boxes from text files under the application's Database folder, and
' turns each selection into rows in a grid on another form. cmbTMA and cmbMCFSA list numbered
' Filter files, cmbVSA lists the files in the Answers/SAP directory, and cmbACPA lists the
' numbered SAP files directly in Answers. btnAutoSA is the only method here that writes files: it
' reads labels from FrmPBFS, clicks that form's start button, and appends lines built from
' mdlPublic.SATM to three answer files before recording the draw date. Shared state lives in
' mdlPublic fields such as filterFile, SaveACF, x, y and SATM, and in the default instances of the
' other forms, so the order in which these handlers run matters.
Imports System.IO

Public Class SetAnswersOptions
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' The constructor fills the combos once and Load repeats the same sequence; the Clear
        ' calls are what stop the second pass from doubling every item.
        CleanUpComboBox(cmbTMA)
        CleanUpComboBox(cmbVSA)
        CleanUpComboBox(cmbACPA)
        CleanUpComboBox(cmbMCFSA)
        ' The prefix ends in "Filter", so probing i = 5 checks
        ' <app>/Database/Previous/TestMode/Filter5.txt; the range 0 to 29 is inclusive, which
        ' means 30 probes.
        PopulateComboBoxFromTM(cmbTMA, "/Database/Previous/TestMode/Filter", "txt", 0, 29)
        PopulateComboBoxFromTMF(cmbMCFSA, "/Database/Previous/TestMode/Failed/Filter", "txt", 0, 29)
        ' cmbVSA shows whatever .txt files sit in the Answers/SAP directory, where btnAutoSA
        ' writes files named from lblDd, while cmbACPA probes Answers/SAP1.txt to SAP10000.txt,
        ' the numbered files btnAutoSA also appends to.
        PopulateComboBoxFromDirectory(cmbVSA, "/Database/Answers/SAP/", "txt")
        PopulateComboBoxWithAnswers(cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)
        ' Lets pending paint and input messages run once all four lists are filled.
        Application.DoEvents()
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Called before each Populate method except PopulateComboBoxWithAnswers, which clears its own
    ''' list.
    ''' </summary>
    Public Sub CleanUpComboBox(cmbBox As ComboBox)
#Enable Warning IDE1006 ' Naming Styles
        ' Code to clean up the combo box
        cmbBox.Items.Clear()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Each probe joins the application folder, the prefix, the number and the extension with no
    ''' separators, so filePath must start with a slash and stop just before the number. Only
    ''' numbers whose file exists become items, so gaps in the numbering drop out. Every item reads
    ''' Filter{i} whatever prefix was passed.
    ''' </summary>
    Public Sub PopulateComboBoxFromTM(cmbBox As ComboBox, filePath As String, fileExtension As String, startRange As Integer, endRange As Integer)
#Enable Warning IDE1006 ' Naming Styles
        ' Code to populate the combo box with file names
        For i = startRange To endRange
            If System.IO.File.Exists($"{My.Application.Info.DirectoryPath}{filePath}{i}.{fileExtension}") Then
                Dim fileItemWithoutExtension As String = $"Filter{i}"
                cmbBox.Items.Add(fileItemWithoutExtension)
            End If
        Next
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Same probing as PopulateComboBoxFromTM, aimed at the Failed folder;
    ''' cmbMCFSA_SelectedIndexChanged turns the Filter{i} item back into a file name by adding .txt.
    ''' </summary>
    Public Sub PopulateComboBoxFromTMF(cmbBox As ComboBox, filePath As String, fileExtension As String, startRange As Integer, endRange As Integer)
#Enable Warning IDE1006 ' Naming Styles
        ' Code to populate the combo box with file names
        For i = startRange To endRange
            If System.IO.File.Exists($"{My.Application.Info.DirectoryPath}{filePath}{i}.{fileExtension}") Then
                Dim fileItemWithoutExtension As String = $"Filter{i}"
                cmbBox.Items.Add(fileItemWithoutExtension)
            End If
        Next
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' GetFiles throws if the directory is missing and returns names in no guaranteed order. Each
    ''' name is added without its .txt, so cmbVSA_SelectedIndexChanged can rebuild the file name by
    ''' appending the extension again.
    ''' </summary>
    Public Sub PopulateComboBoxFromDirectory(cmbBox As ComboBox, directoryPath As String, fileExtension As String)
#Enable Warning IDE1006 ' Naming Styles
        ' Code to populate the combo box with file names
        Dim files As String() = System.IO.Directory.GetFiles($"{My.Application.Info.DirectoryPath}{directoryPath}", $"*.{fileExtension}")
        For Each file As String In files
            Dim fileItemWithoutExtension As String = System.IO.Path.GetFileNameWithoutExtension(file)
            cmbBox.Items.Add(fileItemWithoutExtension)
        Next
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Clears its own list, so btnAutoSA can call it again after adding a new SAP file. Every
    ''' number from 1 to 10000 is probed rather than stopping at the first gap, so a missing
    ''' SAP3.txt does not hide SAP4.txt. Items read SAP{i} whatever directoryPath is.
    ''' </summary>
    Public Sub PopulateComboBoxWithAnswers(cmbACPA As ComboBox, directoryPath As String, fileExtension As String, startRange As Integer, endRange As Integer)
#Enable Warning IDE1006 ' Naming Styles
        ' Code to populate the combo box with file names
        cmbACPA.Items.Clear()
        cmbACPA.Refresh()
        For i = startRange To endRange
            If System.IO.File.Exists($"{My.Application.Info.DirectoryPath}{directoryPath}{i}.{fileExtension}") Then
                Dim fileItemWithoutExtension As String = $"SAP{i}"
                cmbACPA.Items.Add(fileItemWithoutExtension)
            End If
        Next i
    End Sub
    Public Sub SetAnswersOptions_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        CleanUpComboBox(cmbTMA)
        CleanUpComboBox(cmbVSA)
        CleanUpComboBox(cmbACPA)
        CleanUpComboBox(cmbMCFSA)
        PopulateComboBoxFromTM(cmbTMA, "/Database/Previous/TestMode/Filter", "txt", 0, 29)
        PopulateComboBoxFromTMF(cmbMCFSA, "/Database/Previous/TestMode/Failed/Filter", "txt", 0, 29)
        PopulateComboBoxFromDirectory(cmbVSA, "/Database/Answers/SAP/", "txt")
        PopulateComboBoxWithAnswers(cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)

        ' reload so we call form load for SetAnswers
        SetAnswers.Visible = True
        ' Load fires only the first time a form instance is shown, so hiding the form straight
        ' away still raises it once, and later toggles do not raise it again.
        SetAnswers.Visible = False

    End Sub
    ''' <summary>
    ''' Show is non-modal and returns at once, so the button is disabled only while the call runs.
    ''' The Finally re-enables it even if opening the form throws; the other button handlers follow
    ''' the same pattern.
    ''' </summary>
    Public Sub btnViewPreviousAnswers_Click(sender As Object, e As EventArgs) Handles btnViewPreviousAnswers.Click
        btnViewPreviousAnswers.Enabled = False

        Try
            SetAnswersViewResults.Show()
        Finally
            btnViewPreviousAnswers.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Loads the chosen Filter file in two passes. GetTestModeFileCount sizes the arrays, then the
    ''' file is read again line by line, each line is split by ParseLine, and the result is added as
    ''' a row of TestModeAnswers.dgvTMA. A blank selection, a missing file, zero lines or a read
    ''' exception each show a message and return before the form is shown.
    ''' </summary>
    Private Sub cmbTMA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTMA.SelectedIndexChanged
        Console.WriteLine($"cmbTMA selection changed: {cmbTMA.Text}")

        If String.IsNullOrWhiteSpace(cmbTMA.Text) Then
            Console.WriteLine("ERROR: cmbTMA.Text is empty or invalid")
            MsgBox("ERROR: Please select a valid file.", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Items read Filter{n}, so choosing Filter5 stores Filter5.txt in the shared
        ' mdlPublic.filterFile, where other code can read it.
        mdlPublic.filterFile = cmbTMA.Text.Trim() + ".txt"
        Console.WriteLine($"Extracted filterFile: {mdlPublic.filterFile}")

        ' Ensure correct path format
        Dim filePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database/Previous/TestMode", mdlPublic.filterFile)
        Console.WriteLine($"Attempting to load file from: {filePath}")

        If Not System.IO.File.Exists(filePath) Then
            Console.WriteLine($"ERROR: File not found at {filePath}")
            MsgBox($"File not found at {filePath}", MsgBoxStyle.Critical)
            Return
        End If

        ' Returns 0 both for an empty file and when reading throws, and both cases stop at the
        ' check below.
        mdlPublic.CountTotalPrevious = GetTestModeFileCount(filePath)
        Console.WriteLine($"CountTotalPrevious value: {mdlPublic.CountTotalPrevious}")

        If mdlPublic.CountTotalPrevious <= 0 Then
            Console.WriteLine("ERROR: CountTotalPrevious is zero, cannot initialize arrays.")
            MsgBox("ERROR: No records found for this file.", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Initialize arrays
        Dim saTM(mdlPublic.CountTotalPrevious - 1) As String
        ' Each upper bound is the count minus one, so a 3-line file gives indexes 0 to 2. saTM
        ' holds the raw lines and saTM1 to saTM6 hold the six split columns.
        Dim saTM1(mdlPublic.CountTotalPrevious - 1) As String
        Dim saTM2(mdlPublic.CountTotalPrevious - 1) As String
        Dim saTM3(mdlPublic.CountTotalPrevious - 1) As String
        Dim saTM4(mdlPublic.CountTotalPrevious - 1) As String
        Dim saTM5(mdlPublic.CountTotalPrevious - 1) As String
        Dim saTM6(mdlPublic.CountTotalPrevious - 1) As String

        ' Load file data
        TestModeAnswers.dgvTMA.Rows.Clear()
        ' Rows were cleared just above, so an earlier selection's rows do not remain. An exception
        ' part-way leaves the rows added so far and skips showing the form.
        Try
            Using sr As StreamReader = New StreamReader(filePath)
                ' Starting at -1 and incrementing before use puts the first line at index 0.
                Dim i As Integer = -1
                While sr.Peek >= 0
                    i += 1
                    ' Guards against the file gaining lines between the count and this read; any
                    ' extra lines are ignored.
                    If i >= saTM.Length Then
                        Console.WriteLine($"ERROR: Array index {i} exceeds size {saTM.Length}")
                        Exit While
                    End If

                    saTM(i) = sr.ReadLine()
                    Console.WriteLine($"Reading line {i}: {saTM(i)}")

                    ' A line that ParseLine rejects leaves index i of saTM1 to saTM6 as Nothing,
                    ' so the row below is still added, with empty cells.
                    ParseLine(saTM(i), i, saTM1, saTM2, saTM3, saTM4, saTM5, saTM6)

                    ' Ensure the DataGridView is initialized before adding columns
                    If TestModeAnswers.dgvTMA.ColumnCount = 0 Then
                        ' Columns are created only while the grid has none; later loads reuse
                        ' them. Rows.Add below needs all six to exist.
                        Console.WriteLine("DataGridView has no columns—creating default ones.")
                        TestModeAnswers.dgvTMA.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

                        TestModeAnswers.dgvTMA.Columns.Add("Column1", "Answer:")
                        TestModeAnswers.dgvTMA.Columns.Add("Column2", "WB1")
                        TestModeAnswers.dgvTMA.Columns.Add("Column3", "WB2")
                        TestModeAnswers.dgvTMA.Columns.Add("Column4", "WB3")
                        TestModeAnswers.dgvTMA.Columns.Add("Column5", "WB4")
                        TestModeAnswers.dgvTMA.Columns.Add("Column6", "WB5")
                    End If

                    ' Refreshing and pumping messages for every line keeps the UI responsive while
                    ' the grid fills, at the cost of one UI pass per line.
                    TestModeAnswers.dgvTMA.Refresh()
                    Application.DoEvents()

                    Console.WriteLine($"Adding row: {saTM1(i)}, {saTM2(i)}, {saTM3(i)}, {saTM4(i)}, {saTM5(i)}, {saTM6(i)}")
                    TestModeAnswers.dgvTMA.Rows.Add(saTM1(i), saTM2(i), saTM3(i), saTM4(i), saTM5(i), saTM6(i))
                End While
            End Using
        Catch ex As Exception
            Console.WriteLine($"EXCEPTION: {ex.Message}")
            MsgBox($"Error loading file: {ex.Message}", MsgBoxStyle.Critical)
            Return
        End Try

        ' Show the form and apply colors
        TestModeAnswers.Show()
        Application.DoEvents()

        SetDataGridViewColors(TestModeAnswers.dgvTMA)
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Setting ColumnCount to 6 adds or removes columns at the end until there are exactly six,
    ''' then renames them. Used for SetAnswersList.dgvSetAL, whose rows carry six values.
    ''' </summary>
    Public Sub SetupDataGridView(dgv As DataGridView)
#Enable Warning IDE1006 ' Naming Styles
        With dgv
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

            .ColumnCount = 6
            .Columns(0).Name = "Answer:"
            .Columns(1).Name = "WB1:"
            .Columns(2).Name = "WB2:"
            .Columns(3).Name = "WB3:"
            .Columns(4).Name = "WB4:"
            .Columns(5).Name = "WB5:"
        End With
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Seven columns for SetAnswersLastFailed.dgvMostCommonFailed; the last one holds the seventh
    ''' field of a Failed line.
    ''' </summary>
    Public Sub SetupDataGridViewSAF(dgv As DataGridView)
#Enable Warning IDE1006 ' Naming Styles
        With dgv
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

            ' Mono sizes each added column over rows that lack its cell yet: size once all are in.
            Dim sizeMode = .AutoSizeColumnsMode
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .ColumnCount = 7
            .AutoSizeColumnsMode = sizeMode
            .Columns(0).Name = "Answer:"
            .Columns(1).Name = "WB1:"
            .Columns(2).Name = "WB2:"
            .Columns(3).Name = "WB3:"
            .Columns(4).Name = "WB4:"
            .Columns(5).Name = "WB5:"
            .Columns(6).Name = "Failed:"
        End With
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Splits on single spaces, so "012 5 11 23 40 61" gives six numeric tokens and is stored. A
    ''' double space adds an empty token, and a seventh field adds a seventh piece; either way only
    ''' a console message is written. IsNumeric also accepts decimal text such as "1.5".
    ''' </summary>
    Public Sub ParseLine(ByVal line As String, ByVal i As Integer, ByRef saTM1() As String, ByRef saTM2() As String, ByRef saTM3() As String, ByRef saTM4() As String, ByRef saTM5() As String, ByRef saTM6() As String)
#Enable Warning IDE1006 ' Naming Styles
        ' Trim any leading or trailing spaces
        line = line.Trim()

        ' Split the line into columns based on spaces
        Dim columns() As String = line.Split(New Char() {" "c})

        ' Check if there are exactly 6 columns
        If columns.Length <> 6 Then
            Console.WriteLine($"Error: Line {i} has incorrect format - {line}")
            Return
        End If

        ' Check if each column is numeric
        For Each column As String In columns
            If Not IsNumeric(column) Then
                Console.WriteLine($"Error: Line {i} contains non-numeric values - {line}")
                Return
            End If
        Next

        ' Assign the values to the arrays
        saTM1(i) = columns(0)
        saTM2(i) = columns(1)
        saTM3(i) = columns(2)
        saTM4(i) = columns(3)
        saTM5(i) = columns(4)
        saTM6(i) = columns(5)
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Only style properties change, so this can run before or after rows are added. Rows alternate
    ''' white and light goldenrod yellow, and a click selects the whole row.
    ''' </summary>
    Public Sub SetDataGridViewColors(dgv As DataGridView)
#Enable Warning IDE1006 ' Naming Styles
        With dgv
            .DefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            .GridColor = Color.Black
            .BackgroundColor = Color.LightGray
            .DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowsDefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub
    ''' <summary>
    ''' Uses the default instance, so setting Visible shows the same form each time, and its Load
    ''' runs only on the first show.
    ''' </summary>
    Public Sub btnViewAllTMA_Click(sender As Object, e As EventArgs) Handles btnViewAllTMA.Click
        btnViewAllTMA.Enabled = False

        Try
            TestModeAnswersAll.Visible = True
        Finally
            btnViewAllTMA.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Reads the chosen file from the Answers/SAP directory into SetAnswersList.dgvSetAL. Items are
    ''' names without an extension, so appending .txt rebuilds the name that
    ''' PopulateComboBoxFromDirectory listed. There is no counting pass; the arrays below set a
    ''' fixed capacity instead.
    ''' </summary>
    Public Sub cmbVSA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVSA.SelectedIndexChanged

        ' open the file for view only
        mdlPublic.filterFile = $"{cmbVSA.Text}.txt"
        SetupDataGridView(SetAnswersList.dgvSetAL)
        SetAnswersList.dgvSetAL.Rows.Clear()
        SetAnswersList.dgvSetAL.Refresh()
        ' Redim the array based on total number of lines in the file
        Dim CountTotalPrevious As Integer = 100000
        ' New String(100000) {} has upper bound 100000, which gives 100001 slots. Reading starts
        ' at index 1, so at most 100000 lines fit and index 0 stays empty.
        Dim saTM As String() = New String(CountTotalPrevious) {}
        Dim SaTM1 As String() = New String(CountTotalPrevious) {}
        Dim SaTM2 As String() = New String(CountTotalPrevious) {}
        Dim SaTM3 As String() = New String(CountTotalPrevious) {}
        Dim SaTM4 As String() = New String(CountTotalPrevious) {}
        Dim SaTM5 As String() = New String(CountTotalPrevious) {}
        Dim SaTM6 As String() = New String(CountTotalPrevious) {}
        Dim SaTM7 As String() = New String(CountTotalPrevious) {}
        ' show form and set focus
        SetAnswersList.Show()
        ' Pumping messages after Show lets the empty form paint before the file is read.
        Application.DoEvents()

        Using sr As StreamReader = New StreamReader(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database/Answers/SAP", filterFile))
            ' i is incremented before use, so the first line lands at index 1, the same index
            ' ParseLineS is told to fill.
            Dim i As Integer = 0
            Dim xu As Integer = 1

            While sr.Peek >= 0

                i = i + 1

                saTM(i) = sr.ReadLine

                ' A rejected line leaves index i unset in SaTM1 to SaTM6, so the row below is
                ' added with empty cells rather than skipped.
                ParseLineS(saTM(i), i, SaTM1, SaTM2, SaTM3, SaTM4, SaTM5, SaTM6)

                If xu > 29 Then
                    xu = 1
                End If
                ' show answers

                Dim rowResults As String() = {SaTM1(i), SaTM2(i), SaTM3(i), SaTM4(i), SaTM5(i), SaTM6(i)}
                SetAnswersList.dgvSetAL.Rows.Add(rowResults)

            End While

            ' Close file
        End Using
        SetDataGridViewColors(SetAnswersList.dgvSetAL)
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Same rules as ParseLine, on a SAP line's first six fields (answer and five balls; the PB,
    ''' date and prize that follow are not shown). The caller fills these arrays from index 1.
    ''' </summary>
    Public Sub ParseLineS(ByVal line As String, ByVal i As Integer, ByRef saTM1() As String, ByRef saTM2() As String, ByRef saTM3() As String, ByRef saTM4() As String, ByRef saTM5() As String, ByRef saTM6() As String)
#Enable Warning IDE1006 ' Naming Styles
        ' Trim any leading or trailing spaces
        line = line.Trim()

        ' Split the line into columns based on spaces
        Dim columns() As String = line.Split(New Char() {" "c}).Take(6).ToArray()

        ' Check if there are exactly 6 columns
        If columns.Length <> 6 Then
            Console.WriteLine($"Error: Line {i} has incorrect format - {line}")
            Return
        End If

        ' Check if each column is numeric
        For Each column As String In columns
            If Not IsNumeric(column) Then
                Console.WriteLine($"Error: Line {i} contains non-numeric values - {line}")
                Return
            End If
        Next

        ' Assign the values to the arrays
        saTM1(i) = columns(0)
        saTM2(i) = columns(1)
        saTM3(i) = columns(2)
        saTM4(i) = columns(3)
        saTM5(i) = columns(4)
        saTM6(i) = columns(5)
    End Sub
    Public Sub btnSAStats_Click(sender As Object, e As EventArgs) Handles btnSAStats.Click
        btnSAStats.Enabled = False

        Try
            SetAnswersViewStats.Visible = True
        Finally
            btnSAStats.Enabled = True
        End Try
    End Sub
    Public Sub btnSAOClose_Click(sender As Object, e As EventArgs) Handles btnSAOClose.Click
        btnSAOClose.Enabled = False

        Try
            Me.Close()
            Me.Dispose()
        Finally
            btnSAOClose.Enabled = True
        End Try
    End Sub
    Public Sub btnSetAnswersPer_Click(sender As Object, e As EventArgs) Handles btnSetAnswersPer.Click
        btnSetAnswersPer.Enabled = False

        Try
            frmGetAveragesAnswers.Visible = True
        Finally
            btnSetAnswersPer.Enabled = True
        End Try
    End Sub
    Public Sub btnAutoCA_Click(sender As Object, e As EventArgs) Handles btnAutoCA.Click
        btnAutoCA.Enabled = False

        Try
            SetAnwersAIOptions.Show()
        Finally
            btnAutoCA.Enabled = True
        End Try
    End Sub
    Public Sub btnSARTp_Click(sender As Object, e As EventArgs) Handles btnSARTp.Click
        btnSARTp.Enabled = False

        Try
            frmSetAnswerPairsPercentage.Visible = True
        Finally
            btnSARTp.Enabled = True
        End Try
    End Sub
    Public Sub btnSetAanswers_Click(sender As Object, e As EventArgs) Handles btnSetAanswers.Click
        btnSetAanswers.Enabled = False

        Try
            ' Creates a new instance on every click. It is separate from the SetAnswers default
            ' instance that Load and btnUseMostCommonSA work with, so values filled there do not
            ' appear in this window.
            Dim setAnswersForm As New SetAnswers()
            setAnswersForm.Show()
        Finally
            btnSetAanswers.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Runs at most once per draw date. UpdateSetAnswersDrawDate.txt holds the lblDd text of the
    ''' last run, and when it matches the current FrmPBFS.lblDd the method reports the database up
    ''' to date and stops. Otherwise it pads the draw labels, writes them to Smart_List_Test.txt,
    ''' clicks FrmPBFS.cmdStartm, and appends 29 lines built from mdlPublic.SATM to three files
    ''' before recording the new date. If the date file does not exist, nothing is calculated and
    ''' only cmbACPA is refreshed.
    ''' </summary>
    Public Sub btnAutoSA_Click(sender As Object, e As EventArgs) Handles btnAutoSA.Click
        btnAutoSA.Enabled = False

        Try
            'Check if its first record of app.
            mdlPublic.Next_File = True
            If System.IO.File.Exists(My.Application.Info.DirectoryPath & "/Database/Answers/UpdateSetAnswersDrawDate.txt") Then
                Using sr As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "/Database/Answers/UpdateSetAnswersDrawDate.txt")
                    Dim line As String
                    ' Only the first line is compared. An empty file reads as Nothing, which VB
                    ' compares as an empty string, so it differs from any non-empty lblDd and sets
                    ' SaveACF to True.
                    line = sr.ReadLine()
                    If FrmPBFS.lblDd.Text <> line Then
                        mdlPublic.SaveACF = True
                    Else
                        mdlPublic.SaveACF = False
                    End If
                    ' Close file
                    sr.Close()
                End Using
                If mdlPublic.SaveACF = False Then
                    MsgBox("Database is up-to date.")
                    ' Exit Sub still runs the Finally, so the button is re-enabled, but on this
                    ' path cmbACPA is not repopulated and SetCurrentAF is not set.
                    Exit Sub
                Else
                    mdlPublic.SaveACF = True
                End If
                'THIS WILL CHECK IF THE APP IS CALCULATING THE CURRENT SET ANSWERS.
                mdlPublic.AutoSetA = True
                If mdlPublic.SaveACF = True Then
                    ' Pads single-digit label values: x runs 1 to 9, and a label whose value
                    ' equals x becomes "0" & x, so "7" becomes "07". A label already reading "07"
                    ' converts to 7 and stays "07". "0" and values of 10 or more are left alone,
                    ' and CInt throws on non-numeric label text.
                    mdlPublic.x = 1
                    Do
                        'CHANGE SINGLE DIGIT NUMBERS TO DOUBLE DIGITS
                        If CInt(FrmPBFS.lblWb1.Text) = mdlPublic.x Then
                            FrmPBFS.lblWb1.Text = "0" & mdlPublic.x
                        End If
                        If CInt(FrmPBFS.lblWb2.Text) = mdlPublic.x Then
                            FrmPBFS.lblWb2.Text = "0" & mdlPublic.x
                        End If
                        If CInt(FrmPBFS.lblWb3.Text) = mdlPublic.x Then
                            FrmPBFS.lblWb3.Text = "0" & mdlPublic.x
                        End If
                        If CInt(FrmPBFS.lblWb4.Text) = mdlPublic.x Then
                            FrmPBFS.lblWb4.Text = "0" & mdlPublic.x
                        End If
                        If CInt(FrmPBFS.lblWb5.Text) = mdlPublic.x Then
                            FrmPBFS.lblWb5.Text = "0" & mdlPublic.x
                        End If
                        If CInt(FrmPBFS.lblPb.Text) = mdlPublic.x Then
                            FrmPBFS.lblPb.Text = "0" & mdlPublic.x
                        End If
                        mdlPublic.x = mdlPublic.x + 1
                    Loop Until mdlPublic.x >= 10

                    'THIS IS WHERE WE CALCULATE THE SET ANSWERS
                    Dim result2 As String
                    ' The six label values are written space-separated, overwriting the file on
                    ' each run.
                    result2 = My.Application.Info.DirectoryPath & "/Database/Filters/Smart_List_Test.txt"
                    Using writer2 As StreamWriter = New StreamWriter(result2, False)
                        writer2.Write(FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " & FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " & FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text)
                        writer2.Close()
                    End Using
                    'GO INTO THE SMART LIST FILTERING TAB
                    FrmPBFS.tabPBFS.SelectedIndex = 1

                    ' The click and every later write happen only if the selected tab page is
                    ' enabled. Otherwise no answer file is written and the date file keeps the old
                    ' date, so the next click tries again.
                    If FrmPBFS.tabPBFS.SelectedTab.Enabled = True Then
                        FrmPBFS.chkAll.Checked = True
                        FrmPBFS.chkBoxSL.Checked = True
                        ' PerformClick runs the button's Click handler synchronously when the
                        ' button can be selected. Whatever that handler leaves in mdlPublic.SATM
                        ' is therefore in place for the padding loop below.
                        FrmPBFS.cmdStartm.PerformClick()
                        'DETERMIN THE NEXT FILE NAME AND FILE NUMBER TO SAVE THE CURRENT SET ANSWERS TO.
                        mdlPublic.y = 1
                        mdlPublic.x = 1
                        ' Counts the existing SAP1.txt to SAP1000.txt; Dir returns an empty string
                        ' for a missing file. y starts at 1 and gains one per file found, so with
                        ' SAP1 to SAP3 present the new lines go to SAP4.txt. The FilterFileSAP
                        ' value set inside the loop is replaced after it.
                        Do
                            Dim filename1 As String
                            filename1 = Dir($"{My.Application.Info.DirectoryPath}/Database/Answers/SAP{mdlPublic.x}.txt", FileAttribute.Normal)
                            'IF FILE DOES NOT EXIST THEN
                            If Len(filename1) = 0 Then
                                mdlPublic.FilterFileSAP = $"SAP{1}.txt"
                            End If
                            'COUNT NO OF FILES IN FOLDER
                            If Len(filename1) > 0 Then
                                mdlPublic.y = mdlPublic.y + 1
                            End If

                            mdlPublic.x = mdlPublic.x + 1
                        Loop Until mdlPublic.x > 1000

                        ' Slashes become hyphens so the lblDd text can serve as a file name inside
                        ' the SAP directory, which is the name cmbVSA later lists.
                        Dim nFile As String = FrmPBFS.lblDd.Text.Replace("/", "-")

                        mdlPublic.FilterFileSAP = $"SAP{mdlPublic.y}.txt"

                        Dim result2SP As String = nFile & ".txt"

                        ' mdlPublic.x is reused as the loop variable, so it holds 30 afterwards.
                        ' SATM(1) to SATM(29) are padded in place to three digits: "7" becomes
                        ' "007", "45" becomes "045", and an empty or zero entry becomes "000".
                        For mdlPublic.x = 1 To 29
                            If Val(mdlPublic.SATM(mdlPublic.x)) = 0 Then
                                mdlPublic.SATM(mdlPublic.x) = "000"
                            End If
                            If Len(mdlPublic.SATM(mdlPublic.x)) = 1 Then
                                mdlPublic.SATM(mdlPublic.x) = "00" & mdlPublic.SATM(mdlPublic.x)
                            End If
                            If Len(mdlPublic.SATM(mdlPublic.x)) = 2 Then
                                mdlPublic.SATM(mdlPublic.x) = "0" & mdlPublic.SATM(mdlPublic.x)
                            End If
                            'SET ANSWER TO FILE
                            Dim result5 As String
                            ' Each entry is appended to SAP.txt in Answers, to the date-named file
                            ' in Answers/SAP, and to SAP{y}.txt in Answers. A line holds the
                            ' padded entry, the six draw labels, lblDd and Label11, separated by
                            ' spaces. Every writer opens in append mode, so each file gains 29
                            ' lines per run.
                            result5 = My.Application.Info.DirectoryPath & "/Database/Answers/SAP.txt"
                            Using writer5 As StreamWriter = New StreamWriter(result5, True)
                                writer5.Write(mdlPublic.SATM(mdlPublic.x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " & FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " & FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " & FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbCrLf)
                                writer5.Close()
                            End Using

                            'THIS WILL CREATE A FILE OF SET ANSWERS BY DRAWING DATE
                            Dim result9 As String
                            result9 = My.Application.Info.DirectoryPath & "/Database/Answers/SAP" & "/" & result2SP
                            Using writer9 As StreamWriter = New StreamWriter(result9, True)
                                writer9.Write(mdlPublic.SATM(mdlPublic.x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " & FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " & FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " & FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbCrLf)
                                writer9.Close()
                            End Using

                            Dim result As String
                            result = My.Application.Info.DirectoryPath & "/Database/Answers/" & mdlPublic.FilterFileSAP
                            'SET ANSWER TO FILE
                            Using writer As StreamWriter = New StreamWriter(result, True)
                                writer.Write(mdlPublic.SATM(mdlPublic.x) & " " & FrmPBFS.lblWb1.Text & " " & FrmPBFS.lblWb2.Text & " " & FrmPBFS.lblWb3.Text & " " & FrmPBFS.lblWb4.Text & " " & FrmPBFS.lblWb5.Text & " " & FrmPBFS.lblPb.Text & " " & FrmPBFS.lblDd.Text & " " & FrmPBFS.Label11.Text & vbCrLf)
                                writer.Close()
                            End Using
                        Next
                        mdlPublic.SaveACF = True
                        Dim result3 As String
                        ' The date is written only after all the appends, so an exception part-way
                        ' leaves the old date in place and the next click repeats the run.
                        result3 = My.Application.Info.DirectoryPath & "/Database/Answers/UpdateSetAnswersDrawDate.txt"
                        Using writer7 As StreamWriter = New StreamWriter(result3, False)
                            writer7.Write(FrmPBFS.lblDd.Text)
                            writer7.Close()
                        End Using
                    End If
                End If
            End If
            ' Refreshes cmbACPA so the SAP{y} file just written appears in the list.
            PopulateComboBoxWithAnswers(cmbACPA, "/Database/Answers/SAP", "txt", 1, 10000)
            ' Set current answers autmatically if there are any to set.
            mdlPublic.SetCurrentAF = True
        Finally
            btnAutoSA.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Each selection change creates a fresh SetAnswersLastDrawing and calls AutoSetAnswersLD; the
    ''' chosen item is not passed in.
    ''' </summary>
    Public Sub cmbACPA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbACPA.SelectedIndexChanged
        Dim new_There As New SetAnswersLastDrawing
        new_There.AutoSetAnswersLD()
    End Sub
    Public Sub btnSABLV_Click(sender As Object, e As EventArgs) Handles btnSABLV.Click
        btnSABLV.Enabled = False

        Try
            frmBetweenLastSetAnswers.Show()
        Finally
            btnSABLV.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' The two boxes exclude each other. Checking one unchecks the other, and the other box's own
    ''' CheckedChanged then does nothing because it is unchecked, so the handlers do not bounce back
    ''' and forth.
    ''' </summary>
    Public Sub ckBoxAutoSetAnswers_CheckedChanged(sender As Object, e As EventArgs) Handles ckBoxAutoSetAnswersCycle.CheckedChanged
        If ckBoxAutoSetAnswersCycle.Checked Then
            ckBoxAutoSetAnswersCount.CheckState = CheckState.Unchecked
        End If
    End Sub
    Public Sub ckBoxAutoSetAnswersCount_CheckedChanged(sender As Object, e As EventArgs) Handles ckBoxAutoSetAnswersCount.CheckedChanged
        If ckBoxAutoSetAnswersCount.Checked Then
            ckBoxAutoSetAnswersCycle.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Counts the first space-separated field of every line across Filter1.txt to Filter29.txt;
    ''' Filter0 is not read. The 29 most frequent values are paired two by two, and each pair is
    ''' written into SetAnswers controls sAF{n} and sAF{n}b before that form is shown.
    ''' </summary>
    Public Sub btnUseMostCommonSA_Click(sender As Object, e As EventArgs) Handles btnUseMostCommonSA.Click
        btnUseMostCommonSA.Enabled = False

        Try
            ' Create a Dictionary to count occurrences of each answer
            Dim answerCounts As New Dictionary(Of String, Integer)

            ' Specify the directory containing the text files
            Dim directoryPath As String = "Database/Previous/TestMode"

            ' Loop through each text file (e.g., Filter1.txt to Filter29.txt)
            For filterNumber As Integer = 1 To 29
                ' The directory is relative, so these paths resolve against the process's current
                ' directory rather than My.Application.Info.DirectoryPath as elsewhere in this
                ' form.
                Dim filePath As String = IO.Path.Combine(directoryPath, $"Filter{filterNumber}.txt")

                If File.Exists(filePath) Then
                    ' Read the file line by line
                    For Each line As String In File.ReadLines(filePath)
                        ' Split each line into components and take the answer part
                        Dim components As String() = line.Split(" "c)
                        ' A blank line splits into one empty element and is counted under the
                        ' empty answer.
                        If components.Length > 0 Then
                            Dim answer As String = components(0).Trim()

                            ' Count occurrences of each answer
                            If answerCounts.ContainsKey(answer) Then
                                answerCounts(answer) += 1
                            Else
                                answerCounts.Add(answer, 1)
                            End If
                        End If
                    Next
                End If
            Next

            ' Sort answers by count in descending order and take the top 29
            Dim mostCommonAnswers = answerCounts.OrderByDescending(Function(kvp) kvp.Value) _
                                               .Take(29) _
                                               .ToList()

            ' Ensure both answers to one failure are very close together
            Dim finalAnswers As New List(Of Tuple(Of String, String))

            ' Pairs neighbours in count order: indexes 0 and 1, then 2 and 3, and so on. With 29
            ' answers the last i is 26, so 14 pairs are made and the 29th answer is dropped. With
            ' 0 or 1 answers the loop does not run.
            For i As Integer = 0 To mostCommonAnswers.Count - 2 Step 2
                Dim firstAnswer As String = mostCommonAnswers(i).Key
                Dim secondAnswer As String = mostCommonAnswers(i + 1).Key

                ' Ensure the answers are in the correct order (first < second)
                If Val(firstAnswer) > Val(secondAnswer) Then
                    ' Val compares numerically, so a pair read as "12" then "9" is swapped to "9",
                    ' "12"; text that Val cannot read counts as 0.
                    Dim temp As String = firstAnswer
                    firstAnswer = secondAnswer
                    secondAnswer = temp
                End If

                finalAnswers.Add(New Tuple(Of String, String)(firstAnswer, secondAnswer))
            Next

            ' Set the results to the Set Answers form (sAF# and sAF#b controls)
            For i As Integer = 0 To finalAnswers.Count - 1
                ' Controls looks up direct children of SetAnswers by name and returns Nothing when
                ' none matches. A pair is written only when both sAF{n} and sAF{n}b exist, and n
                ' runs from 1 to 14 at most.
                Dim sSAFControlA As Control = SetAnswers.Controls("sAF" & (i + 1))
                Dim sSAFControlB As Control = SetAnswers.Controls("sAF" & (i + 1) & "b")

                If sSAFControlA IsNot Nothing AndAlso sSAFControlB IsNot Nothing Then
                    sSAFControlA.Text = finalAnswers(i).Item1
                    sSAFControlB.Text = finalAnswers(i).Item2
                End If
            Next

            ' Show the Set Answers form
            SetAnswers.Show()
        Finally
            btnUseMostCommonSA.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen Failed file and keeps lines with at least seven space-separated fields,
    ''' adding their first seven fields as rows of SetAnswersLastFailed.dgvMostCommonFailed. A
    ''' counter running 1 to 29 over the kept lines picks a pair of bounds from sSF_Check1 and
    ''' sSF_Check2, which is passed to DetermineFailure together with the line's first field.
    ''' </summary>
    Public Sub cmbMCFSA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMCFSA.SelectedIndexChanged
        mdlPublic.filterFile = $"{cmbMCFSA.Text}.txt"

        Dim StaTM As New List(Of String)()
        Dim samcfA As New List(Of String)()
        Dim samcfb As New List(Of String)()
        Dim samcf1 As New List(Of String)()
        Dim samcf2 As New List(Of String)()
        Dim samcf3 As New List(Of String)()
        Dim samcf4 As New List(Of String)()
        Dim samcf5 As New List(Of String)()
        Dim samcf6 As New List(Of String)()
        Dim samcf7 As New List(Of String)()

        ' The two 29-entry tables are read in parallel: entry xu - 1 of each supplies the lower
        ' and upper value for the xu-th kept line in each block of 29.
        Dim sSF_Check1 As String() =
                           {"001", "033", "021", "012", "033",
                            "099", "040", "029", "128", "031",
                            "012", "007", "017", "001", "003",
                            "002", "005", "001", "028", "011",
                            "319", "041", "024", "003", "013",
                            "007", "002", "236", "027"}
        Dim sSF_Check2 As String() =
                           {"001", "034", "022", "012", "035",
                            "100", "041", "029", "129", "032",
                            "012", "007", "017", "001", "003",
                            "002", "005", "001", "029", "012",
                            "324", "042", "024", "003", "013",
                            "007", "002", "236", "028"}

        SetupDataGridViewSAF(SetAnswersLastFailed.dgvMostCommonFailed)
        SetAnswersLastFailed.dgvMostCommonFailed.Rows.Clear()
        SetAnswersLastFailed.dgvMostCommonFailed.Refresh()
        ' The form and its wait label are shown before reading. DoEvents below lets them paint,
        ' and the label is hidden again only after the whole file has been read.
        SetAnswersLastFailed.Show() ' Open form
        SetAnswersLastFailed.lblWaitSaMcf.Visible = True

        ' Allow form fields to be reloaded
        Application.DoEvents()

        ' open the file for view only
        Using sr As StreamReader = New StreamReader(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Database/Previous/TestMode/Failed/", filterFile))

            ' i counts kept lines and xu cycles over them. Both are incremented before a line is
            ' checked and undone when it is skipped, so i - 1 indexes the entry just added to the
            ' lists. For the lines valid, short, valid, i goes 1, back to 1, then 2. StaTM keeps
            ' every line, skipped ones included, so its indexes do not line up with the other
            ' lists.
            Dim i As Integer = 0
            Dim xu As Integer = 0

            While sr.Peek >= 0

                ' get count of lines in file
                i = i + 1

                ' get filter number
                xu = xu + 1
                ' The 30th kept line wraps xu back to 1 and reuses the first pair of bounds.
                If xu > 29 Then
                    xu = 1
                End If

                Dim line As String = sr.ReadLine()

                ' Split the line by spaces
                Dim parts As String() = line.Split(" "c)

                StaTM.Add(line)  ' Adding the whole line to StaTM list

                ' Add values to other lists based on the available columns
                If parts.Length >= 7 Then
                    samcfA.Add(parts(0))
                    samcfb.Add(parts(1))
                    samcf1.Add(parts(2))
                    samcf2.Add(parts(3))
                    samcf3.Add(parts(4))
                    samcf4.Add(parts(5))
                    samcf5.Add(parts(6))
                Else
                    ' A line with fewer than seven fields is dropped: neither counter advances for
                    ' it and no row is added.
                    i = i - 1
                    xu = xu - 1
                    Continue While
                End If

                ' DETERMAIN FAILED SET ANSWERS TO USE BASD ON FILTER NO.
                DetermineFailure(sSF_Check1(xu - 1), sSF_Check2(xu - 1), samcfA(i - 1))

                ' show answers
                Dim rowResults As String() = {samcfA(i - 1), samcfb(i - 1), samcf1(i - 1), samcf2(i - 1), samcf3(i - 1), samcf4(i - 1), samcf5(i - 1)}
                SetAnswersLastFailed.dgvMostCommonFailed.Rows.Add(rowResults)

            End While
            ' Close file
        End Using
        SetDataGridViewColors(SetAnswersLastFailed.dgvMostCommonFailed)
        SetAnswersLastFailed.lblWaitSaMcf.Visible = False
    End Sub
    ''' <summary>
    ''' Returns True when samcf1's value lies in the inclusive range SaMCFa to SaMCFb, or equals
    ''' SaMCFa plus 1 to 4, even outside that range. Val reads each text, so "033" is 33 and
    ''' non-numeric text is 0. With bounds "033" and "034", "035" is above the range but equals 33 +
    ''' 2, so the result is True; "038" gives False.
    ''' </summary>
    Private Function DetermineFailure(SaMCFa As String, SaMCFb As String, samcf1 As String) As Boolean

        DetermineFailure = True
        ' find and determine next failurs for set answers based on previous set answer for drawing.

        Dim aVSim As Integer = CInt(Val(samcf1))
        Dim nSAMCF1 As Integer = CInt(Val(SaMCFa))
        Dim nSAMCF2 As Integer = CInt(Val(SaMCFb))

        If aVSim < nSAMCF1 OrElse aVSim > nSAMCF2 Then
            DetermineFailure = False
        End If

        For i As Integer = 1 To 4
            Dim currentValue As Integer = nSAMCF1 + i

            If currentValue = aVSim Then
                DetermineFailure = True
                Exit For
            End If
        Next

        Return DetermineFailure
    End Function
    Public Sub btnSetAnswersFailedAll_Click(sender As Object, e As EventArgs) Handles btnSetAnswersFailedAll.Click
        btnSetAnswersFailedAll.Enabled = False

        Try
            frmSetAnswersAllFailed.Show()
        Finally
            btnSetAnswersFailedAll.Enabled = True
        End Try
    End Sub
    Public Sub btnSAFailedCount_Click(sender As Object, e As EventArgs) Handles btnSAFailedCount.Click
        btnSAFailedCount.Enabled = False

        Try
            frmSetAnswersFailedCount.Show()
        Finally
            btnSAFailedCount.Enabled = True
        End Try
    End Sub
    Public Sub btnSAFailedAverages_Click(sender As Object, e As EventArgs) Handles btnSAFailedAverages.Click
        btnSAFailedAverages.Enabled = False

        Try
            frmSetAnswersFailedAverage.Show()
        Finally
            btnSAFailedAverages.Enabled = True
        End Try
    End Sub
    Public Sub btnSetAnswersAveragesAll_Click(sender As Object, e As EventArgs) Handles btnSetAnswersAveragesAll.Click
        btnSetAnswersAveragesAll.Enabled = False

        Try
            frmSetAnswersAverageAll.Show()
        Finally
            btnSetAnswersAveragesAll.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmTwoTwo with the same disable, show and re-enable guard as
    ''' btnViewPreviousAnswers_Click.
    ''' </summary>
    Public Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False

        Try
            frmTwoTwo.Show()
        Finally
            Button1.Enabled = True
        End Try
    End Sub

    ' Helper function to get the number of records in the test mode file
    Private Function GetTestModeFileCount(filePath As String) As Integer
        ' Counts every line ReadLine returns, blank ones included, and a last line without a
        ' newline still counts. If reading throws, the exception is logged and the count reached
        ' so far is returned, so the caller's zero check catches only the case where nothing was
        ' counted.
        Console.WriteLine($"Counting lines in: {filePath}")

        Dim count As Integer = 0

        Try
            Using sr As StreamReader = New StreamReader(filePath)
                While sr.ReadLine() IsNot Nothing
                    count += 1
                End While
            End Using
        Catch ex As Exception
            Console.WriteLine($"EXCEPTION in GetTestModeFileCount: {ex.Message}")
        End Try

        Console.WriteLine($"Total lines counted: {count}")
        Return count
    End Function

    Private Sub btnAutoAIML1_Click(sender As Object, e As EventArgs)
        frmSetAnswersAIML.Show()
    End Sub
End Class
