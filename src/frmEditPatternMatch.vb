Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class frmEditPatternMatch
    ' File path for the default and output file
    Private ReadOnly fileName As String = My.Application.Info.DirectoryPath & "/Database/Patterns/Patterns.txt"
    ''' <summary>
    ''' Same path as fileName, so loading, saving and the defaults all use one file.
    ''' </summary>
    Private ReadOnly outputFileName As String = My.Application.Info.DirectoryPath & "/Database/Patterns/Patterns.txt"

    ' Form load event that triggers on the form's eventSender and eventArgs
    Public Sub frmEditPatternMatch_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' Call the LoadData method to load data when the form loads
        LoadData()
    End Sub
    ' Method to load data
    Private Sub LoadData()
        ' Populate the DataGridView from the file
        LoadFromFile(fileName)
    End Sub

    ' Method to load data from a file and populate the DataGridView
    Private Sub LoadFromFile(fileName As String)
        ' Columns are rebuilt here on each load; loading and saving both work with exactly five
        ' colour cells per row.
        With dgvPM
            ' Set the font for the column headers
            .ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)
            ' Set the number of columns
            .ColumnCount = 5
            ' Set the column names
            .Columns(0).Name = "Color 1:"
            .Columns(1).Name = "Color 2:"
            .Columns(2).Name = "Color 3:"
            .Columns(3).Name = "Color 4:"
            .Columns(4).Name = "Color 5:"
        End With


        ' Initialize the data array
        Dim data As String() = New String(10000) {}

        ' Read from file
        Using sr As StreamReader = New StreamReader(fileName)
            While sr.Peek() >= 0
                ' RemoveEmptyEntries drops repeated and trailing spaces, so "Blue  Grey Red "
                ' gives three cells. A line with fewer than five words fills only the first cells.
                Dim s = sr.ReadLine().Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                ' Blank lines produce no row.
                If s.Length > 0 Then
                    Dim row = s
                    dgvPM.Rows.Add(row)
                    ' Normalises the case of the whole grid after each added row, so "bLUE" from
                    ' the file shows as "Blue".
                    UpdateCase(dgvPM)
                End If
            End While
        End Using
        SetDataGridViewStyles(dgvPM)
    End Sub
    ' Event handler for cell validating
    Private Sub dgvPM_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvPM.CellValidating
        ' Update the case to start with a capital letter
        UpdateCase(dgvPM)
        ' Validate the input
        Dim allowedValues = New List(Of String) From {"Red", "Blue", "Green", "Grey", "Yellow", "Purple", "Brown", "", " ", "Red ", "Blue ", "Green ", "Grey ", "Yellow ", "Purple ", "Brown "}
        Dim newValue As String = CStr(e.FormattedValue)
        ' The match is exact and case-sensitive: "Red" and "Red " pass, but "red" or "Redd" do
        ' not. "" and " " are listed so a cell can be left blank.
        Dim isValid As Boolean = allowedValues.Contains(newValue.ToString())
        If Not isValid Then
            ' If not valid, cancel the validation and show a message box
            e.Cancel = True
            ' With Cancel set, the cell keeps focus until one of the listed values is entered.
            MessageBox.Show("Invalid input." & vbCrLf & vbCrLf & "Allowed: " + String.Join(", ", allowedValues.ToArray()))
        End If

    End Sub
    ' Method to save DataGridView content to file
    Public Sub SaveDataGridViewToFile(filePath As String)
        ' Writes one line per row, with each cell followed by a space. A blank cell in the middle
        ' leaves a double space, which the loader drops, so Blue, blank, Red reloads as Blue, Red
        ' in the first two columns.
        Try
            ' Create a StringBuilder to store the content
            Dim stringBuilder As New StringBuilder()

            ' Loop through each cell in the DataGridView
            For rowIndex As Integer = 0 To dgvPM.Rows.Count - 1
                For colIndex As Integer = 0 To dgvPM.Columns.Count - 1
                    ' Get the value of each cell
                    Dim cellValue As Object = dgvPM.Rows(rowIndex).Cells(colIndex).Value

                    ' Nothing cells become single spaces. This includes the new-row placeholder,
                    ' which Rows.Count counts; the final Trim removes that spaces-only last line.
                    If cellValue IsNot Nothing Then
                        ' Trim the cell value and append it to the StringBuilder
                        stringBuilder.Append(cellValue.ToString().Trim() & " ")
                    Else
                        ' If cell value is Nothing, just append an empty string
                        stringBuilder.Append(" ")
                    End If
                Next
                ' Append a new line after each row
                stringBuilder.AppendLine()
            Next

            ' Write the content to the specified file path, trimming any extra characters
            File.WriteAllText(filePath, stringBuilder.ToString().Trim())

            ' Inform the user that the data has been saved successfully
            MessageBox.Show("Data saved successfully")
        Catch ex As Exception
            ' Handle any errors that occur during the file writing process
            MessageBox.Show("Error saving data: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The parameter shadows the dgvPM field. The first letter is made upper case and the rest
    ''' lower case in the current culture: "gREY" becomes "Grey", and "red " becomes "Red ".
    ''' </summary>
    Private Sub UpdateCase(dgvPM As DataGridView)
        If dgvPM Is Nothing Then
            Return
        End If

        For rowIndex As Integer = 0 To dgvPM.Rows.Count - 1
            For colIndex As Integer = 0 To dgvPM.Columns.Count - 1
                Dim cellValue As String = CStr(dgvPM.Rows(rowIndex).Cells(colIndex).Value)
                ' Nothing and empty cells are left as they are; a one-letter value gets an empty
                ' Substring(1).
                If cellValue IsNot Nothing AndAlso cellValue.Length > 0 Then
                    Dim firstLetterUp As Char = Char.ToUpper(cellValue(0))
                    Dim restOfWordLower As String = cellValue.Substring(1).ToLower()
                    Dim updatedValue As String = firstLetterUp & restOfWordLower
                    dgvPM.Rows(rowIndex).Cells(colIndex).Value = updatedValue
                End If
            Next
        Next
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Try
            ' Save DataGridView content to file
            SaveDataGridViewToFile(fileName)

        Finally
            btnSave.Enabled = True
        End Try
    End Sub
    Private Sub DefaultFile(fileName_Default As String, outputFileName As String)
        Try
            ' Read all lines from the file
            Dim outputLines As String() = File.ReadAllLines(fileName_Default)

            ' Process lines to insert spaces between adjacent letters
            Dim modifiedLines As String() = outputLines.Select(Function(line) Regex.Replace(line, "(?<=[a-zA-Z])(?=[a-zA-Z])", " ")).ToArray()
        Catch ex As Exception
            MessageBox.Show("Error processing file: " & ex.Message)
        End Try

        Try
            ' Read all lines from the file
            Dim outputLines As String() = File.ReadAllLines(fileName_Default)

            ' Split each line into single characters
            Dim modifiedLines As String() = outputLines.SelectMany(Function(line)
                                                                       Dim singleLetters As String() = line.ToCharArray().Select(Function(c) c.ToString()).ToArray()
                                                                       Return singleLetters
                                                                   End Function).ToArray()

            ' Write modified lines back to the file
            File.WriteAllLines(outputFileName, modifiedLines)
            MessageBox.Show("Defaults Saved")

        Catch ex As Exception
            MessageBox.Show("Error processing file: " & ex.Message)
        End Try
    End Sub

    Private Sub ProcessFile(fileName As String)
        Try
            ' Read all lines from the file
            Dim lines As String() = File.ReadAllLines(fileName)

            ' Process lines to insert spaces between adjacent letters
            Dim modifiedLines As String() = lines.Select(Function(line) Regex.Replace(line, "(?<=[a-zA-Z])(?=[a-zA-Z])", " ")).ToArray()

            ' Show the modified lines
            MessageBox.Show(String.Join(vbCrLf, modifiedLines), "Modified Lines")
        Catch ex As Exception
            MessageBox.Show("Error processing file: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the patterns file with twelve fixed five-colour rows. The grid is not reloaded,
    ''' so pressing Save afterwards writes the grid's rows over these defaults.
    ''' </summary>
    Public Sub Defaults()
        ' Default pattern content
        Dim fileContent As String = "Blue Blue Green Red Red" & vbCrLf &
                            "Blue Grey Green Purple Red" & vbCrLf &
                            "Blue Green Purple Brown Red" & vbCrLf &
                            "Blue Grey Purple Brown Red" & vbCrLf &
                            "Grey Green Purple Brown Red" & vbCrLf &
                            "Blue Grey Green Brown Red" & vbCrLf &
                            "Blue Grey Green Purple Brown" & vbCrLf &
                            "Blue Grey Green Purple Red" & vbCrLf &
                            "Yellow Grey Green Purple Red" & vbCrLf &
                            "Yellow Grey Green Purple Brown" & vbCrLf &
                            "Yellow Grey Purple Brown Red" & vbCrLf &
                            "Yellow Green Purple Brown Red"
        Dim tempFilePath As String = My.Application.Info.DirectoryPath & "/Database/Patterns/Patterns.txt"

        Try
            ' Write the content to the file
            File.WriteAllText(tempFilePath, fileContent)
            MessageBox.Show("File processed successfully!")
        Catch ex As Exception
            ' Handle any errors that occur during file processing
            MessageBox.Show("Error processing file: " & ex.Message)
        End Try
    End Sub


    Private Sub btnPMClose_Click(sender As Object, e As EventArgs) Handles btnPMClose.Click
        btnPMClose.Enabled = False
        Try
            Me.Close()
            MyBase.Dispose()
        Finally
            btnPMClose.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The button stays disabled while Defaults writes the file, so repeated clicks cannot start
    ''' another write.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button1.Enabled = False
        Try
            Defaults()
        Finally
            Button1.Enabled = True
        End Try
    End Sub


End Class
