Imports System.IO.Ports
Imports System.Data.SqlClient
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Analyses the recorded run in dt_T7 for each ticked channel in turn. Column 1 holds the time
    ''' in seconds, and columns 2 to 5 hold CHA, CHB, CHC and CHT. For CHA and CHB it finds the burn
    ''' window, works out peak and average force, total impulse, propellant mass, Isp and motor
    ''' class, and plots the window with 15 samples on either side. All channels share the same
    ''' result variables, labels and dt_T7_SUMMARY, so when several are ticked only the last one
    ''' processed remains in the summary.
    ''' </summary>
    Public Sub PlotOffLine_T7()
        '''''''''''''''''''''T7 initialization'''''''''''''''''''''''''''''''''''
        Chart_T7.ChartAreas("ChartArea_T7").Visible = False
        HideLabels_T7()
        ' All four channel series are emptied up front, so a channel that is unticked on this
        ' press no longer shows the curve it drew on an earlier press. Each block below refills
        ' only its own series.
        Chart_T7.Series("T7_CHA").Points.Clear()
        Chart_T7.Series("T7_CHB").Points.Clear()
        Chart_T7.Series("T7_CHC").Points.Clear()
        Chart_T7.Series("T7_CHT").Points.Clear()

        ' Only the points of the T7_SUMMARY series in Chart_SUMMARY are cleared here. This method
        ' adds nothing to that series itself; each block instead refills dt_T7_SUMMARY and toggles
        ' CheckBox_T7_SUMMARY.
        Chart_SUMMARY.Series("T7_SUMMARY").Points.Clear()
        ' The summary labels are hidden before any work, so an early Exit Sub leaves no figures
        ' from a previous run showing.
        Label_Fmax_T7_SUMMARY.Visible = False
        Label_Favg_T7_SUMMARY.Visible = False
        Label_Ito_T7_SUMMARY.Visible = False
        Label_Isp_T7_SUMMARY.Visible = False
        Label_Tburn_T7_SUMMARY.Visible = False
        Label_Mgr_T7_SUMMARY.Visible = False
        ' START and END are cleared once per call, not once per block. Each block that reaches its
        ' plotting step therefore adds another two-point pair to each marker series, so with CHA
        ' and CHB both ticked and both plotted, START holds four points.
        Chart_T7.Series("START").Points.Clear()
        Chart_T7.Series("END").Points.Clear()

        ' Each channel has its own If block, and the blocks run in the fixed order CHA, CHB, CHC,
        ' CHT. They share the position, time, baseline and result fields, so a later block starts
        ' from whatever an earlier one left. With no box ticked, the method ends after the
        ' clearing above and the chart area stays hidden.
        If CheckBox_CHA_T7.Checked = True Then

            ' x_min is 1 so that the searches below, which start at x_min - 1, begin at row 0.
            ' x_max is the last row index. With an empty table it is -1, every search loop is
            ' skipped, and the start and end positions keep their values from before.
            x_min = 1
            x_max = dt_T7.Rows.Count - 1

            ' Start detection finds the first row that begins a run of N strictly rising readings,
            ' N being the number typed in TextBox_INCREMENTS_T7, from 2 to 10. The text is
            ' compared as a number, so non-numeric text throws. A number outside 2 to 10 runs no
            ' search and leaves f_start_position as it was.
            If CheckBox_INCREMENTAL_T7.Checked = True Then
                ' The text is converted to a number before the comparison, so "2" and "2.0" both
                ' select this block. Each count has a separate If rather than ElseIf, but at most
                ' one can match because the box holds a single number.
                If TextBox_INCREMENTS_T7.Text = 2 Then
                    ' The upper bound keeps ix_ALL + 1 inside the table, so the last row x_max
                    ' never closes a run.
                    For ix_ALL As Integer = x_min - 1 To x_max - 2
                        ' Column 2 holds channel A. The loop index is a row position in dt_T7 as
                        ' loaded, not a time; times come from column 1 only when the start is
                        ' fixed below.
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        ' The comparison is strict, so equal readings do not count as rising.
                        ' Readings 4, 4, 5 in rows 0 to 2 give a match at row 1, not row 0, and
                        ' the baseline then comes from row 0.
                        If (y1 < y2) Then
                            ' f_start_value is the baseline subtracted from every later reading.
                            ' It is the sample just before the rising run, or the run's own first
                            ' sample when the run begins at row 0.
                            f_start_position = ix_ALL
                            ' f_start_time becomes the time origin. Every x value later plotted or
                            ' written for this channel is a row time minus this value, so the
                            ' start row sits at x = 0.
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            ' Leaving at the first match means the earliest rising run in the
                            ' recording wins, even if a larger or longer rise follows later in the
                            ' file.
                            Exit For
                        End If
                    Next
                End If

                ' For three increments the last candidate is x_max - 3, so the run's top sample is
                ' at most row x_max - 1. With 100 rows (x_max = 99), the loop tries rows 0 to 96
                ' and reads up to row 98.
                If TextBox_INCREMENTS_T7.Text = 3 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 3
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        ' For readings 3, 5, 4, 6, 7 in rows 0 to 4, candidates 0 and 1 fail on
                        ' the drop from 5 to 4. The run of three is found at row 2 (4, 6, 7), and
                        ' f_start_value is taken from row 1, which reads 5.
                        If (y1 < y2 And y2 < y3) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' Four increments need rows ix_ALL to ix_ALL + 3, so the loop stops at x_max - 4.
                ' A table with fewer than five rows gives an empty loop, and no start is found by
                ' this block.
                If TextBox_INCREMENTS_T7.Text = 4 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 4
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        ' With readings 2, 1, 2, 3, 4, 5, the first run of four begins at row 1,
                        ' whose reading 1 is the lowest point before the rise. The baseline then
                        ' comes from row 0, which reads 2, one unit above the start reading.
                        If (y1 < y2 And y2 < y3 And y3 < y4) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' Five increments need five consecutive readings, each higher than the last. A
                ' single equal or lower reading inside those five moves the search on to the next
                ' candidate row.
                If TextBox_INCREMENTS_T7.Text = 5 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 5
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        ' The run's first sample becomes the start row, not its last. The start
                        ' time therefore marks where the rise began rather than where it was
                        ' confirmed.
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' Six increments: the loop's last candidate is x_max - 6, so the table needs at
                ' least seven rows before any candidate is tried.
                If TextBox_INCREMENTS_T7.Text = 6 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 6
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        y6 = dt_T7.Rows(ix_ALL + 5)(2)
                        ' For readings 1, 2, 3, 4, 5, 6 starting at row 0, the start is row 0, and
                        ' because there is no earlier row, its own reading 1 becomes the baseline.
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' Seven increments. As with the smaller counts, a match only moves the start; the
                ' end is searched for separately further down, beginning from the row chosen here.
                If TextBox_INCREMENTS_T7.Text = 7 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 7
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        y6 = dt_T7.Rows(ix_ALL + 5)(2)
                        y7 = dt_T7.Rows(ix_ALL + 6)(2)
                        ' If row 4 reads no higher than row 3, every candidate from 0 to 3 fails
                        ' because its seven samples include that pair, and row 4 is the earliest
                        ' possible start.
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' Eight increments need at least nine rows in the table before any candidate is
                ' tried.
                If TextBox_INCREMENTS_T7.Text = 8 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 8
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        y6 = dt_T7.Rows(ix_ALL + 5)(2)
                        y7 = dt_T7.Rows(ix_ALL + 6)(2)
                        y8 = dt_T7.Rows(ix_ALL + 7)(2)
                        ' Only y1 to y8 take part in this test. y9 and y10 keep whatever an
                        ' earlier search stored in them, but they are not read here.
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' Nine increments; each candidate reads nine rows, so the work grows with both the
                ' count and the table length.
                If TextBox_INCREMENTS_T7.Text = 9 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 9
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        y6 = dt_T7.Rows(ix_ALL + 5)(2)
                        y7 = dt_T7.Rows(ix_ALL + 6)(2)
                        y8 = dt_T7.Rows(ix_ALL + 7)(2)
                        y9 = dt_T7.Rows(ix_ALL + 8)(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' With ten increments, the loop bound x_max - 10 means no row within ten samples
                ' of the end can start a run.
                If TextBox_INCREMENTS_T7.Text = 10 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 10
                        y1 = dt_T7.Rows(ix_ALL + 0)(2)
                        y2 = dt_T7.Rows(ix_ALL + 1)(2)
                        y3 = dt_T7.Rows(ix_ALL + 2)(2)
                        y4 = dt_T7.Rows(ix_ALL + 3)(2)
                        y5 = dt_T7.Rows(ix_ALL + 4)(2)
                        y6 = dt_T7.Rows(ix_ALL + 5)(2)
                        y7 = dt_T7.Rows(ix_ALL + 6)(2)
                        y8 = dt_T7.Rows(ix_ALL + 7)(2)
                        y9 = dt_T7.Rows(ix_ALL + 8)(2)
                        y10 = dt_T7.Rows(ix_ALL + 9)(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(2))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(2))

                            End If

                            Exit For
                        End If
                    Next

                End If

            End If
            ' This runs after the incremental search, so when both check boxes are ticked the
            ' threshold result replaces the incremental one. The start is the first row whose
            ' reading exceeds the row-0 reading by at least waiver.
            If CheckBox_WAIVER_T7.Checked = True Then
                ' Double.Parse follows the current culture's decimal separator, and empty text
                ' throws.
                waiver = Double.Parse(TextBox_WAIVER_T7.Text)
                ' The loop visits every row, including the last, since it reads only row ix_a. If
                ' no reading rises by waiver above row 0, the start fields keep their previous
                ' values. A waiver of zero or less matches row 0 at once, because its own
                ' difference is 0.
                For ix_a As Integer = x_min - 1 To x_max
                    y1 = dt_T7.Rows(ix_a + 0)(2)

                    ' The threshold is measured against the row-0 reading, not against the
                    ' neighbouring sample.
                    If y1 - dt_T7.Rows(0)(2) >= waiver Then
                        ' Example: row 0 reads 0.2 and waiver is 0.5, so the first row reading 0.7
                        ' or more becomes the start, and the reading of the row before it becomes
                        ' the baseline.
                        f_start_position = ix_a

                        f_start_time = Double.Parse(dt_T7.Rows(ix_a)(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T7.Rows(ix_a - 1)(2))

                        Else

                            f_start_value = Double.Parse(dt_T7.Rows(ix_a)(2))

                        End If

                        Exit For

                    End If

                Next
            End If

            ' This is checked after both detectors, so a typed start row overrides whatever they
            ' found. CInt rounds halves to even, so "2.5" gives row 2 and "3.5" gives row 4. A row
            ' past the end of dt_T7 makes the Rows lookup below throw.
            If TextBox_Xmin_T7.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T7.Text))


                ' A negative typed row also fails at this lookup, before any chart work is done.
                f_start_time = Double.Parse(dt_T7.Rows(f_start_position)(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position - 1)(2))

                Else

                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position)(2))

                End If

            End If

            If CheckBox_INCREMENTAL_T7.Checked = True Then
                ' steady_state is read in seconds, the same unit as column 1.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T7.Text)
                ' The burn ends at the first row, from the start onward, whose reading has fallen
                ' back to the baseline f_start_value once more than steady_state seconds have
                ' passed since the start. steady_state thus works as a minimum burn time, so a dip
                ' early in the burn is not taken as the end. If no row qualifies, f_end_position
                ' keeps the value it had before.
                For ix_z As Integer = f_start_position To x_max - 1
                    ' The end search reads each cell through Double.Parse, so a value in column 2
                    ' that does not parse stops the method here.
                    y1 = Double.Parse(dt_T7.Rows(ix_z)(2))

                    f_end_time = Double.Parse(dt_T7.Rows(ix_z)(1)) - f_start_time

                    ' The <= means a reading exactly at the baseline ends the burn. Example: start
                    ' time 1.00 s and steady_state 0.25; a return to baseline at 1.20 s is skipped
                    ' because 0.20 is not more than 0.25, and one at 1.30 s is taken.
                    If y1 <= f_start_value And f_end_time > steady_state Then


                        ' The search begins at the start row itself. That row cannot qualify
                        ' unless steady_state is negative, because its elapsed time is 0.
                        f_end_position = ix_z


                        ' f_end_time is the elapsed time from the start row to the chosen end row,
                        ' and it later becomes tburn.
                        f_end_time = Double.Parse(dt_T7.Rows(ix_z)(1)) - f_start_time

                        Exit For
                    End If

                Next
            End If

            ' The waiver and steady-state boxes are parsed again here, so both must hold numbers
            ' even when the incremental box is ticked instead.
            If CheckBox_WAIVER_T7.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T7.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T7.Text)
                ' This works like the incremental end search but measures height above the
                ' baseline. The end is the first row within waiver of f_start_value once more than
                ' steady_state seconds have passed. It runs later, so its result replaces the
                ' incremental one when both are ticked.
                For ix_zz As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T7.Rows(ix_zz)(2)) - f_start_value

                    f_end_time = Double.Parse(dt_T7.Rows(ix_zz)(1)) - f_start_time

                    ' Example: baseline 2.0 and waiver 0.5. A reading of 2.4 sits 0.4 above the
                    ' baseline and ends the burn once steady_state has passed, whereas 2.6 does
                    ' not.
                    If y1 <= waiver And f_end_time > steady_state Then


                        f_end_position = ix_zz


                        f_end_time = Double.Parse(dt_T7.Rows(ix_zz)(1)) - f_start_time

                        Exit For
                    End If

                Next
            End If

            If TextBox_Xmax_T7.Text <> "" Then
                ' A typed end row overrides both detectors. f_end_time is then measured from the
                ' start time fixed above.
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T7.Text))


                ' A negative typed end row fails at this lookup in the same way as one past the
                ' end.
                f_end_time = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            End If

            ' This also keeps the divisions by (f_end_position - f_start_position + 1) below from
            ' being zero or negative. A MsgBox with only an OK button always returns Ok, so this
            ' always leaves the whole method and no later channel is processed.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' This exit comes before the chart area is shown again, so the area hidden at the
                ' top stays hidden. The bounds boxes are not updated and no labels are filled for
                ' this channel.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' Starts far below any real reading, so the first sample in the window always replaces
            ' it.
            fmax_value = -1000000000
            ' Both ends are included. fmax_time is measured from the start row, so a peak at the
            ' start row itself gives 0.
            For ix_a As Integer = f_start_position To f_end_position


                ' The strict > keeps the earliest sample when several share the peak. Force is
                ' taken relative to f_start_value, and fmax_time relative to f_start_time.
                If Double.Parse(dt_T7.Rows(ix_a)(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T7.Rows(ix_a)(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T7.Rows(ix_a)(1)) - f_start_time
                End If

            Next
            ' favg averages the baseline-relative readings over every row from start to end,
            ' counting both ends; start 10 and end 19 give ten rows. Each sample counts equally
            ' whatever its spacing, unlike the time-weighted ito below.
            favg = 0
            For ix_a As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T7.Rows(ix_a)(2)) - f_start_value

            Next
            ' The guard above ensures the end row is after the start row, so the divisor is at
            ' least 2.
            favg = favg / (f_end_position - f_start_position + 1)
            ' ito starts from zero in each block, so impulse from a channel processed earlier in
            ' this call is not added in.
            ito = 0
            For ix_a As Integer = f_start_position To f_end_position - 1

                ' This is the trapezoid rule, using each pair's own timestamps so uneven sample
                ' spacing is handled. Readings of 10 N and 12 N taken 0.01 s apart add 0.11 N·s.
                ' The loop stops at f_end_position - 1 because each step also reads row ix_a + 1.
                ito = ito + (((Double.Parse(dt_T7.Rows(ix_a)(2)) - f_start_value + Double.Parse(dt_T7.Rows(ix_a + 1)(2)) - f_start_value) / 2) * ((Double.Parse(dt_T7.Rows(ix_a + 1)(1))) - (Double.Parse(dt_T7.Rows(ix_a)(1)))))
            Next
            ' CDbl follows the current culture like Double.Parse and throws on non-numeric text.
            If TextBox_MGR_T7.Text <> "" Then
                ' A typed mass is taken as grams and replaces the estimate from the readings.
                mgr = CDbl(TextBox_MGR_T7.Text)
            Else
                ' The mass estimate starts from the same pre-start sample as f_start_value, or
                ' from the start row itself when it is row 0.
                If f_start_position >= 1 Then
                    ' mgr_start is the pre-burn reading of this channel. The mass estimate is the
                    ' drop from this reading to mgr_end, converted to grams below.
                    mgr_start = Double.Parse(dt_T7.Rows(f_start_position - 1)(2))
                Else
                    mgr_start = Double.Parse(dt_T7.Rows(f_start_position)(2))
                End If
                ' These checks run one after another, not as ElseIf, so the last one that fits
                ' wins. mgr_end is read ten rows after the end when that row exists, otherwise
                ' from the furthest existing row between end+5 and end+0. For example, with only
                ' three rows after the end, row end+3 is used.
                If f_end_position + 0 <= (dt_T7.Rows.Count - 1) Then
                    ' When the end row is itself the last row, none of the later checks pass and
                    ' mgr_end is that row's reading, so the drop spans only the burn window.
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 0))(2))
                End If

                If f_end_position + 1 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 1))(2))
                End If
                If f_end_position + 2 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 2))(2))
                End If
                If f_end_position + 3 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 3))(2))
                End If
                If f_end_position + 4 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 4))(2))
                End If
                If f_end_position + 5 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 5))(2))
                End If
                ' The jump from +5 to +10 means rows end+6 to end+9 are never the source. With
                ' exactly eight rows after the end, end+5 is used.
                If f_end_position + 10 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 10))(2))
                End If

                ' This converts the drop in the channel's reading, in newtons, to grams by
                ' dividing by 0.00980665 N per gram. A drop of 0.49 N gives about 49.97 g.
                mgr = (mgr_start - mgr_end) / 0.00980665

            End If

            ' mgr in grams times about 0.0098 N per gram gives the propellant weight in newtons,
            ' so Isp comes out in seconds. For example, ito = 40 N·s with mgr = 50 g gives 40 /
            ' 0.4903 ≈ 81.6 s. With mgr at zero, this floating-point division gives Infinity or
            ' NaN instead of throwing.
            isp = ito / (mgr * 0.00980665002864)
            ' Each band's lower bound is exclusive and its upper bound inclusive, and each letter
            ' doubles the previous limit, so ito = 10.0 is C and ito = 10.01 is D. The class is
            ' chosen from ito before it is rounded for display. An ito of zero or less, or above
            ' 40960, matches no band and leaves motor_class and motor_level as they were.
            If 0.0 < ito And ito <= 0.3125 Then
                ' The smallest band takes any positive ito up to 0.3125 N·s, so a tiny positive
                ' impulse from noise is still classed here.
                motor_class = "1/8A"
                motor_level = "Micro"
            End If
            ' ito = 0.5 lands here as 1/4A.
            If 0.3125 < ito And ito <= 0.625 Then
                motor_class = "1/4A"
                motor_level = "Low Power"
            End If
            If 0.625 < ito And ito <= 1.25 Then
                motor_class = "1/2A"
                motor_level = "Low Power"
            End If
            If 1.25 < ito And ito <= 2.5 Then
                ' Example: ito = 2.0 gives class A at Low Power.
                motor_class = "A"
                motor_level = "Low Power"
            End If
            If 2.5 < ito And ito <= 5 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If 5.0 < ito And ito <= 10 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If 10.0 < ito And ito <= 20 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            ' E is the first band labelled Mid Power; ito = 30 gives E.
            If 20.0 < ito And ito <= 40 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If 40.0 < ito And ito <= 80 Then
                ' F covers values just above 40 up to 80. A measured 40.0 counts as E, because E's
                ' upper bound is inclusive.
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If 80.0 < ito And ito <= 160 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If 160.0 < ito And ito <= 320 Then
                ' From H onward the level label changes to Level 1.
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If 320.0 < ito And ito <= 640 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If 640.0 < ito And ito <= 1280 Then
                ' J starts the Level 2 labels, from just above 640 N·s.
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If 1280.0 < ito And ito <= 2560 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If 2560.0 < ito And ito <= 5120 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If 5120.0 < ito And ito <= 10240 Then
                ' M starts the Level 3 labels, from just above 5120 N·s.
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If 10240.0 < ito And ito <= 20480 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If 20480.0 < ito And ito <= 40960 Then
                ' O is the highest band in the table.
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' Writing the chosen rows back means the next run, and any later channel branch in
            ' this call, takes the typed-bounds path at the Xmin/Xmax checks. The same bounds are
            ' reused until these text boxes are cleared.
            TextBox_Xmin_T7.Text = f_start_position.ToString
            ' The positions are integers, so the boxes receive whole row numbers that CInt reads
            ' back unchanged. Button_ENG_T7_Click later exports rows f_start_position + 1 to
            ' f_end_position from the same shared position fields.
            TextBox_Xmax_T7.Text = f_end_position.ToString

            ' Rounding is for display only and comes after the class and Isp have been computed
            ' from the unrounded values.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' tburn is the time in seconds from the start row to the end row.
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            ' The mass is shown to whole grams.
            mgr = Math.Round(mgr, 0)
            ' ToString uses the current culture, so the decimal separator in these labels matches
            ' the one Double.Parse expects on the same machine.
            Label_Fmax_T7.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T7.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T7.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T7.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T7.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T7.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T7.Text = "Mgr=" & mgr.ToString & " gr"
            Label_CLASS_T7.Text = "CLASS " & motor_class
            Label_M_LEVEL_T7.Text = motor_level

            Label_Fmax_T7.Visible = True
            Label_TFmax_T7.Visible = True
            Label_Favg_T7.Visible = True
            Label_Tburn_T7.Visible = True
            Label_Isp_T7.Visible = True
            Label_Ito_T7.Visible = True
            Label_Mgr_T7.Visible = True
            Label_CLASS_T7.Visible = True
            Label_M_LEVEL_T7.Visible = True


            ' The summary labels carry six of the figures. Tfmax, class and level appear only on
            ' the test tab.
            Label_Fmax_T7_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T7_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T7_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T7_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T7_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T7_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"


            Label_Fmax_T7_SUMMARY.Visible = True
            Label_Favg_T7_SUMMARY.Visible = True
            Label_Ito_T7_SUMMARY.Visible = True
            Label_Isp_T7_SUMMARY.Visible = True
            Label_Tburn_T7_SUMMARY.Visible = True
            Label_Mgr_T7_SUMMARY.Visible = True

            If TextBox_Ymin_T7.Text <> "" Then
                ' A typed lower limit is used as given, and it replaces the default of 0.
                T7_y_min_abs = CDbl(TextBox_Ymin_T7.Text)
            Else
                ' With no typed lower limit, the axis starts at 0.
                T7_y_min_abs = 0
            End If

            ''set limits
            If TextBox_Ymax_T7.Text <> "" Then
                ' A typed upper limit replaces the automatic headroom.
                T7_y_max_abs = CDbl(TextBox_Ymax_T7.Text)

            Else
                ' The default top leaves headroom above the peak. For fmax_value = 120, it gives
                ' (120 + 1) × 1.05 = 127.05.
                T7_y_max_abs = fmax_value + 1
                T7_y_max_abs = T7_y_max_abs + T7_y_max_abs * 0.05
            End If

            ' Keeps the axis minimum at or below the maximum when typed limits would cross.
            If T7_y_min_abs > T7_y_max_abs Then
                temp = T7_y_max_abs
                T7_y_max_abs = T7_y_min_abs
                T7_y_min_abs = temp
            End If

            ' The series is cleared again just before refilling, so only this call's points appear
            ' in T7_CHA.
            Chart_T7.Series("T7_CHA").Points.Clear()

            ' Both limits are rounded to two decimals before they reach the axis. The START and
            ' END markers below use the same limits rounded to three decimals instead.
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum = Math.Round(T7_y_min_abs, 2)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Math.Round(T7_y_max_abs, 2)

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            ' Both grids are switched on here whatever the grid check boxes show, so unticked grid
            ' boxes do not hide the grid after a plot.
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.LabelStyle.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            ' These settings let the user click and drag along the X axis to select a range.
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserSelectionEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            ' The area is shown only once a block reaches this point; an early exit leaves it
            ' hidden.
            Chart_T7.ChartAreas("ChartArea_T7").Visible = True


            ' Each row of dt_T7_SUMMARY holds x then y, exactly the values plotted in the same
            ' order.
            dt_T7_SUMMARY.Clear()
            ' Plots 15 samples ahead of the start so the rise is visible. Positions before row 0
            ' become points at y = 0, spaced by the first burn interval. For example, with the
            ' start at row 3 and a 0.01 s interval, i = 15 to 4 give x = -0.15 to -0.04 s, then
            ' rows 0 to 2 are plotted as recorded. dt_T7_SUMMARY receives the same points in the
            ' same order.
            For i = 15 To 1 Step -1
                ' Example: with the start at row 20, i = 15 gives row 5 and i = 1 gives row 19, so
                ' fifteen recorded samples precede the start in time order.
                If (f_start_position - i) >= 0 Then
                    x = Double.Parse(dt_T7.Rows(f_start_position - i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_start_position - i)(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHA").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHA").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Row f_start_position + 1 must exist here, since its spacing from the start
                    ' row sets the step.
                    x = -i * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    ' Padding points sit at y = 0, which in baseline-relative terms is the
                    ' baseline itself.
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHA").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHA").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' START is a vertical marker from T7_y_min_abs to T7_y_max_abs. Its x is always 0,
            ' because time is measured from f_start_time.
            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)
            ' The burn window includes both end rows. Force is relative to the baseline and time
            ' relative to the start row, both rounded to 3 decimals.
            For i As Integer = f_start_position To f_end_position

                x = Double.Parse(dt_T7.Rows(i)(1)) - f_start_time

                y = Double.Parse(dt_T7.Rows(i)(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T7.Series("T7_CHA").Points.AddXY(x, y)
                Chart_T7.Series("T7_CHA").ToolTip = "#VALX : #VALY"
                dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            ' END is drawn the same way, at the burn time.
            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            ' Pads 15 samples after the end. Past the last row, points at y = 0 continue at the
            ' spacing measured at the start of the burn.
            For i = 1 To 15
                ' Rows that exist after the end are plotted as recorded, relative to the same
                ' baseline, so the tail shows how the reading settles after the burn.
                If (f_end_position + i) <= (dt_T7.Rows.Count - 1) Then
                    x = Double.Parse(dt_T7.Rows(f_end_position + i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_end_position + i)(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHA").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHA").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else

                    ' For i past the last row, x is the end time plus i steps of that spacing, for
                    ' example 2.40 s + 3 × 0.01 s = 2.43 s.
                    x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time + (i) * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHA").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHA").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            ' Unchecking and then checking changes the value twice. Any CheckedChanged handler on
            ' the box therefore runs even when it was already checked, and it sees the refilled
            ' dt_T7_SUMMARY.
            CheckBox_T7_SUMMARY.Checked = False
            CheckBox_T7_SUMMARY.Checked = True
        End If

        ' CHB repeats the CHA analysis on column 3.
        If CheckBox_CHB_T7.Checked = True Then
            ' x_min and x_max are refreshed from the current table. The same detectors as CHA then
            ' run on column 3 and write into the same shared position, time and baseline fields.
            x_min = 1
            x_max = dt_T7.Rows.Count - 1

            If CheckBox_INCREMENTAL_T7.Checked = True Then
                If TextBox_INCREMENTS_T7.Text = 2 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 2
                        ' Column 3 holds channel B, and the baseline, sums and plot in this block
                        ' all use it.
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)

                        y2 = dt_T7.Rows(ix_ALL + 1)(3)


                        If (y1 < y2) Then
                            f_start_position = ix_ALL

                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' The count is read from the same TextBox_INCREMENTS_T7 as CHA, so both channels
                ' use one increment setting.
                If TextBox_INCREMENTS_T7.Text = 3 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 3
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)

                        ' Example on column 3: readings 0.1, 0.1, 0.2, 0.4 start the run of three
                        ' at row 1, with baseline 0.1 taken from row 0.
                        If (y1 < y2 And y2 < y3) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' Four increments on channel B; the loop bounds match the CHA version.
                If TextBox_INCREMENTS_T7.Text = 4 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 4
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next
                End If

                ' Five increments; as above, Exit For keeps the earliest match.
                If TextBox_INCREMENTS_T7.Text = 5 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 5
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

                If TextBox_INCREMENTS_T7.Text = 6 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 6
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)
                        y6 = dt_T7.Rows(ix_ALL + 5)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

                ' The remaining blocks, up to ten, repeat the pattern on column 3 with one more
                ' sample each.
                If TextBox_INCREMENTS_T7.Text = 7 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 7
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)
                        y6 = dt_T7.Rows(ix_ALL + 5)(3)
                        y7 = dt_T7.Rows(ix_ALL + 6)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

                If TextBox_INCREMENTS_T7.Text = 8 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 8
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)
                        y6 = dt_T7.Rows(ix_ALL + 5)(3)
                        y7 = dt_T7.Rows(ix_ALL + 6)(3)
                        y8 = dt_T7.Rows(ix_ALL + 7)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

                If TextBox_INCREMENTS_T7.Text = 9 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 9
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)
                        y6 = dt_T7.Rows(ix_ALL + 5)(3)
                        y7 = dt_T7.Rows(ix_ALL + 6)(3)
                        y8 = dt_T7.Rows(ix_ALL + 7)(3)
                        y9 = dt_T7.Rows(ix_ALL + 8)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9) Then
                            f_start_position = ix_ALL
                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

                If TextBox_INCREMENTS_T7.Text = 10 Then
                    For ix_ALL As Integer = x_min - 1 To x_max - 10
                        y1 = dt_T7.Rows(ix_ALL + 0)(3)
                        y2 = dt_T7.Rows(ix_ALL + 1)(3)
                        y3 = dt_T7.Rows(ix_ALL + 2)(3)
                        y4 = dt_T7.Rows(ix_ALL + 3)(3)
                        y5 = dt_T7.Rows(ix_ALL + 4)(3)
                        y6 = dt_T7.Rows(ix_ALL + 5)(3)
                        y7 = dt_T7.Rows(ix_ALL + 6)(3)
                        y8 = dt_T7.Rows(ix_ALL + 7)(3)
                        y9 = dt_T7.Rows(ix_ALL + 8)(3)
                        y10 = dt_T7.Rows(ix_ALL + 9)(3)

                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10) Then
                            f_start_position = ix_ALL

                            f_start_time = Double.Parse(dt_T7.Rows(ix_ALL)(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL - 1)(3))

                            Else

                                f_start_value = Double.Parse(dt_T7.Rows(ix_ALL)(3))

                            End If

                            Exit For
                        End If
                    Next

                End If

            End If
            ' The threshold for B is measured against row 0 of column 3, using the same waiver
            ' value as CHA.
            If CheckBox_WAIVER_T7.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T7.Text)

                For ix_a As Integer = x_min - 1 To x_max
                    y1 = dt_T7.Rows(ix_a + 0)(3)
                    If y1 - dt_T7.Rows(0)(3) >= waiver Then
                        f_start_position = ix_a

                        f_start_time = Double.Parse(dt_T7.Rows(ix_a)(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T7.Rows(ix_a - 1)(3))

                        Else

                            f_start_value = Double.Parse(dt_T7.Rows(ix_a)(3))

                        End If

                        Exit For

                    End If

                Next
            End If
            ' The CHA branch writes its chosen bounds into TextBox_Xmin_T7 and TextBox_Xmax_T7.
            ' When CHA ran earlier in this call, this text is therefore non-empty, and CHB takes
            ' CHA's start row instead of the one it just detected. The same holds for the end row
            ' at the TextBox_Xmax_T7 check further down.
            If TextBox_Xmin_T7.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T7.Text))
                f_start_time = Double.Parse(dt_T7.Rows(f_start_position)(1))
                If f_start_position >= 1 Then
                    ' The baseline is read from column 3, so a start row carried over from CHA
                    ' still gets a channel-B baseline.
                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position - 1)(3))

                Else

                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position)(3))

                End If

            End If

            ' The steady-state rule and the end search for B are the same as CHA's, applied to
            ' column 3.
            If CheckBox_INCREMENTAL_T7.Checked = True Then
                steady_state = Double.Parse(TextBox_STEADY_STATE_T7.Text)
                For ix_z As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T7.Rows(ix_z)(3))

                    f_end_time = Double.Parse(dt_T7.Rows(ix_z)(1)) - f_start_time

                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = ix_z

                        f_end_time = Double.Parse(dt_T7.Rows(ix_z)(1)) - f_start_time

                        Exit For
                    End If

                Next
            End If
            If CheckBox_WAIVER_T7.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T7.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T7.Text)
                For ix_zz As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T7.Rows(ix_zz)(3)) - f_start_value

                    f_end_time = Double.Parse(dt_T7.Rows(ix_zz)(1)) - f_start_time

                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = ix_zz

                        f_end_time = Double.Parse(dt_T7.Rows(ix_zz)(1)) - f_start_time

                        Exit For
                    End If

                Next
            End If
            If TextBox_Xmax_T7.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T7.Text))

                ' f_end_time is measured from the start time B now holds, which after a CHA run in
                ' this call is CHA's start time.
                f_end_time = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            End If

            ' An exit here comes after CHA has already drawn its curve and filled the labels, so
            ' CHA's results stay on screen.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            fmax_value = -1000000000
            For ix_a As Integer = f_start_position To f_end_position

                ' B's peak is measured from its own column-3 baseline.
                If Double.Parse(dt_T7.Rows(ix_a)(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T7.Rows(ix_a)(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T7.Rows(ix_a)(1)) - f_start_time
                End If

            Next
            favg = 0
            For ix_a As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T7.Rows(ix_a)(3)) - f_start_value

            Next
            favg = favg / (f_end_position - f_start_position + 1)
            ito = 0
            For ix_a As Integer = f_start_position To f_end_position - 1

                ' This is the same trapezoid sum as for CHA, on column 3.
                ito = ito + (((Double.Parse(dt_T7.Rows(ix_a)(3)) - f_start_value + Double.Parse(dt_T7.Rows(ix_a + 1)(3)) - f_start_value) / 2) * ((Double.Parse(dt_T7.Rows(ix_a + 1)(1))) - (Double.Parse(dt_T7.Rows(ix_a)(1)))))
            Next
            ' A typed mass is shared: CHA and CHB both take it from TextBox_MGR_T7.
            If TextBox_MGR_T7.Text <> "" Then
                mgr = CDbl(TextBox_MGR_T7.Text)
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T7.Rows(f_start_position - 1)(3))
                Else
                    mgr_start = Double.Parse(dt_T7.Rows(f_start_position)(3))
                End If
                ' The same row sequence as in CHA picks mgr_end, here from column 3.
                If f_end_position + 0 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 0))(3))
                End If

                If f_end_position + 1 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 1))(3))
                End If
                If f_end_position + 2 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 2))(3))
                End If
                If f_end_position + 3 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 3))(3))
                End If
                If f_end_position + 4 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 4))(3))
                End If
                If f_end_position + 5 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 5))(3))
                End If
                If f_end_position + 10 <= (dt_T7.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T7.Rows((f_end_position + 10))(3))
                End If

                ' B's drop is converted to grams with the same factor as CHA.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If
            ' With both A and B ticked, isp, ito and the class from here on describe channel B,
            ' and the labels below are overwritten.
            isp = ito / (mgr * 0.00980665002864)
            ' The band table is the same as CHA's, applied to channel B's impulse.
            If 0.0 < ito And ito <= 0.3125 Then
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
            If 2.5 < ito And ito <= 5 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If 5.0 < ito And ito <= 10 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If 10.0 < ito And ito <= 20 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            If 20.0 < ito And ito <= 40 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If 40.0 < ito And ito <= 80 Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If 80.0 < ito And ito <= 160 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If 160.0 < ito And ito <= 320 Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If 320.0 < ito And ito <= 640 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If 640.0 < ito And ito <= 1280 Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If 1280.0 < ito And ito <= 2560 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If 2560.0 < ito And ito <= 5120 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If 5120.0 < ito And ito <= 10240 Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If 10240.0 < ito And ito <= 20480 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If 20480.0 < ito And ito <= 40960 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' B writes its bounds back too. After a CHA run in the same call they are the same
            ' numbers CHA wrote.
            TextBox_Xmin_T7.Text = f_start_position.ToString
            TextBox_Xmax_T7.Text = f_end_position.ToString

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)
            ' These lines overwrite the CHA figures on the test tab.
            Label_Fmax_T7.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_TFmax_T7.Text = "Tfmax=" & fmax_time.ToString & " sec"
            Label_Favg_T7.Text = "Favg=" & favg.ToString & " N"
            Label_Tburn_T7.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Isp_T7.Text = "Isp=" & isp.ToString & " sec"
            Label_Ito_T7.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Mgr_T7.Text = "Mgr=" & mgr.ToString & " gr"
            Label_CLASS_T7.Text = "CLASS " & motor_class
            Label_M_LEVEL_T7.Text = motor_level

            Label_Fmax_T7.Visible = True
            Label_TFmax_T7.Visible = True
            Label_Favg_T7.Visible = True
            Label_Tburn_T7.Visible = True
            Label_Isp_T7.Visible = True
            Label_Ito_T7.Visible = True
            Label_Mgr_T7.Visible = True
            Label_CLASS_T7.Visible = True
            Label_M_LEVEL_T7.Visible = True


            Label_Fmax_T7_SUMMARY.Text = "Fmax=" & fmax_value.ToString & " N"
            Label_Favg_T7_SUMMARY.Text = "Favg=" & favg.ToString & " N"
            Label_Ito_T7_SUMMARY.Text = "Ito=" & ito.ToString & " N/sec"
            Label_Isp_T7_SUMMARY.Text = "Isp=" & isp.ToString & " sec"
            Label_Tburn_T7_SUMMARY.Text = "Tburn=" & tburn.ToString & " sec"
            Label_Mgr_T7_SUMMARY.Text = "Mgr=" & mgr.ToString & " gr"


            Label_Fmax_T7_SUMMARY.Visible = True
            Label_Favg_T7_SUMMARY.Visible = True
            Label_Ito_T7_SUMMARY.Visible = True
            Label_Isp_T7_SUMMARY.Visible = True
            Label_Tburn_T7_SUMMARY.Visible = True
            Label_Mgr_T7_SUMMARY.Visible = True

            ' With no lower limit typed, T7_y_min_abs is reset to 0 here, just as in CHA.
            If TextBox_Ymin_T7.Text <> "" Then
                T7_y_min_abs = CDbl(TextBox_Ymin_T7.Text)
            Else
                T7_y_min_abs = 0
            End If

            ''set limits
            If TextBox_Ymax_T7.Text <> "" Then
                T7_y_max_abs = CDbl(TextBox_Ymax_T7.Text)

            Else
                ' The headroom is based on B's peak.
                T7_y_max_abs = fmax_value + 1
                T7_y_max_abs = T7_y_max_abs + T7_y_max_abs * 0.05
            End If

            If T7_y_min_abs > T7_y_max_abs Then
                temp = T7_y_max_abs
                T7_y_max_abs = T7_y_min_abs
                T7_y_min_abs = temp
            End If


            ' Only T7_CHB is cleared here. T7_CHA keeps the curve drawn by the CHA block, so both
            ' curves appear together.
            Chart_T7.Series("T7_CHB").Points.Clear()

            ' The axis limits are now set from B's figures and replace CHA's, so CHA's curve is
            ' drawn against B's range.
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum = Math.Round(T7_y_min_abs, 2)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Math.Round(T7_y_max_abs, 2)

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.LabelStyle.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserSelectionEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").Visible = True


            ' Clearing here discards the CHA rows, so the summary table ends up holding channel B.
            dt_T7_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If (f_start_position - i) >= 0 Then
                    x = Double.Parse(dt_T7.Rows(f_start_position - i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_start_position - i)(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHB").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHB").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Padding before row 0 uses y = 0 and the spacing after the start row, as in
                    ' CHA.
                    x = -i * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHB").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHB").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next
            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' Since x is 0 at the start row, this pair lies on the same vertical line as CHA's
            ' pair.
            Chart_T7.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            For i As Integer = f_start_position To f_end_position

                x = Double.Parse(dt_T7.Rows(i)(1)) - f_start_time

                y = Double.Parse(dt_T7.Rows(i)(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T7.Series("T7_CHB").Points.AddXY(x, y)
                Chart_T7.Series("T7_CHB").ToolTip = "#VALX : #VALY"

                dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                If (f_end_position + i) <= (dt_T7.Rows.Count - 1) Then
                    x = Double.Parse(dt_T7.Rows(f_end_position + i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_end_position + i)(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHB").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHB").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else

                    x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time + (i) * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHB").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHB").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                End If

            Next
            ' Toggling the summary box again lets any handler on it see the channel-B rows.
            CheckBox_T7_SUMMARY.Checked = False
            CheckBox_T7_SUMMARY.Checked = True
        End If

        ' CHC has no start or end detection. Its window comes only from the Xmin/Xmax text boxes,
        ' or from positions left by an earlier branch or an earlier call. Its readings are used as
        ' recorded, without subtracting f_start_value, and only the maximum, its time and the
        ' average are worked out.
        If CheckBox_CHC_T7.Checked = True Then

            x_min = 1
            x_max = dt_T7.Rows.Count - 1
            ' Typed or carried-over bounds are the only source of a window in this block. If CHA
            ' or CHB ran earlier in the call, the rows they wrote back arrive here.
            If TextBox_Xmin_T7.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T7.Text))
                f_start_time = Double.Parse(dt_T7.Rows(f_start_position)(1))
                If f_start_position >= 1 Then
                    ' The baseline is taken from column 4, but the calculations below use raw
                    ' readings. f_start_value still matters afterwards, because
                    ' Button_ENG_T7_Click subtracts whatever it holds.
                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position - 1)(4))

                Else

                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position)(4))

                End If

            End If

            If TextBox_Xmax_T7.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T7.Text))

                ' f_end_time is set, but tburn is not recomputed in this block, so tburn keeps its
                ' earlier value.
                f_end_time = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            End If

            ' With no typed bounds and nothing found earlier, the positions can be equal, and the
            ' method stops here.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' Exiting here leaves any labels and curves drawn by CHA or CHB in this call in
                ' place.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' The same very low seed works for raw readings, as long as some reading in the window
            ' exceeds it.
            fmax_value = -1000000000
            For ix_a As Integer = f_start_position To f_end_position

                ' Takes the maximum of the raw readings, while fmax_time is still measured from
                ' f_start_time.
                If Double.Parse(dt_T7.Rows(ix_a)(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T7.Rows(ix_a)(4))
                    fmax_time = Double.Parse(dt_T7.Rows(ix_a)(1)) - f_start_time
                End If
            Next

            ' favg is overwritten with the raw column-4 average. Button_ENG_T7_Click builds its
            ' code from favg, so after this block that code uses the CHC average.
            favg = 0
            For ix_a As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T7.Rows(ix_a)(4))

            Next
            ' Example: raw readings 20, 22, 24 over rows 5 to 7 give 66 / 3 = 22.
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' Only three test-tab labels are refreshed here. The others keep the text and
            ' visibility they had, so after a CHA or CHB block in the same call they still show
            ' that channel's force figures.
            Label_Fmax_T7.Text = "CHCmax=" & fmax_value.ToString
            Label_TFmax_T7.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Favg_T7.Text = "CHCavg=" & favg.ToString

            Label_Fmax_T7.Visible = True
            Label_TFmax_T7.Visible = True
            Label_Favg_T7.Visible = True


            Label_Fmax_T7_SUMMARY.Text = "CHCmax=" & fmax_value.ToString
            ' CHC reuses the Ito and Tburn summary labels for its time of maximum and its average.
            Label_Ito_T7_SUMMARY.Text = "TCHCmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T7_SUMMARY.Text = "CHCavg=" & favg.ToString

            ' The Favg, Isp and Mgr summary labels are not shown by this block. They stay hidden
            ' unless CHA or CHB showed them in this call.
            Label_Fmax_T7_SUMMARY.Visible = True
            Label_Ito_T7_SUMMARY.Visible = True
            Label_Tburn_T7_SUMMARY.Visible = True

            ' Unlike CHA and CHB, there is no reset to 0 when the box is empty. T7_y_min_abs keeps
            ' the value from an earlier block in this call, or the axis minimum copied back at the
            ' end of a previous CHC or CHT run.
            If TextBox_Ymin_T7.Text <> "" Then
                T7_y_min_abs = CDbl(TextBox_Ymin_T7.Text)
            Else
            End If

            ''set limits
            If TextBox_Ymax_T7.Text <> "" Then
                T7_y_max_abs = CDbl(TextBox_Ymax_T7.Text)

            Else
                ' The headroom follows the raw maximum: a peak of 35 gives (35 + 1) × 1.05 = 37.8.
                T7_y_max_abs = fmax_value + 1
                T7_y_max_abs = T7_y_max_abs + T7_y_max_abs * 0.05
            End If

            If T7_y_min_abs > T7_y_max_abs Then
                temp = T7_y_max_abs
                T7_y_max_abs = T7_y_min_abs
                T7_y_min_abs = temp
            End If

            ' Only T7_CHC is cleared, so curves from CHA or CHB drawn in this call stay on the
            ' chart.
            Chart_T7.Series("T7_CHC").Points.Clear()
            ' Only the maximum is set here. AxisY.Minimum stays as an earlier branch or the
            ' chart's own setting left it.
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Math.Round(T7_y_max_abs, 2)

            ' The axis settings repeat those of the other blocks, so they also take effect when
            ' CHC is the only channel ticked.
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.LabelStyle.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserSelectionEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").Visible = True



            dt_T7_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If (f_start_position - i) >= 0 Then
                    x = Double.Parse(dt_T7.Rows(f_start_position - i)(1)) - f_start_time

                    ' y is the raw column-4 reading, not shifted by the baseline.
                    y = Double.Parse(dt_T7.Rows(f_start_position - i)(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHC").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHC").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' The step still comes from the time between the start row and the next row,
                    ' so that row must exist.
                    x = -i * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    ' Padding before row 0 repeats the start row's reading instead of 0, so the
                    ' curve stays level at the recorded value.
                    y = Double.Parse(dt_T7.Rows(f_start_position - 0)(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHC").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHC").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next
            ' START's bottom point uses T7_y_min_abs, which in this block may differ from the axis
            ' minimum actually drawn.
            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            For i As Integer = f_start_position To f_end_position

                x = Double.Parse(dt_T7.Rows(i)(1)) - f_start_time

                y = Double.Parse(dt_T7.Rows(i)(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T7.Series("T7_CHC").Points.AddXY(x, y)
                Chart_T7.Series("T7_CHC").ToolTip = "#VALX : #VALY"

                dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                If (f_end_position + i) <= (dt_T7.Rows.Count - 1) Then
                    x = Double.Parse(dt_T7.Rows(f_end_position + i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_end_position + i)(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHC").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHC").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else

                    x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time + (i) * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    ' Padding past the last row repeats the end row's reading in the same way.
                    y = Double.Parse(dt_T7.Rows(f_end_position + 0)(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHC").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHC").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                End If

            Next
            ' The summary table now holds CHC's raw points, replacing any force curve from earlier
            ' blocks.
            CheckBox_T7_SUMMARY.Checked = False
            CheckBox_T7_SUMMARY.Checked = True
            ' Copies the axis minimum back so T7_y_min_abs matches the drawn axis for the next
            ' branch or call.
            T7_y_min_abs = Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum

        End If

        ' CHT follows CHC: the window comes from the text boxes, readings are used as recorded,
        ' and only the maximum, its time and the average are given. Its labels give the unit as C.
        If CheckBox_CHT_T7.Checked = True Then

            x_min = 1
            x_max = dt_T7.Rows.Count - 1
            ' As with CHC, a window is available only from the boxes or from positions left behind
            ' by an earlier block or press.
            If TextBox_Xmin_T7.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T7.Text))
                f_start_time = Double.Parse(dt_T7.Rows(f_start_position)(1))
                If f_start_position >= 1 Then
                    ' Column 5 supplies the baseline. It is not subtracted here but stays in
                    ' f_start_value for later readers such as Button_ENG_T7_Click.
                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position - 1)(5))

                Else

                    f_start_value = Double.Parse(dt_T7.Rows(f_start_position)(5))

                End If

            End If

            If TextBox_Xmax_T7.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T7.Text))

                f_end_time = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            End If

            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            fmax_value = -1000000000
            For ix_a As Integer = f_start_position To f_end_position

                ' The maximum and its elapsed time from the start row are tracked on raw column-5
                ' values, and the strict > keeps the earlier row on ties.
                If Double.Parse(dt_T7.Rows(ix_a)(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T7.Rows(ix_a)(5))
                    fmax_time = Double.Parse(dt_T7.Rows(ix_a)(1)) - f_start_time
                End If
            Next

            favg = 0
            ' The average is a plain mean of raw readings; readings 25, 27, 29 give 27.
            For ix_a As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T7.Rows(ix_a)(5))

            Next
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            Label_Fmax_T7.Text = "Tmax=" & fmax_value.ToString & " C"
            Label_TFmax_T7.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Favg_T7.Text = "Tavg=" & favg.ToString & " C"

            Label_Fmax_T7.Visible = True
            Label_TFmax_T7.Visible = True
            Label_Favg_T7.Visible = True


            Label_Fmax_T7_SUMMARY.Text = "Tmax=" & fmax_value.ToString & " C"
            Label_Ito_T7_SUMMARY.Text = "TTmax=" & fmax_time.ToString & " sec"
            Label_Tburn_T7_SUMMARY.Text = "Tavg=" & favg.ToString & " C"


            Label_Fmax_T7_SUMMARY.Visible = True
            Label_Ito_T7_SUMMARY.Visible = True
            Label_Tburn_T7_SUMMARY.Visible = True

            If TextBox_Ymin_T7.Text <> "" Then
                T7_y_min_abs = CDbl(TextBox_Ymin_T7.Text)
            Else
            End If

            ''set limits
            If TextBox_Ymax_T7.Text <> "" Then
                T7_y_max_abs = CDbl(TextBox_Ymax_T7.Text)

            Else
                ' Example: a peak of 60 gives an axis top of (60 + 1) × 1.05 = 64.05.
                T7_y_max_abs = fmax_value + 1
                T7_y_max_abs = T7_y_max_abs + T7_y_max_abs * 0.05
            End If

            If T7_y_min_abs > T7_y_max_abs Then
                temp = T7_y_max_abs
                T7_y_max_abs = T7_y_min_abs
                T7_y_min_abs = temp
            End If

            ' Only the CHT series is cleared, so all ticked channels share one chart area with the
            ' Y range set by the last block.
            Chart_T7.Series("T7_CHT").Points.Clear()
            ' As in CHC, only the maximum is set here.
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Math.Round(T7_y_max_abs, 2)

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.LabelStyle.Enabled = True

            Chart_T7.ChartAreas("ChartArea_T7").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").CursorX.IsUserSelectionEnabled = True
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T7.ChartAreas("ChartArea_T7").Visible = True


            dt_T7_SUMMARY.Clear()
            For i = 15 To 1 Step -1
                If (f_start_position - i) >= 0 Then
                    x = Double.Parse(dt_T7.Rows(f_start_position - i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_start_position - i)(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHT").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHT").ToolTip = "#VALX : #VALY"

                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    ' Padding before row 0 repeats the start row's column-5 reading.
                    y = Double.Parse(dt_T7.Rows(f_start_position - 0)(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHT").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHT").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})

                End If
            Next
            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_start_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("START").Points.AddXY(x, y)

            For i As Integer = f_start_position To f_end_position

                x = Double.Parse(dt_T7.Rows(i)(1)) - f_start_time

                y = Double.Parse(dt_T7.Rows(i)(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T7.Series("T7_CHT").Points.AddXY(x, y)
                Chart_T7.Series("T7_CHT").ToolTip = "#VALX : #VALY"

                dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time
            y = T7_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T7.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                If (f_end_position + i) <= (dt_T7.Rows.Count - 1) Then
                    x = Double.Parse(dt_T7.Rows(f_end_position + i)(1)) - f_start_time

                    y = Double.Parse(dt_T7.Rows(f_end_position + i)(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHT").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHT").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})
                Else

                    ' The spacing used for padding after the last row is still the one measured at
                    ' the start of the window.
                    x = Double.Parse(dt_T7.Rows(f_end_position)(1)) - f_start_time + (i) * (Double.Parse(dt_T7.Rows(f_start_position + 1)(1)) - Double.Parse(dt_T7.Rows(f_start_position + 0)(1)))
                    y = Double.Parse(dt_T7.Rows(f_end_position + 0)(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T7.Series("T7_CHT").Points.AddXY(x, y)
                    Chart_T7.Series("T7_CHT").ToolTip = "#VALX : #VALY"
                    dt_T7_SUMMARY.Rows.Add(New Object() {x, y})

                End If

            Next
            ' The summary table now holds CHT's raw points.
            CheckBox_T7_SUMMARY.Checked = False
            CheckBox_T7_SUMMARY.Checked = True
            ' After this copy, a later CHC or CHT run with an empty Ymin box starts from the
            ' minimum drawn here. Button_ENG_T7_Click likewise reads the position, baseline and
            ' favg values this block left.
            T7_y_min_abs = Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum
        End If


    End Sub
End Class
