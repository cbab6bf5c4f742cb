Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes the burn window, statistics and plot of the run in dt_T5 for every checked
    ''' channel, in the order A, B, C, T. Column 1 of each row is the time in seconds, and columns 2
    ''' to 5 hold channels A, B, C and T. All channel blocks write to the same labels, axes,
    ''' START/END series and dt_T5_SUMMARY. When several channels are checked, the last one
    ''' processed decides what those show.
    ''' </summary>
    Public Sub PlotOffLine_T5()

        ' The chart area stays hidden until a channel block has set the axes. A block that stops
        ' at the start/end check exits with it still hidden and skips every channel after it.
        Chart_T5.ChartAreas("ChartArea_T5").Visible = False

        'FORCE ALL LABELS OFF
        HideLabels_T5()

        ' All four channel series are emptied before any checkbox is read. A channel left
        ' unchecked on this call therefore shows nothing from an earlier call, and a checked
        ' channel redraws from an empty series.
        Chart_T5.Series("T5_CHA").Points.Clear()
        Chart_T5.Series("T5_CHB").Points.Clear()
        Chart_T5.Series("T5_CHC").Points.Clear()
        Chart_T5.Series("T5_CHT").Points.Clear()

        ' This method only clears T5_SUMMARY and never adds points to it. Each channel block later
        ' refills dt_T5_SUMMARY and toggles CheckBox_T5_SUMMARY instead.
        Chart_SUMMARY.Series("T5_SUMMARY").Points.Clear()

        ' Only channels A and B make the Isp and Mgr summary labels visible again, so after a C or
        ' T run they stay hidden.
        Label_Fmax_T5_SUMMARY.Visible = False
        Label_Favg_T5_SUMMARY.Visible = False
        Label_Ito_T5_SUMMARY.Visible = False
        Label_Isp_T5_SUMMARY.Visible = False
        Label_Tburn_T5_SUMMARY.Visible = False
        Label_Mgr_T5_SUMMARY.Visible = False

        ' START and END are cleared only here, so with several channels checked each block adds
        ' its own pair of marker points.
        Chart_T5.Series("START").Points.Clear()
        Chart_T5.Series("END").Points.Clear()

        '################################################ CHA ##################################################
        '#######################################################################################################
        If (CheckBox_CHA_T5.Checked = True) Then


            'Thrust - CHANNEL 1
            x_min = 1

            ' x_max is the last row index. The scans start at x_min - 1, which is row 0.
            x_max = dt_T5.Rows.Count() - 1

            ' Start detection runs in priority order: this rising-run scan, then the waiver scan,
            ' then a row typed in TextBox_Xmin_T5. Each later one that applies overwrites
            ' f_start_position, f_start_time and f_start_value.
            If CheckBox_INCREMENTAL_T5.Checked = True Then

                ' TextBox_INCREMENTS_T5 holds the run length N, and its text is converted to a
                ' number for the comparison. Only N from 2 to 10 has a scan, so any other value
                ' leaves the start unassigned by this method.
                If TextBox_INCREMENTS_T5.Text = 2 Then

                    ' The start is the first row i where N consecutive samples strictly rise. The
                    ' upper bound keeps i + N - 1 at most x_max - 1, so the last row is never
                    ' inside a window. Example with N = 3 and values 0, 0, 1, 2, 3: rows 0-2 fail
                    ' because 0 < 0 is false, rows 1-3 pass, so the start is row 1.
                    For i = x_min - 1 To x_max - 2

                        ' Column 2 is channel A. Each pass tests the window of N rows that begins
                        ' at row i. The first window that passes ends the scan, so no later rise
                        ' in the log is examined.
                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)

                        ' For N = 2 a single strict rise is enough. Example: rows 0, 1 and 2 read
                        ' 0.3, 0.3 and 0.4. Row 0 fails because the values are equal, and row 1
                        ' passes, giving start row 1 with a baseline of 0.3 from row 0.
                        If y1 < y2 Then

                            ' f_start_position is a zero-based row index into dt_T5. The end scans
                            ' start from this row, and the block writes it back into
                            ' TextBox_Xmin_T5.
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            ' The baseline is the sample one row before the start. At row 0 there
                            ' is no earlier row, so the start row itself is used. In the example
                            ' above, start row 1 takes the row 0 value, 0, as its baseline. Every
                            ' thrust value below is measured relative to this baseline.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If


                            ' Without Exit For, each later rising window would overwrite the
                            ' start, leaving it on the last rise in the log instead of the first.
                            Exit For
                        End If

                    Next

                End If

                ' Same scan with N = 3. The window bound and the baseline rule repeat for every N
                ' up to 10 and differ only in how many samples must rise.
                If TextBox_INCREMENTS_T5.Text = 3 Then

                    ' With N = 3 the last window begins at x_max - 3 and ends at x_max - 1.
                    ' Example: 50 rows give x_max = 49, so the last window tested covers rows 46,
                    ' 47 and 48.
                    For i = x_min - 1 To x_max - 3

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)

                        ' VB's And evaluates both comparisons, but both values were already read
                        ' above, so no extra cells are fetched. Either comparison being False
                        ' rejects the window.
                        If y1 < y2 And y2 < y3 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If

                            Exit For
                        End If

                    Next

                End If

                ' A scan for N needs at least N + 1 rows. For N = 4, the range 0 To x_max - 4 is
                ' empty when the table has fewer than 5 rows, and then this scan sets nothing.
                If TextBox_INCREMENTS_T5.Text = 4 Then

                    For i = x_min - 1 To x_max - 4

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)

                        ' Every step must rise, not just the run as a whole. Example: 1, 2, 2, 3
                        ' fails at the middle step even though the last sample is higher than the
                        ' first.
                        If y1 < y2 And y2 < y3 And y3 < y4 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If

                            Exit For
                        End If

                    Next

                End If

                ' The N checks are separate If statements rather than ElseIf, so each one is
                ' evaluated. The text converts to a single number, so at most one of them can
                ' match on a call.
                If TextBox_INCREMENTS_T5.Text = 5 Then

                    For i = x_min - 1 To x_max - 5

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)

                        ' Example with N = 5: readings 0, 1, 2, 3, 4 at rows 0 to 4 pass on the
                        ' first window. The start is row 0, so the baseline falls back to row 0's
                        ' own value, 0.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))


                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If


                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 6 Then

                    ' With N = 6, the bound x_max - 6 keeps the last sample read, row i + 5, at
                    ' x_max - 1.
                    For i = x_min - 1 To x_max - 6

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)
                        y6 = dt_T5.Rows(i + 5)(2)


                        ' A window that passes for some N also passes for every smaller N, because
                        ' its first samples form a shorter rising run. A larger N can therefore
                        ' only give the same start row or a later one.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 7 Then

                    ' For N = 7 the last window covers rows x_max - 7 to x_max - 1.
                    For i = x_min - 1 To x_max - 7

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)
                        y6 = dt_T5.Rows(i + 5)(2)
                        y7 = dt_T5.Rows(i + 6)(2)

                        ' If no run of seven rising samples exists, nothing is assigned here.
                        ' f_start_position, f_start_time and f_start_value then keep whatever an
                        ' earlier assignment left, unless the waiver scan or Xmin below sets them.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If


                            Exit For

                        End If

                    Next

                End If


                If TextBox_INCREMENTS_T5.Text = 8 Then

                    ' For N = 8 the table needs at least 9 rows before this loop runs at all.
                    For i = x_min - 1 To x_max - 8

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)
                        y6 = dt_T5.Rows(i + 5)(2)
                        y7 = dt_T5.Rows(i + 6)(2)
                        y8 = dt_T5.Rows(i + 7)(2)

                        ' Seven comparisons cover eight samples. One flat or falling step anywhere
                        ' in the window sends the scan on to row i + 1.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))


                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If

                            Exit For
                        End If

                    Next

                End If

                ' N = 9 follows the same rule: nine rows must rise, and the window may not include
                ' row x_max.
                If TextBox_INCREMENTS_T5.Text = 9 Then

                    For i = x_min - 1 To x_max - 9

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)
                        y6 = dt_T5.Rows(i + 5)(2)
                        y7 = dt_T5.Rows(i + 6)(2)
                        y8 = dt_T5.Rows(i + 7)(2)
                        y9 = dt_T5.Rows(i + 8)(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then


                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 10 Then

                    ' Example for N = 10: with 100 rows x_max is 99, so the last window starts at
                    ' row 89 and covers rows 89 to 98.
                    For i = x_min - 1 To x_max - 10

                        y1 = dt_T5.Rows(i + 0)(2)
                        y2 = dt_T5.Rows(i + 1)(2)
                        y3 = dt_T5.Rows(i + 2)(2)
                        y4 = dt_T5.Rows(i + 3)(2)
                        y5 = dt_T5.Rows(i + 4)(2)
                        y6 = dt_T5.Rows(i + 5)(2)
                        y7 = dt_T5.Rows(i + 6)(2)
                        y8 = dt_T5.Rows(i + 7)(2)
                        y9 = dt_T5.Rows(i + 8)(2)
                        y10 = dt_T5.Rows(i + 9)(2)

                        ' Nine comparisons cover ten samples. As in every scan, the start row is
                        ' the first sample of the run, and its baseline is the sample just before
                        ' it.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                            End If


                            Exit For
                        End If

                    Next

                End If

            End If

            ' The waiver scan runs after the rising-run scan, so with both boxes checked its start
            ' wins. The start is the first row whose value exceeds the row 0 value by at least the
            ' waiver. Example: row 0 reads 0.2 and the waiver is 0.5, so the first row reading 0.7
            ' or more is the start.
            If CheckBox_WAIVER_T5.Checked = True Then

                ' Double.Parse throws on an empty or non-numeric waiver box, so the method stops
                ' with an exception before the waiver scan runs.
                waiver = Double.Parse(TextBox_WAIVER_T5.Text)

                ' The loop can run to x_max because each pass reads only row i. If no row reaches
                ' the threshold, the start is not assigned here.
                For i = x_min - 1 To x_max

                    ' Unlike the baseline, the threshold is measured from row 0. A slow upward
                    ' drift can therefore cross it as well as a sudden rise.
                    y1 = dt_T5.Rows(i + 0)(2)

                    If y1 - dt_T5.Rows(0)(2) >= waiver Then
                        ' Example: row 0 reads 1.00 and the waiver is 0.2. If rows 1 and 2 read
                        ' 1.10 and 1.25, row 2 is the start, and its baseline is 1.10 from row 1.
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T5.Rows(i).Item(2))

                        End If

                        Exit For
                    End If

                Next
            End If

            ' A row number in TextBox_Xmin_T5 overrides both scans. The computed start is written
            ' back into this box at the end of the block, so later runs reuse it until the box is
            ' cleared.
            If TextBox_Xmin_T5.Text <> "" Then
                ' The typed number is a zero-based row index, numbered the same way as in the
                ' scans. A number past the last row makes the row read just below throw.
                f_start_position = Double.Parse(TextBox_Xmin_T5.Text)
                ' f_start_time is absolute. Every time shown later is the row time minus this
                ' value, which puts the start at x = 0 on the chart.
                f_start_time = Double.Parse(dt_T5.Rows(f_start_position).Item(1))
                ' The baseline follows the typed start, so it is re-read from the row before it
                ' exactly as the scans do. A typed 0 uses row 0 itself.
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position).Item(2))

                End If
            End If
            '//////////////////////////////////////// INCREMENTAL METHOD /////////////////////////////////////////////

            If CheckBox_INCREMENTAL_T5.Checked = True Then

                ' steady_state is a minimum burn time in seconds. Without it, the first rows of
                ' the window could still sit at or below the baseline and would end the burn at
                ' once.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T5.Text)

                ' The end is the first row from the start that is back at or below the baseline
                ' after more than steady_state seconds. Example: with steady_state 0.1, a sample
                ' at the baseline 0.05 s after the start is skipped, and the first such sample
                ' past 0.1 s ends the burn. The loop stops at x_max - 1, so the last row is never
                ' the end. If nothing matches, f_end_position is not assigned here.
                For i = f_start_position To x_max - 1

                    ' The end scan parses the cell and compares it with the baseline fixed at the
                    ' start. It begins at the start row itself, not the row after.
                    y1 = Double.Parse(dt_T5.Rows(i)(2))
                    ' f_end_time is worked out on every pass because the steady_state test needs
                    ' it. If no row qualifies, it keeps the time of row x_max - 1 rather than of a
                    ' chosen end.
                    f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                    ' Example: baseline 0.2 and steady_state 0.5. A row reading 0.18 at 0.3 s is
                    ' too early, and one reading 0.25 at 0.8 s is above the baseline. A row
                    ' reading 0.2 at 0.9 s ends the burn.
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                        ' Exit For keeps the first qualifying row, so a later dip below the
                        ' baseline cannot move the end.
                        Exit For
                    End If

                Next

            End If

            '///////////////////////////////////////// WAIVER METHOD /////////////////////////////////////////////////
            If CheckBox_WAIVER_T5.Checked = True Then

                ' With the waiver method, the end is the first row past steady_state seconds whose
                ' rise above the baseline is at most the waiver. It runs after the incremental end
                ' scan and overwrites its result when both boxes are checked.
                waiver = Double.Parse(TextBox_WAIVER_T5.Text)
                ' Both boxes are parsed again here. An empty or non-numeric steady-state box
                ' therefore throws before this scan even when the incremental block was skipped.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T5.Text)

                ' At the start row f_end_time is 0, so any steady_state of 0 or more skips that
                ' row, and the end lies at least one row later.
                For i = f_start_position To x_max - 1

                    ' Example: baseline 0.2 and waiver 0.5. A reading of 0.6 is a rise of 0.4,
                    ' which is at most the waiver, so it ends the burn once past steady_state.
                    y1 = Double.Parse(dt_T5.Rows(i)(2)) - f_start_value
                    f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                    ' With a waiver of 0 or more, every row that would end the incremental scan
                    ' also meets this test. For the same start, the waiver end is therefore never
                    ' later than the incremental end.
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If

                Next

            End If


            ' A row number in TextBox_Xmax_T5 overrides both end scans. Like Xmin, it is refilled
            ' with the computed end at the end of the block. f_end_time is the time from the start
            ' and becomes Tburn.
            If TextBox_Xmax_T5.Text <> "" Then
                ' The typed end is a zero-based row index, like Xmin. Its time is taken relative
                ' to f_start_time, which already includes any start override above.
                f_end_position = Double.Parse(TextBox_Xmax_T5.Text)
                f_end_time = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' The window must span at least two rows. The average divides by end - start + 1, and the
            ' padding below reads row start + 1, which this check guarantees exists. With an
            ' OK-only box MsgBox always returns vbOK, so the sub always exits here.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then

                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR") = vbOK Then

                    ' Typed values reach this check too, so an Xmax at or before Xmin stops the
                    ' method here and the B, C and T blocks are skipped.
                    Exit Sub
                End If
            End If


            ' A sentinel below any expected reading, so the first sample of the window sets the
            ' peak. fmax_time is measured from the start.
            fmax_value = -1000000000
            ' The window rows are scanned with both ends included. The strict > keeps the earliest
            ' row when the peak value repeats, so fmax_time is the first time the peak is reached.
            For i = f_start_position To f_end_position
                If Double.Parse(dt_T5.Rows(i)(2)) - f_start_value > fmax_value Then

                    fmax_value = Double.Parse(dt_T5.Rows(i)(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                End If

            Next

            ' favg is a plain mean of baseline-relative samples, not weighted by the time gaps
            ' that ito uses. Example: window values 2, 4 and 6 N give (2 + 4 + 6) / 3 = 4 N.
            favg = 0
            For i = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T5.Rows(i)(2)) - f_start_value)

            Next

            ' The divisor counts every row of the window, both ends included. The window check
            ' above makes it at least 2.
            favg = favg / (f_end_position - f_start_position + 1)

            ' Total impulse by the trapezoid rule over baseline-relative thrust. Each step adds
            ' the mean of two neighbouring samples times their own time gap, so uneven sampling is
            ' followed. Example: 2 N and 4 N taken 0.01 s apart add 3 * 0.01 = 0.03 N·s.
            ito = 0
            ' The loop stops one row before the end because each step also reads row i + 1, so a
            ' window of n rows gives n - 1 trapezoids.
            For i = f_start_position To f_end_position - 1
                ito = ito + (((Double.Parse(dt_T5.Rows(i)(2)) - f_start_value) + (Double.Parse(dt_T5.Rows(i + 1)(2)) - f_start_value)) / 2) * (Double.Parse((dt_T5.Rows(i + 1).Item(1))) - Double.Parse((dt_T5.Rows(i).Item(1))))
            Next

            If TextBox_MGR_T5.Text <> "" Then
                ' A typed mass replaces the measurement below entirely. It enters the Isp formula
                ' as grams, the same unit the measured branch produces.
                mgr = CDbl(TextBox_MGR_T5.Text)

            Else
                ' Without a typed mass, the propellant mass is the drop in the reading between the
                ' row before the start (the same row as the baseline) and a row after the end.
                If f_start_position >= 1 Then
                    ' This is the cell f_start_value came from, so mgr_start equals the baseline
                    ' whenever the start was set in this block.
                    mgr_start = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T5.Rows(f_start_position).Item(2))

                End If

                ' Each check that passes overwrites mgr_end, so the row used is the farthest of
                ' end + 10, +5, +4, +3, +2, +1, +0 that exists. Example: end at row 95 in a
                ' 100-row table (last index 99): +10 fails and +4 is row 99, so row 99 is used.
                If f_end_position + 0 <= dt_T5.Rows.Count - 1 Then
                    ' The fmax loop above has already read the end row, so this check always
                    ' passes and mgr_end always gets a value.
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 0).Item(2))
                End If

                If f_end_position + 1 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 1).Item(2))
                End If

                If f_end_position + 2 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 2).Item(2))
                End If

                If f_end_position + 3 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 3).Item(2))
                End If

                If f_end_position + 4 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 4).Item(2))
                End If

                If f_end_position + 5 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 5).Item(2))
                End If

                ' Offsets 6 to 9 are never tried. Example: end row 90 in a 100-row table fails the
                ' +10 check, since row 100 does not exist, and uses row 95.
                If f_end_position + 10 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 10).Item(2))
                End If

                ' Converts the force drop to grams, since 1 g weighs 9.80665 / 1000 N. Example: a
                ' drop of 0.49 N gives 0.49 / 0.00980665 ≈ 50 g.
                mgr = (mgr_start - mgr_end) / 0.00980665

            End If

            ' Specific impulse in seconds is the total impulse divided by the propellant weight in
            ' newtons. Example: 10 N·s with 10 g gives 10 / 0.0980665 ≈ 102 s.
            isp = ito / (mgr * 0.00980665002864)

            ' 0.00980665002864 Kg * (9,80665 m/s2) / 1000 gr
            If (0 < ito And ito <= 0.3125) Then
                ' Classification uses the unrounded ito. Each band's upper limit doubles (0.3125,
                ' 0.625, ... 40960 N·s) and is inclusive, so exactly 2.5 N·s is an A. For ito at
                ' or below 0, or above 40960, no band matches, and motor_class and motor_level are
                ' not assigned in this block.
                motor_class = "1/8A"
                ' 1/8A is the only Micro band. The other bands are Low Power from 1/4A to D, Mid
                ' Power from E to G, Level 1 for H and I, Level 2 from J to L, and Level 3 from M
                ' to O.
                motor_level = "Micro"
            End If
            ' Example: an ito of 0.5 N·s is above 0.3125 and at most 0.625, so it is 1/4A. The
            ' bands are separate If statements, but their ranges do not overlap, so at most one
            ' assigns.
            If (0.3125 < ito And ito <= 0.625) Then
                motor_class = "1/4A"
                motor_level = "Low Power"
            End If
            If (0.625 < ito And ito <= 1.25) Then
                motor_class = "1/2A"
                motor_level = "Low Power"
            End If
            If (1.25 < ito And ito <= 2.5) Then
                motor_class = "A"
                motor_level = "Low Power"
            End If
            If (2.5 < ito And ito <= 5) Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If (5 < ito And ito <= 10) Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If (10 < ito And ito <= 20) Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            ' Example: 25.3 N·s lies above 20 and at most 40, giving class E at Mid Power.
            If (20 < ito And ito <= 40) Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If (40 < ito And ito <= 80) Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If (80 < ito And ito <= 160) Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            ' H is the first Level 1 band and starts above 160 N·s, so exactly 160 N·s is still G.
            If (160 < ito And ito <= 320) Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If (320 < ito And ito <= 640) Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            ' J starts Level 2 for anything above 640 N·s.
            If (640 < ito And ito <= 1280) Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If (1280 < ito And ito <= 2560) Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If (2560 < ito And ito <= 5120) Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            ' M starts Level 3 for anything above 5120 N·s.
            If (5120 < ito And ito <= 10240) Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If (10240 < ito And ito <= 20480) Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If (20480 < ito And ito <= 40960) Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' Writing the window back into Xmin/Xmax makes later calls, and the C and T channels
            ' of this call, use this same start and end.
            TextBox_Xmin_T5.Text = f_start_position.ToString
            ' With both boxes now filled, the next call takes its start and end from them instead
            ' of the scans. A changed waiver, increment count or steady_state has no visible
            ' effect until both boxes are emptied.
            TextBox_Xmax_T5.Text = f_end_position.ToString
            ' Values are rounded only for display, after all calculations. fmax_value is already
            ' rounded when it sets the default axis maximum below.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ' Example: an ito of 2.503 N·s was classed B above, yet it is shown here as 2.5, the
            ' top of class A.
            ito = Math.Round(ito, 2)
            ' Isp was computed from the unrounded mass, so it cannot be reproduced exactly from
            ' the whole-gram Mgr shown.
            mgr = Math.Round(mgr, 0)

            ' ToString formats with the current culture, and Double.Parse reads with it. The
            ' decimal separator shown therefore matches the one expected in the table and the
            ' boxes.
            Label_Fmax_T5.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T5.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T5.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T5.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T5.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T5.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T5.Text = "Mgr=" & mgr.ToString & " gr"
            ' If no band matched in this block, these two labels show the class and level left
            ' from an earlier assignment.
            Label_CLASS_T5.Text = "CLASS " & motor_class
            Label_M_LEVEL_T5.Text = motor_level

            ' These nine labels are made visible together, so after an A or B block every main
            ' statistic, the class and the level are on screen.
            Label_Fmax_T5.Visible = True
            Label_TFmax_T5.Visible = True
            Label_Favg_T5.Visible = True
            Label_Tburn_T5.Visible = True
            Label_Isp_T5.Visible = True
            Label_Ito_T5.Visible = True
            Label_Mgr_T5.Visible = True
            Label_CLASS_T5.Visible = True
            Label_M_LEVEL_T5.Visible = True

            ' The summary copies six of the values and leaves out Tfmax, the class and the level.
            Label_Fmax_T5_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T5_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T5_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T5_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T5_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T5_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"

            Label_Fmax_T5_SUMMARY.Visible = True
            Label_Favg_T5_SUMMARY.Visible = True
            Label_Ito_T5_SUMMARY.Visible = True
            Label_Isp_T5_SUMMARY.Visible = True
            Label_Tburn_T5_SUMMARY.Visible = True
            Label_Mgr_T5_SUMMARY.Visible = True

            ' The Y-axis limits come from the text boxes when they are filled. Otherwise the
            ' minimum is 0 and the maximum is (peak + 1) plus 5 %. Example: a peak of 20 N gives
            ' 21 * 1.05 = 22.05.
            If TextBox_Ymin_T5.Text <> "" Then

                T5_y_min_abs = TextBox_Ymin_T5.Text

            Else
                ' With Ymin empty, the A and B axis starts at 0. Baseline-relative samples below
                ' the baseline, such as dips before the start, then fall under the visible range.
                T5_y_min_abs = 0
            End If

            If TextBox_Ymax_T5.Text <> "" Then

                ' A typed Ymax replaces the automatic one entirely, even when it is below the
                ' peak.
                T5_y_max_abs = TextBox_Ymax_T5.Text
            Else


                T5_y_max_abs = fmax_value + 1


                T5_y_max_abs = T5_y_max_abs + (T5_y_max_abs * 0.05)
            End If

            ' Swapped so that reversed entries in the two boxes still give a valid axis range.
            If T5_y_min_abs > T5_y_max_abs Then
                ' Example: Ymin 50 and Ymax 10 give an axis from 10 to 50.
                temp = T5_y_max_abs
                T5_y_max_abs = T5_y_min_abs
                T5_y_min_abs = temp
            End If

            Chart_T5.Series("T5_CHA").Points.Clear()

            ' The axis takes the limits rounded to two decimals, while the START and END markers
            ' below take the same limits rounded to three.
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum = Math.Round(T5_y_min_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = Math.Round(T5_y_max_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.LabelStyle.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            ' These let the user place the X cursor and drag a selection along the time axis. The
            ' scroll bar button styles below apply to both axes.
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserSelectionEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All

            Chart_T5.ChartAreas("ChartArea_T5").Visible = True

            ' dt_T5_SUMMARY receives exactly the points added to the series, in the same order: 15
            ' before the start, then the window, then 15 after the end. It is cleared per channel,
            ' so only the last checked channel remains in it.
            dt_T5_SUMMARY.Clear()
            ' Fifteen samples before the start, oldest first. When fewer than 15 rows exist before
            ' the start, the missing points are placed at multiples of the interval between the
            ' start row and the next row, with thrust 0. Example: start at row 3 with 0.01 s
            ' spacing gives placed points at -0.15 to -0.04 s and real rows 0 to 2.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then

                    ' Rows before the start get negative times. Example: a start time of 1.25 s
                    ' and a row at 1.20 s give x = -0.05.
                    x = Double.Parse(dt_T5.Rows(f_start_position - i)(1)) - f_start_time
                    y = Double.Parse(dt_T5.Rows(f_start_position - i)(2)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHA").Points.AddXY(x, y)
                    ' ToolTip belongs to the whole series, so setting it on each point only
                    ' reassigns the same format, which shows each point's X and Y.
                    Chart_T5.Series("T5_CHA").ToolTip = "#VALX : #VALY"
                    ' Each summary row gets the same rounded x and y as the chart point just
                    ' added, so the table and the series match point for point.
                    dt_T5_SUMMARY.Rows.Add(x, y)

                Else

                    ' Row f_start_position + 1 always exists here, because the window check
                    ' requires the end to lie after the start.
                    x = -i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHA").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHA").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                End If
            Next

            ' START is a vertical line of two points at x = 0, spanning the full Y range. END
            ' below does the same at the burn time.
            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            ' The bottom of the marker uses T5_y_min_abs, the value that also set AxisY.Minimum
            ' for this channel.
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("START").Points.AddXY(x, y)

            ' These are the same rows used for fmax, favg and ito, so the curve between the
            ' markers is exactly the data the statistics came from.
            For i = f_start_position To f_end_position
                x = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                y = (Double.Parse(dt_T5.Rows(i)(2)) - f_start_value)
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T5.Series("T5_CHA").Points.AddXY(x, y)
                Chart_T5.Series("T5_CHA").ToolTip = "#VALX : #VALY"
                dt_T5_SUMMARY.Rows.Add(x, y)
            Next


            ' END's x is the end row time minus the start time, which is f_end_time, the value
            ' later rounded into Tburn.
            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            ' Fifteen samples after the end. Past the last row, points continue at the interval
            ' taken from the start row, with thrust 0.
            For i = 1 To 15


                ' Each point is checked on its own, so an end close to the last row mixes real
                ' rows with placed points.
                If f_end_position + i <= dt_T5.Rows.Count - 1 Then
                    x = Double.Parse(dt_T5.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = (Double.Parse(dt_T5.Rows(f_end_position + i)(2)) - f_start_value)

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T5.Series("T5_CHA").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHA").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)
                Else

                    ' Example: the end is at 2.00 s after the start, the spacing is 0.01 s, and
                    ' two rows follow the end. Points 3 to 15 are then placed at 2.03 to 2.15 s
                    ' with thrust 0.
                    x = Double.Parse(dt_T5.Rows((f_end_position)).Item(1)) - f_start_time + (i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1))))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHA").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHA").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)


                End If
            Next


            ' Setting False then True raises CheckedChanged even when the box was already checked.
            ' Assigning the same value again raises nothing.
            CheckBox_T5_SUMMARY.Checked = False
            ' With A and B both checked, the summary checkbox goes through this change once per
            ' block, each time after that block's rows are in dt_T5_SUMMARY.
            CheckBox_T5_SUMMARY.Checked = True

        End If


        '################################################ CHB ##################################################
        '#######################################################################################################


        If (CheckBox_CHB_T5.Checked = True) Then

            ' Channel B repeats the channel A steps on column 3, and its times still come from
            ' column 1. Any change to detection or statistics has to be made in both blocks.
            x_min = 1
            x_max = dt_T5.Rows.Count - 1


            '//////////////////////////////////////// INCREMENTAL METHOD /////////////////////////////////////////////

            If CheckBox_INCREMENTAL_T5.Checked = True Then

                ' Channel B still scans when channel A already ran in this call. Any start found
                ' here is then replaced below, because A has written its start into
                ' TextBox_Xmin_T5.
                If TextBox_INCREMENTS_T5.Text = 2 Then

                    For i = x_min - 1 To x_max - 2

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)

                        If y1 < y2 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))
                            End If

                            ' As in channel A, the first rise wins and later ones are not
                            ' examined.
                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 3 Then

                    For i = x_min - 1 To x_max - 3

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)

                        If y1 < y2 And y2 < y3 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 4 Then

                    For i = x_min - 1 To x_max - 4

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 5 Then

                    For i = x_min - 1 To x_max - 5

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 6 Then

                    For i = x_min - 1 To x_max - 6

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)
                        y6 = dt_T5.Rows(i + 5)(3)


                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 7 Then

                    For i = x_min - 1 To x_max - 7

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)
                        y6 = dt_T5.Rows(i + 5)(3)
                        y7 = dt_T5.Rows(i + 6)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For

                        End If

                    Next

                End If


                If TextBox_INCREMENTS_T5.Text = 8 Then

                    For i = x_min - 1 To x_max - 8

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)
                        y6 = dt_T5.Rows(i + 5)(3)
                        y7 = dt_T5.Rows(i + 6)(3)
                        y8 = dt_T5.Rows(i + 7)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 9 Then

                    For i = x_min - 1 To x_max - 9

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)
                        y6 = dt_T5.Rows(i + 5)(3)
                        y7 = dt_T5.Rows(i + 6)(3)
                        y8 = dt_T5.Rows(i + 7)(3)
                        y9 = dt_T5.Rows(i + 8)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

                If TextBox_INCREMENTS_T5.Text = 10 Then

                    ' As for channel A, N = 10 needs at least 11 rows, and the last window ends at
                    ' x_max - 1.
                    For i = x_min - 1 To x_max - 10

                        y1 = dt_T5.Rows(i + 0)(3)
                        y2 = dt_T5.Rows(i + 1)(3)
                        y3 = dt_T5.Rows(i + 2)(3)
                        y4 = dt_T5.Rows(i + 3)(3)
                        y5 = dt_T5.Rows(i + 4)(3)
                        y6 = dt_T5.Rows(i + 5)(3)
                        y7 = dt_T5.Rows(i + 6)(3)
                        y8 = dt_T5.Rows(i + 7)(3)
                        y9 = dt_T5.Rows(i + 8)(3)
                        y10 = dt_T5.Rows(i + 9)(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then

                            f_start_position = i
                            f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                            End If

                            Exit For
                        End If

                    Next

                End If

            End If

            If CheckBox_WAIVER_T5.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T5.Text)

                ' The waiver threshold is measured from row 0 of column 3, so it depends only on
                ' channel B's own readings.
                For i = x_min - 1 To x_max

                    y1 = dt_T5.Rows(i + 0)(3)

                    If y1 - dt_T5.Rows(0)(3) >= waiver Then
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T5.Rows(i).Item(1))

                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T5.Rows(i - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T5.Rows(i).Item(3))

                        End If

                        Exit For
                    End If

                Next
            End If

            ' After channel A ran in this call, this box holds A's start. B's window then begins
            ' on A's start row, while its baseline is read from column 3 of the row before.
            If TextBox_Xmin_T5.Text <> "" Then
                f_start_position = Double.Parse(TextBox_Xmin_T5.Text)
                f_start_time = Double.Parse(dt_T5.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position).Item(3))

                End If
            End If
            '//////////////////////////////////////// INCREMENTAL METHOD /////////////////////////////////////////////

            If CheckBox_INCREMENTAL_T5.Checked = True Then

                steady_state = Double.Parse(TextBox_STEADY_STATE_T5.Text)

                ' The B end scan compares column 3 readings with B's baseline. Its result is
                ' likewise replaced below when TextBox_Xmax_T5 is filled.
                For i = f_start_position To x_max - 1

                    y1 = Double.Parse(dt_T5.Rows(i)(3))
                    f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                        Exit For
                    End If

                Next

            End If

            '///////////////////////////////////////// WAIVER METHOD /////////////////////////////////////////////////
            If CheckBox_WAIVER_T5.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T5.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T5.Text)

                For i = f_start_position To x_max - 1

                    y1 = Double.Parse(dt_T5.Rows(i)(3)) - f_start_value
                    f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If

                Next

            End If


            ' After channel A ran, this box holds A's end, so both channels share one window and
            ' report the same Tburn.
            If TextBox_Xmax_T5.Text <> "" Then
                f_end_position = Double.Parse(TextBox_Xmax_T5.Text)
                f_end_time = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' Same window guarantee and unconditional exit as for channel A.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then

                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR") = vbOK Then

                    ' When B stops here after A completed, A's points, labels, axis settings and
                    ' dt_T5_SUMMARY rows stay as A left them.
                    Exit Sub
                End If
            End If


            fmax_value = -1000000000
            ' The peak is the highest column 3 reading above B's baseline, and the earliest row
            ' wins ties.
            For i = f_start_position To f_end_position
                If Double.Parse(dt_T5.Rows(i)(3)) - f_start_value > fmax_value Then

                    fmax_value = Double.Parse(dt_T5.Rows(i)(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                End If

            Next

            favg = 0
            For i = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T5.Rows(i)(3)) - f_start_value)

            Next

            favg = favg / (f_end_position - f_start_position + 1)

            ito = 0
            For i = f_start_position To f_end_position - 1
                ' The trapezoid impulse runs over column 3, with time gaps from column 1 shared
                ' with channel A.
                ito = ito + (((Double.Parse(dt_T5.Rows(i)(3)) - f_start_value) + (Double.Parse(dt_T5.Rows(i + 1)(3)) - f_start_value)) / 2) * (Double.Parse((dt_T5.Rows(i + 1).Item(1))) - Double.Parse((dt_T5.Rows(i).Item(1))))
            Next

            If TextBox_MGR_T5.Text <> "" Then
                mgr = CDbl(TextBox_MGR_T5.Text)

            Else
                If f_start_position >= 1 Then
                    ' B's propellant mass is measured from its own column, so A and B can report
                    ' different masses for the same window.
                    mgr_start = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T5.Rows(f_start_position).Item(3))

                End If

                If f_end_position + 0 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 0).Item(3))
                End If

                If f_end_position + 1 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 1).Item(3))
                End If

                If f_end_position + 2 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 2).Item(3))
                End If

                If f_end_position + 3 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 3).Item(3))
                End If

                If f_end_position + 4 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 4).Item(3))
                End If

                If f_end_position + 5 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 5).Item(3))
                End If

                If f_end_position + 10 <= dt_T5.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T5.Rows(f_end_position + 10).Item(3))
                End If

                ' Same gram conversion as for channel A.
                mgr = (mgr_start - mgr_end) / 0.00980665

            End If

            ' B's Isp uses B's ito and mass and overwrites the isp value A left.
            isp = ito / (mgr * 0.00980665002864)

            ' 0.00980665002864 Kg * (9,80665 m/s2) / 1000 gr
            If (0 < ito And ito <= 0.3125) Then
                ' The class bands are the same as channel A's. With both channels checked, B's
                ' class and level replace A's.
                motor_class = "1/8A"
                motor_level = "Micro"
            End If
            If (0.3125 < ito And ito <= 0.625) Then
                motor_class = "1/4A"
                motor_level = "Low Power"
            End If
            If (0.625 < ito And ito <= 1.25) Then
                motor_class = "1/2A"
                motor_level = "Low Power"
            End If
            If (1.25 < ito And ito <= 2.5) Then
                motor_class = "A"
                motor_level = "Low Power"
            End If
            If (2.5 < ito And ito <= 5) Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If (5 < ito And ito <= 10) Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If (10 < ito And ito <= 20) Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            If (20 < ito And ito <= 40) Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If (40 < ito And ito <= 80) Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If (80 < ito And ito <= 160) Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If (160 < ito And ito <= 320) Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If (320 < ito And ito <= 640) Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If (640 < ito And ito <= 1280) Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If (1280 < ito And ito <= 2560) Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If (2560 < ito And ito <= 5120) Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If (5120 < ito And ito <= 10240) Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If (10240 < ito And ito <= 20480) Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If (20480 < ito And ito <= 40960) Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' B writes the same window back, which equals A's when A ran first.
            TextBox_Xmin_T5.Text = f_start_position.ToString
            TextBox_Xmax_T5.Text = f_end_position.ToString
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' Every label A set is rewritten here, so with both channels checked only B's
            ' statistics remain on screen.
            Label_Fmax_T5.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T5.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T5.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T5.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T5.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T5.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T5.Text = "Mgr=" & mgr.ToString & " gr"
            Label_CLASS_T5.Text = "CLASS " & motor_class
            Label_M_LEVEL_T5.Text = motor_level

            Label_Fmax_T5.Visible = True
            Label_TFmax_T5.Visible = True
            Label_Favg_T5.Visible = True
            Label_Tburn_T5.Visible = True
            Label_Isp_T5.Visible = True
            Label_Ito_T5.Visible = True
            Label_Mgr_T5.Visible = True
            Label_CLASS_T5.Visible = True
            Label_M_LEVEL_T5.Visible = True

            Label_Fmax_T5_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T5_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T5_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T5_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T5_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T5_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"

            Label_Fmax_T5_SUMMARY.Visible = True
            Label_Favg_T5_SUMMARY.Visible = True
            Label_Ito_T5_SUMMARY.Visible = True
            Label_Isp_T5_SUMMARY.Visible = True
            Label_Tburn_T5_SUMMARY.Visible = True
            Label_Mgr_T5_SUMMARY.Visible = True

            If TextBox_Ymin_T5.Text <> "" Then

                T5_y_min_abs = TextBox_Ymin_T5.Text

            Else
                ' As for A, an empty Ymin puts the axis minimum at 0.
                T5_y_min_abs = 0
            End If

            If TextBox_Ymax_T5.Text <> "" Then

                T5_y_max_abs = TextBox_Ymax_T5.Text
            Else


                T5_y_max_abs = fmax_value + 1


                T5_y_max_abs = T5_y_max_abs + (T5_y_max_abs * 0.05)
            End If

            If T5_y_min_abs > T5_y_max_abs Then
                temp = T5_y_max_abs
                T5_y_max_abs = T5_y_min_abs
                T5_y_min_abs = temp
            End If

            Chart_T5.Series("T5_CHB").Points.Clear()

            ' B resets the Y range of the shared chart area, so A's points stay drawn but against
            ' B's limits.
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum = Math.Round(T5_y_min_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = Math.Round(T5_y_max_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.LabelStyle.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserSelectionEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All

            Chart_T5.ChartAreas("ChartArea_T5").Visible = True


            ' A's rows in dt_T5_SUMMARY are discarded here, after the summary checkbox was already
            ' toggled for them.
            dt_T5_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then

                    x = Double.Parse(dt_T5.Rows(f_start_position - i)(1)) - f_start_time
                    y = Double.Parse(dt_T5.Rows(f_start_position - i)(3)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHB").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHB").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                Else

                    x = -i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHB").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHB").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                End If
            Next


            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            ' When A also ran, START now holds four points. Both pairs sit at x = 0 because the
            ' shared start row is also the time origin.
            Chart_T5.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("START").Points.AddXY(x, y)

            For i = f_start_position To f_end_position
                x = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                y = (Double.Parse(dt_T5.Rows(i)(3)) - f_start_value)
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T5.Series("T5_CHB").Points.AddXY(x, y)
                Chart_T5.Series("T5_CHB").ToolTip = "#VALX : #VALY"
                dt_T5_SUMMARY.Rows.Add(x, y)
            Next


            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            ' END likewise gets a second pair at the same burn time when A ran first.
            Chart_T5.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            For i = 1 To 15


                If f_end_position + i <= dt_T5.Rows.Count - 1 Then
                    x = Double.Parse(dt_T5.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = (Double.Parse(dt_T5.Rows(f_end_position + i)(3)) - f_start_value)

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T5.Series("T5_CHB").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHB").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)
                Else

                    ' Past the last row, placed points use the spacing between the start row and
                    ' the next, as in channel A.
                    x = Double.Parse(dt_T5.Rows((f_end_position)).Item(1)) - f_start_time + (i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1))))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHB").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHB").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)


                End If
            Next


            ' This toggle comes after B's rows have replaced A's in dt_T5_SUMMARY.
            CheckBox_T5_SUMMARY.Checked = False
            CheckBox_T5_SUMMARY.Checked = True

        End If

        '################################################ CHC ##################################################
        '#######################################################################################################
        If (CheckBox_CHC_T5.Checked = True) Then

            ' Channel C has no start or end detection. The window comes from TextBox_Xmin_T5 and
            ' TextBox_Xmax_T5, which the A or B block fills when it runs first, or from positions
            ' left by an earlier run. Column 4 values are used raw, with no baseline subtracted.
            x_min = 1
            x_max = dt_T5.Rows.Count - 1


            ' With Xmin empty, f_start_position, f_start_time and f_start_value keep whatever the
            ' last assignment left, possibly from the A or B block just run.
            If TextBox_Xmin_T5.Text <> "" Then
                f_start_position = Double.Parse(TextBox_Xmin_T5.Text)
                f_start_time = Double.Parse(dt_T5.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position).Item(4))

                End If
            End If

            ' Likewise, an empty Xmax leaves f_end_position and f_end_time as last assigned.
            If TextBox_Xmax_T5.Text <> "" Then
                f_end_position = Double.Parse(TextBox_Xmax_T5.Text)
                f_end_time = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time

            End If
            ' With C alone checked and both boxes empty, this check can pass only on values left
            ' from an earlier assignment. Otherwise the method stops here.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then

                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR") = vbOK Then

                    Exit Sub
                End If
            End If


            fmax_value = -1000000000
            For i = f_start_position To f_end_position
                ' No baseline is subtracted, so a constant offset in column 4 shifts CHCmax and
                ' CHCavg by the same amount.
                If Double.Parse(dt_T5.Rows(i)(4)) > fmax_value Then

                    fmax_value = Double.Parse(dt_T5.Rows(i)(4))
                    fmax_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                End If

            Next

            ' The average is the plain mean of the raw window readings.
            favg = 0
            For i = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T5.Rows(i)(4)))

            Next

            ' Example: readings 10, 12 and 14 over a three-row window give 36 / 3 = 12.
            favg = favg / (f_end_position - f_start_position + 1)


            ' Only these three values are computed for C. Tburn, Isp, Ito, Mgr and the class are
            ' not recalculated.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The C labels carry no unit.
            Label_Fmax_T5.Text = "CHCmax=" & fmax_value.ToString
            Label_TFmax_T5.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Favg_T5.Text = "CHCavg=" & favg.ToString

            ' Only these three labels are set. Labels such as Tburn, Isp, Mgr, CLASS and the level
            ' keep the text and visibility they had, for example values from an A or B block in
            ' this call.
            Label_Fmax_T5.Visible = True
            Label_TFmax_T5.Visible = True
            Label_Favg_T5.Visible = True

            ' Channel C reuses the Ito and Tburn summary labels for the time of the maximum and
            ' for the average.
            Label_Fmax_T5_SUMMARY.Text = "CHCmax=" & fmax_value.ToString
            ' Label_Favg_T5_SUMMARY, Label_Isp_T5_SUMMARY and Label_Mgr_T5_SUMMARY are not touched
            ' here. With A or B also checked, they still show that channel's values beside C's.
            Label_Ito_T5_SUMMARY.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T5_SUMMARY.Text = "CHCavg=" & favg.ToString

            Label_Fmax_T5_SUMMARY.Visible = True
            Label_Ito_T5_SUMMARY.Visible = True
            Label_Tburn_T5_SUMMARY.Visible = True
            ' With Ymin empty, T5_y_min_abs keeps the value left by an earlier channel or run.
            ' This block never sets AxisY.Minimum; it only reads it back at the end.
            If TextBox_Ymin_T5.Text <> "" Then

                T5_y_min_abs = TextBox_Ymin_T5.Text

            End If

            If TextBox_Ymax_T5.Text <> "" Then

                T5_y_max_abs = TextBox_Ymax_T5.Text
            Else


                ' Example: a raw maximum of 35.2 gives (35.2 + 1) * 1.05 = 38.01.
                T5_y_max_abs = fmax_value + 1


                T5_y_max_abs = T5_y_max_abs + (T5_y_max_abs * 0.05)
            End If

            ' The swap can also act on a carried-over minimum. Example: a leftover minimum of 40
            ' and a computed maximum of 38.01 leave T5_y_min_abs at 38.01 and T5_y_max_abs at 40.
            If T5_y_min_abs > T5_y_max_abs Then
                temp = T5_y_max_abs
                T5_y_max_abs = T5_y_min_abs
                T5_y_min_abs = temp
            End If

            ' Only C's series is emptied. A's or B's points from this call stay on the chart,
            ' drawn against the Y maximum set next.
            Chart_T5.Series("T5_CHC").Points.Clear()
            ' Only the maximum is set here, so the minimum remains whatever the axis already had.
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = Math.Round(T5_y_max_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.LabelStyle.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserSelectionEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All

            Chart_T5.ChartAreas("ChartArea_T5").Visible = True


            ' The A or B rows are discarded, so after this block the summary table holds only raw
            ' column 4 points.
            dt_T5_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then

                    ' Rows before the start give negative times, as in the other channels, with
                    ' raw column 4 values.
                    x = Double.Parse(dt_T5.Rows(f_start_position - i)(1)) - f_start_time
                    y = Double.Parse(dt_T5.Rows(f_start_position - i)(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHC").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHC").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                Else

                    ' The spacing comes from the start row and the next row, which exists because
                    ' the window check passed.
                    x = -i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1)))
                    ' Points placed before row 0 repeat the start row's value instead of 0,
                    ' because this channel is not baseline-relative.
                    y = Double.Parse(dt_T5.Rows((f_start_position) - 0)(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHC").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHC").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                End If
            Next


            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            ' START gains another pair at x = 0, using the lower and upper limits of the C block.
            Chart_T5.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("START").Points.AddXY(x, y)

            ' The window curve uses raw column 4 readings, unlike the baseline-relative A and B
            ' curves.
            For i = f_start_position To f_end_position
                x = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                y = (Double.Parse(dt_T5.Rows(i)(4)))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T5.Series("T5_CHC").Points.AddXY(x, y)
                Chart_T5.Series("T5_CHC").ToolTip = "#VALX : #VALY"
                dt_T5_SUMMARY.Rows.Add(x, y)
            Next


            ' END gets another pair at the shared end time.
            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            For i = 1 To 15


                If f_end_position + i <= dt_T5.Rows.Count - 1 Then
                    x = Double.Parse(dt_T5.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = (Double.Parse(dt_T5.Rows(f_end_position + i)(4)))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T5.Series("T5_CHC").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHC").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)
                Else

                    ' Placed points after the last row use the start-row spacing, as in the other
                    ' channels.
                    x = Double.Parse(dt_T5.Rows((f_end_position)).Item(1)) - f_start_time + (i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1))))
                    ' Past the last row, points repeat the end row's value.
                    y = Double.Parse(dt_T5.Rows((f_end_position) + 0)(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHC").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHC").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)


                End If
            Next

            ' This toggle follows the refill of dt_T5_SUMMARY with C's raw rows.
            CheckBox_T5_SUMMARY.Checked = False
            CheckBox_T5_SUMMARY.Checked = True

            ' Resyncs T5_y_min_abs to the axis minimum actually in use, so a following channel
            ' with an empty Ymin box starts from it.
            T5_y_min_abs = Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum

        End If

        '################################################ CHT ##################################################
        '#######################################################################################################


        If (CheckBox_CHT_T5.Checked = True) Then

            ' Channel T repeats the channel C steps on column 5, shown with unit C, and also has
            ' no detection of its own.
            x_min = 1
            x_max = dt_T5.Rows.Count - 1


            ' Column 5 replaces column 4, and the window comes from the boxes or from the last
            ' assignment, exactly as for C.
            If TextBox_Xmin_T5.Text <> "" Then
                f_start_position = Double.Parse(TextBox_Xmin_T5.Text)
                f_start_time = Double.Parse(dt_T5.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T5.Rows(f_start_position).Item(5))

                End If
            End If

            If TextBox_Xmax_T5.Text <> "" Then
                f_end_position = Double.Parse(TextBox_Xmax_T5.Text)
                f_end_time = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time

            End If
            ' Same window guarantee and unconditional exit as for channel A.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then

                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERROR") = vbOK Then

                    Exit Sub
                End If
            End If


            fmax_value = -1000000000
            For i = f_start_position To f_end_position
                ' This is the raw column 5 maximum, with no baseline subtracted and the earliest
                ' row winning ties.
                If Double.Parse(dt_T5.Rows(i)(5)) > fmax_value Then

                    fmax_value = Double.Parse(dt_T5.Rows(i)(5))
                    fmax_time = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time
                End If

            Next

            favg = 0
            For i = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T5.Rows(i)(5)))

            Next

            ' Example: readings of 20, 22 and 24 C over three rows average 22 C.
            favg = favg / (f_end_position - f_start_position + 1)


            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' These overwrite the C labels when C also ran, so with both checked only the T values
            ' remain in the main labels.
            Label_Fmax_T5.Text = "Tmax=" & fmax_value.ToString & " C"
            Label_TFmax_T5.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Favg_T5.Text = "Tavg=" & favg.ToString & " C"

            Label_Fmax_T5.Visible = True
            Label_TFmax_T5.Visible = True
            Label_Favg_T5.Visible = True

            ' Like C, T writes its time of maximum and its average into the Ito and Tburn summary
            ' labels.
            Label_Fmax_T5_SUMMARY.Text = "Tmax=" & fmax_value.ToString & " C"
            Label_Ito_T5_SUMMARY.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T5_SUMMARY.Text = "Tavg=" & favg.ToString & " C"

            Label_Fmax_T5_SUMMARY.Visible = True
            Label_Ito_T5_SUMMARY.Visible = True
            Label_Tburn_T5_SUMMARY.Visible = True
            ' With Ymin empty, the minimum is the value C resynced from the axis, or whatever was
            ' left before.
            If TextBox_Ymin_T5.Text <> "" Then

                T5_y_min_abs = TextBox_Ymin_T5.Text

            End If

            If TextBox_Ymax_T5.Text <> "" Then

                T5_y_max_abs = TextBox_Ymax_T5.Text
            Else


                ' The automatic maximum follows T's raw peak. Example: 120 C gives (120 + 1) *
                ' 1.05 = 127.05.
                T5_y_max_abs = fmax_value + 1


                T5_y_max_abs = T5_y_max_abs + (T5_y_max_abs * 0.05)
            End If

            If T5_y_min_abs > T5_y_max_abs Then
                temp = T5_y_max_abs
                T5_y_max_abs = T5_y_min_abs
                T5_y_min_abs = temp
            End If

            Chart_T5.Series("T5_CHT").Points.Clear()
            ' As in C, only the maximum is set here. When T runs after other channels, the top of
            ' the shared chart therefore follows T's range.
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = Math.Round(T5_y_max_abs, 2)
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisY.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.LabelStyle.Enabled = True

            Chart_T5.ChartAreas("ChartArea_T5").AxisX.IntervalAutoMode = IntervalAutoMode.FixedCount
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").CursorX.IsUserSelectionEnabled = True
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T5.ChartAreas("ChartArea_T5").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All

            Chart_T5.ChartAreas("ChartArea_T5").Visible = True


            ' With all four channels checked, only T's rows remain in dt_T5_SUMMARY after this
            ' clear.
            dt_T5_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then

                    x = Double.Parse(dt_T5.Rows(f_start_position - i)(1)) - f_start_time
                    y = Double.Parse(dt_T5.Rows(f_start_position - i)(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHT").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHT").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                Else

                    x = -i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1)))
                    ' Placed points before row 0 repeat the start row's column 5 value, as C does
                    ' with column 4.
                    y = Double.Parse(dt_T5.Rows((f_start_position) - 0)(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHT").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHT").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)

                End If
            Next


            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            ' START gains one more pair at x = 0.
            Chart_T5.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_start_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("START").Points.AddXY(x, y)

            For i = f_start_position To f_end_position
                x = Double.Parse(dt_T5.Rows(i).Item(1)) - f_start_time

                y = (Double.Parse(dt_T5.Rows(i)(5)))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T5.Series("T5_CHT").Points.AddXY(x, y)
                Chart_T5.Series("T5_CHT").ToolTip = "#VALX : #VALY"
                dt_T5_SUMMARY.Rows.Add(x, y)
            Next


            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_min_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T5.Rows(f_end_position).Item(1)) - f_start_time
            y = T5_y_max_abs

            x = Math.Round(x, 3)
            y = Math.Round(y, 3)

            Chart_T5.Series("END").Points.AddXY(x, y)

            For i = 1 To 15


                If f_end_position + i <= dt_T5.Rows.Count - 1 Then
                    x = Double.Parse(dt_T5.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = (Double.Parse(dt_T5.Rows(f_end_position + i)(5)))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T5.Series("T5_CHT").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHT").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)
                Else

                    x = Double.Parse(dt_T5.Rows((f_end_position)).Item(1)) - f_start_time + (i * (Double.Parse(dt_T5.Rows((f_start_position) + 1)(1)) - Double.Parse(dt_T5.Rows((f_start_position) + 0)(1))))
                    ' Past the last row, points repeat the end row's column 5 value.
                    y = Double.Parse(dt_T5.Rows((f_end_position) + 0)(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T5.Series("T5_CHT").Points.AddXY(x, y)
                    Chart_T5.Series("T5_CHT").ToolTip = "#VALX : #VALY"
                    dt_T5_SUMMARY.Rows.Add(x, y)


                End If
            Next

            ' When T is checked, this is the last toggle of the call, so it follows the final
            ' contents of dt_T5_SUMMARY.
            CheckBox_T5_SUMMARY.Checked = False
            CheckBox_T5_SUMMARY.Checked = True

            ' Same resync of T5_y_min_abs as for channel C.
            T5_y_min_abs = Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum


        End If



    End Sub
End Class
