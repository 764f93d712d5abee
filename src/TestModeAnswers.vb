' Shows the answers grid in a form that can close itself or print the grid across pages. Printing
' goes through a PrintDocument whose PrintPage handler draws a header of column titles and then
' grid rows from mRow on, stopping when the page fills and asking for another page. mRow and
' newpage carry state from one PrintPage call to the next, so the print button resets them before
' each job.
Imports System.Drawing.Printing

Public Class TestModeAnswers

    ''' <summary>
    ''' mRow is the next grid row to draw and newpage says the next page starts with a header; both
    ''' live across the PrintPage calls of one print job.
    ''' </summary>
    Dim mRow As Integer = 0, newpage As Boolean = True
    Private WithEvents printDocument As New PrintDocument()


    Private Sub TestModeAnswers_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
    Private Sub BtnTMAClose_Click(sender As Object, e As EventArgs) Handles btnTMAClose.Click
        btnTMAClose.Enabled = False
        Try

            Me.Close()
            Me.Dispose()

        Finally
            btnTMAClose.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Prints the grid from its first row on the default printer.
    ''' </summary>
    Private Sub BtnPrintTMA_Click(sender As Object, e As EventArgs) Handles btnPrintTMA.Click
        ' Resetting here makes each print start at the first row with a header, instead of
        ' resuming where the previous job stopped.
        mRow = 0
        newpage = True
        printDocument.Print()
    End Sub
    Private Sub PrintDocument_PrintPage(sender As Object, e As PrintPageEventArgs) Handles printDocument.PrintPage
        ' Mono's printer draws text in points: with the page in points scaled by 0.72, one unit
        ' stays 1/100 inch for text and shapes alike.
        e.Graphics.PageUnit = GraphicsUnit.Point : e.Graphics.ScaleTransform(0.72F, 0.72F)
        ' The button stays disabled while a page draws; the Finally block re-enables it even when
        ' the loop leaves early through Exit Sub or an exception.
        btnPrintTMA.Enabled = False
        Try
            Dim stringFormat As New StringFormat(StringFormatFlags.LineLimit)
            stringFormat.LineAlignment = StringAlignment.Center
            stringFormat.Trimming = StringTrimming.EllipsisCharacter
            Dim top As Integer = e.MarginBounds.Top
            Dim height As Integer = 0

            If newpage = True Then
                ' Printing Header
                Dim row = dgvTMA.Rows(mRow)
                Dim cellbounds As Rectangle
                Dim left1 As Integer = e.MarginBounds.Left

                For Each cell As DataGridViewCell In row.Cells
                    If cell.Visible Then
                        ' Printing Cells
                        cellbounds = New Rectangle(left1, top, cell.Size.Width, cell.Size.Height)
                        e.Graphics.FillRectangle(Brushes.LightGray, cellbounds)
                        e.Graphics.DrawRectangle(Pens.Black, cellbounds)
                        Dim alignment As DataGridViewContentAlignment = dgvTMA.Columns(cell.ColumnIndex).DefaultCellStyle.Alignment

                        ' Text is nudged off the border: right-aligned text moves 1 unit left,
                        ' left-aligned text 2 units right, and centered text stays put.
                        Select Case alignment
                            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                stringFormat.Alignment = StringAlignment.Far
                                cellbounds.Offset(-1, 0)
                            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                stringFormat.Alignment = StringAlignment.Center
                            Case Else
                                stringFormat.Alignment = StringAlignment.Near
                                cellbounds.Offset(2, 0)
                        End Select
                        e.Graphics.DrawString(dgvTMA.Columns(cell.ColumnIndex).HeaderText, dgvTMA.Font, Brushes.Black, cellbounds, stringFormat)
                        left1 += cellbounds.Width
                        height = Math.Max(height, cellbounds.Height)
                    End If
                Next
                ' Body rows begin below the tallest header cell.
                top += height
            End If
            newpage = False

            ' Printing Body
            For index As Integer = mRow To dgvTMA.RowCount - 1

                ' Reaching the grid's new-row placeholder ends the job on this page, since
                ' HasMorePages is left false.
                If dgvTMA.Rows(index).IsNewRow Then
                    Exit Sub
                End If

                Dim row = dgvTMA.Rows(index)
                Dim left1 As Integer = e.MarginBounds.Left
                height = 0
                Dim left2 As Integer = e.MarginBounds.Left
                Dim rectangle As Rectangle

                For Each cell As DataGridViewCell In row.Cells
                    If cell.Visible Then
                        rectangle = New Rectangle(left2, top, cell.Size.Width, cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, rectangle)
                        Dim alignment = dgvTMA.Columns(cell.ColumnIndex).DefaultCellStyle.Alignment
                        Select Case alignment
                            Case DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight
                                stringFormat.Alignment = StringAlignment.Far
                                rectangle.Offset(-1, 0)
                            Case DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter
                                stringFormat.Alignment = StringAlignment.Center
                            Case Else
                                stringFormat.Alignment = StringAlignment.Near
                                rectangle.Offset(2, 0)
                        End Select
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), dgvTMA.Font, Brushes.Black, rectangle, stringFormat)
                        left2 += rectangle.Width
                        height = Math.Max(height, rectangle.Height)
                    End If
                Next
                top += height
                ' Moving mRow past the row just drawn lets the next page resume with the following
                ' row.
                mRow = index + 1
                ' Checks whether one more row of the same height would cross the bottom margin:
                ' with top at 980 after a row of height 22 and MarginBounds.Bottom at 1000, 1002
                ' exceeds 1000, so another page is requested and its header is repeated.
                If top + height > e.MarginBounds.Bottom Then
                    e.HasMorePages = True
                    newpage = True
                    Exit Sub
                End If

            Next

        Finally
            btnPrintTMA.Enabled = True
        End Try
    End Sub

End Class
