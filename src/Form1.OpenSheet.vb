Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "OpenFileDialog"
    ''' <summary>
    ''' Loads a session saved as plain text, one value per line at fixed positions. The header
    ''' fields come from the 2nd to the 18th line, the test type from the 19th or 20th, and
    ''' measurement rows from the 23rd line on. The dialog closes normally, since e.Cancel is never
    ''' set.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' StreamReader defaults to UTF-8 and detects a byte order mark, so the saved file must use
        ' a compatible encoding.
        Dim Reader As New System.IO.StreamReader(OpenFileDialog1.FileName)
        Dim Row As String()

        ' Every field is found by its position in the file, so each ReadLine here and below must
        ' stay in order. This includes lines whose value is never shown. Dropping one read shifts
        ' every later field by a line.
        Dim Line1 As String = Reader.ReadLine
        ' Dim statements without an initializer, like this one and the others placed between the
        ' reads, call nothing and take no line from the file. Only the initialized Dims and the
        ' assignments below advance the reader. That is why Line1 to Line9 still receive the first
        ' nine lines in order, even though the declaration lists sit between their reads.
        Dim Line10, Line100, Line101, Line102, Line103, Line104, Line105, Line106, Line107, Line108, Line109, Line11, Line110, Line111, Line112, Line113, Line114, Line115, Line116, Line117, Line118, Line119, Line12, Line120, Line13, Line14, Line15, Line16, Line17, Line18, Line19 As String
        ' The first line, held in Line1, is read only to move the reader forward and is not used
        ' anywhere below. Line2 is the first value placed on the form. It goes to DateTimePicker1.
        Dim Line2 As String = Reader.ReadLine
        Dim Line20, Line21, Line22, Line23, Line24, Line25, Line26, Line27, Line28, Line29 As String
        Dim Line3 As String = Reader.ReadLine
        Dim Line30, Line31, Line32, Line33, Line34, Line35, Line36, Line37, Line38, Line39 As String
        Dim Line4 As String = Reader.ReadLine
        Dim Line40, Line41, Line42, Line43, Line44, Line45, Line46, Line47, Line48, Line49 As String
        Dim Line5 As String = Reader.ReadLine
        Dim Line50, Line51, Line52, Line53, Line54, Line55, Line56, Line57, Line58, Line59 As String
        Dim Line6 As String = Reader.ReadLine
        Dim Line60, Line61, Line62, Line63, Line64, Line65, Line66, Line67, Line68, Line69 As String
        Dim Line7 As String = Reader.ReadLine
        Dim Line70, Line71, Line72, Line73, Line74, Line75, Line76, Line77, Line78, Line79 As String
        Dim Line8 As String = Reader.ReadLine
        Dim Line80, Line81, Line82, Line83, Line84, Line85, Line86, Line87, Line88, Line89 As String
        ' Line9 is the last of the initialized declarations for the first nine lines. From the
        ' tenth line on, values go to variables declared in the lists above. Line90 to Line99 are
        ' the exception, because they are declared where they are read.
        Dim Line9 As String = Reader.ReadLine

        ' ReadLine returns the next line without its line break. Once the file is used up, it
        ' returns Nothing. A short file therefore leaves every later variable as Nothing, and
        ' reading past the end raises no error.
        Line10 = Reader.ReadLine
        Line11 = Reader.ReadLine
        Line12 = Reader.ReadLine
        Line13 = Reader.ReadLine
        Line14 = Reader.ReadLine
        Line15 = Reader.ReadLine
        Line16 = Reader.ReadLine
        Line17 = Reader.ReadLine
        Line18 = Reader.ReadLine
        Line19 = Reader.ReadLine
        Line20 = Reader.ReadLine
        ' The 21st and 22nd lines are read only so that the reader arrives at the 23rd. Line21 and
        ' Line22 are never used afterwards, so any text saved at those positions is dropped.
        Line21 = Reader.ReadLine
        Line22 = Reader.ReadLine
        ' Line23 holds the first measurement row. Each later variable maps to grid row n - 22. For
        ' example, Line24 becomes the second row and Line50 the 28th (50 - 22 = 28), as long as no
        ' earlier row line was empty.
        Line23 = Reader.ReadLine
        Line24 = Reader.ReadLine
        Line25 = Reader.ReadLine
        Line26 = Reader.ReadLine
        Line27 = Reader.ReadLine
        Line28 = Reader.ReadLine
        Line29 = Reader.ReadLine
        Line30 = Reader.ReadLine
        Line31 = Reader.ReadLine
        Line32 = Reader.ReadLine
        Line33 = Reader.ReadLine
        Line34 = Reader.ReadLine
        Line35 = Reader.ReadLine
        Line36 = Reader.ReadLine
        Line37 = Reader.ReadLine
        Line38 = Reader.ReadLine
        Line39 = Reader.ReadLine
        Line40 = Reader.ReadLine
        Line41 = Reader.ReadLine
        Line42 = Reader.ReadLine
        Line43 = Reader.ReadLine
        Line44 = Reader.ReadLine
        Line45 = Reader.ReadLine
        Line46 = Reader.ReadLine
        Line47 = Reader.ReadLine
        Line48 = Reader.ReadLine
        Line49 = Reader.ReadLine
        Line50 = Reader.ReadLine
        Line51 = Reader.ReadLine
        Line52 = Reader.ReadLine
        Line53 = Reader.ReadLine
        Line54 = Reader.ReadLine
        Line55 = Reader.ReadLine
        Line56 = Reader.ReadLine
        Line57 = Reader.ReadLine
        Line58 = Reader.ReadLine
        Line59 = Reader.ReadLine
        ' All reads up to the 120th line run whether or not the file has that many lines. After
        ' end of file, each further ReadLine returns Nothing again, so the variables from that
        ' point on all hold Nothing.
        Line60 = Reader.ReadLine
        Line61 = Reader.ReadLine
        Line62 = Reader.ReadLine
        Line63 = Reader.ReadLine
        Line64 = Reader.ReadLine
        Line65 = Reader.ReadLine
        Line66 = Reader.ReadLine
        Line67 = Reader.ReadLine
        Line68 = Reader.ReadLine
        Line69 = Reader.ReadLine
        Line70 = Reader.ReadLine
        Line71 = Reader.ReadLine
        Line72 = Reader.ReadLine
        Line73 = Reader.ReadLine
        Line74 = Reader.ReadLine
        Line75 = Reader.ReadLine
        Line76 = Reader.ReadLine
        Line77 = Reader.ReadLine
        Line78 = Reader.ReadLine
        Line79 = Reader.ReadLine
        Line80 = Reader.ReadLine
        Line81 = Reader.ReadLine
        Line82 = Reader.ReadLine
        Line83 = Reader.ReadLine
        Line84 = Reader.ReadLine
        Line85 = Reader.ReadLine
        Line86 = Reader.ReadLine
        Line87 = Reader.ReadLine
        Line88 = Reader.ReadLine
        Line89 = Reader.ReadLine
        ' Line90 to Line99 are declared and read in one statement each. The effect on the reader
        ' is the same as the assignments around them: one line each, in numeric order.
        Dim Line90 As String = Reader.ReadLine
        Dim Line91 As String = Reader.ReadLine
        Dim Line92 As String = Reader.ReadLine
        Dim Line93 As String = Reader.ReadLine
        Dim Line94 As String = Reader.ReadLine
        Dim Line95 As String = Reader.ReadLine
        Dim Line96 As String = Reader.ReadLine
        Dim Line97 As String = Reader.ReadLine
        Dim Line98 As String = Reader.ReadLine
        Dim Line99 As String = Reader.ReadLine
        ' From Line100 on, values are again assigned to variables from the declaration lists
        ' above. The order of these assignments decides which file line each variable holds, not
        ' the digits in its name.
        Line100 = Reader.ReadLine
        Line101 = Reader.ReadLine
        Line102 = Reader.ReadLine
        Line103 = Reader.ReadLine
        Line104 = Reader.ReadLine
        Line105 = Reader.ReadLine
        Line106 = Reader.ReadLine
        Line107 = Reader.ReadLine
        Line108 = Reader.ReadLine
        Line109 = Reader.ReadLine
        Line110 = Reader.ReadLine
        Line111 = Reader.ReadLine
        Line112 = Reader.ReadLine
        Line113 = Reader.ReadLine
        Line114 = Reader.ReadLine
        Line115 = Reader.ReadLine
        Line116 = Reader.ReadLine
        Line117 = Reader.ReadLine
        Line118 = Reader.ReadLine
        ' Line119 is the 97th row position (119 - 22 = 97), and only Line120 is read after it.
        Line119 = Reader.ReadLine
        ' Reading stops at the 120th line, so one file fills at most 98 grid rows (Line23 to
        ' Line120: 120 - 23 + 1 = 98). Anything after that is ignored.
        Line120 = Reader.ReadLine
        ' The reader is closed before any grid is filled, so each Exit Sub below leaves the file
        ' closed.
        Reader.Close()

        ' Setting Text on a DateTimePicker parses the string as a date. The saved date must be in
        ' a form the current culture can read, or the assignment throws.
        DateTimePicker1.Text = Line2
        ' The 4th, 6th, 7th and 9th lines go to TextBox8, TextBox1, TextBox3 and TextBox4. The
        ' 3rd, 5th and 8th lines are read but not placed, so a value saved at those positions is
        ' lost on load. When the file ends early, Nothing is assigned here, and a TextBox shows
        ' that as empty text.
        TextBox8.Text = Line4
        TextBox1.Text = Line6
        TextBox3.Text = Line7
        TextBox4.Text = Line9
        ' The tenth line is assigned to the NumericUpDown's Text rather than its Value, so this
        ' method performs no numeric conversion of it.
        NumericUpDown1.Text = Line10
        ' The 11th to 14th lines fill TextBox11, TextBox10, TextBox12 and TextBox5 in that order.
        ' The control numbers do not follow the file order, so a new field has to be matched by
        ' its position in the file, not by control name.
        TextBox11.Text = Line11
        TextBox10.Text = Line12
        TextBox12.Text = Line13
        TextBox5.Text = Line14
        ' The 15th and 16th lines are skipped. The 17th and 18th, the last header values, go to
        ' TextBox15 and TextBox14.
        TextBox15.Text = Line17
        TextBox14.Text = Line18

        ' The button's label briefly holds the saved text so it can be compared below. The fixed
        ' labels are put back after both checks.
        RadioButton3.Text = Line19
        ' Only a line equal to this label checks the button. Any other text leaves the previous
        ' selection in place. So does Nothing from a file that ends before its 19th line.
        If RadioButton3.Text = "Diametral Test" Then RadioButton3.Checked = True

        ' The 20th line is tested against the second label in the same way. Each button is tested
        ' against its own line. A file with the diametral label as its 19th line and the lump
        ' label as its 20th therefore meets both conditions.
        RadioButton4.Text = Line20
        ' Any extra character, such as a trailing space, makes this test fail and leaves
        ' RadioButton4 as it was before the load.
        If RadioButton4.Text = "Lump or Axial Test" Then RadioButton4.Checked = True

        ' These must stay after both checks. If they ran first, each check would compare the fixed
        ' label with itself and check both buttons.
        RadioButton3.Text = "Diametral Test"
        RadioButton4.Text = "Lump or Axial Test"


        ' These checks look at what the grids held before this file, not at the file's contents.
        ' Above two rows, both grids are cleared. With two rows or fewer, nothing is cleared and
        ' the loaded rows are added after the existing ones.
        If DataGridView1.Rows.Count > 2 Then
            ' MsgBox is modal, so both grids are cleared only after the user closes the message.
            ' The text is fixed and appears whenever DataGridView1 held more than two rows,
            ' whichever test the file contains.
            MsgBox("You can not add Lump or Axial Test to Diametral Test!")
            ' Clear discards the previous contents of both grids, so the file's rows replace them
            ' instead of being merged. Rows.Clear, like Rows.Add below, works only on a grid that
            ' has no data source bound to it.
            DataGridView3.Rows.Clear()
            DataGridView1.Rows.Clear()
            ' Rows(0) still exists after Clear only because the grid keeps its new-row
            ' placeholder, which needs AllowUserToAddRows to be on. With it off, the grid is empty
            ' here and Rows(0) throws. The same holds for DataGridView3 on the next line and in
            ' the block below.
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView3.CurrentCell = DataGridView3.Rows(0).Cells(0)
        End If
        ' If the block above has already cleared both grids, each holds at most its placeholder
        ' row. This test then fails, so at most one message is shown per load.
        If DataGridView3.Rows.Count > 2 Then
            ' Worked case where each grid keeps its placeholder row: DataGridView1 holds one data
            ' row (Count 2) and DataGridView3 holds four (Count 5). The first test fails and only
            ' this block runs, so both grids are emptied before loading. With Count 2 in both
            ' grids, neither block runs, and the single earlier row stays above the loaded ones.
            MsgBox("You can not add Diametral Test to Lump or Axial Test!")
            DataGridView3.Rows.Clear()
            DataGridView1.Rows.Clear()
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
            DataGridView3.CurrentCell = DataGridView3.Rows(0).Cells(0)
        End If

        ' Checked is read after the label was restored. It reflects either the match against the
        ' 19th line or the state the button had before this load. Only the button state chooses
        ' the target grid, and the row text itself is never inspected to tell the tests apart.
        If RadioButton3.Checked = True Then
            ' At end of file ReadLine returns Nothing, and VB's = treats Nothing as equal to "". A
            ' file shorter than 120 lines therefore ends the loading here, just as a blank line
            ' does. Rows written after the first blank line are never loaded.
            If Line23 = "" Then Exit Sub
            ' The separator is exactly two spaces, as Save writes them after each cell, so
            ' "12.5  30  4.1" gives three cells and an empty cell stays one cell. Values fill the
            ' columns from left to right.
            Row = Split(Line23, "  ")
            ' Row is a String array, while Rows.Add takes a ParamArray of Object. VB passes the
            ' array itself, so each piece becomes one cell value, starting at the first column.
            ' When the placeholder row is present, the new row is added above it.
            DataGridView1.Rows.Add(Row)
            ' Every step repeats the same three actions for the next variable: test, split, add. A
            ' change to the separator or to the stop rule must be made in every step of both
            ' blocks, or rows will load differently depending on their position.
            If Line24 = "" Then Exit Sub
            ' A line that ends with the separator yields one extra empty string: "12.5  30  "
            ' gives "12.5", "30" and "". Three spaces in a row, as in "12.5   30", give "12.5" and
            ' " 30", so the second cell keeps a leading space.
            Row = Split(Line24, "  ")
            DataGridView1.Rows.Add(Row)
            If Line25 = "" Then Exit Sub
            Row = Split(Line25, "  ")
            DataGridView1.Rows.Add(Row)
            If Line26 = "" Then Exit Sub
            Row = Split(Line26, "  ")
            DataGridView1.Rows.Add(Row)
            If Line27 = "" Then Exit Sub
            Row = Split(Line27, "  ")
            DataGridView1.Rows.Add(Row)
            If Line28 = "" Then Exit Sub
            Row = Split(Line28, "  ")
            DataGridView1.Rows.Add(Row)
            If Line29 = "" Then Exit Sub
            Row = Split(Line29, "  ")
            DataGridView1.Rows.Add(Row)
            If Line30 = "" Then Exit Sub
            Row = Split(Line30, "  ")
            DataGridView1.Rows.Add(Row)
            If Line31 = "" Then Exit Sub
            Row = Split(Line31, "  ")
            DataGridView1.Rows.Add(Row)
            If Line32 = "" Then Exit Sub
            Row = Split(Line32, "  ")
            DataGridView1.Rows.Add(Row)
            If Line33 = "" Then Exit Sub
            Row = Split(Line33, "  ")
            DataGridView1.Rows.Add(Row)
            If Line34 = "" Then Exit Sub
            Row = Split(Line34, "  ")
            DataGridView1.Rows.Add(Row)
            If Line35 = "" Then Exit Sub
            Row = Split(Line35, "  ")
            DataGridView1.Rows.Add(Row)
            If Line36 = "" Then Exit Sub
            Row = Split(Line36, "  ")
            DataGridView1.Rows.Add(Row)
            If Line37 = "" Then Exit Sub
            Row = Split(Line37, "  ")
            DataGridView1.Rows.Add(Row)
            If Line38 = "" Then Exit Sub
            Row = Split(Line38, "  ")
            DataGridView1.Rows.Add(Row)
            If Line39 = "" Then Exit Sub
            Row = Split(Line39, "  ")
            DataGridView1.Rows.Add(Row)
            If Line40 = "" Then Exit Sub
            Row = Split(Line40, "  ")
            DataGridView1.Rows.Add(Row)
            If Line41 = "" Then Exit Sub
            Row = Split(Line41, "  ")
            DataGridView1.Rows.Add(Row)
            If Line42 = "" Then Exit Sub
            Row = Split(Line42, "  ")
            DataGridView1.Rows.Add(Row)
            If Line43 = "" Then Exit Sub
            Row = Split(Line43, "  ")
            DataGridView1.Rows.Add(Row)
            If Line44 = "" Then Exit Sub
            Row = Split(Line44, "  ")
            DataGridView1.Rows.Add(Row)
            If Line45 = "" Then Exit Sub
            Row = Split(Line45, "  ")
            DataGridView1.Rows.Add(Row)
            If Line46 = "" Then Exit Sub
            Row = Split(Line46, "  ")
            DataGridView1.Rows.Add(Row)
            If Line47 = "" Then Exit Sub
            Row = Split(Line47, "  ")
            DataGridView1.Rows.Add(Row)
            If Line48 = "" Then Exit Sub
            Row = Split(Line48, "  ")
            DataGridView1.Rows.Add(Row)
            If Line49 = "" Then Exit Sub
            Row = Split(Line49, "  ")
            DataGridView1.Rows.Add(Row)
            If Line50 = "" Then Exit Sub
            ' Line50 becomes the 28th row added (50 - 22 = 28) when every line from Line23 to
            ' Line49 held text.
            Row = Split(Line50, "  ")
            DataGridView1.Rows.Add(Row)
            If Line51 = "" Then Exit Sub
            Row = Split(Line51, "  ")
            DataGridView1.Rows.Add(Row)
            If Line52 = "" Then Exit Sub
            Row = Split(Line52, "  ")
            DataGridView1.Rows.Add(Row)
            If Line53 = "" Then Exit Sub
            Row = Split(Line53, "  ")
            DataGridView1.Rows.Add(Row)
            If Line54 = "" Then Exit Sub
            Row = Split(Line54, "  ")
            DataGridView1.Rows.Add(Row)
            If Line55 = "" Then Exit Sub
            Row = Split(Line55, "  ")
            DataGridView1.Rows.Add(Row)
            If Line56 = "" Then Exit Sub
            Row = Split(Line56, "  ")
            DataGridView1.Rows.Add(Row)
            If Line57 = "" Then Exit Sub
            Row = Split(Line57, "  ")
            DataGridView1.Rows.Add(Row)
            If Line58 = "" Then Exit Sub
            Row = Split(Line58, "  ")
            DataGridView1.Rows.Add(Row)
            If Line59 = "" Then Exit Sub
            Row = Split(Line59, "  ")
            DataGridView1.Rows.Add(Row)
            If Line60 = "" Then Exit Sub
            Row = Split(Line60, "  ")
            DataGridView1.Rows.Add(Row)
            If Line61 = "" Then Exit Sub
            Row = Split(Line61, "  ")
            DataGridView1.Rows.Add(Row)
            If Line62 = "" Then Exit Sub
            Row = Split(Line62, "  ")
            DataGridView1.Rows.Add(Row)
            If Line63 = "" Then Exit Sub
            Row = Split(Line63, "  ")
            DataGridView1.Rows.Add(Row)
            If Line64 = "" Then Exit Sub
            Row = Split(Line64, "  ")
            DataGridView1.Rows.Add(Row)
            If Line65 = "" Then Exit Sub
            Row = Split(Line65, "  ")
            DataGridView1.Rows.Add(Row)
            If Line66 = "" Then Exit Sub
            Row = Split(Line66, "  ")
            DataGridView1.Rows.Add(Row)
            If Line67 = "" Then Exit Sub
            Row = Split(Line67, "  ")
            DataGridView1.Rows.Add(Row)
            If Line68 = "" Then Exit Sub
            Row = Split(Line68, "  ")
            DataGridView1.Rows.Add(Row)
            If Line69 = "" Then Exit Sub
            Row = Split(Line69, "  ")
            DataGridView1.Rows.Add(Row)
            If Line70 = "" Then Exit Sub
            Row = Split(Line70, "  ")
            DataGridView1.Rows.Add(Row)
            If Line71 = "" Then Exit Sub
            Row = Split(Line71, "  ")
            DataGridView1.Rows.Add(Row)
            If Line72 = "" Then Exit Sub
            Row = Split(Line72, "  ")
            DataGridView1.Rows.Add(Row)
            If Line73 = "" Then Exit Sub
            Row = Split(Line73, "  ")
            DataGridView1.Rows.Add(Row)
            If Line74 = "" Then Exit Sub
            Row = Split(Line74, "  ")
            DataGridView1.Rows.Add(Row)
            If Line75 = "" Then Exit Sub
            Row = Split(Line75, "  ")
            DataGridView1.Rows.Add(Row)
            If Line76 = "" Then Exit Sub
            Row = Split(Line76, "  ")
            DataGridView1.Rows.Add(Row)
            If Line77 = "" Then Exit Sub
            Row = Split(Line77, "  ")
            DataGridView1.Rows.Add(Row)
            If Line78 = "" Then Exit Sub
            Row = Split(Line78, "  ")
            DataGridView1.Rows.Add(Row)
            If Line79 = "" Then Exit Sub
            Row = Split(Line79, "  ")
            DataGridView1.Rows.Add(Row)
            If Line80 = "" Then Exit Sub
            Row = Split(Line80, "  ")
            DataGridView1.Rows.Add(Row)
            If Line81 = "" Then Exit Sub
            Row = Split(Line81, "  ")
            DataGridView1.Rows.Add(Row)
            If Line82 = "" Then Exit Sub
            Row = Split(Line82, "  ")
            DataGridView1.Rows.Add(Row)
            If Line83 = "" Then Exit Sub
            Row = Split(Line83, "  ")
            DataGridView1.Rows.Add(Row)
            If Line84 = "" Then Exit Sub
            Row = Split(Line84, "  ")
            DataGridView1.Rows.Add(Row)
            If Line85 = "" Then Exit Sub
            Row = Split(Line85, "  ")
            DataGridView1.Rows.Add(Row)
            If Line86 = "" Then Exit Sub
            Row = Split(Line86, "  ")
            DataGridView1.Rows.Add(Row)
            If Line87 = "" Then Exit Sub
            Row = Split(Line87, "  ")
            DataGridView1.Rows.Add(Row)
            If Line88 = "" Then Exit Sub
            Row = Split(Line88, "  ")
            DataGridView1.Rows.Add(Row)
            If Line89 = "" Then Exit Sub
            Row = Split(Line89, "  ")
            DataGridView1.Rows.Add(Row)
            If Line90 = "" Then Exit Sub
            Row = Split(Line90, "  ")
            ' Line90 was declared at its read rather than in a list, yet it follows the same
            ' pattern here and supplies row 68 (90 - 22 = 68).
            DataGridView1.Rows.Add(Row)
            If Line91 = "" Then Exit Sub
            Row = Split(Line91, "  ")
            DataGridView1.Rows.Add(Row)
            If Line92 = "" Then Exit Sub
            Row = Split(Line92, "  ")
            DataGridView1.Rows.Add(Row)
            If Line93 = "" Then Exit Sub
            Row = Split(Line93, "  ")
            DataGridView1.Rows.Add(Row)
            If Line94 = "" Then Exit Sub
            Row = Split(Line94, "  ")
            DataGridView1.Rows.Add(Row)
            If Line95 = "" Then Exit Sub
            Row = Split(Line95, "  ")
            DataGridView1.Rows.Add(Row)
            If Line96 = "" Then Exit Sub
            Row = Split(Line96, "  ")
            DataGridView1.Rows.Add(Row)
            If Line97 = "" Then Exit Sub
            Row = Split(Line97, "  ")
            DataGridView1.Rows.Add(Row)
            If Line98 = "" Then Exit Sub
            Row = Split(Line98, "  ")
            DataGridView1.Rows.Add(Row)
            If Line99 = "" Then Exit Sub
            Row = Split(Line99, "  ")
            DataGridView1.Rows.Add(Row)
            If Line100 = "" Then Exit Sub
            Row = Split(Line100, "  ")
            DataGridView1.Rows.Add(Row)
            If Line101 = "" Then Exit Sub
            Row = Split(Line101, "  ")
            DataGridView1.Rows.Add(Row)
            If Line102 = "" Then Exit Sub
            Row = Split(Line102, "  ")
            DataGridView1.Rows.Add(Row)
            If Line103 = "" Then Exit Sub
            Row = Split(Line103, "  ")
            DataGridView1.Rows.Add(Row)
            If Line104 = "" Then Exit Sub
            Row = Split(Line104, "  ")
            DataGridView1.Rows.Add(Row)
            If Line105 = "" Then Exit Sub
            Row = Split(Line105, "  ")
            DataGridView1.Rows.Add(Row)
            If Line106 = "" Then Exit Sub
            Row = Split(Line106, "  ")
            DataGridView1.Rows.Add(Row)
            If Line107 = "" Then Exit Sub
            Row = Split(Line107, "  ")
            DataGridView1.Rows.Add(Row)
            If Line108 = "" Then Exit Sub
            Row = Split(Line108, "  ")
            DataGridView1.Rows.Add(Row)
            If Line109 = "" Then Exit Sub
            Row = Split(Line109, "  ")
            DataGridView1.Rows.Add(Row)
            If Line110 = "" Then Exit Sub
            Row = Split(Line110, "  ")
            DataGridView1.Rows.Add(Row)
            If Line111 = "" Then Exit Sub
            Row = Split(Line111, "  ")
            DataGridView1.Rows.Add(Row)
            If Line112 = "" Then Exit Sub
            Row = Split(Line112, "  ")
            DataGridView1.Rows.Add(Row)
            If Line113 = "" Then Exit Sub
            Row = Split(Line113, "  ")
            DataGridView1.Rows.Add(Row)
            If Line114 = "" Then Exit Sub
            Row = Split(Line114, "  ")
            DataGridView1.Rows.Add(Row)
            If Line115 = "" Then Exit Sub
            Row = Split(Line115, "  ")
            DataGridView1.Rows.Add(Row)
            If Line116 = "" Then Exit Sub
            Row = Split(Line116, "  ")
            DataGridView1.Rows.Add(Row)
            If Line117 = "" Then Exit Sub
            Row = Split(Line117, "  ")
            DataGridView1.Rows.Add(Row)
            If Line118 = "" Then Exit Sub
            Row = Split(Line118, "  ")
            DataGridView1.Rows.Add(Row)
            If Line119 = "" Then Exit Sub
            Row = Split(Line119, "  ")
            DataGridView1.Rows.Add(Row)
            ' Line120 is the last variable read and gives the 98th row. When it is empty, the Sub
            ' returns. When it holds data, the row is added and control goes on to the lump block
            ' test below.
            If Line120 = "" Then Exit Sub
            Row = Split(Line120, "  ")
            DataGridView1.Rows.Add(Row)
        End If

        ' After the diametral block, this is reached only if Line23 to Line120 are all non-empty,
        ' because that block leaves the Sub at its first empty line. If neither button ends up
        ' checked, no rows are loaded.
        If RadioButton4.Checked = True Then
            ' The same row rules as the diametral block apply here. Loading stops at the first
            ' empty or missing line, cells are split on exactly two spaces, and at most 98 rows
            ' are added.
            If Line23 = "" Then Exit Sub
            ' Lump or axial rows go to DataGridView3. Their values are placed the same way as in
            ' DataGridView1, one piece per column from the left.
            Row = Split(Line23, "  ")
            DataGridView3.Rows.Add(Row)
            If Line24 = "" Then Exit Sub
            Row = Split(Line24, "  ")
            DataGridView3.Rows.Add(Row)
            If Line25 = "" Then Exit Sub
            Row = Split(Line25, "  ")
            DataGridView3.Rows.Add(Row)
            If Line26 = "" Then Exit Sub
            Row = Split(Line26, "  ")
            DataGridView3.Rows.Add(Row)
            If Line27 = "" Then Exit Sub
            Row = Split(Line27, "  ")
            DataGridView3.Rows.Add(Row)
            If Line28 = "" Then Exit Sub
            Row = Split(Line28, "  ")
            DataGridView3.Rows.Add(Row)
            If Line29 = "" Then Exit Sub
            Row = Split(Line29, "  ")
            DataGridView3.Rows.Add(Row)
            If Line30 = "" Then Exit Sub
            Row = Split(Line30, "  ")
            DataGridView3.Rows.Add(Row)
            If Line31 = "" Then Exit Sub
            Row = Split(Line31, "  ")
            DataGridView3.Rows.Add(Row)
            If Line32 = "" Then Exit Sub
            Row = Split(Line32, "  ")
            DataGridView3.Rows.Add(Row)
            If Line33 = "" Then Exit Sub
            Row = Split(Line33, "  ")
            DataGridView3.Rows.Add(Row)
            If Line34 = "" Then Exit Sub
            Row = Split(Line34, "  ")
            DataGridView3.Rows.Add(Row)
            If Line35 = "" Then Exit Sub
            Row = Split(Line35, "  ")
            DataGridView3.Rows.Add(Row)
            If Line36 = "" Then Exit Sub
            Row = Split(Line36, "  ")
            DataGridView3.Rows.Add(Row)
            If Line37 = "" Then Exit Sub
            Row = Split(Line37, "  ")
            DataGridView3.Rows.Add(Row)
            If Line38 = "" Then Exit Sub
            Row = Split(Line38, "  ")
            DataGridView3.Rows.Add(Row)
            If Line39 = "" Then Exit Sub
            Row = Split(Line39, "  ")
            DataGridView3.Rows.Add(Row)
            If Line40 = "" Then Exit Sub
            Row = Split(Line40, "  ")
            DataGridView3.Rows.Add(Row)
            If Line41 = "" Then Exit Sub
            Row = Split(Line41, "  ")
            DataGridView3.Rows.Add(Row)
            If Line42 = "" Then Exit Sub
            Row = Split(Line42, "  ")
            DataGridView3.Rows.Add(Row)
            If Line43 = "" Then Exit Sub
            Row = Split(Line43, "  ")
            DataGridView3.Rows.Add(Row)
            If Line44 = "" Then Exit Sub
            Row = Split(Line44, "  ")
            DataGridView3.Rows.Add(Row)
            If Line45 = "" Then Exit Sub
            Row = Split(Line45, "  ")
            DataGridView3.Rows.Add(Row)
            If Line46 = "" Then Exit Sub
            Row = Split(Line46, "  ")
            DataGridView3.Rows.Add(Row)
            If Line47 = "" Then Exit Sub
            Row = Split(Line47, "  ")
            DataGridView3.Rows.Add(Row)
            If Line48 = "" Then Exit Sub
            Row = Split(Line48, "  ")
            DataGridView3.Rows.Add(Row)
            If Line49 = "" Then Exit Sub
            ' As in the diametral block, Line49 becomes the 27th row (49 - 22 = 27) when no
            ' earlier row line was empty.
            Row = Split(Line49, "  ")
            DataGridView3.Rows.Add(Row)
            If Line50 = "" Then Exit Sub
            Row = Split(Line50, "  ")
            DataGridView3.Rows.Add(Row)
            If Line51 = "" Then Exit Sub
            Row = Split(Line51, "  ")
            DataGridView3.Rows.Add(Row)
            If Line52 = "" Then Exit Sub
            Row = Split(Line52, "  ")
            DataGridView3.Rows.Add(Row)
            If Line53 = "" Then Exit Sub
            Row = Split(Line53, "  ")
            DataGridView3.Rows.Add(Row)
            If Line54 = "" Then Exit Sub
            Row = Split(Line54, "  ")
            DataGridView3.Rows.Add(Row)
            If Line55 = "" Then Exit Sub
            Row = Split(Line55, "  ")
            DataGridView3.Rows.Add(Row)
            If Line56 = "" Then Exit Sub
            Row = Split(Line56, "  ")
            DataGridView3.Rows.Add(Row)
            If Line57 = "" Then Exit Sub
            Row = Split(Line57, "  ")
            DataGridView3.Rows.Add(Row)
            If Line58 = "" Then Exit Sub
            Row = Split(Line58, "  ")
            DataGridView3.Rows.Add(Row)
            If Line59 = "" Then Exit Sub
            Row = Split(Line59, "  ")
            DataGridView3.Rows.Add(Row)
            If Line60 = "" Then Exit Sub
            Row = Split(Line60, "  ")
            DataGridView3.Rows.Add(Row)
            If Line61 = "" Then Exit Sub
            Row = Split(Line61, "  ")
            DataGridView3.Rows.Add(Row)
            If Line62 = "" Then Exit Sub
            Row = Split(Line62, "  ")
            DataGridView3.Rows.Add(Row)
            If Line63 = "" Then Exit Sub
            Row = Split(Line63, "  ")
            DataGridView3.Rows.Add(Row)
            If Line64 = "" Then Exit Sub
            Row = Split(Line64, "  ")
            DataGridView3.Rows.Add(Row)
            If Line65 = "" Then Exit Sub
            Row = Split(Line65, "  ")
            DataGridView3.Rows.Add(Row)
            If Line66 = "" Then Exit Sub
            Row = Split(Line66, "  ")
            DataGridView3.Rows.Add(Row)
            If Line67 = "" Then Exit Sub
            Row = Split(Line67, "  ")
            DataGridView3.Rows.Add(Row)
            If Line68 = "" Then Exit Sub
            Row = Split(Line68, "  ")
            DataGridView3.Rows.Add(Row)
            If Line69 = "" Then Exit Sub
            Row = Split(Line69, "  ")
            DataGridView3.Rows.Add(Row)
            If Line70 = "" Then Exit Sub
            Row = Split(Line70, "  ")
            DataGridView3.Rows.Add(Row)
            If Line71 = "" Then Exit Sub
            Row = Split(Line71, "  ")
            DataGridView3.Rows.Add(Row)
            If Line72 = "" Then Exit Sub
            Row = Split(Line72, "  ")
            DataGridView3.Rows.Add(Row)
            If Line73 = "" Then Exit Sub
            Row = Split(Line73, "  ")
            DataGridView3.Rows.Add(Row)
            If Line74 = "" Then Exit Sub
            Row = Split(Line74, "  ")
            DataGridView3.Rows.Add(Row)
            If Line75 = "" Then Exit Sub
            Row = Split(Line75, "  ")
            DataGridView3.Rows.Add(Row)
            If Line76 = "" Then Exit Sub
            Row = Split(Line76, "  ")
            DataGridView3.Rows.Add(Row)
            If Line77 = "" Then Exit Sub
            Row = Split(Line77, "  ")
            DataGridView3.Rows.Add(Row)
            If Line78 = "" Then Exit Sub
            Row = Split(Line78, "  ")
            DataGridView3.Rows.Add(Row)
            If Line79 = "" Then Exit Sub
            Row = Split(Line79, "  ")
            DataGridView3.Rows.Add(Row)
            If Line80 = "" Then Exit Sub
            Row = Split(Line80, "  ")
            DataGridView3.Rows.Add(Row)
            If Line81 = "" Then Exit Sub
            Row = Split(Line81, "  ")
            DataGridView3.Rows.Add(Row)
            If Line82 = "" Then Exit Sub
            Row = Split(Line82, "  ")
            DataGridView3.Rows.Add(Row)
            If Line83 = "" Then Exit Sub
            Row = Split(Line83, "  ")
            DataGridView3.Rows.Add(Row)
            If Line84 = "" Then Exit Sub
            Row = Split(Line84, "  ")
            DataGridView3.Rows.Add(Row)
            If Line85 = "" Then Exit Sub
            Row = Split(Line85, "  ")
            DataGridView3.Rows.Add(Row)
            If Line86 = "" Then Exit Sub
            Row = Split(Line86, "  ")
            DataGridView3.Rows.Add(Row)
            If Line87 = "" Then Exit Sub
            Row = Split(Line87, "  ")
            DataGridView3.Rows.Add(Row)
            If Line88 = "" Then Exit Sub
            Row = Split(Line88, "  ")
            DataGridView3.Rows.Add(Row)
            If Line89 = "" Then Exit Sub
            Row = Split(Line89, "  ")
            DataGridView3.Rows.Add(Row)
            If Line90 = "" Then Exit Sub
            Row = Split(Line90, "  ")
            DataGridView3.Rows.Add(Row)
            If Line91 = "" Then Exit Sub
            Row = Split(Line91, "  ")
            DataGridView3.Rows.Add(Row)
            If Line92 = "" Then Exit Sub
            Row = Split(Line92, "  ")
            DataGridView3.Rows.Add(Row)
            If Line93 = "" Then Exit Sub
            Row = Split(Line93, "  ")
            DataGridView3.Rows.Add(Row)
            If Line94 = "" Then Exit Sub
            Row = Split(Line94, "  ")
            DataGridView3.Rows.Add(Row)
            If Line95 = "" Then Exit Sub
            Row = Split(Line95, "  ")
            DataGridView3.Rows.Add(Row)
            If Line96 = "" Then Exit Sub
            Row = Split(Line96, "  ")
            DataGridView3.Rows.Add(Row)
            If Line97 = "" Then Exit Sub
            Row = Split(Line97, "  ")
            DataGridView3.Rows.Add(Row)
            If Line98 = "" Then Exit Sub
            Row = Split(Line98, "  ")
            DataGridView3.Rows.Add(Row)
            If Line99 = "" Then Exit Sub
            Row = Split(Line99, "  ")
            DataGridView3.Rows.Add(Row)
            ' Line100 continues the sequence without a gap and gives row 78 (100 - 22 = 78).
            If Line100 = "" Then Exit Sub
            Row = Split(Line100, "  ")
            DataGridView3.Rows.Add(Row)
            If Line101 = "" Then Exit Sub
            Row = Split(Line101, "  ")
            DataGridView3.Rows.Add(Row)
            If Line102 = "" Then Exit Sub
            Row = Split(Line102, "  ")
            DataGridView3.Rows.Add(Row)
            If Line103 = "" Then Exit Sub
            Row = Split(Line103, "  ")
            DataGridView3.Rows.Add(Row)
            If Line104 = "" Then Exit Sub
            Row = Split(Line104, "  ")
            DataGridView3.Rows.Add(Row)
            If Line105 = "" Then Exit Sub
            Row = Split(Line105, "  ")
            DataGridView3.Rows.Add(Row)
            If Line106 = "" Then Exit Sub
            Row = Split(Line106, "  ")
            DataGridView3.Rows.Add(Row)
            If Line107 = "" Then Exit Sub
            Row = Split(Line107, "  ")
            DataGridView3.Rows.Add(Row)
            If Line108 = "" Then Exit Sub
            Row = Split(Line108, "  ")
            DataGridView3.Rows.Add(Row)
            If Line109 = "" Then Exit Sub
            Row = Split(Line109, "  ")
            DataGridView3.Rows.Add(Row)
            If Line110 = "" Then Exit Sub
            Row = Split(Line110, "  ")
            DataGridView3.Rows.Add(Row)
            If Line111 = "" Then Exit Sub
            Row = Split(Line111, "  ")
            DataGridView3.Rows.Add(Row)
            If Line112 = "" Then Exit Sub
            Row = Split(Line112, "  ")
            DataGridView3.Rows.Add(Row)
            If Line113 = "" Then Exit Sub
            Row = Split(Line113, "  ")
            DataGridView3.Rows.Add(Row)
            If Line114 = "" Then Exit Sub
            Row = Split(Line114, "  ")
            DataGridView3.Rows.Add(Row)
            If Line115 = "" Then Exit Sub
            Row = Split(Line115, "  ")
            DataGridView3.Rows.Add(Row)
            If Line116 = "" Then Exit Sub
            Row = Split(Line116, "  ")
            DataGridView3.Rows.Add(Row)
            If Line117 = "" Then Exit Sub
            Row = Split(Line117, "  ")
            DataGridView3.Rows.Add(Row)
            If Line118 = "" Then Exit Sub
            Row = Split(Line118, "  ")
            DataGridView3.Rows.Add(Row)
            If Line119 = "" Then Exit Sub
            Row = Split(Line119, "  ")
            DataGridView3.Rows.Add(Row)
            ' This is the final test, for the 98th row. A 121st line in the file, if there is one,
            ' was never read, so it cannot affect this result.
            If Line120 = "" Then Exit Sub
            Row = Split(Line120, "  ")
            ' After the 98th row is added, control leaves the block without another test and
            ' reaches the Close below.
            DataGridView3.Rows.Add(Row)
        End If

        ' This second Close is reached only when neither button is checked, or when a block added
        ' all 98 rows without meeting an empty line. The reader was already closed after the
        ' reads, and closing a StreamReader again has no further effect.
        Reader.Close()

    End Sub

#End Region

End Class
