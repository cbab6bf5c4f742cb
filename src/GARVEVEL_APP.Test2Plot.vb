Imports System.IO.Ports
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the T2 chart and figures from dt_T2 for each checked channel. Column 1 is time, and
    ''' columns 2 to 5 are read for channels A, B, C and T. A and B get start and end detection,
    ''' taring, impulse, Isp, propellant mass and class. C and T only get maximum and average over
    ''' the chosen range. Channels run in the order A, B, C, T and share the same fields, so later
    ''' channels see values left by earlier ones.
    ''' </summary>
    Public Sub PlotOffLine_T2()
        ' Everything is hidden and cleared first, so a channel left unchecked shows no curve from
        ' an earlier run.
        Chart_T2.ChartAreas("ChartArea_T2").Visible = False
        HideLabels_T2()
        Chart_T2.Series("T2_CHA").Points.Clear()
        Chart_T2.Series("T2_CHB").Points.Clear()
        Chart_T2.Series("T2_CHC").Points.Clear()
        Chart_T2.Series("T2_CHT").Points.Clear()
        ' The summary chart's series is emptied here because no channel block below clears
        ' T2_SUMMARY itself. Each block only refills dt_T2_SUMMARY and toggles CheckBox_T2_SUMMARY
        ' at its end.
        Chart_SUMMARY.Series("T2_SUMMARY").Points.Clear()
        ' All six summary labels are hidden here. Channels C and T turn only three of them back
        ' on, so a run with only C or T checked shows those three and none of the force figures
        ' from an earlier run.
        Label_Fmax_T2_SUMMARY.Visible = False
        Label_Favg_T2_SUMMARY.Visible = False
        Label_Ito_T2_SUMMARY.Visible = False
        Label_Isp_T2_SUMMARY.Visible = False
        Label_Tburn_T2_SUMMARY.Visible = False
        Label_Mgr_T2_SUMMARY.Visible = False
        ' START and END are cleared only here, never inside a channel block. Each channel plotted
        ' in one call therefore adds its own pair of marker points to each series, and when
        ' channels share the same positions the pairs lie on top of each other.
        Chart_T2.Series("START").Points.Clear()
        Chart_T2.Series("END").Points.Clear()

        ' Channel A reads force from column 2. This block sets every shared field that channels B,
        ' C and T may read later: start and end positions and times, the baseline, the Y limits
        ' and the position boxes.
        If CheckBox_CHA_T2.Checked = True Then
            x_min = 1
            ' x_max is the last row index. Because x_min is 1, the searches below start at row 0.
            x_max = dt_T2.Rows.Count - 1
            ' The CheckedChanged handlers for CheckBox_WAIVER_T2 and CheckBox_INCREMENTAL_T2
            ' uncheck the other box whenever one is checked, so at most one start search normally
            ' runs. With both off, only a typed TextBox_Xmin_T2 sets the start. Otherwise the
            ' start is whatever an earlier channel or run left in f_start_position.
            If CheckBox_INCREMENTAL_T2.Checked = True Then
                ' The text is compared as a number, so "2" and "2.0" both match, and text that is
                ' not a number throws. Only counts 2 to 10 are handled. Any other count runs no
                ' search, and the start stays as it was.
                If TextBox_INCREMENTS_T2.Text = 2 Then
                    ' The start is the first row k where the next N − 1 steps all rise strictly
                    ' (here N = 2). The loop stops at x_max − N so that k + N − 1 stays inside the
                    ' table.
                    For k As Integer = x_min - 1 To x_max - 2 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        ' Example with N = 2: rows 0 to 2 read 4, 4 and 5. At k = 0 the test 4 < 4
                        ' fails. At k = 1 the test 4 < 5 holds, so the start is row 1 and the
                        ' baseline is row 0's reading of 4.
                        If ((y1 < y2)) Then
                            f_start_position = k
                            ' Every plotted time and every time label is measured from this value.
                            ' The start row is plotted at x = 0, and Tfmax and Tburn are offsets
                            ' from it.
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            ' The baseline is the reading one row before the start, so the tare is
                            ' taken before the rise began. At row 0 there is no earlier row, so
                            ' the start row itself is used. Every force value below is measured
                            ' from this baseline.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            ' Exit For keeps the first match, so a later rise in the same
                            ' recording never moves the start.
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 3 Then
                    For k As Integer = x_min - 1 To x_max - 3 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        ' Example with N = 3: rows 0 to 3 read 2, 2, 3 and 5. At k = 0 the first
                        ' step 2 < 2 fails. At k = 1 both steps 2 < 3 and 3 < 5 hold, so row 1
                        ' becomes the start, and row 0's reading of 2 becomes the baseline.
                        If ((y1 < y2 And y2 < y3)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 4 Then
                    For k As Integer = x_min - 1 To x_max - 4 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        ' A larger count demands a longer unbroken rise, so a brief upward blip
                        ' shorter than the window is passed over. A single flat or falling step
                        ' anywhere in the window makes the test fail, and the search moves on to
                        ' the next k.
                        If ((y1 < y2 And y2 < y3 And y3 < y4)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 5 Then
                    ' With fewer than 6 rows in the table this loop makes no pass.
                    ' f_start_position, f_start_time and f_start_value then keep whatever values
                    ' they had before.
                    For k As Integer = x_min - 1 To x_max - 5 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 6 Then
                    ' As with the other counts, the start reported is the first row of the rising
                    ' run, not the row where the sixth rising reading confirms it.
                    For k As Integer = x_min - 1 To x_max - 6 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        y6 = dt_T2.Rows(k + 5).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                ' Each count has its own copy of the search. The value in TextBox_INCREMENTS_T2
                ' only selects which copy runs, and channel B repeats every copy on column 3.
                If TextBox_INCREMENTS_T2.Text = 7 Then
                    For k As Integer = x_min - 1 To x_max - 7 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        y6 = dt_T2.Rows(k + 5).Item(2)
                        y7 = dt_T2.Rows(k + 6).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                ' A window of 8 rows means 7 consecutive rises. Example: at a sample spacing of
                ' 0.01 s, the rise must last at least 0.07 s before its first row is taken as the
                ' start.
                If TextBox_INCREMENTS_T2.Text = 8 Then
                    For k As Integer = x_min - 1 To x_max - 8 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        y6 = dt_T2.Rows(k + 5).Item(2)
                        y7 = dt_T2.Rows(k + 6).Item(2)
                        y8 = dt_T2.Rows(k + 7).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 9 Then
                    For k As Integer = x_min - 1 To x_max - 9 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        y6 = dt_T2.Rows(k + 5).Item(2)
                        y7 = dt_T2.Rows(k + 6).Item(2)
                        y8 = dt_T2.Rows(k + 7).Item(2)
                        y9 = dt_T2.Rows(k + 8).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                ' For this widest window the table needs at least 11 rows before the loop makes a
                ' single pass.
                If TextBox_INCREMENTS_T2.Text = 10 Then
                    For k As Integer = x_min - 1 To x_max - 10 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(2)
                        y2 = dt_T2.Rows(k + 1).Item(2)
                        y3 = dt_T2.Rows(k + 2).Item(2)
                        y4 = dt_T2.Rows(k + 3).Item(2)
                        y5 = dt_T2.Rows(k + 4).Item(2)
                        y6 = dt_T2.Rows(k + 5).Item(2)
                        y7 = dt_T2.Rows(k + 6).Item(2)
                        y8 = dt_T2.Rows(k + 7).Item(2)
                        y9 = dt_T2.Rows(k + 8).Item(2)
                        y10 = dt_T2.Rows(k + 9).Item(2)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                            End If
                            Exit For
                        End If
                    Next k
                End If
            End If

            ' Waiver start: the first row whose reading rises at least waiver above row 0's
            ' reading. Example: row 0 reads 3.0 and waiver is 0.5, so the first row reading 3.5 or
            ' more is the start. The loop may reach the last row because only k + 0 is read.
            If CheckBox_WAIVER_T2.Checked = True Then
                ' Double.Parse throws on text that is not a number, including an empty box.
                ' TextBox_WAIVER_T2 must therefore hold a number whenever the waiver box is
                ' checked.
                waiver = Double.Parse(TextBox_WAIVER_T2.Text)
                For k As Integer = x_min - 1 To x_max Step 1
                    y1 = dt_T2.Rows(k + 0).Item(2)
                    ' The reference is always row 0, not a running baseline, so a recording whose
                    ' first reading is already high needs the full waiver rise above that reading.
                    ' At k = 0 the difference is 0, so row 0 itself is chosen only when waiver is
                    ' 0 or negative.
                    If ((y1 - dt_T2.Rows(0).Item(2)) >= waiver) Then
                        f_start_position = k
                        f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T2.Rows(k).Item(2))
                        End If
                        Exit For
                    End If
                Next k
            End If

            ' Precedence for the start: a typed index here beats the waiver search, and the waiver
            ' search beats the incremental search, because each later block overwrites the earlier
            ' result. CInt rounds half to even, so "12.5" gives row 12.
            If TextBox_Xmin_T2.Text <> "" Then
                ' An index outside 0 to x_max makes the row lookup on the next line throw, and a
                ' negative typed value fails there too.
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T2.Text))
                ' f_start_time comes from the typed row, so the whole plot shifts until this row
                ' sits at x = 0.
                f_start_time = Double.Parse(dt_T2.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position).Item(2))
                End If
            End If

            If CheckBox_INCREMENTAL_T2.Checked = True Then
                ' Read only when the incremental box is checked. A blank or non-numeric
                ' TextBox_STEADY_STATE_T2 throws here.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T2.Text)
                ' Incremental end: the first row at or below the baseline once more than
                ' steady_state seconds have passed since the start. Dips before that time cannot
                ' end the burn. Example: start at 1.20 s with steady_state 0.5, so rows before
                ' 1.70 s are ignored.
                For k As Integer = f_start_position To x_max - 1 Step 1
                    ' The search runs from the start row to the second-to-last row, so the final
                    ' row of the table can never be picked as the end by this loop.
                    y1 = Double.Parse(dt_T2.Rows(k).Item(2))
                    ' f_end_time is updated on every pass. When no row matches, it ends as the
                    ' time of row x_max − 1 while f_end_position keeps its earlier value.
                    f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                    ' Example: baseline 3.0, start at 1.20 s and steady_state 0.25. A row at 1.40
                    ' s reading 2.9 is skipped because only 0.20 s has passed. A row at 1.50 s
                    ' reading 3.0 gives 0.30 > 0.25 and 3.0 <= 3.0, so it becomes the end.
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = k
                        f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                        Exit For
                    End If
                Next k
            End If

            If CheckBox_WAIVER_T2.Checked = True Then
                ' Both boxes are parsed again here, so a blank or non-numeric waiver or
                ' steady-state box throws at this point.
                waiver = Double.Parse(TextBox_WAIVER_T2.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T2.Text)
                ' Waiver end: the first row whose tared reading is back at or below waiver after
                ' steady_state seconds. It runs after the incremental end search and replaces that
                ' result when both boxes are checked.
                For k As Integer = f_start_position To x_max - 1 Step 1
                    y1 = Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value
                    f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                    ' Example: baseline 3.0 and waiver 0.5. Once steady_state has passed, a
                    ' reading of 3.4 tares to 0.4 and ends the burn, while a reading of 3.6 tares
                    ' to 0.6 and does not.
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = k
                        f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                        Exit For
                    End If
                Next k
            End If

            ' A typed end index overrides both searches. f_end_time is measured from f_start_time,
            ' so it becomes the burn time shown as Tburn.
            If TextBox_Xmax_T2.Text <> "" Then
                ' CInt rounds half to even, as it does for the start. An index past the last row
                ' throws on the next line. The typed end is compared with the start only in the
                ' test below.
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T2.Text))
                f_end_time = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' A vbExclamation message box has only an OK button, so this always leaves the method.
            ' Channels further down are not processed, and the chart area stays hidden from the
            ' top of the method. An end search that finds no match leaves f_end_position
            ' unchanged, so this check fires only if that old value is not past the start.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If


            ' Starts far below any plausible tared reading, so the first sample always replaces
            ' it. The strict > keeps the earliest sample when the peak value repeats.
            fmax_value = -1000000000
            For k As Integer = f_start_position To f_end_position Step 1
                ' Each reading is tared on the fly by subtracting f_start_value. Fmax is therefore
                ' the rise above the reading one row before the start, not the raw cell value.
                If Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value
                    ' Example: start at 1.20 s and peak row at 1.45 s give fmax_time 0.25 s.
                    fmax_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                End If
            Next k

            favg = 0
            For k As Integer = f_start_position To f_end_position Step 1
                ' Readings below the baseline enter the sum as negative values, so dips inside the
                ' window pull Favg down.
                favg += Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value
            Next k
            ' The loop sums end − start + 1 samples and divides by that count. Example: start 100
            ' and end 104 sum 5 samples and divide by 5.
            favg = favg / (f_end_position - f_start_position + 1)

            ' Ito is the area under the tared curve from the start row to the end row. The loop
            ' below stops at f_end_position − 1 because each pass also reads row k + 1.
            ito = 0
            ' Trapezoid rule over each pair of neighbouring rows, using their own time gap, so
            ' uneven sampling is followed. Example: 10 then 20, 0.01 s apart, adds 0.15.
            For k As Integer = f_start_position To f_end_position - 1 Step 1
                ' Example over three rows reading 0, 10 and 20 at 0.01 s spacing: the first pass
                ' adds 0.05 and the second adds 0.15, so ito is 0.2.
                ito = ito + ((Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value + Double.Parse(dt_T2.Rows(k + 1).Item(2)) - f_start_value) / 2) * (Double.Parse(dt_T2.Rows(k + 1).Item(1)) - Double.Parse(dt_T2.Rows(k).Item(1)))
            Next k

            ' A mass typed into TextBox_MGR_T2 replaces the one derived from the channel.
            If TextBox_MGR_T2.Text <> "" Then
                ' CDbl throws InvalidCastException on text that is not a number. A typed value is
                ' taken as grams directly, with no conversion.
                mgr = CDbl(TextBox_MGR_T2.Text)
            Else
                ' Taken from the same row as the baseline, so the mass and the tare share one
                ' reference reading.
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T2.Rows(f_start_position).Item(2))
                End If

                ' Each later line whose row exists overwrites mgr_end, so the farthest available
                ' of rows end+0 to end+5 and end+10 is used. Example: with 7 rows after the end,
                ' row end+5 is read.
                If f_end_position + 0 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 0).Item(2))
                ' Row end+0 has already been read by the Fmax and average loops, so the test on
                ' the line before this always holds and mgr_end is always set in this call. This
                ' line and the following ones only move the reading to a later row.
                If f_end_position + 1 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 1).Item(2))
                If f_end_position + 2 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 2).Item(2))
                If f_end_position + 3 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 3).Item(2))
                If f_end_position + 4 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 4).Item(2))
                If f_end_position + 5 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 5).Item(2))
                If f_end_position + 10 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 10).Item(2))

                ' The drop in reading between before the start and after the end, divided by
                ' 9.80665/1000. A drop of 1 gives about 102 grams.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If

            ' Impulse divided by the propellant weight (grams times 9.80665/1000) gives seconds.
            ' Example: ito 100 with mgr 200 g gives a weight of about 1.961, so isp is about 51.
            ' An mgr of 0 is a Double division and yields Infinity or NaN, not an exception. The
            ' unrounded mgr is used because rounding comes later.
            isp = ito / (mgr * 0.00980665002864)

            ' Each class doubles the impulse range of the one before. Bounds are exclusive below
            ' and inclusive above, so exactly 2.5 is A, not B. An ito of 0 or less, or above
            ' 40960, matches no band, and motor_class and motor_level keep their earlier values.
            If 0 < ito And ito <= 0.3125 Then
                ' Example: ito 0.2 satisfies 0 < 0.2 <= 0.3125, giving class 1/8A at the Micro
                ' level.
                motor_class = "1/8A"
                motor_level = "Micro"
            End If

            ' The bands are separate If blocks, not ElseIf. Each band's upper bound is the next
            ' band's lower bound, and every lower bound is exclusive, so at most one block can
            ' match any ito.
            If 0.3125 < ito And ito <= 0.625 Then
                motor_class = "1/4A"
                motor_level = "Low Power"
            End If

            If 0.625 < ito And ito <= 1.25 Then
                motor_class = "1/2A"
                motor_level = "Low Power"
            End If

            If 1.25 < ito And ito <= 2.5 Then
                motor_class = "A"
                motor_level = "Low Power"
            End If

            ' Example: ito 3.7 lies in 2.5 < ito <= 5.0, so the class is B and the level is Low
            ' Power.
            If 2.5 < ito And ito <= 5.0 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If

            If 5.0 < ito And ito <= 10.0 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If

            If 10.0 < ito And ito <= 20.0 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If

            If 20.0 < ito And ito <= 40.0 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If

            If 40.0 < ito And ito <= 80.0 Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If

            If 80.0 < ito And ito <= 160.0 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If

            ' H is the first band labelled Level 1. E to G are Mid Power, and every band from 1/4A
            ' to D is Low Power.
            If 160.0 < ito And ito <= 320.0 Then
                motor_class = "H"
                motor_level = "Level 1"
            End If

            If 320.0 < ito And ito <= 640.0 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If

            ' J, K and L share the Level 2 label, so the level text alone does not tell these
            ' three apart.
            If 640.0 < ito And ito <= 1280.0 Then
                motor_class = "J"
                motor_level = "Level 2"
            End If

            If 1280.0 < ito And ito <= 2560.0 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If

            If 2560.0 < ito And ito <= 5120.0 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If

            ' M, N and O are the Level 3 bands. Above O no band matches.
            If 5120.0 < ito And ito <= 10240.0 Then
                motor_class = "M"
                motor_level = "Level 3"
            End If

            If 10240.0 < ito And ito <= 20480.0 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If

            If 20480.0 < ito And ito <= 40960.0 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' Writing the found positions back into TextBox_Xmin_T2 and TextBox_Xmax_T2 turns them
            ' into overrides. Channels B, C and T further down in this same call read these boxes
            ' and skip their own detection. So does the next call of this method. Clear both boxes
            ' to get fresh detection.
            TextBox_Xmin_T2.Text = f_start_position.ToString
            TextBox_Xmax_T2.Text = f_end_position.ToString

            ' Rounding comes only after isp and the class are worked out, so both use
            ' full-precision values. The labels and plot limits use the rounded ones.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            ' favg keeps this two-decimal value after the method returns, and Button_ENG_T2 rounds
            ' it again to a whole number for the engine code. Example: 32.456 becomes 32.46 here
            ' and then "32" in the code.
            favg = Math.Round(favg, 2)
            ' f_end_time is already relative to f_start_time, so Tburn is the gap between the
            ' start and end rows. Example: start at 1.20 s and end at 2.75 s give 1.55.
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            ' The mass is shown in whole grams, while isp above was worked out from the unrounded
            ' mass.
            mgr = Math.Round(mgr, 0)


            ' ToString uses the current culture, so the decimal separator in these labels follows
            ' the system settings.
            Label_Fmax_T2.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T2.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T2.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T2.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T2.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T2.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T2.Text = "Mgr=" & mgr.ToString & " gr"
            ' When no band matched, this label shows the class kept from an earlier channel or
            ' run. Button_ENG_T2 builds its engine code from the same motor_class field.
            Label_CLASS_T2.Text = "CLASS " & motor_class
            Label_M_LEVEL_T2.Text = motor_level

            Label_Fmax_T2.Visible = True
            Label_TFmax_T2.Visible = True
            Label_Favg_T2.Visible = True
            Label_Tburn_T2.Visible = True
            Label_Isp_T2.Visible = True
            Label_Ito_T2.Visible = True
            Label_Mgr_T2.Visible = True
            Label_CLASS_T2.Visible = True
            Label_M_LEVEL_T2.Visible = True

            ' The summary labels repeat the main figures but leave out Tfmax, the class and the
            ' level.
            Label_Fmax_T2_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T2_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T2_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T2_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T2_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T2_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"

            Label_Fmax_T2_SUMMARY.Visible = True
            Label_Favg_T2_SUMMARY.Visible = True
            Label_Ito_T2_SUMMARY.Visible = True
            Label_Isp_T2_SUMMARY.Visible = True
            Label_Tburn_T2_SUMMARY.Visible = True
            Label_Mgr_T2_SUMMARY.Visible = True

            ' CDbl throws on non-numeric text. An empty box puts the bottom of the axis at 0, so
            ' tared readings that dip below the baseline may be cut off.
            If TextBox_Ymin_T2.Text <> "" Then
                T2_y_min_abs = CDbl(TextBox_Ymin_T2.Text)
            Else
                T2_y_min_abs = 0
            End If

            ' A typed top is used as it stands, even if it is below the curve's peak. The swap
            ' below only handles a top that is under the bottom.
            If TextBox_Ymax_T2.Text <> "" Then
                T2_y_max_abs = CDbl(TextBox_Ymax_T2.Text)
            Else
                ' The default top is the peak plus 1, then plus 5%. Example: a peak of 100 gives
                ' 101, then 106.05.
                T2_y_max_abs = fmax_value + 1
                T2_y_max_abs += T2_y_max_abs * 0.05
            End If

            ' Swapped so that a reversed pair of limits still puts Minimum below Maximum on the
            ' chart axis.
            If T2_y_min_abs > T2_y_max_abs Then
                temp = T2_y_max_abs
                T2_y_max_abs = T2_y_min_abs
                T2_y_min_abs = temp
            End If

            ' The series is rebuilt below in three parts: up to 15 rows before the start, the burn
            ' from start to end, and up to 15 rows after the end.
            Chart_T2.Series("T2_CHA").Points.Clear()
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum = Math.Round(T2_y_min_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Math.Round(T2_y_max_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True
            ' Grid lines are switched on here for every plot without reading the grid check boxes.
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.LabelStyle.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True

            ' Lets the user place a cursor and drag a selection along X on the rebuilt chart.
            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserEnabled = True
            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserSelectionEnabled = True

            ' The axis scroll bars appear only while an axis view is zoomed, for example after a
            ' drag selection. The All style shows both the scroll buttons and the reset-zoom
            ' button.
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").Visible = True

            ' The summary table is cleared for each channel, so it ends up holding only the points
            ' of the last channel plotted in this call.
            dt_T2_SUMMARY.Clear()

            ' Plots the 15 rows before the start, oldest first, so points go in with rising x.
            ' Times are relative to f_start_time, so the start sits at x = 0.
            For i = 15 To 1 Step -1
                ' Checks that the row exists. Example: with the start at row 5, i = 15 down to 6
                ' take the padding branch, and i = 5 down to 1 plot rows 0 to 4.
                If (f_start_position - i >= 0) Then
                    x = Double.Parse(dt_T2.Rows(f_start_position - i).Item(1)) - f_start_time
                    ' The pre-start rows are tared as well. The baseline row, one before the
                    ' start, therefore plots at y = 0 whenever the baseline was set in this call,
                    ' and earlier rows show their offset from it.
                    y = Double.Parse(dt_T2.Rows(f_start_position - i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHA").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHA").ToolTip = "#VALX : #VALY"

                    ' dt_T2_SUMMARY receives the same rounded x and y pairs as the chart, in the
                    ' same order.
                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Where fewer than 15 rows precede the start, zero points are padded at the
                    ' sample spacing found at the start. Example: with spacing 0.01 s, i = 15
                    ' gives x = −0.15. This reads row f_start_position + 1, so the start must not
                    ' be the last row.
                    x = -i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHA").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHA").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next i
            ' START is a vertical marker: two points at the start's x, spanning the Y axis limits.
            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            ' x is this row's time minus f_start_time, which was read from the same row whenever
            ' this call set the start, so the marker sits at x = 0.
            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            ' The main curve includes both the start and end rows. This matches the range used for
            ' the maximum and the average.
            For k As Integer = f_start_position To f_end_position Step 1
                x = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(k).Item(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T2.Series("T2_CHA").Points.AddXY(x, y)
                Chart_T2.Series("T2_CHA").ToolTip = "#VALX : #VALY"

                dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

            Next k

            ' The END marker is built like START at the end row's time. When the end was set in
            ' this call, its x equals f_end_time and so matches Tburn to within rounding.
            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)


            For i = 1 To 15 Step 1
                ' Real rows after the end are used while they exist. Past the last row, padding
                ' points at 0 follow instead.
                If (f_end_position + i <= dt_T2.Rows.Count - 1) Then
                    x = Double.Parse(dt_T2.Rows(f_end_position + i).Item(1)) - f_start_time
                    ' Rows after the end are tared against the same baseline. The trailing curve
                    ' therefore shows how far the reading settles from the pre-start value, which
                    ' is the same drop the mass estimate uses when no mass is typed.
                    y = Double.Parse(dt_T2.Rows(f_end_position + i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHA").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHA").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                Else
                    ' Padding after the end of the recording uses the spacing measured at the
                    ' start rows, not at the end.
                    x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHA").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHA").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next i
            ' Setting False then True raises CheckedChanged even when the box was already checked,
            ' so its handler runs again on the fresh summary data.
            CheckBox_T2_SUMMARY.Checked = False
            CheckBox_T2_SUMMARY.Checked = True
        End If

        ' Channel B repeats channel A on column 3. Channel A writes its positions into
        ' TextBox_Xmin_T2 and TextBox_Xmax_T2, so with both channels checked, B uses A's start and
        ' end.
        If CheckBox_CHB_T2.Checked = True Then
            ' When channel A ran first, the positions it wrote into TextBox_Xmin_T2 and
            ' TextBox_Xmax_T2 override everything B detects below. B's searches still run and
            ' still parse their boxes, though, so a bad waiver or steady-state text can still
            ' throw here.
            x_min = 1
            x_max = dt_T2.Rows.Count - 1
            If CheckBox_INCREMENTAL_T2.Checked = True Then
                If TextBox_INCREMENTS_T2.Text = 2 Then
                    For k As Integer = x_min - 1 To x_max - 2 Step 1
                        ' B's copy of the rising-run search reads column 3 both for the window and
                        ' for the baseline, and otherwise follows channel A line for line.
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        If ((y1 < y2)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 3 Then
                    For k As Integer = x_min - 1 To x_max - 3 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        ' Example on column 3: rows 0 to 3 read 1, 1, 2 and 3. k = 0 fails on 1 <
                        ' 1, and k = 1 matches, so B's start is row 1 with baseline 1.
                        If ((y1 < y2 And y2 < y3)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 4 Then
                    For k As Integer = x_min - 1 To x_max - 4 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 5 Then
                    For k As Integer = x_min - 1 To x_max - 5 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                ' As in channel A, a table too short for the window leaves the start unchanged. If
                ' A ran in this call, that is A's start.
                If TextBox_INCREMENTS_T2.Text = 6 Then
                    For k As Integer = x_min - 1 To x_max - 6 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        y6 = dt_T2.Rows(k + 5).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 7 Then
                    For k As Integer = x_min - 1 To x_max - 7 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        y6 = dt_T2.Rows(k + 5).Item(3)
                        y7 = dt_T2.Rows(k + 6).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 8 Then
                    For k As Integer = x_min - 1 To x_max - 8 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        y6 = dt_T2.Rows(k + 5).Item(3)
                        y7 = dt_T2.Rows(k + 6).Item(3)
                        y8 = dt_T2.Rows(k + 7).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 9 Then
                    For k As Integer = x_min - 1 To x_max - 9 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        y6 = dt_T2.Rows(k + 5).Item(3)
                        y7 = dt_T2.Rows(k + 6).Item(3)
                        y8 = dt_T2.Rows(k + 7).Item(3)
                        y9 = dt_T2.Rows(k + 8).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If

                If TextBox_INCREMENTS_T2.Text = 10 Then
                    For k As Integer = x_min - 1 To x_max - 10 Step 1
                        y1 = dt_T2.Rows(k + 0).Item(3)
                        y2 = dt_T2.Rows(k + 1).Item(3)
                        y3 = dt_T2.Rows(k + 2).Item(3)
                        y4 = dt_T2.Rows(k + 3).Item(3)
                        y5 = dt_T2.Rows(k + 4).Item(3)
                        y6 = dt_T2.Rows(k + 5).Item(3)
                        y7 = dt_T2.Rows(k + 6).Item(3)
                        y8 = dt_T2.Rows(k + 7).Item(3)
                        y9 = dt_T2.Rows(k + 8).Item(3)
                        y10 = dt_T2.Rows(k + 9).Item(3)
                        If ((y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10)) Then
                            f_start_position = k
                            f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                            End If
                            Exit For
                        End If
                    Next k
                End If
            End If


            ' The waiver test for B compares column 3 with row 0's column 3 reading. With the same
            ' threshold, A and B can therefore find different starts.
            If CheckBox_WAIVER_T2.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T2.Text)
                For k As Integer = x_min - 1 To x_max Step 1
                    y1 = dt_T2.Rows(k + 0).Item(3)
                    If ((y1 - dt_T2.Rows(0).Item(3)) >= waiver) Then
                        f_start_position = k
                        f_start_time = Double.Parse(dt_T2.Rows(k).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T2.Rows(k - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T2.Rows(k).Item(3))
                        End If
                        Exit For
                    End If
                Next k
            End If


            ' Runs after B's own searches, so a value written by channel A or typed by the user
            ' wins.
            If TextBox_Xmin_T2.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T2.Text))
                f_start_time = Double.Parse(dt_T2.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    ' Even when A's start is reused, the baseline is read again from column 3, so
                    ' B is tared against its own reading one row before the shared start.
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position).Item(3))
                End If
            End If

            If CheckBox_INCREMENTAL_T2.Checked = True Then
                steady_state = Double.Parse(TextBox_STEADY_STATE_T2.Text)
                For k As Integer = f_start_position To x_max - 1 Step 1
                    y1 = Double.Parse(dt_T2.Rows(k).Item(3))
                    f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                    ' The end test compares raw column 3 readings with B's own baseline, using the
                    ' same steady_state delay as channel A.
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = k
                        f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                        Exit For
                    End If
                Next k
            End If

            If CheckBox_WAIVER_T2.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T2.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T2.Text)
                For k As Integer = f_start_position To x_max - 1 Step 1
                    y1 = Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value
                    f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = k
                        f_end_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                        Exit For
                    End If
                Next k
            End If

            If TextBox_Xmax_T2.Text <> "" Then
                ' A's end, written into TextBox_Xmax_T2, replaces B's own end here. f_end_time is
                ' worked out from B's f_start_time, which comes from the same row when the start
                ' is shared.
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T2.Text))
                f_end_time = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            End If


            ' Same exit as channel A. Channels C and T are skipped when this fires.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            fmax_value = -1000000000
            For k As Integer = f_start_position To f_end_position Step 1
                ' B's Fmax is tared by B's baseline, and its peak time is measured from the shared
                ' start.
                If Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                End If
            Next k

            favg = 0
            For k As Integer = f_start_position To f_end_position Step 1
                favg += Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value
            Next k
            ' Same divisor as channel A: the sample count, end − start + 1.
            favg = favg / (f_end_position - f_start_position + 1)

            ito = 0
            For k As Integer = f_start_position To f_end_position - 1 Step 1
                ' The trapezoid area uses column 3 with B's baseline. With A and B both checked,
                ' the labels end up showing B's impulse, because B writes them after A.
                ito = ito + ((Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value + Double.Parse(dt_T2.Rows(k + 1).Item(3)) - f_start_value) / 2) * (Double.Parse(dt_T2.Rows(k + 1).Item(1)) - Double.Parse(dt_T2.Rows(k).Item(1)))
            Next k

            If TextBox_MGR_T2.Text <> "" Then
                ' A typed mass applies to both force channels. Only a blank box lets each channel
                ' derive a mass from its own column.
                mgr = CDbl(TextBox_MGR_T2.Text)
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T2.Rows(f_start_position).Item(3))
                End If

                ' Same farthest-row rule as channel A: the last line whose row exists sets
                ' mgr_end.
                If f_end_position + 0 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 0).Item(3))
                If f_end_position + 1 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 1).Item(3))
                If f_end_position + 2 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 2).Item(3))
                If f_end_position + 3 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 3).Item(3))
                If f_end_position + 4 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 4).Item(3))
                If f_end_position + 5 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 5).Item(3))
                If f_end_position + 10 <= dt_T2.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T2.Rows(f_end_position + 10).Item(3))

                ' Same conversion as channel A, from the reading drop to grams.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If

            ' Same Isp formula as channel A. With a typed mass, the Isp values of A and B differ
            ' only through their impulse.
            isp = ito / (mgr * 0.00980665002864)

            ' The class bands repeat channel A's, so with both channels checked the class and
            ' level shown are B's.
            If 0 < ito And ito <= 0.3125 Then
                motor_class = "1/8A"
                motor_level = "Micro"
            End If

            If 0.3125 < ito And ito <= 0.625 Then
                motor_class = "1/4A"
                motor_level = "Low Power"
            End If

            If 0.625 < ito And ito <= 1.25 Then
                motor_class = "1/2A"
                motor_level = "Low Power"
            End If

            If 1.25 < ito And ito <= 2.5 Then
                motor_class = "A"
                motor_level = "Low Power"
            End If

            If 2.5 < ito And ito <= 5.0 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If

            If 5.0 < ito And ito <= 10.0 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If

            If 10.0 < ito And ito <= 20.0 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If

            If 20.0 < ito And ito <= 40.0 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If

            If 40.0 < ito And ito <= 80.0 Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If

            If 80.0 < ito And ito <= 160.0 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If

            If 160.0 < ito And ito <= 320.0 Then
                motor_class = "H"
                motor_level = "Level 1"
            End If

            If 320.0 < ito And ito <= 640.0 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If

            If 640.0 < ito And ito <= 1280.0 Then
                motor_class = "J"
                motor_level = "Level 2"
            End If

            If 1280.0 < ito And ito <= 2560.0 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If

            If 2560.0 < ito And ito <= 5120.0 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If

            If 5120.0 < ito And ito <= 10240.0 Then
                motor_class = "M"
                motor_level = "Level 3"
            End If

            If 10240.0 < ito And ito <= 20480.0 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If

            If 20480.0 < ito And ito <= 40960.0 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' B writes back the positions it used. When A ran first these are A's own values, so
            ' the boxes keep the same text.
            TextBox_Xmin_T2.Text = f_start_position.ToString
            TextBox_Xmax_T2.Text = f_end_position.ToString

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' These assignments replace A's label text, so with both channels checked only B's
            ' figures remain visible.
            Label_Fmax_T2.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T2.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T2.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T2.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T2.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T2.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T2.Text = "Mgr=" & mgr.ToString & " gr"
            Label_CLASS_T2.Text = "CLASS " & motor_class
            Label_M_LEVEL_T2.Text = motor_level

            Label_Fmax_T2.Visible = True
            Label_TFmax_T2.Visible = True
            Label_Favg_T2.Visible = True
            Label_Tburn_T2.Visible = True
            Label_Isp_T2.Visible = True
            Label_Ito_T2.Visible = True
            Label_Mgr_T2.Visible = True

            Label_CLASS_T2.Visible = True
            Label_M_LEVEL_T2.Visible = True

            Label_Fmax_T2_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T2_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T2_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T2_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T2_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T2_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"

            Label_Fmax_T2_SUMMARY.Visible = True
            Label_Favg_T2_SUMMARY.Visible = True
            Label_Ito_T2_SUMMARY.Visible = True
            Label_Isp_T2_SUMMARY.Visible = True
            Label_Tburn_T2_SUMMARY.Visible = True
            Label_Mgr_T2_SUMMARY.Visible = True

            If TextBox_Ymin_T2.Text <> "" Then
                T2_y_min_abs = CDbl(TextBox_Ymin_T2.Text)
            Else
                T2_y_min_abs = 0
            End If

            If TextBox_Ymax_T2.Text <> "" Then
                T2_y_max_abs = CDbl(TextBox_Ymax_T2.Text)
            Else
                T2_y_max_abs = fmax_value + 1
                T2_y_max_abs += T2_y_max_abs * 0.05
            End If

            If T2_y_min_abs > T2_y_max_abs Then
                temp = T2_y_max_abs
                T2_y_max_abs = T2_y_min_abs
                T2_y_min_abs = temp
            End If

            ' B's limits overwrite those set by channel A, since both use the one chart area.
            Chart_T2.Series("T2_CHB").Points.Clear()
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum = Math.Round(T2_y_min_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Math.Round(T2_y_max_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.LabelStyle.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True

            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserEnabled = True
            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserSelectionEnabled = True

            Chart_T2.ChartAreas("ChartArea_T2").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").Visible = True

            dt_T2_SUMMARY.Clear()

            For i = 15 To 1 Step -1
                If (f_start_position - i >= 0) Then
                    x = Double.Parse(dt_T2.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_start_position - i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHB").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHB").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHB").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHB").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next i
            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' This adds a second START pair. When A's positions are reused, it lands exactly on
            ' A's marker.
            Chart_T2.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            For k As Integer = f_start_position To f_end_position Step 1
                x = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(k).Item(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T2.Series("T2_CHB").Points.AddXY(x, y)
                Chart_T2.Series("T2_CHB").ToolTip = "#VALX : #VALY"
                dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

            Next k

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)


            For i = 1 To 15 Step 1
                If (f_end_position + i <= dt_T2.Rows.Count - 1) Then
                    x = Double.Parse(dt_T2.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_end_position + i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHB").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHB").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHB").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHB").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next i
            ' Toggled again so that the summary handler runs on B's points, which replaced A's in
            ' dt_T2_SUMMARY.
            CheckBox_T2_SUMMARY.Checked = False
            CheckBox_T2_SUMMARY.Checked = True
        End If

        If CheckBox_CHC_T2.Checked = True Then
            x_min = 1
            x_max = dt_T2.Rows.Count - 1

            ' Channel C has no start or end detection of its own. It depends on TextBox_Xmin_T2
            ' and TextBox_Xmax_T2, which channel A or B fill in above or the user types. If both
            ' are blank, f_start_position and f_end_position keep whatever an earlier channel or
            ' run left in them.
            If TextBox_Xmin_T2.Text <> "" Then
                ' The positions written back by A or B are whole numbers, so CInt does not round
                ' them. A typed value is rounded half to even as before.
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T2.Text))
                f_start_time = Double.Parse(dt_T2.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position).Item(4))
                End If
            End If

            If TextBox_Xmax_T2.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T2.Text))
                f_end_time = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            End If


            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' Channel C is not tared: the maximum and average use raw readings from column 4.
            fmax_value = -1000000000
            For k As Integer = f_start_position To f_end_position Step 1
                ' Raw readings are compared here. Example: column 4 readings 20.1, 20.4 and 20.4
                ' across the window give CHCmax 20.4 at the earlier of the two equal rows, because
                ' the test is a strict >.
                If Double.Parse(dt_T2.Rows(k).Item(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T2.Rows(k).Item(4))
                    fmax_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                End If
            Next k

            favg = 0
            For k As Integer = f_start_position To f_end_position Step 1
                ' Example: 20.1, 20.4 and 20.4 sum to 60.9 over 3 samples, so CHCavg is 20.3.
                favg = favg + Double.Parse(dt_T2.Rows(k).Item(4))
            Next k
            ' Same divisor rule as for the force channels.
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' Channel C's labels carry no unit, unlike those of the force channels and channel T.
            Label_Fmax_T2.Text = "CHCmax=" & fmax_value.ToString
            Label_TFmax_T2.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Favg_T2.Text = "CHCavg=" & favg.ToString

            Label_Fmax_T2.Visible = True
            Label_TFmax_T2.Visible = True
            Label_Favg_T2.Visible = True

            ' The Ito and Tburn summary labels are reused here for the time of the maximum and the
            ' average. The Favg, Isp and Mgr summary labels keep whatever state the channels above
            ' left, hidden if none ran.
            Label_Fmax_T2_SUMMARY.Text = "CHCmax=" & fmax_value.ToString
            Label_Ito_T2_SUMMARY.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T2_SUMMARY.Text = "CHCavg=" & favg.ToString

            Label_Fmax_T2_SUMMARY.Visible = True
            Label_Ito_T2_SUMMARY.Visible = True
            Label_Tburn_T2_SUMMARY.Visible = True

            ' This reads TextBox_Ymin_T2 and TextBox_Ymax_T2. When the minimum box is
            ' blank, T2_y_min_abs keeps its value from before.
            If TextBox_Ymin_T2.Text <> "" Then
                T2_y_min_abs = CDbl(TextBox_Ymin_T2.Text)
            Else
            End If

            If TextBox_Ymax_T2.Text <> "" Then
                T2_y_max_abs = CDbl(TextBox_Ymax_T2.Text)
            Else
                ' The default top comes from the raw maximum. Example: CHCmax 20.4 gives 21.4,
                ' then 22.47.
                T2_y_max_abs = fmax_value + 1
                T2_y_max_abs += T2_y_max_abs * 0.05
            End If

            If T2_y_min_abs > T2_y_max_abs Then
                temp = T2_y_max_abs
                T2_y_max_abs = T2_y_min_abs
                T2_y_min_abs = temp
            End If

            Chart_T2.Series("T2_CHC").Points.Clear()
            ' Only the maximum is set here. AxisY.Minimum stays as the axis already had it.
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Math.Round(T2_y_max_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.LabelStyle.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True

            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserEnabled = True
            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserSelectionEnabled = True

            Chart_T2.ChartAreas("ChartArea_T2").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").Visible = True

            dt_T2_SUMMARY.Clear()

            For i = 15 To 1 Step -1
                If (f_start_position - i >= 0) Then
                    x = Double.Parse(dt_T2.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_start_position - i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHC").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHC").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    ' The padding repeats the start reading instead of 0, because this channel is
                    ' untared and the padding should stay level with the curve.
                    y = Double.Parse(dt_T2.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHC").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHC").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next i
            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            ' The START marker spans T2_y_min_abs, which for this channel may still hold an
            ' earlier channel's minimum rather than the axis minimum, until the line at the end of
            ' this block brings the two in line.
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            For k As Integer = f_start_position To f_end_position Step 1
                x = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(k).Item(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T2.Series("T2_CHC").Points.AddXY(x, y)
                Chart_T2.Series("T2_CHC").ToolTip = "#VALX : #VALY"
                dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

            Next k

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)

            For i = 1 To 15 Step 1
                If (f_end_position + i <= dt_T2.Rows.Count - 1) Then
                    x = Double.Parse(dt_T2.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_end_position + i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHC").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHC").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                Else
                    x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    ' The padding after the end repeats the end reading, for the same reason as
                    ' before the start.
                    y = Double.Parse(dt_T2.Rows(f_end_position + 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHC").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHC").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next i

            CheckBox_T2_SUMMARY.Checked = False
            CheckBox_T2_SUMMARY.Checked = True

            ' Brings T2_y_min_abs in line with the minimum actually in effect on the axis, since
            ' this channel did not set it.
            T2_y_min_abs = Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum
        End If

        ' Channel T mirrors channel C on column 5, with untared readings and labels in degrees C.
        If CheckBox_CHT_T2.Checked = True Then
            x_min = 1
            x_max = dt_T2.Rows.Count - 1

            ' Channel T reads the same two boxes as channel C, so with C and T both checked they
            ' cover the same rows.
            If TextBox_Xmin_T2.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T2.Text))
                f_start_time = Double.Parse(dt_T2.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T2.Rows(f_start_position).Item(5))
                End If
            End If

            If TextBox_Xmax_T2.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T2.Text))
                f_end_time = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            End If


            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            fmax_value = -1000000000
            For k As Integer = f_start_position To f_end_position Step 1
                ' Example: readings 24.9, 25.3 and 25.1 give Tmax 25.3, with TTmax at the middle
                ' row's offset from the start.
                If Double.Parse(dt_T2.Rows(k).Item(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T2.Rows(k).Item(5))
                    fmax_time = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                End If
            Next k

            favg = 0
            For k As Integer = f_start_position To f_end_position Step 1
                favg = favg + Double.Parse(dt_T2.Rows(k).Item(5))
            Next k
            ' Example: the same three readings sum to 75.3 over 3 samples, giving Tavg 25.1.
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' With C and T both checked, T's text replaces channel C's in these three labels and
            ' in the three summary labels below.
            Label_Fmax_T2.Text = "Tmax=" & fmax_value.ToString & " C"
            Label_TFmax_T2.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Favg_T2.Text = "Tavg=" & favg.ToString & " C"

            Label_Fmax_T2.Visible = True
            Label_TFmax_T2.Visible = True
            Label_Favg_T2.Visible = True

            Label_Fmax_T2_SUMMARY.Text = "Tmax=" & fmax_value.ToString & " C"
            ' Reuses the Ito and Tburn summary labels, as channel C does.
            Label_Ito_T2_SUMMARY.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T2_SUMMARY.Text = "Tavg=" & favg.ToString & " C"

            Label_Fmax_T2_SUMMARY.Visible = True
            Label_Ito_T2_SUMMARY.Visible = True
            Label_Tburn_T2_SUMMARY.Visible = True

            ' Reads TextBox_Ymin_T2 and TextBox_Ymax_T2, as channel C does. A blank minimum keeps
            ' T2_y_min_abs from earlier, possibly from channel C.
            If TextBox_Ymin_T2.Text <> "" Then
                T2_y_min_abs = CDbl(TextBox_Ymin_T2.Text)
            Else
            End If

            If TextBox_Ymax_T2.Text <> "" Then
                T2_y_max_abs = CDbl(TextBox_Ymax_T2.Text)
            Else
                ' Example: Tmax 25.3 gives 26.3, then 27.615, shown on the axis as 27.62 after
                ' rounding to two decimals.
                T2_y_max_abs = fmax_value + 1
                T2_y_max_abs += T2_y_max_abs * 0.05
            End If

            If T2_y_min_abs > T2_y_max_abs Then
                temp = T2_y_max_abs
                T2_y_max_abs = T2_y_min_abs
                T2_y_min_abs = temp
            End If

            Chart_T2.Series("T2_CHT").Points.Clear()
            ' Only the maximum is set, so the Y minimum left by earlier channels stays in effect.
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Math.Round(T2_y_max_abs, 2)
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.IntervalAutoMode = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.LabelStyle.Enabled = True
            Chart_T2.ChartAreas("ChartArea_T2").AxisX.IntervalAutoMode = True

            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserEnabled = True
            Chart_T2.ChartAreas("ChartArea_T2").CursorX.IsUserSelectionEnabled = True

            Chart_T2.ChartAreas("ChartArea_T2").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T2.ChartAreas("ChartArea_T2").Visible = True

            dt_T2_SUMMARY.Clear()

            For i = 15 To 1 Step -1
                If (f_start_position - i >= 0) Then
                    x = Double.Parse(dt_T2.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_start_position - i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHT").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHT").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    ' Padding stays level at the start reading because this channel is untared.
                    y = Double.Parse(dt_T2.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHT").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHT").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next i
            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T2.Rows(f_start_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("START").Points.AddXY(x, y)

            For k As Integer = f_start_position To f_end_position Step 1
                x = Double.Parse(dt_T2.Rows(k).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(k).Item(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T2.Series("T2_CHT").Points.AddXY(x, y)
                Chart_T2.Series("T2_CHT").ToolTip = "#VALX : #VALY"
                dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

            Next k

            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)


            x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time
            y = T2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T2.Series("END").Points.AddXY(x, y)


            For i = 1 To 15 Step 1
                If (f_end_position + i <= dt_T2.Rows.Count - 1) Then
                    x = Double.Parse(dt_T2.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T2.Rows(f_end_position + i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHT").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHT").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                Else
                    x = Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T2.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T2.Rows(f_end_position + 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T2.Series("T2_CHT").Points.AddXY(x, y)
                    Chart_T2.Series("T2_CHT").ToolTip = "#VALX : #VALY"

                    dt_T2_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next i

            CheckBox_T2_SUMMARY.Checked = False
            CheckBox_T2_SUMMARY.Checked = True

            ' Same as channel C: T2_y_min_abs follows the minimum in effect on the axis.
            T2_y_min_abs = Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum
        End If

    End Sub

End Class
