Imports System.Reflection

Public Class CalculationTests
    ''' <summary>
    ''' Assert.Equal and Assert.Contains compare this whole text wherever K is asked for or refused,
    ''' so it must match the form's message character for character.
    ''' </summary>
    Private Const KWarning As String = "Enter a value for K. This value should be between 20 to 25. See paper ISRM, Suggested method for determining point load strenght, pp.57"

    Private Shared Function Texts(ByVal ParamArray boxes As TextBox()) As String()
        Return boxes.Select(Function(b) b.Text).ToArray()
    End Function

    ''' <summary>
    ''' RadioButton2 is MPa, RadioButton5 is Tons and RadioButton1 is kN, as the later tests show.
    ''' MPa is expected to give its two prompts and to show the ram diameter box with its labels.
    ''' The box should hold 36 on an empty answer, or the answer given; Tons and kN empty and hide
    ''' it again.
    ''' </summary>
    <Fact>
    Public Sub GaugeUnitAsksTheRamDiameterOnlyForMPa()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   Assert.Equal({"You have selected that your gauge reading is in MPa", "Enter a value for the Ram Diameter in mm"},
                                Ui.Answering(AddressOf f.RadioButton2.PerformClick, Nothing, ""))
                   Assert.Equal("36", f.TextBox4.Text)
                   Assert.True(f.Label6.Visible AndAlso f.Label7.Visible AndAlso f.TextBox4.Visible)
                   f.RadioButton5.PerformClick()
                   Assert.Equal("", f.TextBox4.Text)
                   Assert.False(f.Label6.Visible OrElse f.Label7.Visible OrElse f.TextBox4.Visible)
                   Ui.Answering(AddressOf f.RadioButton2.PerformClick, Nothing, "40")
                   Assert.Equal("40", f.TextBox4.Text)
                   f.RadioButton1.PerformClick()
                   Assert.Equal("", f.TextBox4.Text)
                   Assert.False(f.Label6.Visible OrElse f.Label7.Visible OrElse f.TextBox4.Visible)
               End Sub)
    End Sub

    ''' <summary>
    ''' RadioButton4 picks the lump test, whose grid is DataGridView3, and RadioButton3 picks the
    ''' diametral test, whose grid is DataGridView1.
    ''' </summary>
    <Fact>
    Public Sub TestTypeShowsItsGridOnly()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.RadioButton4.PerformClick()
                   Assert.True(f.DataGridView3.Visible)
                   Assert.False(f.DataGridView1.Visible)
                   f.RadioButton3.PerformClick()
                   Assert.True(f.DataGridView1.Visible)
                   Assert.False(f.DataGridView3.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClickingKValueAsksK()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   ' Label34 has no PerformClick and Control.OnClick is protected, so the click
                   ' goes through reflection. Answering 24 is expected to set K, and an empty
                   ' answer to leave the default 22.
                   Dim click As Action = Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Label34, {EventArgs.Empty})
                   Assert.Equal({KWarning}, Ui.Answering(click, "24"))
                   Assert.Equal("24", f.TextBox3.Text)
                   Ui.Answering(click, "")
                   Assert.Equal("22", f.TextBox3.Text)
               End Sub)
    End Sub

    ' Twelve rows a grid, in no order, whose Is(50) are whole numbers: diametral 50 mm cores give
    ' Is(50) = P × 0.4, lump samples of 50 × 39.3 mm an equivalent diameter of 50.0 mm likewise.
    Private Shared Sub FillTwelveRows(ByVal f As Global.WindowsApplication1.Form1)
        For Each p In {"10", "22.5", "5", "15", "2.5", "17.5", "10", "7.5", "20", "15", "5", "12.5"}
            f.DataGridView1.Rows.Add("50", p)
        Next
        For Each p In {"12.5", "2.5", "22.5", "5", "10", "17.5", "2.5", "15", "7.5", "22.5", "12.5", "20"}
            f.DataGridView3.Rows.Add("50", "39.3", p)
        Next
    End Sub

    ''' <summary>
    ''' Diametral Is(50) is 4, 9, 2, 6, 1, 7, 4, 3, 8, 6, 2, 5. Dropping 9, 8, 1 and 2 leaves eight
    ''' values that sum to 37, so the mean is 4.625, shown as 4.6. The lump grid drops 9, 9, 1, 1
    ''' and gives a sum of 40 and a mean of 5.0. The strength 105.6 is 22 × 4.8, the average of the
    ''' shown means 4.6 and 5.0.
    ''' </summary>
    <Fact>
    Public Sub CalculateDropsTheTwoHighestAndLowestOfEachGridAndGivesTheStrength()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   FillTwelveRows(f)
                   f.TextBox3.Text = "22"
                   f.RadioButton1.PerformClick()
                   Assert.Equal({"You have selected that your gauge reading is in kN"}, Ui.Answering(AddressOf f.Button3.PerformClick))
                   Assert.Equal({"9", "8", "1", "2", "37", "8", "4.6"}, Texts(f.TextBox11, f.TextBox118, f.TextBox10, f.TextBox117, f.TextBox12, f.TextBox219, f.TextBox320))
                   Assert.Equal({"9", "9", "1", "1", "40", "8", "5.0"}, Texts(f.TextBox15, f.TextBox14, f.TextBox630, f.TextBox628, f.TextBox629, f.TextBox627, f.TextBox626))
                   Assert.Equal("105.6", f.TextBox5.Text)
                   ' Column 4 holds each row's Is(50), and the rows are expected sorted highest
                   ' first after Calculate.
                   Assert.Equal({"9.0", "8.0", "7.0", "6.0", "6.0", "5.0", "4.0", "4.0", "3.0", "2.0", "2.0", "1.0"},
                                f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(4).Value)))
               End Sub)
    End Sub

    ' Eleven equal diametral values above one low one, and lump Is(50) values with decimals.
    <Fact>
    Public Sub CalculateTakesOutEqualValuesAndValuesWithDecimals()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   ' Diametral: eleven values of 5 and one of 1 give the highest pair 5 and 5 and
                   ' the lowest pair 1 and 5, so exactly two are dropped at each end even among
                   ' equal values, and the mean is 5.0. Lump: after dropping 9.2, 8.4, 2 and 1.2,
                   ' the eight values left sum to 39.2, a mean of 4.9.
                   For Each p In {"12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "12.5", "2.5"}
                       f.DataGridView1.Rows.Add("50", p)
                   Next
                   For Each p In {"11", "23", "6", "15", "3", "17", "12", "8", "21", "16", "5", "13"}
                       f.DataGridView3.Rows.Add("50", "39.3", p)
                   Next
                   f.TextBox3.Text = "22"
                   Ui.Answering(AddressOf f.Button3.PerformClick)
                   Assert.Equal({"5", "5", "1", "5", "5.0"}, Texts(f.TextBox11, f.TextBox118, f.TextBox10, f.TextBox117, f.TextBox320))
                   Assert.Equal({"9.2", "8.4", "1.2", "2", "4.9"}, Texts(f.TextBox15, f.TextBox14, f.TextBox630, f.TextBox628, f.TextBox626))
               End Sub)
    End Sub

    ''' <summary>
    ''' The first Calculate leaves 4.6 as the diametral mean. After Clear and a run with lump rows
    ''' only, that mean is expected empty, and the strength should be 22 × 5.0 = 110 from the lump
    ''' mean alone, not 105.6.
    ''' </summary>
    <Fact>
    Public Sub CalculateLeavesOutTheMeanOfAnEmptiedGrid()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   FillTwelveRows(f)
                   f.TextBox3.Text = "22"
                   f.RadioButton1.PerformClick()
                   Ui.Answering(AddressOf f.Button3.PerformClick)
                   f.ToolStripButton5.PerformClick()
                   ' Lump rows only on the cleared sheet.
                   FillTwelveRows(f)
                   f.DataGridView1.Rows.Clear()
                   f.TextBox3.Text = "22"
                   Ui.Answering(AddressOf f.Button3.PerformClick)
                   Assert.Equal({"5.0", "", "110"}, Texts(f.TextBox626, f.TextBox320, f.TextBox5))
               End Sub)
    End Sub

    ''' <summary>
    ''' Tons: a reading of 2 gives 19.6 kN. MPa with a 36 mm ram: π × 18² ≈ 1017.9 mm², times 10 MPa
    ''' ≈ 10 179 N, so 10.2 kN. The first Calculate is expected to switch the unit to kN, so the
    ''' second leaves both cells converted just once.
    ''' </summary>
    <Theory>
    <InlineData("Tons", "2", "19.6")>
    <InlineData("MPa", "10", "10.2")>
    Public Sub CalculateTurnsTheGaugeReadingIntoKNOnce(ByVal unit As String, ByVal reading As String, ByVal kN As String)
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.DataGridView1.Rows.Add("50", reading)
                   f.DataGridView3.Rows.Add("50", "39.3", reading)
                   f.TextBox3.Text = "22"
                   If unit = "Tons" Then f.RadioButton5.PerformClick() Else Ui.Answering(AddressOf f.RadioButton2.PerformClick, Nothing, "36")
                   Ui.Answering(AddressOf f.Button3.PerformClick)
                   Assert.True(f.RadioButton1.Checked)
                   Ui.Answering(AddressOf f.Button3.PerformClick)
                   Assert.Equal({kN, kN}, {f.DataGridView1.Item(1, 0).Value, f.DataGridView3.Item(2, 0).Value})
               End Sub)
    End Sub

    ''' <summary>
    ''' One diametral row, no lump rows and an empty K are expected to bring these three messages in
    ''' this order and K reset to 22. A K of 15, under the range in the message, is refused the same
    ''' way.
    ''' </summary>
    <Fact>
    Public Sub CalculateWarnsOfFewSamplesAndOfAMissingOrLowK()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.DataGridView1.Rows.Add("50", "5")
                   Dim seen = Ui.Answering(AddressOf f.Button3.PerformClick)
                   Assert.Equal({"The minimum number of samples to be tested is 10", "For Lump you have to enter 10 and more samples!", KWarning}, seen)
                   Assert.Equal("22", f.TextBox3.Text)
                   f.TextBox3.Text = "15"
                   Assert.Contains(KWarning, Ui.Answering(AddressOf f.Button3.PerformClick))
                   Assert.Equal("22", f.TextBox3.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' The Value setter throws ArgumentOutOfRangeException outside Minimum to Maximum, so both
    ''' controls need a Minimum of at most 5 and a Maximum of at least 150 for the form's own checks
    ''' to run. NumericUpDown1 is expected to keep 150, and NumericUpDown3 to cap at 100.
    ''' </summary>
    <Fact>
    Public Sub SampleCountsStayBetween10And100()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   Assert.Equal({"The minimum number of samples to be tested is 10"}, Ui.Answering(Sub() f.NumericUpDown1.Value = 5))
                   Assert.Equal(10D, f.NumericUpDown1.Value)
                   f.NumericUpDown1.Value = 150
                   Assert.Equal(150D, f.NumericUpDown1.Value)
                   Ui.Answering(Sub() f.NumericUpDown3.Value = 5)
                   Assert.Equal(10D, f.NumericUpDown3.Value)
                   Assert.Equal({"The maximum number of samples to be tested is 100"}, Ui.Answering(Sub() f.NumericUpDown3.Value = 150))
                   Assert.Equal(100D, f.NumericUpDown3.Value)
               End Sub)
    End Sub

    ''' <summary>
    ''' A correction of 10 raises 10 to 11 and 20 to 22, ten percent each. Button4 is expected to
    ''' hide after one use, so the forces cannot be raised twice.
    ''' </summary>
    <Fact>
    Public Sub GaugeCorrectionRaisesTheForcesOnce()
        Ui.Run(Sub()
                   Dim f = Ui.ShownForm1()
                   f.DataGridView1.Rows.Add("50", "10")
                   f.DataGridView3.Rows.Add("50", "40", "20")
                   f.TextBox13.Text = "10"
                   f.Button4.PerformClick()
                   Assert.Equal(11.0, CDbl(f.DataGridView1.Item(1, 0).Value))
                   Assert.Equal(22.0, CDbl(f.DataGridView3.Item(2, 0).Value))
                   Assert.False(f.Button4.Visible)
               End Sub)
    End Sub
End Class
