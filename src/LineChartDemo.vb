' Plots one column of Form1's grid as a labelled line chart, and captures this window to a JPEG
' file for saving or printing. Load reads every grid row in order. The Back button clears the
' series and returns to Form1. Save and Print both hide the window's chrome, copy its screen area
' into a bitmap, write the bitmap to a path built from Form1's bore text box and date picker, then
' restore the window. Print then reloads that file and passes it to ImagePrinter.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class LineChartDemo
    Private Sub LineChartDemo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim A As Integer = 0
        For A = 0 To Form1.DataGridView1.Rows.Count - 1
            ' Each row adds one point, and the points take their X positions from row order. Val
            ' turns an empty or non-numeric cell into 0, and text such as "12abc" into 12, so no
            ' row is skipped.
            Chart1.Series("Diametral").Points.AddY(Val(Form1.DataGridView1.Item(4, A).Value))

            ' These settings sit inside the loop, so they are repeated for each row and are
            ' applied here only when the grid has at least one row.
            Chart1.Series("Diametral").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("Diametral").IsValueShownAsLabel = True
            Chart1.ChartAreas("ChartArea1").AxisX.IsMarginVisible = True
        Next

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The points are emptied before control goes back to Form1 and this form closes.
        Chart1.Series("Diametral").Points.Clear()
        Form1.Show()
        Me.Close()
    End Sub

    Private Sub PrintToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles PrintToolStripMenuItem1.Click
        ' Border, menu and Back button are hidden so the capture shows only the chart; all are
        ' restored afterwards, and the window is painted again before the capture.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MenuStrip1.Hide()
        Button1.Hide()
        Me.Refresh()

        Dim fileType As String
        Dim Image As Bitmap = Nothing
        Dim Graphics As Graphics = Nothing
        Dim fileDate As String
        Dim fileFolder As String
        Dim FileBoreNumber As String
        Dim FileName As String

        fileFolder = "C:\Rock Engineering\Applications\Pointload Calculator\"
        FileBoreNumber = Form1.TextBox16.Text
        fileDate = Form1.DateTimePicker1.Text
        fileType = ".jpg"
        ' The parts are joined with no separators, so a bore of "BH7" gives "...\Pointload
        ' Calculator\BH7Diametral Graph" followed by the date picker's displayed text and ".jpg".
        FileName = fileFolder + FileBoreNumber + "Diametral Graph" + fileDate + fileType

        Image = New Bitmap(Me.Width, Me.Height)
        Graphics = Graphics.FromImage(Image)

        Try
            Try
                ' The copy is taken from the form's position on the screen, so anything drawn over
                ' the form at that moment is captured too.
                Graphics.CopyFromScreen(Me.Location, New Point(0, 0), Me.Size)

                Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            Finally
                If Graphics IsNot Nothing Then
                    Graphics.Dispose()
                End If

                If Image IsNot Nothing Then
                    Image.Dispose()
                End If
            End Try

            Dim p As New ImagePrinter
            ' The image is read back from the saved file. If the capture or save throws, this line
            ' is skipped and nothing is printed.
            p.PrintImage(System.Drawing.Image.FromFile(FileName))
        Catch ex As Exception
            ' A graph that cannot be saved or printed says why and where; the window is restored
            ' below.
            MsgBox(ex.Message + vbCrLf + FileName)
        End Try

        MenuStrip1.Show()
        Button1.Show()

        ' The border is set to Sizable whatever style the form had before.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MenuStrip1.Hide()
        Button1.Hide()
        Me.Refresh()

        Dim fileType As String
        Dim Image As Bitmap = Nothing
        Dim Graphics As Graphics = Nothing
        Dim fileDate As String
        Dim fileFolder As String
        Dim FileBoreNumber As String
        Dim FileName As String
        ' A graph that cannot be saved says why and where instead.
        Dim message As String = "Graph successfully saved!"

        fileFolder = "C:\Rock Engineering\Applications\Pointload Calculator\"
        FileBoreNumber = Form1.TextBox16.Text
        fileDate = Form1.DateTimePicker1.Text
        fileType = ".jpg"
        FileName = fileFolder + FileBoreNumber + "Diametral Graph" + fileDate + fileType

        Image = New Bitmap(Me.Width, Me.Height)
        Graphics = Graphics.FromImage(Image)

        Try
            Graphics.CopyFromScreen(Me.Location, New Point(0, 0), Me.Size)

            Image.Save(FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            message = ex.Message + vbCrLf + FileName
        Finally
            If Graphics IsNot Nothing Then
                Graphics.Dispose()
            End If

            If Image IsNot Nothing Then
                Image.Dispose()
            End If
        End Try

        MenuStrip1.Show()
        Button1.Show()

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

        ' The message is shown only after the window has been restored.
        MsgBox(message)

    End Sub
End Class
