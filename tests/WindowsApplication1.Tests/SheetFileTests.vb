Imports System.IO

Public Class SheetFileTests
    ''' <summary>
    ''' Each row but the new one becomes its cell values joined by a bar, with empty cells as empty
    ''' text; a row holding two values gives 50|5|||.
    ''' </summary>
    Private Shared Function RowTexts(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
    End Function

    ' Fills a sheet named BH1, saves it and hands back the full name of the file written.
    Private Shared Function SavedSheet(ByVal lump As Boolean, ByVal rows As String()()) As String
        Dim f = Ui.ShownForm1()
        Dim grid = If(lump, f.DataGridView3, f.DataGridView1)
        f.TextBox16.Text = "BH1"
        f.TextBox8.Text = "Client A"
        f.TextBox1.Text = "Core from 10 m" & vbCrLf & "Sandstone, fresh."
        f.TextBox3.Text = "22"
        If lump Then f.RadioButton4.PerformClick() Else f.RadioButton3.PerformClick()
        For Each row In rows
            grid.Rows.Add(row)
        Next
        Assert.Equal({"File successfully saved!"}, Ui.Answering(AddressOf f.ToolStripButton1.PerformClick))
        ' The file name is the folder, the sheet name, a space, the date picker's text and .txt.
        Return Path.GetFullPath("C:\Rock Engineering\Applications\Pointload Calculator\BH1 " & f.DateTimePicker1.Text & ".txt")
    End Function

    <Fact>
    Public Sub DiametralSheetSavedAndOpenedComesBackWhole()
        ' Two lines of notes, and a first row as it stands before Calculate.
        Dim rows = {New String() {"50", "5"}, New String() {"40", "6", "3.8", "0.9", "3.4"}, New String() {"45", "7", "3.5", "1.0", "3.3"}}
        Dim file As String = Nothing
        Ui.Run(Sub() file = SavedSheet(False, rows))
        ' Finally deletes the saved file even when an assertion fails.
        Try
            Ui.Run(Sub()
                       Dim f = Ui.ShownForm1()
                       ' Button4 is hidden first, so its being visible afterwards shows that Open
                       ' brings back the gauge correction.
                       f.Button4.Hide()
                       Ui.Answering(AddressOf f.ToolStripButton3.PerformClick, file)
                       ' The break between the two lines of notes is expected back as a space.
                       Assert.Equal({"Client A", "Core from 10 m Sandstone, fresh.", "22"}, {f.TextBox8.Text, f.TextBox1.Text, f.TextBox3.Text})
                       Assert.True(f.RadioButton3.Checked)
                       Assert.Equal({"50|5|||", "40|6|3.8|0.9|3.4", "45|7|3.5|1.0|3.3"}, RowTexts(f.DataGridView1))
                       Assert.True(f.Button4.Visible)
                   End Sub)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>
    ''' Opening a lump sheet over diametral rows is expected to warn in the second message, which
    ''' Skip(1) picks out. It should also empty the diametral grid, select the lump test and load
    ''' every saved column as written.
    ''' </summary>
    <Fact>
    Public Sub LumpSheetOpenedOverDiametralRowsClearsThemFirst()
        Dim rows = {New String() {"50", "40", "10", "2545.5", "50.5", "3.9", "1.0", "3.9"}, New String() {"45", "40", "12", "2290.9", "47.9", "5.2", "1.0", "5.1"}}
        Dim file As String = Nothing
        Ui.Run(Sub() file = SavedSheet(True, rows))
        Try
            Ui.Run(Sub()
                       Dim f = Ui.ShownForm1()
                       f.DataGridView1.Rows.Add("50", "5")
                       f.DataGridView1.Rows.Add("40", "6")
                       Assert.Equal({"You can not add Lump or Axial Test to Diametral Test!"}, Ui.Answering(AddressOf f.OpenToolStripMenuItem.PerformClick, file).Skip(1))
                       Assert.True(f.RadioButton4.Checked)
                       Assert.Empty(RowTexts(f.DataGridView1))
                       Assert.Equal(rows.Select(Function(r) String.Join("|", r)), RowTexts(f.DataGridView3))
                   End Sub)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SaveUnderANameThatCannotBeAFileSaysWhy()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.TextBox16.Text = "BH1/2"
                   ' A slash cannot stand in a file name, so the single message is expected to
                   ' name the sheet and the window to stay open.
                   Assert.Contains("BH1/2", Assert.Single(Ui.Answering(AddressOf f.ToolStripButton1.PerformClick)))
                   Assert.True(f.Visible)
               End Sub)
    End Sub

    ' What New and Clear both empty.
    Private Shared Sub AssertEmptied(ByVal f As Global.WindowsApplication1.Form1)
        Assert.All({f.TextBox8, f.TextBox1, f.TextBox3, f.TextBox4, f.TextBox11, f.TextBox10, f.TextBox12, f.TextBox5, f.TextBox15, f.TextBox14}, Sub(b) Assert.Equal("", b.Text))
        Assert.Empty(RowTexts(f.DataGridView1))
        Assert.Empty(RowTexts(f.DataGridView3))
        ' The current cell is expected on each grid's empty new row.
        Assert.True(f.DataGridView1.CurrentCell.OwningRow.IsNewRow)
        Assert.True(f.DataGridView3.CurrentCell.OwningRow.IsNewRow)
    End Sub

    ''' <summary>
    ''' This sets MPa with a 36 mm ram, the diametral test, K, the notes, TextBox8, TextBox5 and one
    ''' row in each grid. It hides Button4 so that New, which shows it, can be told apart from
    ''' Clear, which leaves it hidden.
    ''' </summary>
    Private Shared Function FilledForm1() As Global.WindowsApplication1.Form1
        Dim f = Ui.ShownForm1()
        Ui.Answering(AddressOf f.RadioButton2.PerformClick, Nothing, "36")
        f.RadioButton3.PerformClick()
        f.TextBox8.Text = "Client A"
        f.TextBox1.Text = "Notes"
        f.TextBox3.Text = "22"
        f.TextBox5.Text = "101.2"
        f.DataGridView1.Rows.Add("50", "5")
        f.DataGridView3.Rows.Add("50", "40", "10")
        f.Button4.Hide()
        Return f
    End Function

    <Fact>
    Public Sub NewEmptiesTheSheetAndUnchecksTheChoices()
        Ui.Run(Sub()
                   ' The same checks run for the toolbar button and for the menu item. The cast
                   ' gives the first lambda a return type that the second one's ToolStripMenuItem
                   ' widens to, so the array has one element type.
                   For Each pick In {Function(g As Global.WindowsApplication1.Form1) CType(g.ToolStripButton4, ToolStripItem), Function(g As Global.WindowsApplication1.Form1) g.NewToolStripMenuItem}
                       Dim f = FilledForm1()
                       pick(f).PerformClick()
                       AssertEmptied(f)
                       Assert.False(f.RadioButton2.Checked OrElse f.RadioButton3.Checked)
                       Assert.False(f.Label6.Visible OrElse f.Label7.Visible OrElse f.TextBox4.Visible)
                       Assert.True(f.Button4.Visible)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesFieldsAndGridsOnly()
        Ui.Run(Sub()
                   Dim f = FilledForm1()
                   f.ToolStripButton5.PerformClick()
                   AssertEmptied(f)
                   ' Unlike New, Clear is expected to keep the unit and test choices.
                   Assert.True(f.RadioButton2.Checked AndAlso f.RadioButton3.Checked)
                   Assert.False(f.Button4.Visible)
               End Sub)
    End Sub
End Class
