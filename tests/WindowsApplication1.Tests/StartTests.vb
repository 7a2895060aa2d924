''' <summary>
''' Checks that a fresh Form1, shown on the test UI thread as at program start, hides its working
''' controls and puts both grids' current cells on the new row.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Form1LoadsWithWorkingBoxesHiddenAndPlaceholderRowsCurrent()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   Assert.False(f.TabControl1.Visible)
                   Assert.False(f.Label6.Visible)
                   Assert.False(f.Label7.Visible)
                   Assert.False(f.TextBox4.Visible)
                   ' An empty CurrentCell throws here, which Ui.Run rethrows as the test's
                   ' failure.
                   Assert.True(f.DataGridView1.CurrentCell.OwningRow.IsNewRow)
                   Assert.True(f.DataGridView3.CurrentCell.OwningRow.IsNewRow)
               End Sub)
    End Sub
End Class
