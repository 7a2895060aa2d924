' Runs a data-entry form for two kinds of test: it clears the entries, switches between two grids,
' raises grid values by a percentage, saves the entries and one grid to a text file, and prints
' them. RadioButton3 and RadioButton4 choose which grid is shown, saved and printed; DataGridView1
' goes with RadioButton3 and DataGridView3 with RadioButton4. Printing goes through
' PrintDocument1_PrintPage, which draws the header fields and a page's share of the notes box. It
' then draws the remaining fields and calls PrintGridView1 or PrintGridView3, each of which draws
' a header and then the rows. The fields pagecount, mCurLine and mCurChar hold the printing
' position between PrintPage calls and are reset to 0 after the last page.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carries no Handles clause; NewToolStripMenuItem's clicks go to NewToolStripMenuItem_Click_1.
    ''' This body clears the entries and both grids but leaves the radio buttons, the label
    ''' visibility and Button4 as they are.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DateTimePicker1.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.NumericUpDown1.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox5.Text = ""
        Me.NumericUpDown3.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox14.Text = ""
        Me.DataGridView3.Rows.Clear()
        Me.DataGridView1.Rows.Clear()
        ' After Rows.Clear, Rows(0) exists only while the grid keeps its new-row placeholder;
        ' without one, this indexing throws an ArgumentOutOfRangeException.
        Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(0).Cells(0)
        Me.DataGridView3.CurrentCell = Me.DataGridView3.Rows(0).Cells(0)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Label6, Label7 and TextBox4 start hidden; RadioButton1, RadioButton5 and the reset
        ' handlers hide them again.
        Me.TabControl1.Hide()
        Me.Label6.Hide()
        Me.Label7.Hide()
        Me.TextBox4.Hide()
        ' Puts the focus cell on the first cell of each grid, which relies on the same new-row
        ' placeholder as the reset handlers.
        Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(0).Cells(0)
        Me.DataGridView3.CurrentCell = Me.DataGridView3.Rows(0).Cells(0)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Uses the default instance of the other form and hides this one instead of closing it, so
        ' every entry here keeps its value.
        LineChartDemo.Show()
        Me.Hide()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Form4.Show()
        Me.Hide()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' CheckedChanged fires on unchecking as well as checking, so this clears and hides the
        ' trio both when RadioButton1 is selected and when it is left.
        Me.TextBox4.Clear()
        Me.Label6.Hide()
        Me.Label7.Hide()
        Me.TextBox4.Hide()
    End Sub

    ''' <summary>
    ''' Numbers each row in its header from 1. Font here is the form's own Font property, used both
    ''' to measure and to draw.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint

        ' Get the row index and convert it to string.
        Dim indexCount As String = (e.RowIndex + 1).ToString()

        ' Measure the width of the string in the font of the DataGridView.
        Dim stringsize As SizeF = e.Graphics.MeasureString(indexCount, Font)

        'Get the text width and height, then increase the row header width/height
        If Me.DataGridView1.RowHeadersWidth < CInt(stringsize.Width + 20) Then
            ' The header only ever widens; it never shrinks back. Example: a measured width of 14
            ' px for "10" needs 34, so a header of 30 grows to 34.
            Me.DataGridView1.RowHeadersWidth = CInt(stringsize.Width + 20)
        End If

        'Draw the String
        Dim gridForeBrush As Brush = SystemBrushes.ControlText
        ' The text sits 15 px in from the row's left edge and is centred vertically. Example: a
        ' row 22 high with text 13 high starts 4.5 below the row's top.
        e.Graphics.DrawString(indexCount, Font, gridForeBrush, CSng(e.RowBounds.Location.X + 15), CSng(e.RowBounds.Location.Y + ((e.RowBounds.Height - stringsize.Height) / 2)))

    End Sub

    ''' <summary>
    ''' Same numbering and widening as DataGridView1_RowPostPaint, applied to DataGridView3.
    ''' </summary>
    Private Sub DataGridView3_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView3.RowPostPaint
        ' Get the row index and convert it to string.
        Dim indexCount As String = (e.RowIndex + 1).ToString()

        ' Measure the width of the string in the font of the DataGridView.
        Dim stringsize As SizeF = e.Graphics.MeasureString(indexCount, Font)

        'Get the text width and height, then increase the row header width/height
        If Me.DataGridView3.RowHeadersWidth < CInt(stringsize.Width + 20) Then
            Me.DataGridView3.RowHeadersWidth = CInt(stringsize.Width + 20)
        End If

        'Draw the String
        Dim gridForeBrush As Brush = SystemBrushes.ControlText
        e.Graphics.DrawString(indexCount, Font, gridForeBrush, CSng(e.RowBounds.Location.X + 15), CSng(e.RowBounds.Location.Y + ((e.RowBounds.Height - stringsize.Height) / 2)))
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' ShowDialog makes PrintDocument1 raise PrintPage once per page, for as long as
        ' PrintDocument1_PrintPage sets HasMorePages.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' The radio texts are restored before the reset, since they are written to the file and
        ' printed as the test type.
        Me.RadioButton3.Text = "Diametral Test"
        Me.RadioButton4.Text = "Lump or Axial Test"
        Me.DateTimePicker1.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.NumericUpDown1.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox5.Text = ""
        Me.NumericUpDown3.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox14.Text = ""
        Me.RadioButton1.Checked = False
        Me.RadioButton2.Checked = False
        ' Unchecking a radio button raises its CheckedChanged handler. RadioButton3's and
        ' RadioButton4's handlers each show their own grid either way, so the visible grid
        ' afterwards depends on which one had been checked.
        Me.RadioButton3.Checked = False
        Me.RadioButton4.Checked = False
        Me.RadioButton5.Checked = False
        Me.Label6.Hide()
        Me.Label7.Hide()
        Me.TextBox4.Hide()
        Me.DataGridView3.Rows.Clear()
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(0).Cells(0)
        Me.DataGridView3.CurrentCell = Me.DataGridView3.Rows(0).Cells(0)
        ' Button4_Click hides itself after one use. Showing it here lets the percentage be applied
        ' once to the new data.
        Me.Button4.Show()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The file name is built from the folder, TextBox16, a space and the date picker's text
        ' exactly as displayed. The picker's display format therefore decides the name, and any
        ' character not allowed in a path makes CreateText fail into the message below.
        Dim path As String = "C:\Rock Engineering\Applications\Pointload Calculator\"
        Dim fname As String = Me.TextBox16.Text
        Dim fext As String
        Dim sp As String = " "
        Dim fdate As String = Me.DateTimePicker1.Text
        fext = ".txt"
        Dim filename As String = path + fname + sp + fdate + fext

        ' CreateText overwrites an existing file of that name. Where the folder does not exist, or
        ' the name cannot be a file's, the reason is shown and nothing is saved.
        Dim outputfile As System.IO.StreamWriter
        Try
            outputfile = IO.File.CreateText(filename)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Every write up to the grid header emits exactly one line, including the blank ones. Each
        ' value therefore keeps a fixed position, and the grid header always follows twenty-one
        ' lines.
        outputfile.WriteLine(Label1.Text)
        outputfile.WriteLine(DateTimePicker1.Text)


        outputfile.WriteLine(Label13.Text)
        outputfile.WriteLine(Me.TextBox8.Text)


        outputfile.WriteLine(Label2.Text)
        ' The notes box is multiline: its lines are joined into one line, so later values keep
        ' their position.
        outputfile.WriteLine(Join(TextBox1.Lines, " "))

        ' TextBox3 holds the K value set through Label34_Click; it is written without a label line
        ' of its own.
        outputfile.WriteLine(TextBox3.Text)


        outputfile.WriteLine(Label6.Text)
        outputfile.WriteLine(Me.TextBox4.Text)

        ' The numeric box's displayed text is written, so an emptied box gives an empty line.
        outputfile.WriteLine(NumericUpDown1.Text)

        outputfile.WriteLine(TextBox11.Text)
        outputfile.WriteLine(TextBox10.Text)
        outputfile.WriteLine(TextBox12.Text)
        outputfile.WriteLine(TextBox5.Text)
        ' A deliberately empty line between TextBox5 and NumericUpDown3; removing it would shift
        ' every later value by one.
        outputfile.WriteLine()

        outputfile.WriteLine(NumericUpDown3.Text)
        outputfile.WriteLine(TextBox15.Text)
        outputfile.WriteLine(TextBox14.Text)

        ' The test-type lines are written as text or left blank, so the line count stays the same
        ' whichever option is checked.
        If Me.RadioButton3.Checked = True Then
            outputfile.WriteLine(Me.RadioButton3.Text)
        Else
            outputfile.WriteLine()
        End If


        If Me.RadioButton4.Checked = True Then
            outputfile.WriteLine(Me.RadioButton4.Text)
        Else
            outputfile.WriteLine()
        End If


        ' Only the grid of the checked test type is written. RadioButton5's line comes first, then
        ' the diametral grid, then the axial grid, so either kind of file has its header on line 22.
        If Me.RadioButton5.Checked = True Then
            outputfile.WriteLine(Me.RadioButton5.Text)
        Else
            outputfile.WriteLine()
        End If

        If Me.RadioButton3.Checked = True Then
            ' Header texts of the visible columns are separated by four spaces, and the last
            ' column's header closes the line.
            For Each column As DataGridViewColumn In Me.DataGridView1.Columns
                If column.Visible Then
                    If column.Index = (Me.DataGridView1.Columns.Count - 1) Then
                        outputfile.WriteLine(column.HeaderText)
                    Else
                        outputfile.Write(column.HeaderText + "    ")
                    End If
                End If
            Next

            ' Each cell of a visible column is written, followed by the two spaces that Open splits
            ' on, an empty cell too. The last column's cell ends the row with WriteLine, even when
            ' its value is Nothing. The new-row placeholder is left out.
            For Each row As DataGridViewRow In Me.DataGridView1.Rows
                If row.IsNewRow Then Continue For
                For Each cell As DataGridViewCell In row.Cells
                    ' Columns(cell.OwningColumn.Index) is the cell's own column, so hidden columns
                    ' are skipped cell by cell, in the same way as in the header loop.
                    If Me.DataGridView1.Columns(cell.OwningColumn.Index).Visible Then
                        If cell.OwningColumn.Index = (Me.DataGridView1.Columns.Count - 1) Then
                            If (cell.Value IsNot Nothing) Then
                                outputfile.WriteLine(cell.Value.ToString)
                            Else
                                outputfile.WriteLine("")
                            End If
                        ElseIf (cell.Value IsNot Nothing) Then
                            outputfile.Write(cell.Value.ToString + "  ")
                        Else
                            outputfile.Write("  ")
                        End If
                    End If
                Next
            Next
        End If


        ' Same header and row layout as the diametral block, but taken from DataGridView3.
        If Me.RadioButton4.Checked = True Then
            For Each column As DataGridViewColumn In Me.DataGridView3.Columns
                If column.Visible Then
                    If column.Index = (Me.DataGridView3.Columns.Count - 1) Then
                        outputfile.WriteLine(column.HeaderText)
                    Else
                        outputfile.Write(column.HeaderText + "    ")
                    End If
                End If
            Next

            For Each row As DataGridViewRow In Me.DataGridView3.Rows
                If row.IsNewRow Then Continue For
                For Each cell As DataGridViewCell In row.Cells
                    If Me.DataGridView3.Columns(cell.OwningColumn.Index).Visible Then
                        If cell.OwningColumn.Index = (Me.DataGridView3.Columns.Count - 1) Then
                            If (cell.Value IsNot Nothing) Then
                                outputfile.WriteLine(cell.Value.ToString)
                            Else
                                outputfile.WriteLine("")
                            End If
                        ElseIf (cell.Value IsNot Nothing) Then
                            outputfile.Write(cell.Value.ToString + "  ")
                        Else
                            outputfile.Write("  ")
                        End If
                    End If
                Next
            Next
        End If


        ' Close flushes the buffered text to disk; until then the file may be incomplete.
        outputfile.Close()

        MsgBox("File successfully saved!")

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' The dialog's result is not checked here, and Button4 is shown again whatever the user
        ' chooses.
        OpenFileDialog1.ShowDialog()
        Me.Button4.Show()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Clears the entries and both grids like ToolStripButton4_Click, but leaves the radio
        ' buttons, the label visibility and Button4 unchanged.
        Me.RadioButton3.Text = "Diametral Test"
        Me.RadioButton4.Text = "Lump or Axial Test"

        Me.DateTimePicker1.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.NumericUpDown1.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox5.Text = ""
        Me.NumericUpDown3.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox14.Text = ""
        Me.DataGridView3.Rows.Clear()
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(0).Cells(0)
        Me.DataGridView3.CurrentCell = Me.DataGridView3.Rows(0).Cells(0)
    End Sub

    ''' <summary>
    ''' Walks every row of each grid, the new-row placeholder included, since Rows.Count counts it.
    ''' Comparing an empty cell's Nothing with "" is true, so empty and placeholder rows take the
    ''' first branch. Val reads the leading number of the text and gives 0 for empty text.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim row1 As Integer
        Dim row3 As Integer

        For row1 = 0 To Me.DataGridView1.Rows.Count - 1
            If Me.DataGridView1.Item(1, row1).Value = "" Then
                Me.DataGridView1.Item(4, row1).Value = 0
            Else
                ' Adds TextBox13's percentage to column 1. Example: a cell of 50 with TextBox13
                ' "10" becomes 50 + 50 × 10/100 = 55.
                Me.DataGridView1.Item(1, row1).Value = Val(Me.DataGridView1.Item(1, row1).Value) + Val(Me.DataGridView1.Item(1, row1).Value) * (Val(Me.TextBox13.Text) / 100)
            End If
        Next

        For row3 = 0 To Me.DataGridView3.Rows.Count - 1
            If Me.DataGridView3.Item(1, row3).Value = "" Then
                Me.DataGridView3.Item(7, row3).Value = 0
            Else
                ' For DataGridView3 the test reads column 1, but the percentage goes to column 2
                ' and the zero goes to column 7.
                Me.DataGridView3.Item(2, row3).Value = Val(Me.DataGridView3.Item(2, row3).Value) + Val(Me.DataGridView3.Item(2, row3).Value) * (Val(Me.TextBox13.Text) / 100)
            End If
        Next

        ' Hiding the button keeps the increase from compounding: a second press would turn 55 into
        ' 60.5.
        Me.Button4.Hide()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' Runs on unchecking too, and shows DataGridView3 in both cases.
        Me.DataGridView3.Show()
        Me.DataGridView1.Hide()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Me.DataGridView1.Show()
        Me.DataGridView3.Hide()
    End Sub

    Private Sub Label34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label34.Click

        ' InputBox returns an empty string when the user cancels or clears the box; the default
        ' "22" is meant to stand in for that case.
        Dim strMessage As String = "Enter a value for K. This value should be between 20 to 25. See paper ISRM, Suggested method for determining point load strenght, pp.57"
        Dim strTitle As String = "K-Value"
        Dim strDefault As String = "22"
        Dim strInput As Object

        strInput = InputBox(strMessage, strTitle, strDefault)
        If strInput Is "" Then strInput = strDefault

        ' TextBox3 is saved to the file and printed beside Label34, so the chosen value appears in
        ' both.
        Me.TextBox3.Text = strInput
    End Sub


    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Behaves exactly like ToolStripButton3_Click and OpenToolStripMenuItem_Click.
        OpenFileDialog1.ShowDialog()
        Me.Button4.Show()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes this form instead of hiding it, unlike Button5 and Button7, which hide it.
        Me.Close()
    End Sub


    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        ' Same clearing and hiding as RadioButton1_CheckedChanged, and likewise runs on both check
        ' and uncheck.
        Me.TextBox4.Clear()
        Me.Label6.Hide()
        Me.Label7.Hide()
        Me.TextBox4.Hide()
    End Sub

    ''' <summary>
    ''' pagecount counts the pages already drawn in the current job. mCurLine is the next notes line
    ''' to print when WordWrap is off, and mCurChar is the next notes character when WordWrap is on.
    ''' All three survive between PrintPage calls and are set back to 0 once the last page is done.
    ''' </summary>
    Private pagecount, mCurLine, mCurChar As Integer

    ' PRINTING A TEXTBOX & DATAGRID VIEW
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '' PAGE NUMBER
        Dim PrintFont As Font
        ' A new font is made on each page and disposed as soon as the page number is drawn.
        PrintFont = New Font("Microsoft Sans Serif", 10, System.Drawing.GraphicsUnit.Point)
        ' pagecount + 1 is the number of the page being drawn. The count rises only once the page
        ' is drawn, and goes back to 0 after the last page, so each print starts at PAGE 1.
        e.Graphics.DrawString("PAGE " & pagecount + 1, PrintFont, Brushes.Black, 700, 1050)
        PrintFont.Dispose()

        '' OBJECTS
        e.Graphics.DrawString(Me.Label24.Text, Me.Label24.Font, Brushes.Black, 308, 30)          'Label
        ' These positions are fixed numbers in the print Graphics' units; they are not read from
        ' the controls' locations.
        e.Graphics.DrawString(Me.Label1.Text, Me.Label1.Font, Brushes.Black, 13, 68)             'Label
        e.Graphics.DrawString(Me.DateTimePicker1.Text, Me.DateTimePicker1.Font, Brushes.Black, 68, 66)             'Date Time Picker
        e.Graphics.DrawString(Me.Label13.Text, Me.Label13.Font, Brushes.Black, 298, 68)             'Label
        e.Graphics.DrawString(Me.TextBox8.Text, Me.TextBox8.Font, Brushes.Black, 423, 66)              'Text Box
        e.Graphics.DrawString(Me.Label23.Text, Me.Label23.Font, Brushes.Black, 13, 107)             'Label
        e.Graphics.DrawString(Me.TextBox16.Text, Me.TextBox16.Font, Brushes.Black, 200, 104)              'Text Box
        e.Graphics.DrawString(Me.Label2.Text, Me.Label2.Font, Brushes.Black, 13, 138)             'Label


        '' SCHEME BLOCK
        Dim MultiLinesPrintFont As Font = TextBox1.Font
        ' Sizes come from PrintDocument1.DefaultPageSettings rather than from e.PageSettings.
        ' Example: letter paper, 850 × 1100 hundredths of an inch with 100 margins all round,
        ' gives printHeight 900 and printWidth 650.
        Dim PageUnit As Printing.PageSettings = PrintDocument1.DefaultPageSettings
        Dim printHeight, printWidth As Integer

        printHeight = PageUnit.PaperSize.Height - PageUnit.Margins.Top - PageUnit.Margins.Bottom
        printWidth = PageUnit.PaperSize.Width - PageUnit.Margins.Left - PageUnit.Margins.Right

        Dim leftMargin As Integer = PrintDocument1.DefaultPageSettings.Margins.Left
        Dim topMargin As Integer = PrintDocument1.DefaultPageSettings.Margins.Top
        ' Clears only the local reference; the document's page settings are untouched.
        PageUnit = Nothing
        ' This frame has the same bounds as rect, into which the wrapped notes text is drawn
        ' below.
        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(13, 165, 704, 117))

        ' PaperSize is given upright, so landscape swaps the two spans; the letter example becomes
        ' 900 wide and 650 high.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim temp As Integer = printHeight
            printHeight = printWidth
            printWidth = temp
        End If

        ' Example: 900 / 13 = 69.2 rounds to 69 lines per page.
        Dim linesPerPage As Integer = CInt(Math.Round(printHeight / MultiLinesPrintFont.Height))

        '' CONTAINER RECTANGLE
        Dim rect As Rectangle = New Rectangle(13, 165, 704, 117)

        '' MULTI-LINES PRINTING CODE

        '' BLOCK POSITIONING 
        Dim format As StringFormat
        ' With wrapping off, whole lines are printed one per row from the page margins, and a line
        ' too long for printWidth ends in an ellipsis.
        If TextBox1.WordWrap = False Then
            format = New StringFormat(StringFormatFlags.NoWrap)
            format.Trimming = StringTrimming.EllipsisWord

            For curLineIndex As Integer = mCurLine To Math.Min(mCurLine + linesPerPage - 1, TextBox1.Lines.Length - 1)
                e.Graphics.DrawString(TextBox1.Lines(curLineIndex), MultiLinesPrintFont, Brushes.Black, _
                    New RectangleF(leftMargin, topMargin + (MultiLinesPrintFont.Height * (curLineIndex - mCurLine)), printWidth, MultiLinesPrintFont.Height), format)
            Next

            '' DETECT WHETHER OR NOT THERE IS MORE LINES OF CONTENTS IN THE PAGE
            mCurLine = mCurLine + linesPerPage
            ' In the example, after the third page mCurLine is 207, which is at least 150, so
            ' printing stops and mCurLine returns to 0. Empty text ends after a single page.
            If mCurLine >= TextBox1.Lines.Length Then
                e.HasMorePages = False
                mCurLine = 0
            Else
                e.HasMorePages = True
            End If
            ' Exit Sub returns before the fields below and the grid, so the page is counted here.
            ' With WordWrap off, a page carries only the header lines and the text block.
            pagecount = If(e.HasMorePages, pagecount + 1, 0)
            Exit Sub
        Else '' SOMEHOW IT NEEDS CHARACTER-BASED PRINTING.
            ' LineLimit keeps partly fitting lines out, so MeasureString counts only characters
            ' that fill whole lines of rect.
            format = New StringFormat(StringFormatFlags.LineLimit)

            Dim characterRange As Integer
            Dim linesFilled As Integer

            ' Mid is 1-based, so Mid(text, mCurChar + 1) starts at the same character as
            ' Substring(mCurChar). characterRange comes back as the number of characters that fill
            ' whole lines of the notes box they are drawn into; the rest goes on the next page.
            e.Graphics.MeasureString(Mid(TextBox1.Text, mCurChar + 1), MultiLinesPrintFont, _
                    New SizeF(rect.Width, rect.Height), format, characterRange, linesFilled)

            '' DETECT WHETHER OR NOT THERE IS NO SPACELESS STRING TOO LONG ENOUGH TO DISPLAY WITHIN THE PRINTABLE AREA.
            If (mCurChar + characterRange < TextBox1.Text.Length) AndAlso _
                ((Not TextBox1.Text.Substring(mCurChar + characterRange, 1) = " ") And (Not TextBox1.Text.Substring(mCurChar + characterRange, 1) = vbLf)) Then
                ' Moves the cut back to the nearest space so a word is not split across pages;
                ' only a space stops it. Example: for "rock core sample" with 12 characters
                ' fitting, the cut steps from 'm' back to the space at index 9, and the +1 below
                ' makes it 10. That puts "rock core " on this page and "sample" on the next.
                While True
                    If characterRange > 0 Then
                        If Not TextBox1.Text.Substring(mCurChar + characterRange, 1) = " " Then
                            characterRange = characterRange - 1
                        Else
                            Exit While
                        End If
                    Else
                        Exit While
                    End If
                End While

                ' Includes the space itself on this page. If no space is found, the loop stops at
                ' 0 and the page carries a single character.
                characterRange = characterRange + 1
            End If

            ' Draws into rect, the same box as the frame, so the text lines up with the frame and
            ' not with the page margins.
            e.Graphics.DrawString(TextBox1.Text.Substring(mCurChar, characterRange), MultiLinesPrintFont, Brushes.Black, rect, format)

            ' DetectWhetherOrNotLinesToBePrinted:
            mCurChar = mCurChar + characterRange
            ' HasMorePages stays true while characters remain; the last page resets mCurChar for
            ' the next print.
            If mCurChar < TextBox1.Text.Length() Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                mCurChar = 0
            End If
        End If

        ' From here on, every page repeats the same fields and grid at the same positions.
        e.Graphics.DrawString(Me.Label26.Text, Me.Label26.Font, Brushes.Black, 26, 287)
        e.Graphics.DrawString(Me.TextBox13.Text, Me.TextBox13.Font, Brushes.Black, 167, 287)
        e.Graphics.DrawString(Me.Label35.Text, Me.Label35.Font, Brushes.Black, 219, 287)

        e.Graphics.DrawString(Me.Label34.Text, Me.Label34.Font, Brushes.Black, 397, 287)
        e.Graphics.DrawString(Me.TextBox3.Text, Me.TextBox3.Font, Brushes.Black, 468, 287)

        e.Graphics.DrawString(Me.Label6.Text, Me.Label6.Font, Brushes.Black, 593, 287)
        e.Graphics.DrawString(Me.TextBox4.Text, Me.TextBox4.Font, Brushes.Black, 709, 287)
        e.Graphics.DrawString(Me.Label7.Text, Me.Label7.Font, Brushes.Black, 750, 287)

        e.Graphics.DrawString(Me.Label3.Text, Me.Label3.Font, Brushes.Black, 26, 330)
        ' The option texts share one position, so at most one is expected to be checked.
        If Me.RadioButton1.Checked = True Then
            e.Graphics.DrawString(Me.RadioButton1.Text, Me.RadioButton1.Font, Brushes.Black, 149, 330)
        End If
        If Me.RadioButton2.Checked = True Then
            e.Graphics.DrawString(Me.RadioButton2.Text, Me.RadioButton2.Font, Brushes.Black, 149, 330)
        End If
        If Me.RadioButton5.Checked = True Then
            e.Graphics.DrawString(Me.RadioButton5.Text, Me.RadioButton5.Font, Brushes.Black, 149, 330)
        End If

        If Me.RadioButton3.Checked = True Then
            e.Graphics.DrawString(Me.RadioButton3.Text, Me.RadioButton3.Font, Brushes.Black, 26, 352)
        End If
        If Me.RadioButton4.Checked = True Then
            e.Graphics.DrawString(Me.RadioButton4.Text, Me.RadioButton4.Font, Brushes.Black, 26, 352)
        End If

        e.Graphics.DrawString(Me.Label11.Text, Me.Label11.Font, Brushes.Black, 664, 352)
        e.Graphics.DrawString(Me.TextBox5.Text, Me.TextBox5.Font, Brushes.Black, 709, 352)
        e.Graphics.DrawString(Me.Label10.Text, Me.Label10.Font, Brushes.Black, 750, 352)

        ' The grid is drawn at its on-screen Top and Left, reused as print coordinates.
        If RadioButton4.Checked = True Then
            PrintGridView3(e.Graphics)
        End If

        If RadioButton3.Checked = True Then
            PrintGridView1(e.Graphics)
        End If

        '' Page Count
        pagecount = If(e.HasMorePages, pagecount + 1, 0)
    End Sub


    ''' <summary>
    ''' The header goes in the grid's top slot, and the rows are placed one row height below it, and
    ''' below each other.
    ''' </summary>
    Private Sub PrintGridView1(ByVal GxPrint As Graphics)
        DrawGridViewHeader1(GxPrint)
        DrawGridViewRows1(GxPrint)
    End Sub
    Private Sub PrintGridView3(ByVal GxPrint As Graphics)
        DrawGridViewHeader3(GxPrint)
        DrawGridViewRows3(GxPrint)
    End Sub

    ''' <summary>
    ''' Every row is drawn, the new-row placeholder included, and every cell, hidden ones too, with
    ''' each column's width added to the running X.
    ''' </summary>
    Private Sub DrawGridViewRows1(ByVal GxPrint As Graphics)
        Dim icount As Integer = 1, jj As Integer
        Dim t As Integer
        Dim LeftX As Integer
        Dim fontbody As New Font(New FontFamily("Microsoft Sans Serif"), 8, FontStyle.Regular)
        Dim cellval As String

        For Each r As DataGridViewRow In Me.DataGridView1.Rows
            ' icount starts at 1 so that slot 0 is left for the header. Example: Top 400 and rows
            ' 22 high put the first row at 422 and the second at 444.
            t = Me.DataGridView1.Top + (icount * r.Height)
            jj = 0
            LeftX = Me.DataGridView1.Left
            For Each cell As DataGridViewCell In r.Cells
                cellval = String.Empty
                ' Only DBNull is replaced by an empty string; any other value goes through the
                ' implicit conversion to String.
                If Not (IsDBNull(cell.Value)) Then
                    cellval = cell.Value
                End If
                GxPrint.DrawString(cellval, fontbody, Brushes.Black, LeftX, t)
                GxPrint.DrawLine(Pens.Black, LeftX, t, LeftX, t + r.Height)
                ' r.Cells comes in column order, so jj points at the column of the current cell.
                LeftX = LeftX + (Me.DataGridView1.Columns(jj).Width)
                jj = jj + 1
            Next
            GxPrint.DrawLine(Pens.Black, Me.DataGridView1.Left, t + r.Height, Me.DataGridView1.Width, t + r.Height)
            icount = icount + 1
        Next
        fontbody.Dispose()
    End Sub

    ''' <summary>
    ''' Same row drawing as DrawGridViewRows1, taken from DataGridView3.
    ''' </summary>
    Private Sub DrawGridViewRows3(ByVal GxPrint As Graphics)
        Dim icount As Integer = 1, jj As Integer
        Dim t As Integer
        Dim LeftX As Integer
        Dim fontbody As New Font(New FontFamily("Microsoft Sans Serif"), 8, FontStyle.Regular)
        Dim cellval As String

        For Each r As DataGridViewRow In Me.DataGridView3.Rows
            t = Me.DataGridView3.Top + (icount * r.Height)
            jj = 0
            LeftX = Me.DataGridView3.Left
            For Each cell As DataGridViewCell In r.Cells
                cellval = String.Empty
                If Not (IsDBNull(cell.Value)) Then
                    cellval = cell.Value
                End If
                GxPrint.DrawString(cellval, fontbody, Brushes.Black, LeftX, t)
                GxPrint.DrawLine(Pens.Black, LeftX, t, LeftX, t + r.Height)
                LeftX = LeftX + (Me.DataGridView3.Columns(jj).Width)
                jj = jj + 1
            Next
            GxPrint.DrawLine(Pens.Black, Me.DataGridView3.Left, t + r.Height, Me.DataGridView3.Width, t + r.Height)
            icount = icount + 1
        Next
        fontbody.Dispose()
    End Sub

    ''' <summary>
    ''' The header height is taken from Rows(0), so the grid needs at least one row, which the
    ''' placeholder provides after a reset.
    ''' </summary>
    Private Sub DrawGridViewHeader1(ByVal GxPrint As Graphics)
        Dim xdrawings As String = String.Empty
        Dim Y As Integer
        Y = Me.DataGridView1.Top
        Dim LFT As Integer
        Dim fonthead As New Font(New FontFamily("Microsoft Sans Serif"), 8, FontStyle.Bold)
        LFT = Me.DataGridView1.Left
        For Each column As DataGridViewColumn In Me.DataGridView1.Columns
            xdrawings = column.HeaderText
            GxPrint.DrawString(xdrawings, fonthead, Brushes.Black, LFT, Y)
            GxPrint.DrawLine(Pens.Black, LFT, Y, LFT, Y + Me.DataGridView1.Rows(0).Height)
            LFT = LFT + column.Width
        Next
        GxPrint.DrawLine(Pens.Black, Me.DataGridView1.Left, Y + Me.DataGridView1.Rows(0).Height, Me.DataGridView1.Width, Y + Me.DataGridView1.Rows(0).Height)
        fonthead.Dispose()
    End Sub


    ''' <summary>
    ''' Same header drawing as DrawGridViewHeader1, taken from DataGridView3.
    ''' </summary>
    Private Sub DrawGridViewHeader3(ByVal GxPrint As Graphics)
        Dim xdrawings As String = String.Empty
        Dim Y As Integer
        Y = Me.DataGridView3.Top
        Dim LFT As Integer
        Dim fonthead As New Font(New FontFamily("Microsoft Sans Serif"), 8, FontStyle.Bold)
        LFT = Me.DataGridView3.Left
        For Each column As DataGridViewColumn In Me.DataGridView3.Columns
            xdrawings = column.HeaderText
            GxPrint.DrawString(xdrawings, fonthead, Brushes.Black, LFT, Y)
            GxPrint.DrawLine(Pens.Black, LFT, Y, LFT, Y + Me.DataGridView3.Rows(0).Height)
            LFT = LFT + column.Width
        Next
        GxPrint.DrawLine(Pens.Black, Me.DataGridView3.Left, Y + Me.DataGridView3.Rows(0).Height, Me.DataGridView3.Width, Y + Me.DataGridView3.Rows(0).Height)
        fonthead.Dispose()
    End Sub


    ''' <summary>
    ''' The reset wired to the New menu item: it clears the entries and grids, unchecks every
    ''' option, hides the trio and shows Button4 again.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Me.RadioButton3.Text = "Diametral Test"
        Me.RadioButton4.Text = "Lump or Axial Test"
        Me.DateTimePicker1.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox1.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4.Text = ""
        Me.NumericUpDown1.Text = ""
        Me.TextBox11.Text = ""
        Me.TextBox10.Text = ""
        Me.TextBox12.Text = ""
        Me.TextBox5.Text = ""
        Me.NumericUpDown3.Text = ""
        Me.TextBox15.Text = ""
        Me.TextBox14.Text = ""
        Me.RadioButton1.Checked = False
        Me.RadioButton2.Checked = False
        Me.RadioButton3.Checked = False
        Me.RadioButton4.Checked = False
        Me.RadioButton5.Checked = False
        Me.Label6.Hide()
        Me.Label7.Hide()
        Me.TextBox4.Hide()
        Me.DataGridView3.Rows.Clear()
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.CurrentCell = Me.DataGridView1.Rows(0).Cells(0)
        Me.DataGridView3.CurrentCell = Me.DataGridView3.Rows(0).Cells(0)
        Me.Button4.Show()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Behaves exactly like the two toolbar buttons that show OpenFileDialog1.
        OpenFileDialog1.ShowDialog()
        Me.Button4.Show()
    End Sub
End Class
