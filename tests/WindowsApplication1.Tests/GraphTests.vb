Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.My

Public Class GraphTests
    Private Const Folder As String = "C:\Rock Engineering\Applications\Pointload Calculator\"

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub GraphPlotsItsGridsIs50AndBackReturnsToTheSheet(ByVal lump As Boolean)
        Ui.Run(Sub()
                   Dim save As ToolStripItem = Nothing, print As ToolStripItem = Nothing, jpeg As String = Nothing
                   Dim graph = OpenedGraph(lump, save, print, jpeg)
                   Dim f = MyProject.Forms.Form1
                   Assert.False(f.Visible)
                   Assert.True(graph.Visible)
                   Dim points = Ui.Controls(graph).OfType(Of Chart)().Single().Series(If(lump, "Lump", "Diametral")).Points
                   Assert.Equal(If(lump, {3.5, 4.5, 0.0}, {2.0, 4.0, 0.0}), points)
                   Ui.Controls(graph).OfType(Of Button)().Single().PerformClick()
                   Assert.Empty(points)
                   Assert.True(f.Visible)
                   Assert.True(graph.IsDisposed)
               End Sub)
    End Sub

    ' Mono places each new window lower right of the last, and its screen capture fails on a
    ' window that runs off the screen, so the window is moved to the top left as a user would.
    Private Shared Function OpenGraph(ByVal lump As Boolean, ByRef save As ToolStripItem, ByRef print As ToolStripItem, ByRef jpeg As String) As Form
        Dim graph As Form = OpenedGraph(lump, save, print, jpeg)
        graph.Location = Point.Empty
        Ui.Wait(500)
        Return graph
    End Function

    ' Opens the graph of a sheet named BH7 with Diametral Graph or Lump Graph and hands back the
    ' window, its Save and Print items and the name of the JPEG they write.
    Private Shared Function OpenedGraph(ByVal lump As Boolean, ByRef save As ToolStripItem, ByRef print As ToolStripItem, ByRef jpeg As String) As Form
        Dim f = Ui.ShownForm1()
        f.TextBox16.Text = "BH7"
        f.DataGridView1.Rows.Add("50", "5", "2.0", "1.0", "2.0")
        f.DataGridView1.Rows.Add("40", "7", "4.4", "0.9", "4.0")
        f.DataGridView3.Rows.Add("50", "40", "10", "", "", "", "", "3.5")
        f.DataGridView3.Rows.Add("45", "40", "12", "", "", "", "", "4.5")
        If lump Then
            f.Button7.PerformClick()
            save = MyProject.Forms.Form4.SaveToolStripMenuItem
            print = MyProject.Forms.Form4.PrintToolStripMenuItem1
            jpeg = Folder & "BH7Lump Graph" & f.DateTimePicker1.Text & ".jpg"
            Return MyProject.Forms.Form4
        End If
        f.Button5.PerformClick()
        save = MyProject.Forms.LineChartDemo.SaveToolStripMenuItem
        print = MyProject.Forms.LineChartDemo.PrintToolStripMenuItem1
        jpeg = Folder & "BH7Diametral Graph" & f.DateTimePicker1.Text & ".jpg"
        Return MyProject.Forms.LineChartDemo
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub SaveWritesAJpegShowingTheGraph(ByVal lump As Boolean)
        Ui.Run(Sub()
                   Dim save As ToolStripItem = Nothing, print As ToolStripItem = Nothing, jpeg As String = Nothing
                   OpenGraph(lump, save, print, jpeg)
                   File.Delete(jpeg)
                   Assert.Equal({"Graph successfully saved!"}, Ui.Answering(AddressOf save.PerformClick))
                   Dim seriesPixels As Integer = 0
                   Using shot As New Bitmap(jpeg)
                       For x As Integer = 0 To shot.Width - 1 Step 2
                           For y As Integer = 0 To shot.Height - 1 Step 2
                               Dim c = shot.GetPixel(x, y)
                               If Math.Abs(c.R - 65) + Math.Abs(c.G - 140) + Math.Abs(c.B - 240) < 60 Then seriesPixels += 1
                           Next
                       Next
                   End Using
                   File.Delete(jpeg)
                   Assert.True(seriesPixels > 10, "the JPEG shows no series: " & seriesPixels)
               End Sub)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub PrintSendsTheGraphToTheDefaultPrinter(ByVal lump As Boolean)
        Dim pdfs As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Ui.Run(Sub()
                   Dim save As ToolStripItem = Nothing, print As ToolStripItem = Nothing, jpeg As String = Nothing
                   Dim graph = OpenGraph(lump, save, print, jpeg)
                   print.PerformClick()
                   File.Delete(jpeg)
                   Assert.Equal(FormBorderStyle.Sizable, graph.FormBorderStyle)
                   Assert.True(Ui.Controls(graph).OfType(Of MenuStrip)().Single().Visible)
                   Assert.True(Ui.Controls(graph).OfType(Of Button)().Single().Visible)
               End Sub)
        Dim stopAt As Date = Now.AddSeconds(30)
        While Now < stopAt AndAlso (Not Directory.Exists(pdfs) OrElse Directory.GetFiles(pdfs).Length = before)
            Threading.Thread.Sleep(200)
        End While
        Assert.Equal(before + 1, Directory.GetFiles(pdfs).Length)
    End Sub
End Class
