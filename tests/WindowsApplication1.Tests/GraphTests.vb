Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports WindowsApplication1.My

Public Class GraphTests
    ''' <summary>
    ''' This is the fixed folder that Save and Print write the JPEG to; Jpeg builds the full file
    ''' name from it.
    ''' </summary>
    Private Const Folder As String = "C:\Rock Engineering\Applications\Pointload Calculator\"

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub GraphPlotsItsGridsIs50AndBackReturnsToTheSheet(ByVal lump As Boolean)
        Ui.Run(Sub()
                   Dim graph = OpenGraph(lump)
                   Dim f = MyProject.Forms.Form1
                   Assert.False(f.Visible)
                   Assert.True(graph.Visible)
                   ' A series under any other name makes this indexer throw ArgumentException.
                   Dim points = Ui.Controls(graph).OfType(Of Chart)().Single().Series(If(lump, "Lump", "Diametral")).Points
                   Assert.Equal(If(lump, {3.5, 4.5, 0.0}, {2.0, 4.0, 0.0}), points)
                   Ui.Controls(graph).OfType(Of Button)().Single().PerformClick()
                   Assert.Empty(points)
                   Assert.True(f.Visible)
                   Assert.True(graph.IsDisposed)
               End Sub)
    End Sub

    ' Opens the graph of a sheet named BH7 with Diametral Graph or Lump Graph. Mono places each
    ' new window lower right of the last, and its screen capture fails on a window that runs off
    ' the screen, so the window is moved to the top left as a user would.
    Private Shared Function OpenGraph(ByVal lump As Boolean) As Form
        Dim f = Ui.ShownForm1()
        f.TextBox16.Text = "BH7"
        f.DataGridView1.Rows.Add("50", "5", "2.0", "1.0", "2.0")
        f.DataGridView1.Rows.Add("40", "7", "4.4", "0.9", "4.0")
        f.DataGridView3.Rows.Add("50", "40", "10", "", "", "", "", "3.5")
        f.DataGridView3.Rows.Add("45", "40", "12", "", "", "", "", "4.5")
        If lump Then f.Button7.PerformClick() Else f.Button5.PerformClick()
        ' If needs one type for both branches, so Form4 is cast to Form.
        Dim graph As Form = If(lump, CType(MyProject.Forms.Form4, Form), MyProject.Forms.LineChartDemo)
        graph.Location = Point.Empty
        Ui.Wait(500)
        Return graph
    End Function

    ' The JPEG that the graph's Save and Print write.
    Private Shared Function Jpeg(ByVal lump As Boolean) As String
        ' No separator stands between the sheet name and the graph kind, as in BH7Lump Graph
        ' followed by the date text and .jpg.
        Return Folder & "BH7" & If(lump, "Lump Graph", "Diametral Graph") & MyProject.Forms.Form1.DateTimePicker1.Text & ".jpg"
    End Function

    ''' <summary>
    ''' Single throws unless the window has exactly one MenuStrip and exactly one item with this
    ''' text.
    ''' </summary>
    Private Shared Function MenuItem(ByVal graph As Form, ByVal text As String) As ToolStripItem
        Return Ui.Controls(graph).OfType(Of MenuStrip)().Single().Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = text)
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub SaveWritesAJpegShowingTheGraph(ByVal lump As Boolean)
        Ui.Run(Sub()
                   Dim graph = OpenGraph(lump)
                   ' Deleting the file first stops an older JPEG from passing the check.
                   File.Delete(Jpeg(lump))
                   Assert.Equal({"Graph successfully saved!"}, Ui.Answering(AddressOf MenuItem(graph, "Save").PerformClick))
                   Dim seriesPixels As Integer = 0
                   ' A Bitmap keeps its file locked until it is disposed, so the Using block must
                   ' end before the delete below.
                   Using shot As New Bitmap(Jpeg(lump))
                       For x As Integer = 0 To shot.Width - 1 Step 2
                           For y As Integer = 0 To shot.Height - 1 Step 2
                               Dim c = shot.GetPixel(x, y)
                               ' Every second pixel each way is read. A pixel counts when its
                               ' channels together differ by less than 60 from 65, 140, 240, the
                               ' colour the charting stub paints series in; the margin allows for
                               ' the JPEG's lossy colours.
                               If Math.Abs(c.R - 65) + Math.Abs(c.G - 140) + Math.Abs(c.B - 240) < 60 Then seriesPixels += 1
                           Next
                       Next
                   End Using
                   File.Delete(Jpeg(lump))
                   Assert.True(seriesPixels > 10, "the JPEG shows no series: " & seriesPixels)
               End Sub)
    End Sub

    ''' <summary>
    ''' The default printer is expected to write one new file into $HOME/PDF. The count is taken
    ''' before printing and polled for up to 30 seconds after Ui.Run returns, and GetFiles throws if
    ''' the folder never appears.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub PrintSendsTheGraphToTheDefaultPrinter(ByVal lump As Boolean)
        Dim pdfs As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfs), Directory.GetFiles(pdfs).Length, 0)
        Ui.Run(Sub()
                   Dim graph = OpenGraph(lump)
                   MenuItem(graph, "Print").PerformClick()
                   File.Delete(Jpeg(lump))
                   AssertRestored(graph)
               End Sub)
        Dim stopAt As Date = Now.AddSeconds(30)
        While Now < stopAt AndAlso (Not Directory.Exists(pdfs) OrElse Directory.GetFiles(pdfs).Length = before)
            Threading.Thread.Sleep(200)
        End While
        Assert.Equal(before + 1, Directory.GetFiles(pdfs).Length)
    End Sub

    ' Border, menu and Back button are back after a Save or Print.
    Private Shared Sub AssertRestored(ByVal graph As Form)
        Assert.Equal(FormBorderStyle.Sizable, graph.FormBorderStyle)
        Assert.True(Ui.Controls(graph).OfType(Of MenuStrip)().Single().Visible)
        Assert.True(Ui.Controls(graph).OfType(Of Button)().Single().Visible)
    End Sub

    ''' <summary>
    ''' A slash cannot stand in a file name, so Save and Print are each expected to give one message
    ''' naming BH7/2 and then put back the border, the menu and the Back button.
    ''' </summary>
    <Fact>
    Public Sub SaveAndPrintUnderANameThatCannotBeAFileSayWhyAndRestoreTheWindow()
        Ui.Run(Sub()
                   Dim graph = OpenGraph(False)
                   MyProject.Forms.Form1.TextBox16.Text = "BH7/2"
                   For Each item In {"Save", "Print"}
                       Assert.Contains("BH7/2", Assert.Single(Ui.Answering(AddressOf MenuItem(graph, item).PerformClick)))
                       AssertRestored(graph)
                   Next
               End Sub)
    End Sub
End Class
