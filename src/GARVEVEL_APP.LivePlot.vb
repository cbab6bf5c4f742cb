' Turns each change of the output text box into one new sample on four live chart series, taking X
' from column 1 and the four channel readings from columns 2 to 5 of the newest row of the shared
' table dt. For each channel the handler picks a Y range, pads it, sets the axis limits and
' interval, and then appends the point. The range comes from the Ymin/Ymax boxes when they hold
' numbers, or otherwise from running extremes that persist in the form's fields between calls.
' Every series gets the point on each qualifying call. Only one ticked channel's chart area and
' labels are shown: each ticked channel hides the others, so the last ticked one in order A, B, C,
' T stays visible.
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gate checked by the handler, which plots only while this holds 1; nothing in this file
    ''' assigns it.
    ''' </summary>
    Dim realtime As Integer
    ''' <summary>
    ''' Axis limits for the CHA area after margin and padding. They are rebuilt in full on every
    ''' qualifying call, so only the _abs fields carry history from one sample to the next.
    ''' </summary>
    Dim CH2_live_y_max As Double
    Dim CH2_live_y_min As Double
    ''' <summary>
    ''' Running highest and lowest readings of column 2. They feed both the auto range and the
    ''' Fmin/Fmax labels, and whatever they hold before the first reading acts as the starting
    ''' extreme.
    ''' </summary>
    Dim CH2_live_y_max_abs As Double
    Dim CH2_live_y_min_abs As Double
    ''' <summary>
    ''' The same four values for CHB (column 3), then CHC (column 4) and CHT (column 5), each
    ''' following the same pattern as CHA.
    ''' </summary>
    Dim CH3_live_y_max As Double
    Dim CH3_live_y_min As Double
    Dim CH3_live_y_max_abs As Double
    Dim CH3_live_y_min_abs As Double
    Dim CH4_live_y_max As Double
    Dim CH4_live_y_min As Double
    Dim CH4_live_y_max_abs As Double
    Dim CH4_live_y_min_abs As Double
    Dim CH5_live_y_max As Double
    Dim CH5_live_y_min As Double
    Dim CH5_live_y_max_abs As Double
    Dim CH5_live_y_min_abs As Double

    ''' <summary>
    ''' Runs on every text change, so the text box acts as the trigger for the next sample; its text
    ''' is only checked for being non-empty. All values come from the last row of dt, so dt needs at
    ''' least one row with six columns whenever the gate passes.
    ''' </summary>
    Private Sub TextBox_Output_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Output.TextChanged

        ' Chart live plots

        If RadioButton_Real_Time.Checked = True And (CheckBox_CHA.Checked = True Or CheckBox_CHB.Checked = True Or CheckBox_CHC.Checked = True Or CheckBox_CHT.Checked = True) And realtime = 1 And TextBox_Output.Text <> "" And apply_button = 1 Then

            ' A typed Ymin or Ymax applies to all four channels, not only the visible one. Text
            ' that is not a number, such as a lone "-" while typing, is treated as an empty box.
            If IsNumeric(TextBox_Ymin.Text) Then
                ' IsNumeric has accepted the text, so CDbl converts it. On this path the running
                ' extremes are not touched here; they are updated further down after the axis is
                ' set.
                CH2_live_y_min = CDbl(TextBox_Ymin.Text)
            Else
                ' Auto range. A new low reading lowers the stored extreme first, so the axis
                ' widens in the same call that first sees the value.
                If dt.Rows(dt.Rows.Count - 1)(2) < CH2_live_y_min_abs Then
                    CH2_live_y_min_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(2))
                    CH2_live_y_min = CH2_live_y_min_abs
                    ' Pushes the lower limit 0.5% further down. A positive 8 becomes 7.96, a
                    ' negative -10 becomes -10.05 through the Else branch, and 0 stays 0 because
                    ' 0.5% of zero adds nothing.
                    If CH2_live_y_min > 0 Then
                        CH2_live_y_min = CH2_live_y_min - Math.Abs(CH2_live_y_min * 0.005)
                    Else
                        CH2_live_y_min = CH2_live_y_min + CH2_live_y_min * 0.005
                    End If
                Else
                    ' No new low, so the limit is rebuilt from the stored extreme rather than from
                    ' the previous padded limit. This keeps the 0.5% margin from compounding from
                    ' call to call.
                    CH2_live_y_min = CH2_live_y_min_abs
                    If CH2_live_y_min > 0 Then
                        CH2_live_y_min = CH2_live_y_min - Math.Abs(CH2_live_y_min * 0.005)
                    Else
                        CH2_live_y_min = CH2_live_y_min + CH2_live_y_min * 0.005
                    End If
                End If
            End If
            If IsNumeric(TextBox_Ymax.Text) Then
                CH2_live_y_max = CDbl(TextBox_Ymax.Text)
            Else
                ' Mirror of the lower limit. For a positive max the margin adds 0.5%, so 20
                ' becomes 20.1. For a zero or negative max the Else branch scales by 0.995, so -10
                ' becomes -9.95, which also moves the limit outward.
                If dt.Rows(dt.Rows.Count - 1)(2) > CH2_live_y_max_abs Then
                    CH2_live_y_max_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(2))
                    CH2_live_y_max = CH2_live_y_max_abs
                    If CH2_live_y_max > 0 Then
                        CH2_live_y_max = CH2_live_y_max + Math.Abs(CH2_live_y_max * 0.005)
                    Else
                        CH2_live_y_max = CH2_live_y_max - CH2_live_y_max * 0.005
                    End If
                Else
                    CH2_live_y_max = CH2_live_y_max_abs
                    If CH2_live_y_max > 0 Then
                        CH2_live_y_max = CH2_live_y_max + Math.Abs(CH2_live_y_max * 0.005)
                    Else
                        CH2_live_y_max = CH2_live_y_max - CH2_live_y_max * 0.005
                    End If
                End If
            End If
            ' Typed limits can arrive reversed, such as Ymin 10 with Ymax 3, so they are swapped
            ' to keep the axis Minimum below its Maximum. temp is a form-level variable that all
            ' four channel blocks reuse.
            If CH2_live_y_min > CH2_live_y_max Then
                temp = CH2_live_y_max
                CH2_live_y_max = CH2_live_y_min
                CH2_live_y_min = temp
            End If

            ' Both branches pad 2 units on each side, so a flat range still spans 4 units. Worked
            ' example: stored extremes 8 and 20 give 7.96 and 20.1, which pad to 5.96 and 22.1.
            ' The interval is then 16.14 / 5 = 3.228, giving five gridline steps.
            If CH2_live_y_min = CH2_live_y_max Then
                CH2_live_y_min = CH2_live_y_min - 2
                CH2_live_y_max = CH2_live_y_max + 2
                Chart1.ChartAreas("CHA").AxisY.Interval = Math.Round((CH2_live_y_max - CH2_live_y_min) / 5, 3)
            Else
                CH2_live_y_min = CH2_live_y_min - 2
                CH2_live_y_max = CH2_live_y_max + 2
                Chart1.ChartAreas("CHA").AxisY.Interval = Math.Round((CH2_live_y_max - CH2_live_y_min) / 5, 3)
            End If

            ' Updates the running extremes only after the axis range is settled. On the
            ' typed-limit path this is the only place they change, which keeps the Fmin/Fmax
            ' labels current while the boxes fix the axis.
            If dt.Rows(dt.Rows.Count - 1)(2) < CH2_live_y_min_abs Then
                CH2_live_y_min_abs = dt.Rows(dt.Rows.Count - 1)(2)
            End If
            If dt.Rows(dt.Rows.Count - 1)(2) > CH2_live_y_max_abs Then
                CH2_live_y_max_abs = dt.Rows(dt.Rows.Count - 1)(2)
            End If
            ' Each ticked channel hides the other three areas and rewrites the same three labels.
            ' With several boxes ticked, the block that runs last (order CHA, CHB, CHC, CHT) is
            ' the one left on screen.
            If CheckBox_CHA.Checked = True Then
                HideLabels()
                ' The labels report the raw newest reading and the stored extremes, not the padded
                ' axis limits.
                Label_R1.Text = "F=" & dt.Rows(dt.Rows.Count - 1)(2).ToString & " N"
                Label_R5.Text = "Fmin=" & CH2_live_y_min_abs.ToString & " N"
                Label_R9.Text = "Fmax=" & CH2_live_y_max_abs.ToString & " N"
                Label_R1.Visible = True
                Label_R5.Visible = True
                Label_R9.Visible = True
                Chart1.ChartAreas("CHB").Visible = False
                Chart1.ChartAreas("CHC").Visible = False
                Chart1.ChartAreas("CHT").Visible = False
                Chart1.ChartAreas("CHA").Visible = True

                ' Turns on Y labels, X cursor selection and scroll bar buttons for the area being
                ' shown; these are reapplied on every sample while the box stays ticked.
                Chart1.ChartAreas("CHA").AxisY.LabelStyle.Enabled = True
                Chart1.ChartAreas("CHA").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart1.ChartAreas("CHA").CursorX.IsUserEnabled = True ' "ZOOM slider" on the X - axis of the chart 
                Chart1.ChartAreas("CHA").CursorX.IsUserSelectionEnabled = True ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above) 
                Chart1.ChartAreas("CHA").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on Y axis of the chart (watch out for "IsUserEnabled =True" above)
                Chart1.ChartAreas("CHA").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above)
            End If
            'CHA
            Chart1.ChartAreas("CHA").AxisY.Minimum = Math.Round(CH2_live_y_min, 2)
            ' The axis limits use values rounded to two decimals, while this area's interval was
            ' rounded to three.
            Chart1.ChartAreas("CHA").AxisY.Maximum = Math.Round(CH2_live_y_max, 2)
            ' Appends the newest row with column 1 as X and column 2 as Y. This runs whether or
            ' not CHA is visible, so hidden channels keep accumulating their history.
            Chart1.Series("CHA").Points.AddXY(dt.Rows(dt.Rows.Count - 1)(1), dt.Rows(dt.Rows.Count - 1)(2)) ' [X, Y] elements
            ' The tooltip shows the hovered point's axis label and Y value; the same text is
            ' reassigned on every call.
            Chart1.Series("CHA").ToolTip = "#AXISLABEL : #VALY"
            '
            'CHB
            If IsNumeric(TextBox_Ymin.Text) Then
                ' CHB repeats the CHA range rules on column 3 and reads the same Ymin/Ymax boxes,
                ' so one typed range governs every channel.
                CH3_live_y_min = CDbl(TextBox_Ymin.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(3) < CH3_live_y_min_abs Then
                    CH3_live_y_min_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(3))
                    CH3_live_y_min = CH3_live_y_min_abs
                    If CH3_live_y_min > 0 Then
                        CH3_live_y_min = CH3_live_y_min - Math.Abs(CH3_live_y_min * 0.005)
                    Else
                        CH3_live_y_min = CH3_live_y_min + CH3_live_y_min * 0.005
                    End If
                Else
                    CH3_live_y_min = CH3_live_y_min_abs
                    If CH3_live_y_min > 0 Then
                        CH3_live_y_min = CH3_live_y_min - Math.Abs(CH3_live_y_min * 0.005)
                    Else
                        CH3_live_y_min = CH3_live_y_min + CH3_live_y_min * 0.005
                    End If
                End If
            End If
            If IsNumeric(TextBox_Ymax.Text) Then
                CH3_live_y_max = CDbl(TextBox_Ymax.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(3) > CH3_live_y_max_abs Then
                    CH3_live_y_max_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(3))
                    CH3_live_y_max = CH3_live_y_max_abs
                    If CH3_live_y_max > 0 Then
                        CH3_live_y_max = CH3_live_y_max + Math.Abs(CH3_live_y_max * 0.005)
                    Else
                        CH3_live_y_max = CH3_live_y_max - CH3_live_y_max * 0.005
                    End If
                Else
                    CH3_live_y_max = CH3_live_y_max_abs
                    If CH3_live_y_max > 0 Then
                        CH3_live_y_max = CH3_live_y_max + Math.Abs(CH3_live_y_max * 0.005)
                    Else
                        CH3_live_y_max = CH3_live_y_max - CH3_live_y_max * 0.005
                    End If
                End If
            End If
            If CH3_live_y_min > CH3_live_y_max Then
                temp = CH3_live_y_max
                CH3_live_y_max = CH3_live_y_min
                CH3_live_y_min = temp
            End If

            ' CHB pads 2 units on each side before its equality check rather than after. Worked
            ' example: typed Ymin 10 and Ymax 3 swap to 3 and 10, pad to 1 and 12, and give an
            ' interval of 11 / 5 = 2.2.
            CH3_live_y_min = CH3_live_y_min - 2
            CH3_live_y_max = CH3_live_y_max + 2
            If CH3_live_y_min = CH3_live_y_max Then
                CH3_live_y_min = CH3_live_y_min - 3
                CH3_live_y_max = CH3_live_y_max + 3
                Chart1.ChartAreas("CHB").AxisY.Interval = Math.Round((CH3_live_y_max - CH3_live_y_min) / 5, 3)
            Else
                Chart1.ChartAreas("CHB").AxisY.Interval = Math.Round((CH3_live_y_max - CH3_live_y_min) / 5, 3)
            End If
            ' Column 3 extremes are refreshed here, covering the typed-limit path where the
            ' branches above leave them alone.
            If dt.Rows(dt.Rows.Count - 1)(3) < CH3_live_y_min_abs Then
                CH3_live_y_min_abs = dt.Rows(dt.Rows.Count - 1)(3)
            End If
            If dt.Rows(dt.Rows.Count - 1)(3) > CH3_live_y_max_abs Then
                CH3_live_y_max_abs = dt.Rows(dt.Rows.Count - 1)(3)
            End If
            If CheckBox_CHB.Checked = True Then
                HideLabels()
                ' Shows the raw column 3 reading and its running extremes with the same N suffix
                ' used for CHA.
                Label_R1.Text = "F=" & dt.Rows(dt.Rows.Count - 1)(3).ToString & " N"
                Label_R5.Text = "Fmin=" & CH3_live_y_min_abs.ToString & " N"
                Label_R9.Text = "Fmax=" & CH3_live_y_max_abs.ToString & " N"
                Label_R1.Visible = True
                Label_R5.Visible = True
                Label_R9.Visible = True
                Chart1.ChartAreas("CHA").Visible = False
                Chart1.ChartAreas("CHC").Visible = False
                Chart1.ChartAreas("CHT").Visible = False
                Chart1.ChartAreas("CHB").Visible = True

                Chart1.ChartAreas("CHB").AxisY.LabelStyle.Enabled = True
                Chart1.ChartAreas("CHB").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart1.ChartAreas("CHB").CursorX.IsUserEnabled = True ' "ZOOM slider" on the X - axis of the chart 
                Chart1.ChartAreas("CHB").CursorX.IsUserSelectionEnabled = True ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above) 
                Chart1.ChartAreas("CHB").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on Y axis of the chart (watch out for "IsUserEnabled =True" above)
                Chart1.ChartAreas("CHB").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above)
            End If
            ' The limits are rounded to two decimals; the interval above was rounded to three.
            Chart1.ChartAreas("CHB").AxisY.Minimum = Math.Round(CH3_live_y_min, 2)
            Chart1.ChartAreas("CHB").AxisY.Maximum = Math.Round(CH3_live_y_max, 2)
            ' Column 3 supplies the CHB Y value against the same column 1 X as the other series.
            Chart1.Series("CHB").Points.AddXY(dt.Rows(dt.Rows.Count - 1)(1), dt.Rows(dt.Rows.Count - 1)(3)) ' [X, Y] elements
            Chart1.Series("CHB").ToolTip = "#AXISLABEL : #VALY"
            '
            'CHC
            If IsNumeric(TextBox_Ymin.Text) Then
                ' CHC follows the same 0.5% margin and running-extreme rules, on column 4.
                CH4_live_y_min = CDbl(TextBox_Ymin.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(4) < CH4_live_y_min_abs Then
                    CH4_live_y_min_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(4))
                    CH4_live_y_min = CH4_live_y_min_abs
                    If CH4_live_y_min > 0 Then
                        CH4_live_y_min = CH4_live_y_min - Math.Abs(CH4_live_y_min * 0.005)
                    Else
                        CH4_live_y_min = CH4_live_y_min + CH4_live_y_min * 0.005
                    End If
                Else
                    CH4_live_y_min = CH4_live_y_min_abs
                    If CH4_live_y_min > 0 Then
                        CH4_live_y_min = CH4_live_y_min - Math.Abs(CH4_live_y_min * 0.005)
                    Else
                        CH4_live_y_min = CH4_live_y_min + CH4_live_y_min * 0.005
                    End If
                End If
            End If
            If IsNumeric(TextBox_Ymax.Text) Then
                CH4_live_y_max = CDbl(TextBox_Ymax.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(4) > CH4_live_y_max_abs Then
                    CH4_live_y_max_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(4))
                    CH4_live_y_max = CH4_live_y_max_abs
                    If CH4_live_y_max > 0 Then
                        CH4_live_y_max = CH4_live_y_max + Math.Abs(CH4_live_y_max * 0.005)
                    Else
                        CH4_live_y_max = CH4_live_y_max - CH4_live_y_max * 0.005
                    End If
                Else
                    CH4_live_y_max = CH4_live_y_max_abs
                    If CH4_live_y_max > 0 Then
                        CH4_live_y_max = CH4_live_y_max + Math.Abs(CH4_live_y_max * 0.005)
                    Else
                        CH4_live_y_max = CH4_live_y_max - CH4_live_y_max * 0.005
                    End If
                End If
            End If
            If CH4_live_y_min > CH4_live_y_max Then
                temp = CH4_live_y_max
                CH4_live_y_max = CH4_live_y_min
                CH4_live_y_min = temp
            End If

            ' CHC pads only a flat range, by 1 unit on each side, and rounds its interval to two
            ' decimals. Worked example: typed Ymin 5 and Ymax 5 become 4 and 6 with interval 0.4,
            ' while typed 0 and 10 stay unchanged with interval 2.
            If CH4_live_y_min = CH4_live_y_max Then
                CH4_live_y_min = CH4_live_y_min - 1
                CH4_live_y_max = CH4_live_y_max + 1
                Chart1.ChartAreas("CHC").AxisY.Interval = Math.Round((CH4_live_y_max - CH4_live_y_min) / 5, 2)
            Else
                Chart1.ChartAreas("CHC").AxisY.Interval = Math.Round((CH4_live_y_max - CH4_live_y_min) / 5, 2)
            End If
            ' Column 4 extremes are updated after the axis range is computed, as for the other
            ' channels.
            If dt.Rows(dt.Rows.Count - 1)(4) < CH4_live_y_min_abs Then
                CH4_live_y_min_abs = dt.Rows(dt.Rows.Count - 1)(4)
            End If
            If dt.Rows(dt.Rows.Count - 1)(4) > CH4_live_y_max_abs Then
                CH4_live_y_max_abs = dt.Rows(dt.Rows.Count - 1)(4)
            End If
            If CheckBox_CHC.Checked = True Then
                HideLabels()
                ' CHC labels use a C suffix in place of N and a CHC prefix in place of F.
                Label_R1.Text = "CHC=" & dt.Rows(dt.Rows.Count - 1)(4).ToString & " C"
                Label_R5.Text = "CHCmin=" & CH4_live_y_min_abs.ToString & " C"
                Label_R9.Text = "CHCmax=" & CH4_live_y_max_abs.ToString & " C"
                Label_R1.Visible = True
                Label_R5.Visible = True
                Label_R9.Visible = True
                Chart1.ChartAreas("CHA").Visible = False
                Chart1.ChartAreas("CHB").Visible = False
                Chart1.ChartAreas("CHT").Visible = False
                Chart1.ChartAreas("CHC").Visible = True

                Chart1.ChartAreas("CHC").AxisY.LabelStyle.Enabled = True
                Chart1.ChartAreas("CHC").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart1.ChartAreas("CHC").CursorX.IsUserEnabled = True ' "ZOOM slider" on the X - axis of the chart 
                Chart1.ChartAreas("CHC").CursorX.IsUserSelectionEnabled = True ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above) 
                Chart1.ChartAreas("CHC").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on Y axis of the chart (watch out for "IsUserEnabled =True" above)
                Chart1.ChartAreas("CHC").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above)
            End If
            ' The axis limits are rounded to two decimals to match the two-decimal interval.
            Chart1.ChartAreas("CHC").AxisY.Minimum = Math.Round(CH4_live_y_min, 2)
            Chart1.ChartAreas("CHC").AxisY.Maximum = Math.Round(CH4_live_y_max, 2)
            ' Column 4 supplies the CHC Y value.
            Chart1.Series("CHC").Points.AddXY(dt.Rows(dt.Rows.Count - 1)(1), dt.Rows(dt.Rows.Count - 1)(4)) ' [X, Y] elements
            Chart1.Series("CHC").ToolTip = "#AXISLABEL : #VALY"

            '
            ' CHT
            If IsNumeric(TextBox_Ymin.Text) Then
                ' CHT, the last channel, reads column 5 under the same rules as CHC.
                CH5_live_y_min = CDbl(TextBox_Ymin.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(5) < CH5_live_y_min_abs Then
                    CH5_live_y_min_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(5))
                    CH5_live_y_min = CH5_live_y_min_abs
                    If CH5_live_y_min > 0 Then
                        CH5_live_y_min = CH5_live_y_min - Math.Abs(CH5_live_y_min * 0.005)
                    Else
                        CH5_live_y_min = CH5_live_y_min + CH5_live_y_min * 0.005
                    End If
                Else
                    CH5_live_y_min = CH5_live_y_min_abs
                    If CH5_live_y_min > 0 Then
                        CH5_live_y_min = CH5_live_y_min - Math.Abs(CH5_live_y_min * 0.005)
                    Else
                        CH5_live_y_min = CH5_live_y_min + CH5_live_y_min * 0.005
                    End If
                End If
            End If
            If IsNumeric(TextBox_Ymax.Text) Then
                CH5_live_y_max = CDbl(TextBox_Ymax.Text)
            Else
                If dt.Rows(dt.Rows.Count - 1)(5) > CH5_live_y_max_abs Then
                    CH5_live_y_max_abs = CDbl(dt.Rows(dt.Rows.Count - 1)(5))
                    CH5_live_y_max = CH5_live_y_max_abs
                    If CH5_live_y_max > 0 Then
                        CH5_live_y_max = CH5_live_y_max + Math.Abs(CH5_live_y_max * 0.005)
                    Else
                        CH5_live_y_max = CH5_live_y_max - CH5_live_y_max * 0.005
                    End If
                Else
                    CH5_live_y_max = CH5_live_y_max_abs
                    If CH5_live_y_max > 0 Then
                        CH5_live_y_max = CH5_live_y_max + Math.Abs(CH5_live_y_max * 0.005)
                    Else
                        CH5_live_y_max = CH5_live_y_max - CH5_live_y_max * 0.005
                    End If
                End If
            End If
            If CH5_live_y_min > CH5_live_y_max Then
                temp = CH5_live_y_max
                CH5_live_y_max = CH5_live_y_min
                CH5_live_y_min = temp
            End If

            ' Same 1-unit padding as CHC, applied only to a flat range. Worked example: with no
            ' typed limits and readings that have stayed at 0, both margins are zero, so the axis
            ' runs from -1 to 1 with interval 2 / 5 = 0.4.
            If CH5_live_y_min = CH5_live_y_max Then
                CH5_live_y_min = CH5_live_y_min - 1
                CH5_live_y_max = CH5_live_y_max + 1
                Chart1.ChartAreas("CHT").AxisY.Interval = Math.Round((CH5_live_y_max - CH5_live_y_min) / 5, 2)
            Else
                Chart1.ChartAreas("CHT").AxisY.Interval = Math.Round((CH5_live_y_max - CH5_live_y_min) / 5, 2)
            End If
            ' Column 5 extremes are updated last, after this call's axis limits have already used
            ' them.
            If dt.Rows(dt.Rows.Count - 1)(5) < CH5_live_y_min_abs Then
                CH5_live_y_min_abs = dt.Rows(dt.Rows.Count - 1)(5)
            End If
            If dt.Rows(dt.Rows.Count - 1)(5) > CH5_live_y_max_abs Then
                CH5_live_y_max_abs = dt.Rows(dt.Rows.Count - 1)(5)
            End If

            ' This block runs after the other three, so a ticked CHT always ends as the visible
            ' area and owns the three labels. Its labels carry no unit suffix.
            If CheckBox_CHT.Checked = True Then
                HideLabels()
                Label_R1.Text = "T=" & dt.Rows(dt.Rows.Count - 1)(5).ToString
                Label_R5.Text = "Tmin=" & CH5_live_y_min_abs.ToString
                Label_R9.Text = "Tmax=" & CH5_live_y_max_abs.ToString
                Label_R1.Visible = True
                Label_R5.Visible = True
                Label_R9.Visible = True
                Chart1.ChartAreas("CHA").Visible = False
                Chart1.ChartAreas("CHB").Visible = False
                Chart1.ChartAreas("CHC").Visible = False
                Chart1.ChartAreas("CHT").Visible = True

                Chart1.ChartAreas("CHT").AxisY.LabelStyle.Enabled = True
                Chart1.ChartAreas("CHT").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
                Chart1.ChartAreas("CHT").CursorX.IsUserEnabled = True ' "ZOOM slider" on the X - axis of the chart 
                Chart1.ChartAreas("CHT").CursorX.IsUserSelectionEnabled = True ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above) 
                Chart1.ChartAreas("CHT").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on Y axis of the chart (watch out for "IsUserEnabled =True" above)
                Chart1.ChartAreas("CHT").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All  ' "ZOOM slider" selectable on X axis of the chart (watch out for "IsUserEnabled =True" above)
            End If
            ' The axis limits are rounded to two decimals.
            Chart1.ChartAreas("CHT").AxisY.Minimum = Math.Round(CH5_live_y_min, 2)
            Chart1.ChartAreas("CHT").AxisY.Maximum = Math.Round(CH5_live_y_max, 2)
            ' Column 5 supplies the CHT Y value. After this the handler returns and nothing more
            ' happens until the next text change.
            Chart1.Series("CHT").Points.AddXY(dt.Rows(dt.Rows.Count - 1)(1), dt.Rows(dt.Rows.Count - 1)(5)) ' [X, Y] elements
            Chart1.Series("CHT").ToolTip = "#AXISLABEL : #VALY"
        End If

    End Sub

End Class
