Imports System.Drawing.Printing
Imports System.IO

Public Class PrintTests
    ''' <summary>
    ''' This sheet has a name, two lines of notes, kN, the diametral test and one row.
    ''' </summary>
    Private Shared Function FilledForm1() As Global.WindowsApplication1.Form1
        Dim f = Ui.ShownForm1()
        f.TextBox16.Text = "BH1"
        f.TextBox1.Text = "Borehole BH1, 10 to 12 m." & vbCrLf & "Cores wrapped in film."
        f.RadioButton1.PerformClick()
        f.RadioButton3.PerformClick()
        f.DataGridView1.Rows.Add("50", "5", "2.0", "1.0", "2.0")
        Return f
    End Function

    <Fact>
    Public Sub PrintPreviewShowsTheSheetPage()
        Ui.Run(Sub()
                   Dim f = FilledForm1()
                   Dim pages As Integer = 0
                   ' The handler counts each page as it is drawn, so pages > 0 shows the preview
                   ' ran the document.
                   AddHandler f.PrintDocument1.PrintPage, Sub(sender, e) pages += 1
                   Assert.Single(Ui.Answering(AddressOf f.ToolStripButton2.PerformClick))
                   Assert.Same(f.PrintDocument1, f.PrintPreviewDialog1.Document)
                   Assert.True(pages > 0)
               End Sub)
    End Sub

    ' The first page as PNG bytes, drawn through a preview controller as the preview draws it.
    Private Shared Function FirstPage(ByVal document As PrintDocument) As Byte()
        Dim controller As New PreviewPrintController
        document.PrintController = controller
        document.Print()
        Using png As New MemoryStream
            controller.GetPreviewPageInfo()(0).Image.Save(png, Imaging.ImageFormat.Png)
            Return png.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub EachPrintNumbersItsPagesFromOneAndStartsAtTheTopOfTheNotes()
        Ui.Run(Sub()
                   Dim f = FilledForm1()
                   ' The two first pages must match, so a page number or notes position left over
                   ' from one print would fail the second.
                   Assert.Equal(FirstPage(f.PrintDocument1), FirstPage(f.PrintDocument1))
               End Sub)
    End Sub

    <Fact>
    Public Sub NotesLongerThanTheirBoxGoOnTheNextPage()
        Ui.Run(Sub()
                   Dim f = FilledForm1()
                   ' Twenty lines of notes are expected to overflow their box, giving at least two
                   ' pages.
                   f.TextBox1.Text = String.Join(vbCrLf, Enumerable.Range(1, 20).Select(Function(i) "Line " & i & " of the notes."))
                   Dim pages As Integer = 0
                   AddHandler f.PrintDocument1.PrintPage, Sub(sender, e) pages += 1
                   FirstPage(f.PrintDocument1)
                   Assert.True(pages > 1, "pages: " & pages)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExitClosesTheMainWindow()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.Button2.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
    End Sub
End Class
