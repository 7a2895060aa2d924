Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox117 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox118 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox219 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox320 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox626 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox627 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox628 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox629 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox630 As System.Windows.Forms.TextBox
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        Label6.Show()
        Label7.Show()
        TextBox4.Show()
        If RadioButton2.Checked = True Then
            MsgBox("You have selected that your gauge reading is in MPa")
            Dim NeedAnswer As Object = InputBox("Enter a value for the Ram Diameter in mm", "Ram Diameter", "36")
            If NeedAnswer Is "" Then NeedAnswer = "36"
            TextBox4.Text = NeedAnswer

            If RadioButton5.Checked = True Then
                MsgBox("You have selected that your gauge reading is in Tons")
                TextBox4.Text = ""
            ElseIf RadioButton1.Checked = True Then
                MsgBox("You have selected that your gauge reading is in kN")
                TextBox4.Text = ""
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Button4.Hide()

        ' Rows.Count - 1 is taken as the sample count. The same rule is used for the averages
        ' further down.
        NumericUpDown1.Value = DataGridView1.Rows.Count() - 1
        NumericUpDown3.Value = DataGridView3.Rows.Count() - 1

        ' These checks only warn. The calculation below still runs with fewer than 10 rows.
        If NumericUpDown1.Value < 10 Then
            MsgBox("For Diametral you have to enter 10 and more samples!")
        End If

        If NumericUpDown3.Value < 10 Then
            MsgBox("For Lump you have to enter 10 and more samples!")
        End If

        If TextBox3.Text = "" Then
            MsgBox("Enter a value for K. This value should be between 20 to 25. See paper ISRM, Suggested method for determining point load strenght, pp.57")
            TextBox3.Text = "22"
        ElseIf TextBox3.Text < 20 Then
            MsgBox("Enter a value for K. This value should be between 20 to 25. See paper ISRM, Suggested method for determining point load strenght, pp.57")
            TextBox3.Text = "22"
        End If

        If RadioButton2.Checked = True Then
            MsgBox("You have selected that your gauge reading is in MPa")
        End If

        If RadioButton5.Checked = True Then
            MsgBox("You have selected that your gauge reading is in Tons")
        End If

        If RadioButton1.Checked = True Then
            MsgBox("You have selected that your gauge reading is in kN")
        End If

        Dim i As Integer
        ''' Part A:       Diametral point load ''' 
        For i = 0 To DataGridView1.Rows.Count - 1
            If RadioButton5.Checked = True Then
                ' A reading in tonnes is multiplied by 9.81, so 2 t becomes 19.6. The gauge column
                ' is overwritten in place.
                DataGridView1.Item(1, i).Value = Format(Val(DataGridView1.Item(1, i).Value) * 9.81, "0.0")
            End If

            If RadioButton2.Checked = True Then
                ' 22/7 approximates pi. The ram diameter in mm is halved and squared for the ram
                ' area in mm², times the reading in MPa that is the force in N, and / 1000 gives kN.
                DataGridView1.Item(1, i).Value = Format(22 / 7 * ((TextBox4.Text / 2) ^ 2) * Val(DataGridView1.Item(1, i).Value) / 1000, "0.0")
            End If

            ' Is = P / De^2 * 1000. For P = 5 and De = 50 this gives 5 / 2500 * 1000 = 2.0.
            DataGridView1.Item(2, i).Value = Format((Val(DataGridView1.Item(1, i).Value) / (Val(DataGridView1.Item(0, i).Value) ^ 2)) * 1000, "0.0")
            ' Size correction (D/50)^0.45, rounded to one decimal. D = 50 gives 1.0; D = 25 gives
            ' 0.732, shown as 0.7.
            DataGridView1.Item(3, i).Value = Format((Val(DataGridView1.Item(0, i).Value) / 50) ^ 0.45, "0.0")
            ' Rounded to one decimal, as the rebuilt column below, and kept as a number, so the
            ' search compares numbers and the values taken out are those summed. The search below
            ' uses 0 and 10000 in this column as markers, and the loop further down rebuilds it.
            DataGridView1.Item(4, i).Value = Val(Format(Val(DataGridView1.Item(2, i).Value) * Val(DataGridView1.Item(3, i).Value), "0.0"))
        Next i

        ''' Sort data and eliminate minimum and maximum data ''' 
        '''***************************************************'''

        Dim a As Integer
        For a = 0 To DataGridView1.Rows.Count - 1
            ' Every pass sorts the same column, so the order is settled after the first pass. Rows
            ' are compared by the number in column 4, largest first: the grid's own column sort
            ' compares text, or on Mono only the whole part of a difference.
            DataGridView1.Sort(Collections.Generic.Comparer(Of DataGridViewRow).Create(Function(x, y) Val(y.Cells(4).Value).CompareTo(Val(x.Cells(4).Value))))
        Next a

        ''' Find the minimum and maximum value for diametral   '''
        Dim minmax As Double
        Dim j As Integer

        ''' Find the maximum value for diametral '''

        minmax = 0 'I used minmax as minimum and maximum variable name.

        For j = 0 To DataGridView1.Rows.Count - 2

            ' This keeps the largest value in TextBox11 and sets its cell to 0.
            ' The grid is sorted descending, so only the first row raises the running value. The
            ' scan stops at the last sample row, before the new-row placeholder.
            If DataGridView1.Item(4, j).Value > minmax Then
                minmax = DataGridView1.Item(4, j).Value
                TextBox11.Text = minmax
                If DataGridView1.Item(4, j).Value = Val(TextBox11.Text) Then
                    DataGridView1.Item(4, j).Value = 0
                End If

            End If
        Next j

        ''' Find the 2nd maximum value for diametral '''
        minmax = 0 'I used minmax as minimum and maximum variable name.

        ' Cells already set to 0 cannot win, so this pass stores the largest value left in
        ' TextBox118.
        For j = 0 To DataGridView1.Rows.Count - 2

            If DataGridView1.Item(4, j).Value > minmax Then
                minmax = DataGridView1.Item(4, j).Value
                TextBox118.Text = minmax
                If DataGridView1.Item(4, j).Value = Val(TextBox118.Text) Then
                    DataGridView1.Item(4, j).Value = 0
                End If

            End If
        Next j

        Dim k As Double

        ''' Find the minimum value for diametral '''

        ' k starts at the marker value, above every Is(50), so the smallest remaining is found even
        ' when it equals the largest.
        k = 10000
        Dim l As Integer
        For l = DataGridView1.Rows.Count - 2 To 0 Step -1
            ' Cells taken by earlier passes are set to 10000, so they cannot win the smaller-than
            ' test.
            If DataGridView1.Item(4, l).Value = 0 Then
                DataGridView1.Item(4, l).Value = 10000

            End If
            ' The scan runs up from the last sample row, where the smallest values are, so only the
            ' smallest remaining replaces k and is set to 0.
            If DataGridView1.Item(4, l).Value < k Then
                k = DataGridView1.Item(4, l).Value

                TextBox10.Text = k
                If DataGridView1.Item(4, l).Value = Val(TextBox10.Text) Then
                    DataGridView1.Item(4, l).Value = 0

                End If

            End If
        Next l

        ''' Find the 2nd minimum value for diametral '''

        k = 10000
        ' This pass repeats the one above. Cells zeroed there become 10000, so it finds the next
        ' smallest and stores it in TextBox117.
        For l = DataGridView1.Rows.Count - 2 To 0 Step -1
            If DataGridView1.Item(4, l).Value = 0 Then
                DataGridView1.Item(4, l).Value = 10000

            End If
            If DataGridView1.Item(4, l).Value < k Then
                k = DataGridView1.Item(4, l).Value

                TextBox117.Text = k
                If DataGridView1.Item(4, l).Value = Val(TextBox117.Text) Then
                    DataGridView1.Item(4, l).Value = 0

                End If

            End If
        Next l

        ' This rebuilds columns 2 to 4 from diameter and force, which undoes the 0 and 10000
        ' markers. Column 4 keeps one decimal, as text again.
        For l = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Item(2, l).Value = Format((Val(DataGridView1.Item(1, l).Value) / (Val(DataGridView1.Item(0, l).Value) ^ 2)) * 1000, "0.0")
            DataGridView1.Item(3, l).Value = Format((Val(DataGridView1.Item(0, l).Value) / 50) ^ 0.45, "0.0")
            DataGridView1.Item(4, l).Value = Format(Val(DataGridView1.Item(2, l).Value) * Val(DataGridView1.Item(3, l).Value), "0.0")
        Next l

        Dim sum As Double
        ' The sum only runs when the first row has a diameter and more than four samples are left
        ' to average. Otherwise the mean is emptied, so an earlier sheet's mean, or a division by
        ' none or fewer samples, does not go into the strength.
        If DataGridView1.Item(0, 0).Value > "" And DataGridView1.Rows.Count - 1 > 4 Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                sum += row.Cells(4).Value
            Next
            ' The total of all rows minus the four values taken out above.
            TextBox12.Text = sum - Val(TextBox11.Text) - Val(TextBox118.Text) - Val(TextBox10.Text) - Val(TextBox117.Text)
            ' Rows.Count - 1 less the four removed values, so 12 samples leave 8 in the mean.
            TextBox219.Text = DataGridView1.Rows.Count - 1 - 4
            ' Mean Is(50). For example, a total of 16.0 over 8 samples gives 2.0.
            TextBox320.Text = Format(Val(TextBox12.Text) / Val(TextBox219.Text), "0.0")
        Else
            TextBox320.Text = ""
        End If


        ''' Part B:       Lump point load ''' 
        '''*************************************************'''

        Dim m As Integer
        For m = 0 To DataGridView3.Rows.Count - 1

            If RadioButton2.Checked = True Then
                DataGridView3.Item(2, m).Value = Format(22 / 7 * ((TextBox4.Text / 2) ^ 2) * Val(DataGridView3.Item(2, m).Value) / 1000, "0.0")
            End If

            If RadioButton5.Checked = True Then
                DataGridView3.Item(2, m).Value = Format(Val(DataGridView3.Item(2, m).Value) * 9.81, "0.0")
            End If

            ' Equivalent diameter squared, De^2 = 4WD / pi. For 50 and 40 this is 8000 / 3.1429 =
            ' 2545.5.
            DataGridView3.Item(3, m).Value = Format((4 * Val(DataGridView3.Item(0, m).Value) * Val(DataGridView3.Item(1, m).Value)) / (22 / 7), "0.0")
            ' De = sqrt(2545.5) = 50.45, shown as 50.5. The rounded value feeds columns 5 and 6.
            DataGridView3.Item(4, m).Value = Format((Val(DataGridView3.Item(3, m).Value)) ^ 0.5, "0.0")
            DataGridView3.Item(5, m).Value = Format((Val(DataGridView3.Item(2, m).Value) / (Val(DataGridView3.Item(4, m).Value) ^ 2)) * 1000, "0.0")
            DataGridView3.Item(6, m).Value = Format((Val(DataGridView3.Item(4, m).Value) / 50) ^ 0.45, "0.0")
            ' Is(50) for the lump test, rounded to one decimal and kept as a number for the sort and
            ' the search, as in column 4 of the diametral grid.
            DataGridView3.Item(7, m).Value = Val(Format(Val(DataGridView3.Item(6, m).Value) * Val(DataGridView3.Item(5, m).Value), "0.0"))
        Next m

        ''' Sort data and eliminate minimum and maximum data ''' 
        '''***************************************************'''

        Dim a2 As Integer
        For a2 = 0 To DataGridView3.Rows.Count - 1
            ' This grid is sorted ascending by the number in column 7, unlike the diametral grid.
            DataGridView3.Sort(Collections.Generic.Comparer(Of DataGridViewRow).Create(Function(x, y) Val(x.Cells(7).Value).CompareTo(Val(y.Cells(7).Value))))
        Next a2

        ''' Find the minimum and maximum value for lump   '''
        Dim minmax2 As Double
        Dim j2 As Integer

        ''' Find the maximum value for lump '''

        minmax2 = 0 'I used minmax as minimum and maximum variable name.

        For j2 = DataGridView3.Rows.Count - 2 To 0 Step -1
            ' This grid is sorted ascending, so the two largest are searched from the last sample
            ' row up.
            If DataGridView3.Item(7, j2).Value > minmax2 Then
                minmax2 = DataGridView3.Item(7, j2).Value
                TextBox15.Text = minmax2
                If DataGridView3.Item(7, j2).Value = Val(TextBox15.Text) Then
                    DataGridView3.Item(7, j2).Value = 0
                End If

            End If
        Next j2

        ''' Find the 2nd maximum value for lump '''
        minmax2 = 0 'I used minmax as minimum and maximum variable name.

        For j2 = DataGridView3.Rows.Count - 2 To 0 Step -1

            If DataGridView3.Item(7, j2).Value > minmax2 Then
                minmax2 = DataGridView3.Item(7, j2).Value
                TextBox14.Text = minmax2
                If DataGridView3.Item(7, j2).Value = Val(TextBox14.Text) Then
                    DataGridView3.Item(7, j2).Value = 0
                End If

            End If
        Next j2

        Dim k2 As Double

        ''' Find the minimum value for lump '''

        ' As in the diametral search, k2 starts at the marker value, above every Is(50).
        k2 = 10000
        Dim l2 As Integer
        For l2 = 0 To DataGridView3.Rows.Count - 2
            ' The same 10000 marker as in the diametral search keeps taken cells out of the
            ' smaller-than test.
            If DataGridView3.Item(7, l2).Value = 0 Then
                DataGridView3.Item(7, l2).Value = 10000

            End If
            If DataGridView3.Item(7, l2).Value < k2 Then
                k2 = DataGridView3.Item(7, l2).Value

                TextBox630.Text = k2
                If DataGridView3.Item(7, l2).Value = Val(TextBox630.Text) Then
                    DataGridView3.Item(7, l2).Value = 0

                End If

            End If
        Next l2

        ''' Find the 2nd minimum value for lump '''

        Dim k3 As Double
        ' k3 starts again from the marker value, so the second pass has its own running value.
        k3 = 10000
        For l2 = 0 To DataGridView3.Rows.Count - 2
            If DataGridView3.Item(7, l2).Value = 0 Then
                DataGridView3.Item(7, l2).Value = 10000

            End If
            If DataGridView3.Item(7, l2).Value < k3 Then
                k3 = DataGridView3.Item(7, l2).Value

                TextBox628.Text = k3
                If DataGridView3.Item(7, l2).Value = Val(TextBox628.Text) Then
                    DataGridView3.Item(7, l2).Value = 0

                End If

            End If
        Next l2

        ' This rebuilds columns 3 to 7 from the raw entries, which clears the markers before
        ' summing.
        For l2 = 0 To DataGridView3.Rows.Count - 1
            DataGridView3.Item(3, l2).Value = Format((4 * Val(DataGridView3.Item(0, l2).Value) * Val(DataGridView3.Item(1, l2).Value)) / (22 / 7), "0.0")
            DataGridView3.Item(4, l2).Value = Format((Val(DataGridView3.Item(3, l2).Value)) ^ 0.5, "0.0")
            DataGridView3.Item(5, l2).Value = Format((Val(DataGridView3.Item(2, l2).Value) / (Val(DataGridView3.Item(4, l2).Value) ^ 2)) * 1000, "0.0")
            DataGridView3.Item(6, l2).Value = Format((Val(DataGridView3.Item(4, l2).Value) / 50) ^ 0.45, "0.0")
            DataGridView3.Item(7, l2).Value = Format(Val(DataGridView3.Item(6, l2).Value) * Val(DataGridView3.Item(5, l2).Value), "0.0")
        Next l2

        Dim sum2 As Double
        If DataGridView3.Item(0, 0).Value > "" And DataGridView3.Rows.Count - 1 > 4 Then
            For Each row As DataGridViewRow In DataGridView3.Rows
                sum2 += row.Cells(7).Value
            Next
            TextBox629.Text = sum2 - Val(TextBox15.Text) - Val(TextBox14.Text) - Val(TextBox630.Text) - Val(TextBox628.Text)
            ' Rows.Count - 1 less the four removed values, as for the diametral mean.
            TextBox627.Text = DataGridView3.Rows.Count - 1 - 4
            TextBox626.Text = Format(Val(TextBox629.Text) / Val(TextBox627.Text), "0.0")
        Else
            TextBox626.Text = ""
        End If

        ' The mean Is(50) times K. With both tests entered their two means are averaged: means of
        ' 2.0 and 2.5 with K = 22 give 49.5.
        TextBox5.Text = ((Val(TextBox626.Text) + Val(TextBox320.Text)) / IIf(TextBox626.Text > "" And TextBox320.Text > "", 2, 1) * Val(TextBox3.Text))

        ' The gauge columns now hold converted forces. Switching to kN stops a second click from
        ' converting them again with the Tons or MPa factor.
        RadioButton1.Checked = True
        Button4.Show()

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        If NumericUpDown1.Value < 10 Then
            MsgBox("The minimum number of samples to be tested is 10")
            ' NumericUpDown1 has a floor of 10 but no ceiling. NumericUpDown3 also has a cap of
            ' 100.
            NumericUpDown1.Value = 10
        End If
    End Sub

    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
        If NumericUpDown3.Value < 10 Then
            MsgBox("The minimum number of samples to be tested is 10")
            NumericUpDown3.Value = 10
        End If
        If NumericUpDown3.Value > 100 Then
            MsgBox("The maximum number of samples to be tested is 100")
            NumericUpDown3.Value = 100
        End If
    End Sub

End Class
