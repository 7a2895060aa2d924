''' <summary>
''' Plots column 7 of every row of Form1's DataGridView3 as the labelled line series "Lump" when the
''' window loads, and reads Form1's borehole text box and date picker to name saved images. Print
''' and Save share one sequence: hide the border, menu and Back button, repaint, copy the window's
''' screen area into a bitmap and write it as a JPEG. Print then reopens that file and hands it to
''' ImagePrinter. Both put the window chrome back afterwards, and Back clears the series, shows
''' Form1 and closes this form.
''' </summary>
Public Class Form4


    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For i As Integer = 0 To Form1.DataGridView3.Rows.Count - 1
            ' Val gives 0 for text that does not start with a number, so such cells plot as zero
            ' instead of failing; points take their X position from row order.
            Chart1.Series("Lump").Points.AddY(Val(Form1.DataGridView3.Item(7, i).Value))
            ' With zero rows the loop body never runs, so these display settings keep their
            ' designer values.
            Chart1.Series("Lump").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart1.Series("Lump").IsValueShownAsLabel = True
            Chart1.ChartAreas("ChartArea1").AxisX.IsMarginVisible = True
        Next


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Load only appends points, so anything left here would sit in front of the next load's
        ' values on the same instance.
        Chart1.Series("Lump").Points.Clear()
        Form1.Show()
        Me.Close()
    End Sub

    Private Sub PrintToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem1.Click
        Dim image_type As String
        Dim imagetime As String
        Dim imagePath As String
        Dim imageBoreNumber As String
        Dim image_filename As String
        Dim bm1 As Bitmap = Nothing
        Dim gr1 As Graphics = Nothing


        ' Border, menu and Back button are hidden so the screen capture shows only the chart and
        ' titles, and the window is painted again before the capture.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MenuStrip1.Hide()
        Button1.Hide()
        Me.Refresh()

        imagePath = "C:\Rock Engineering\Applications\Pointload Calculator\"
        imageBoreNumber = Form1.TextBox16.Text
        Dim image_fileName2 As String = "Lump Graph"
        imagetime = Form1.DateTimePicker1.Text
        image_type = ".jpg"
        ' The parts are joined with no separators, e.g. borehole "BH7" gives "BH7Lump Graph"
        ' plus the picker's date text and ".jpg".
        image_filename = imagePath & imageBoreNumber & image_fileName2 & imagetime & image_type


        ' Sized after the border is removed, so it matches the window as it will be captured.
        bm1 = New Bitmap(Me.Width, Me.Height)
        gr1 = Graphics.FromImage(bm1)

        Try
            Try
                ' Copies whatever is on screen in the window's rectangle, including anything lying
                ' over it.
                gr1.CopyFromScreen(Me.Location, New Point(0, 0), Me.Size)
                bm1.Save(image_filename, Imaging.ImageFormat.Jpeg)
            Finally
                ' The bitmap is released whether or not Save worked; printing works from the saved
                ' file.
                If Not (gr1 Is Nothing) Then gr1.Dispose()
                If Not (bm1 Is Nothing) Then bm1.Dispose()
            End Try

            Dim image_printer As New ImagePrinter
            ' Reached only when Save succeeded. ImagePrinter disposes this loaded image once its
            ' page is drawn.
            image_printer.PrintImage(Image.FromFile(image_filename))
        Catch ex As Exception
            ' A graph that cannot be saved or printed says why and where; the window is restored
            ' below.
            MsgBox(ex.Message & vbCrLf & image_filename)
        End Try

        MenuStrip1.Show()
        Button1.Show()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable


    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim image_type As String
        Dim imagetime As String
        Dim imagePath As String
        Dim imageBoreNumber As String
        Dim image_filename As String
        Dim bm1 As Bitmap = Nothing
        Dim gr1 As Graphics = Nothing
        ' A graph that cannot be saved says why and where instead.
        Dim message As String = "Graph successfully saved!"

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        MenuStrip1.Hide()
        Button1.Hide()
        Me.Refresh()


        imagePath = "C:\Rock Engineering\Applications\Pointload Calculator\"
        imageBoreNumber = Form1.TextBox16.Text
        Dim image_fileName2 As String = "Lump Graph"
        imagetime = Form1.DateTimePicker1.Text
        image_type = ".jpg"
        image_filename = imagePath & imageBoreNumber & image_fileName2 & imagetime & image_type

        bm1 = New Bitmap(Me.Width, Me.Height)
        gr1 = Graphics.FromImage(bm1)

        Try
            gr1.CopyFromScreen(Me.Location, New Point(0, 0), Me.Size)
            bm1.Save(image_filename, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            ' The success text is replaced, so the box shows the error and path instead.
            message = ex.Message & vbCrLf & image_filename
        Finally
            If Not (gr1 Is Nothing) Then gr1.Dispose()
            If Not (bm1 Is Nothing) Then bm1.Dispose()
        End Try

        MenuStrip1.Show()
        Button1.Show()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        ' Shown after the chrome is back so the message box is not part of any capture.
        MsgBox(message)
    End Sub
End Class
