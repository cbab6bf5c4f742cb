Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Analyses and plots dt_T6, using column 1 as time in seconds and columns 2 to 5 as channels
    ''' A, B, C and T. Channels run in the order A, B, C, T. Each checked channel overwrites the
    ''' shared position, result and axis fields and the same labels, so with several checked the
    ''' labels and summary table describe the last one. A channel that fails the start/end check
    ''' leaves the method at once, and later channels are not drawn.
    ''' </summary>
    Public Sub PlotOffLine_T6()

        ' a indexes dt_T6 rows in every scan below and is the only variable this method declares.
        ' Every other name it assigns lives outside the method, so its value carries from one
        ' channel block to the next within a call.
        Dim a As Integer

        ' The chart area is hidden while rebuilding and shown again only after a channel finishes,
        ' so it stays hidden when a start/end check fails.
        Chart_T6.ChartAreas("ChartArea_T6").Visible = False
        HideLabels_T6()

        ' Every series is cleared, so unchecked channels show no curve left from a previous call.
        Chart_T6.Series("T6_CHA").Points.Clear()
        ' Clearing all four series here, not only inside each channel's block, is what keeps an
        ' unchecked channel from showing an earlier curve.
        Chart_T6.Series("T6_CHB").Points.Clear()
        Chart_T6.Series("T6_CHC").Points.Clear()
        Chart_T6.Series("T6_CHT").Points.Clear()
        ' The summary chart's series is only emptied in this method. Nothing here adds points back
        ' to it.
        Chart_SUMMARY.Series("T6_SUMMARY").Points.Clear()

        ' These summary labels reappear only for channels that set them; C and T leave Favg, Isp
        ' and Mgr hidden.
        Label_Fmax_T6_SUMMARY.Visible = False
        Label_Favg_T6_SUMMARY.Visible = False
        Label_Ito_T6_SUMMARY.Visible = False
        Label_Isp_T6_SUMMARY.Visible = False
        Label_Tburn_T6_SUMMARY.Visible = False
        Label_Mgr_T6_SUMMARY.Visible = False

        ' START and END are emptied once per call, not once per channel. Each plotted channel
        ' therefore adds another pair of marker points, so with A and B both drawn, START holds
        ' four points.
        Chart_T6.Series("START").Points.Clear()
        Chart_T6.Series("END").Points.Clear()

        ' Channel A reads column 2, whose labels are in newtons. Only A and B find a burn window
        ' from the readings and derive impulse, mass, specific impulse and class. C and T only
        ' measure a span chosen elsewhere.
        If (CheckBox_CHA_T6.Checked) Then

            ' Loops start at x_min-1, which is row 0. x_max is the last row index, or -1 for an
            ' empty table, in which case no detection loop runs.
            x_min = 1
            x_max = (dt_T6.Rows.Count - 1)

            ' The start is the first row of the first run of N strictly rising samples, where N is
            ' the increments box value. Only 2 to 10 match a block, so any other number finds no
            ' start here. The text is compared as a number, so non-numeric text throws.
            If (CheckBox_INCREMENTAL_T6.Checked) Then

                ' The text is converted to a number before comparing, so text such as 2.0 also
                ' selects this block. The value can equal only one size, so at most one of the
                ' nine size blocks runs in a call.
                If (TextBox_INCREMENTS_T6.Text = 2) Then
                    ' The last window ends at row x_max-1. f_start_value is the row before the run
                    ' and serves as the zero baseline for everything below; at row 0 the row
                    ' itself is used. If no run qualifies, the start fields keep their previous
                    ' values.
                    For a = (x_min - 1) To (x_max - 2) Step 1
                        ' Item indexes are zero-based, so Item(2) is the third column. Column 0 is
                        ' never read anywhere in this method. The window values are taken as cell
                        ' objects, while times and baselines below go through Double.Parse.
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        ' With readings 4, 4, 5, the window at row 0 fails because 4 < 4 is false.
                        ' The window at row 1 passes, giving start row 1 with baseline 4 taken
                        ' from row 0.
                        If (y1 < y2) Then
                            ' The start is the first row of the rise, not its top, so the plotted
                            ' curve begins at the foot of the climb.
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            ' When row 0 is its own baseline, the start sample plots at y = 0
                            ' instead of showing any rise over an earlier reading.
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            ' Leaving at the first match keeps the earliest qualifying run.
                            ' Without it, each later run would overwrite the start, and the last
                            ' run in the table would win.
                            Exit For
                        End If
                    Next
                End If

                ' Each longer size repeats the size-2 pattern with one more row in the window. The
                ' loop stops N rows before x_max, so row a+N-1 is at most x_max-1. With 100 rows
                ' and N = 3, a runs from 0 to 96, and the last window covers rows 96 to 98.
                If (TextBox_INCREMENTS_T6.Text = 3) Then
                    For a = (x_min - 1) To (x_max - 3) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        ' With readings 5, 5, 6, 7, the window at row 0 fails on 5 < 5. The window
                        ' at row 1 passes, giving start row 1 and baseline 5 from row 0.
                        If (y1 < y2 And y2 < y3) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' For size N the loop runs only when the table has at least N+1 rows, because a
                ' window never reaches the last row. With 4 rows and N = 4, a would run from 0 to
                ' -1, so nothing is found.
                If (TextBox_INCREMENTS_T6.Text = 4) Then
                    For a = (x_min - 1) To (x_max - 4) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' A window of N samples needs N-1 increases in a row. With 5, one flat or falling
                ' step anywhere in the window moves the search on by a row.
                If (TextBox_INCREMENTS_T6.Text = 5) Then
                    For a = (x_min - 1) To (x_max - 5) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 6) Then
                    For a = (x_min - 1) To (x_max - 6) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        y6 = dt_T6.Rows(a + 5).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 7) Then
                    For a = (x_min - 1) To (x_max - 7) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        y6 = dt_T6.Rows(a + 5).Item(2)
                        y7 = dt_T6.Rows(a + 6).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' y1 to y10 are shared by every size. After a search that finds nothing, they hold
                ' the last window examined, not a matching one.
                If (TextBox_INCREMENTS_T6.Text = 8) Then
                    For a = (x_min - 1) To (x_max - 8) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        y6 = dt_T6.Rows(a + 5).Item(2)
                        y7 = dt_T6.Rows(a + 6).Item(2)
                        y8 = dt_T6.Rows(a + 7).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 9) Then
                    For a = (x_min - 1) To (x_max - 9) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        y6 = dt_T6.Rows(a + 5).Item(2)
                        y7 = dt_T6.Rows(a + 6).Item(2)
                        y8 = dt_T6.Rows(a + 7).Item(2)
                        y9 = dt_T6.Rows(a + 8).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 10) Then
                    For a = (x_min - 1) To (x_max - 10) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(2)
                        y2 = dt_T6.Rows(a + 1).Item(2)
                        y3 = dt_T6.Rows(a + 2).Item(2)
                        y4 = dt_T6.Rows(a + 3).Item(2)
                        y5 = dt_T6.Rows(a + 4).Item(2)
                        y6 = dt_T6.Rows(a + 5).Item(2)
                        y7 = dt_T6.Rows(a + 6).Item(2)
                        y8 = dt_T6.Rows(a + 7).Item(2)
                        y9 = dt_T6.Rows(a + 8).Item(2)
                        y10 = dt_T6.Rows(a + 9).Item(2)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

            End If

            ' This runs after the incremental search, so with both boxes checked its result
            ' replaces that one. The start is the first row at least waiver above row 0, the first
            ' recorded sample, not the preceding one. A waiver of 0 or less picks row 0.
            ' Double.Parse follows the current culture's decimal separator.
            If (CheckBox_WAIVER_T6.Checked) Then
                ' Non-numeric text throws here, before any row is read.
                waiver = Double.Parse(TextBox_WAIVER_T6.Text)
                ' Unlike the incremental search, this reads up to and including the last row.
                For a = (x_min - 1) To (x_max) Step 1
                    y1 = dt_T6.Rows(a + 0).Item(2)
                    ' With row 0 at 2.0, a waiver of 0.5 and readings 2.0, 2.2, 2.6, row 2 is
                    ' chosen because its rise of 0.6 reaches the waiver. Its baseline is 2.2,
                    ' taken from row 1.
                    If ((y1 - dt_T6.Rows(0).Item(2)) >= waiver) Then
                        f_start_position = a
                        f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                        If (f_start_position >= 1) Then
                            f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T6.Rows(a).Item(2))
                        End If
                        Exit For
                    End If
                Next
            End If

            ' This runs after both detectors, so a typed row index always wins over them.
            ' Math.Round on a Double rounds halves to even, so 2.5 selects row 2. The index must
            ' name an existing row or the Rows lookup throws.
            If (TextBox_Xmin_T6.Text <> "") Then
                f_start_position = Math.Round(Double.Parse(TextBox_Xmin_T6.Text))
                ' The start time comes from the typed row itself, while the baseline below comes
                ' from the row before it, exactly as in the two detectors.
                f_start_time = Double.Parse(dt_T6.Rows(f_start_position).Item(1))
                If (f_start_position >= 1) Then
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position).Item(2))
                End If
            End If

            ' The end is the first row from the start whose value is back at or below the baseline
            ' after more than steady_state seconds; dips before that time are ignored. If no row
            ' qualifies, f_end_position keeps its earlier value, while f_end_time is left at the
            ' elapsed time of the last row checked.
            If (CheckBox_INCREMENTAL_T6.Checked) Then
                ' steady_state is in the same seconds as column 1 and is compared with the time
                ' elapsed since f_start_time, not with absolute time.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T6.Text)
                ' The scan begins at the start row itself and stops at x_max-1, so the last row of
                ' the table can never become the detected end.
                For a = f_start_position To (x_max - 1) Step 1
                    y1 = Double.Parse(dt_T6.Rows(a).Item(2))
                    f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                    ' Example: start at 1.00 s, baseline 3.0, steady_state 0.5. A reading of 2.9
                    ' at 1.30 s is skipped because 0.30 is not above 0.5. A reading of 3.0 at 1.60
                    ' s ends the burn with f_end_time 0.60.
                    If (y1 <= f_start_value And f_end_time > steady_state) Then
                        f_end_position = a
                        f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                        Exit For
                    End If
                Next
            End If

            ' The end is the first row whose rise over the baseline is at most waiver after
            ' steady_state seconds. With both boxes checked, this result replaces the incremental
            ' one.
            If (CheckBox_WAIVER_T6.Checked) Then
                ' Both boxes are parsed again here, so this end search works whether or not the
                ' waiver was used for the start.
                waiver = Double.Parse(TextBox_WAIVER_T6.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T6.Text)
                For a = f_start_position To (x_max - 1) Step 1
                    ' The incremental test compares the raw reading with the baseline, but this
                    ' one compares the rise with the waiver. Baseline 3.0, waiver 0.2 and a
                    ' reading of 3.15 after steady_state give a rise of 0.15, which ends the burn.
                    y1 = Double.Parse(dt_T6.Rows(a).Item(2)) - (f_start_value)
                    f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                    If (y1 <= waiver And f_end_time > steady_state) Then
                        f_end_position = a
                        f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                        Exit For
                    End If
                Next
            End If

            ' A typed end row overrides both detectors. f_end_time is measured from f_start_time,
            ' so it depends on whichever start was chosen above.
            If (TextBox_Xmax_T6.Text <> "") Then
                ' The typed end is rounded by the same half-to-even rule as the start. The row
                ' must exist, or the lookup on the next line throws.
                f_end_position = Math.Round(Double.Parse(TextBox_Xmax_T6.Text))
                f_end_time = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            End If

            ' A start at or after the end always reaches Exit Sub, because an OK-only message box
            ' returns Ok. The chart area hidden at the top then stays hidden. Passing this check
            ' guarantees at least two rows in range, which the average's divisor and the use of
            ' row start+1 below depend on.
            If (f_start_position = f_end_position Or f_start_position >= f_end_position) Then
                If (MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok) Then
                    Exit Sub
                End If
            End If

            ' Seeded far below any reading so the first sample replaces it. The strict comparison
            ' keeps the earliest row on ties. Peak and peak time are relative to the baseline and
            ' the start time.
            fmax_value = -1000000000
            ' The peak search covers both the start row and the end row.
            For a = f_start_position To f_end_position
                ' With baseline 3.0 and readings 3.5, 9.0, 9.0, fmax_value becomes 6.0, and
                ' fmax_time is taken from the first 9.0.
                If ((Double.Parse(dt_T6.Rows(a).Item(2))) - (f_start_value) > fmax_value) Then
                    fmax_value = (Double.Parse(dt_T6.Rows(a).Item(2))) - (f_start_value)
                    fmax_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                End If
            Next

            ' The reset is needed because the same favg is reused by every channel block in this
            ' method. Without it, the sum would include the previous channel's total.
            favg = 0.0
            For a = f_start_position To f_end_position
                favg = favg + ((Double.Parse(dt_T6.Rows(a).Item(2))) - (f_start_value))
            Next
            ' The loop above sums end-start+1 samples, and this divides by that count. For rows 10
            ' to 14, five values are divided by 5.
            favg = favg / (f_end_position - f_start_position + 1)

            ' Reset for the same reason as favg, since each channel block reuses ito.
            ito = 0.0
            For a = f_start_position To (f_end_position - 1)
                ' Trapezoid rule on baseline-corrected values, using each pair's own time step, so
                ' uneven sampling is handled. Values 10 and 20 over a 0.01 s step add 0.15.
                ' Stopping at end-1 keeps a+1 inside the burn range.
                ito = ito + ((((Double.Parse(dt_T6.Rows(a).Item(2))) - (f_start_value) + (Double.Parse(dt_T6.Rows(a + 1).Item(2))) - (f_start_value)) / 2) * (Double.Parse(dt_T6.Rows(a + 1).Item(1)) - (Double.Parse(dt_T6.Rows(a).Item(1)))))
            Next

            ' A typed mass is taken as grams and bypasses the estimate from the readings.
            If (TextBox_MGR_T6.Text <> "") Then
                ' The text is converted implicitly, so non-numeric text throws here.
                mgr = TextBox_MGR_T6.Text
            Else
                ' This reads the same row and column as f_start_value, so the mass below is the
                ' baseline minus a reading taken after the end.
                If (f_start_position >= 1) Then
                    mgr_start = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T6.Rows(f_start_position).Item(2))
                End If
                ' Each later test that fits overwrites mgr_end, so the reading comes from the
                ' furthest existing row among offsets 0 to 5 and 10 after the end. With three rows
                ' after the end, end+3 is used. If no offset fits, mgr_end keeps its earlier
                ' value.
                If (f_end_position + 0 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 0).Item(2))
                End If
                If (f_end_position + 1 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 1).Item(2))
                End If
                If (f_end_position + 2 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 2).Item(2))
                End If
                If (f_end_position + 3 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 3).Item(2))
                End If
                If (f_end_position + 4 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 4).Item(2))
                End If
                If (f_end_position + 5 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 5).Item(2))
                End If
                ' Offsets 6 to 9 are not tested. A table that ends 8 rows after the end row
                ' therefore uses end+5.
                If (f_end_position + 10 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 10).Item(2))
                End If
                ' The mass change is the reading before the start minus the reading after the end.
                ' Dividing a force in newtons by 0.00980665 gives grams under standard gravity of
                ' 9.80665 m/s², so a drop of 0.5 gives about 50.99 g.
                mgr = ((mgr_start - (mgr_end))) / (0.00980665)
            End If
            ' Grams times 0.00980665 gives weight in newtons, so impulse over weight yields
            ' seconds. An impulse of 10 over 50 g gives 10 / 0.4903 ≈ 20.39 s.
            isp = ito / (mgr * 0.00980665002864)

            ' Bands double from 0.3125 upward, with each lower bound exclusive and each upper
            ' bound inclusive. An impulse of zero or less, or above 40960, matches no band and
            ' leaves motor_class and motor_level at their earlier values. The test uses the
            ' unrounded impulse, so 2.504 is class B although it is displayed as 2.5.
            If (0.0000000000000000000000000000000 < ito And ito <= 0.3125) Then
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
            If (2.5 < ito And ito <= 5.0) Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            ' The bands do not overlap, so at most one of these tests assigns. For ito = 7.3, only
            ' the 5 to 10 test passes, giving class C and Low Power.
            If (5.0 < ito And ito <= 10.0) Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If (10.0 < ito And ito <= 20.0) Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            If (20.0 < ito And ito <= 40.0) Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If (40.0 < ito And ito <= 80.0) Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If (80.0 < ito And ito <= 160.0) Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If (160.0 < ito And ito <= 320.0) Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If (320.0 < ito And ito <= 640.0) Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If (640.0 < ito And ito <= 1280.0) Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If (1280.0 < ito And ito <= 2560.0) Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If (2560.0 < ito And ito <= 5120.0) Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If (5120.0 < ito And ito <= 10240.0) Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If (10240.0 < ito And ito <= 20480.0) Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If (20480.0 < ito And ito <= 40960.0) Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' Writing the positions back into the Xmin and Xmax boxes turns them into overrides
            ' for every later block in this call and for the next call. Channel B's detection is
            ' replaced by channel A's rows, the C and T blocks take the same rows, and a rerun
            ' skips detection until the boxes are cleared.
            TextBox_Xmin_T6.Text = (f_start_position.ToString())
            ' Both boxes now hold whole row numbers as text, which the override branches parse
            ' back with Double.Parse.
            TextBox_Xmax_T6.Text = (f_end_position.ToString())
            ' Rounding happens after classification and before display; the fields keep these
            ' rounded values afterwards.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' tburn is f_end_time rounded, that is, the seconds from the start row's time to the
            ' end row's time whenever the end came from a detector or a typed row.
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            ' Mass is shown in whole grams, rounded half to even, so 50.5 shows as 50.
            mgr = Math.Round(mgr, 0)

            ' ToString uses the current culture, so the decimal separator shown matches the one
            ' Double.Parse expects when values are typed back.
            Label_Fmax_T6.Text = ("Fmax=" + fmax_value.ToString + " N")
            Label_TFmax_T6.Text = ("Tfmax=" + fmax_time.ToString + " sec")
            Label_Favg_T6.Text = ("Favg=" + favg.ToString + " N")
            Label_Tburn_T6.Text = ("Tburn=" + tburn.ToString + " sec")
            Label_Isp_T6.Text = ("Isp=" + isp.ToString + " sec")
            Label_Ito_T6.Text = ("Ito=" + ito.ToString + " N/sec")
            Label_Mgr_T6.Text = ("Mgr=" + mgr.ToString + " gr")
            ' If ito fell outside every band, motor_class and motor_level still hold whatever an
            ' earlier channel or call left there.
            Label_CLASS_T6.Text = ("CLASS " + motor_class)
            Label_M_LEVEL_T6.Text = (motor_level)

            Label_Fmax_T6.Visible = True
            Label_TFmax_T6.Visible = True
            Label_Favg_T6.Visible = True
            Label_Tburn_T6.Visible = True
            Label_Isp_T6.Visible = True
            Label_Ito_T6.Visible = True
            Label_Mgr_T6.Visible = True
            Label_CLASS_T6.Visible = True
            Label_M_LEVEL_T6.Visible = True

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''SUMMARY
            Label_Fmax_T6_SUMMARY.Text = ("Fmax=" + fmax_value.ToString + " N")
            Label_Favg_T6_SUMMARY.Text = ("Favg=" + favg.ToString + " N")
            Label_Ito_T6_SUMMARY.Text = ("Ito=" + ito.ToString + " N/sec")
            Label_Isp_T6_SUMMARY.Text = ("Isp=" + isp.ToString + " sec")
            Label_Tburn_T6_SUMMARY.Text = ("Tburn=" + tburn.ToString + " sec")
            Label_Mgr_T6_SUMMARY.Text = ("Mgr=" + mgr.ToString + " gr")

            ' Six summary labels are shown. There is no summary label for peak time, class or
            ' level.
            Label_Fmax_T6_SUMMARY.Visible = True
            Label_Favg_T6_SUMMARY.Visible = True
            Label_Ito_T6_SUMMARY.Visible = True
            Label_Isp_T6_SUMMARY.Visible = True
            Label_Tburn_T6_SUMMARY.Visible = True
            Label_Mgr_T6_SUMMARY.Visible = True

            ' Typed bounds are converted from text implicitly, so non-numeric text throws.
            If (TextBox_Ymin_T6.Text <> "") Then
                T6_y_min_abs = TextBox_Ymin_T6.Text
            Else
                ' With the Ymin box empty, channels A and B put the axis floor at 0.
                T6_y_min_abs = 0
            End If

            ' The default top is 5 % above peak+1, so a peak of 100 gives 106.05. The +1 leaves
            ' room above a peak near zero.
            If (TextBox_Ymax_T6.Text <> "") Then
                T6_y_max_abs = TextBox_Ymax_T6.Text
            Else
                T6_y_max_abs = fmax_value + 1
                T6_y_max_abs = T6_y_max_abs + (T6_y_max_abs * 0.05)
            End If

            ' The bounds are swapped so the axis minimum never exceeds the maximum, even if they
            ' were typed in reverse.
            If (T6_y_min_abs > T6_y_max_abs) Then
                ' Example: Ymin 50 with Ymax empty and a peak of 10 gives a top of 11.55, so after
                ' the swap the axis runs from 11.55 to 50.
                temp = T6_y_max_abs
                T6_y_max_abs = T6_y_min_abs
                T6_y_min_abs = temp
            End If

            Chart_T6.Series("T6_CHA").Points.Clear()

            ' Only the axis values are rounded to two places. T6_y_min_abs and T6_y_max_abs keep
            ' their unrounded values for the marker points below.
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum = Math.Round(T6_y_min_abs, 2)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Math.Round(T6_y_max_abs, 2)

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.LabelStyle.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            ' Turns on the X cursor and lets the user drag to select a range on the time axis.
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserEnabled = True
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserSelectionEnabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T6.ChartAreas("ChartArea_T6").Visible = True

            ' The table is cleared per channel, so it keeps only the last plotted channel's
            ' points, added in the same order as the series points.
            dt_T6_SUMMARY.Clear()

            '''''''''''''''''''''''''''''''''START-LINE''''''''''''''''''''''''''''''''''
            For i = 15 To 1 Step -1
                ' Because i counts down from 15, the rows before the start are added oldest first,
                ' so x keeps rising along the series and down the table.
                If ((f_start_position - i) >= 0) Then
                    ' Pre-start rows are measured from the start time and the baseline. Their x
                    ' values are therefore negative, and a reading equal to the baseline plots at
                    ' 0.
                    x = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(1))) - (f_start_time)
                    y = ((Double.Parse(dt_T6.Rows(f_start_position - i).Item(2))) - (f_start_value))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHA").Points.AddXY(x, y)
                    ' #VALX and #VALY are chart keywords for each point's X and Y. The same string
                    ' is set on every pass.
                    Chart_T6.Series("T6_CHA").ToolTip = "#VALX : #VALY"
                    ' Each row added is an x, y pair, so dt_T6_SUMMARY needs at least two columns
                    ' to take it.
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Points before row 0 are synthesised at multiples of the first burn interval
                    ' with y set to 0. An interval of 0.01 s gives x = -0.15 for i = 15. Row
                    ' start+1 exists because the end lies beyond the start.
                    x = (-i) * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1))))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHA").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHA").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            ' Two points at the start time spanning the Y range draw the vertical start marker.
            ' The END series does the same at the end row.
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            ' When the start comes from any branch above, f_start_time is that row's own time, so
            ' both marker points sit at x = 0. The marker spans from the chosen Y floor to the
            ' chosen ceiling, whether those were typed or computed.
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)

            '''''''''''''''''''''''''''''CURVE''''''''''''''''''''''''''''''''
            For a = f_start_position To f_end_position
                ' The curve covers the burn rows from start to end inclusive, with the start row
                ' at x = 0 because times are relative to f_start_time.
                x = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                y = ((Double.Parse(dt_T6.Rows(a).Item(2))) - (f_start_value))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T6.Series("T6_CHA").Points.AddXY(x, y)
                Chart_T6.Series("T6_CHA").ToolTip = "#VALX : #VALY"
                dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            '''''''''''''''''''''''''''''END-LINE''''''''''''''''''''''''''''''''''
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' When the end came from a detector or a typed row, this x equals f_end_time before
            ' rounding.
            Chart_T6.Series("END").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)

            ' Adds up to 15 samples after the end. Past the last row, time keeps stepping by the
            ' start interval with y at 0, so an end at 2.4 s with a 0.01 s interval gives 2.43 for
            ' i = 3.
            For i = 1 To 15
                ' Rows after the end are real samples while they exist. With the end on the
                ' second-to-last row, only i = 1 reads data, and i = 2 to 15 are synthesised.
                If ((f_end_position + i) <= (dt_T6.Rows.Count - 1)) Then
                    x = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(1))) - (f_start_time)
                    y = ((Double.Parse(dt_T6.Rows(f_end_position + i).Item(2))) - (f_start_value))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHA").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHA").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = ((Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)) + (i * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1)))))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHA").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHA").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' Setting the box to false and then true raises CheckedChanged even when it was
            ' already checked. Assigning a checkbox the value it already holds raises no event.
            CheckBox_T6_SUMMARY.Checked = False
            CheckBox_T6_SUMMARY.Checked = True

        End If

        ' Same sequence as channel A, using column 3. Its detection result is replaced whenever
        ' Xmin and Xmax hold text, which is always the case after channel A has run in this call.
        If (CheckBox_CHB_T6.Checked) Then

            x_min = 1
            x_max = (dt_T6.Rows.Count - 1)

            If (CheckBox_INCREMENTAL_T6.Checked) Then

                If (TextBox_INCREMENTS_T6.Text = 2) Then
                    For a = (x_min - 1) To (x_max - 2) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        If (y1 < y2) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 3) Then
                    For a = (x_min - 1) To (x_max - 3) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        If (y1 < y2 And y2 < y3) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 4) Then
                    For a = (x_min - 1) To (x_max - 4) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 5) Then
                    For a = (x_min - 1) To (x_max - 5) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 6) Then
                    For a = (x_min - 1) To (x_max - 6) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        y6 = dt_T6.Rows(a + 5).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 7) Then
                    For a = (x_min - 1) To (x_max - 7) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        y6 = dt_T6.Rows(a + 5).Item(3)
                        y7 = dt_T6.Rows(a + 6).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 8) Then
                    For a = (x_min - 1) To (x_max - 8) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        y6 = dt_T6.Rows(a + 5).Item(3)
                        y7 = dt_T6.Rows(a + 6).Item(3)
                        y8 = dt_T6.Rows(a + 7).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 9) Then
                    For a = (x_min - 1) To (x_max - 9) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        y6 = dt_T6.Rows(a + 5).Item(3)
                        y7 = dt_T6.Rows(a + 6).Item(3)
                        y8 = dt_T6.Rows(a + 7).Item(3)
                        y9 = dt_T6.Rows(a + 8).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If (TextBox_INCREMENTS_T6.Text = 10) Then
                    For a = (x_min - 1) To (x_max - 10) Step 1
                        y1 = dt_T6.Rows(a + 0).Item(3)
                        y2 = dt_T6.Rows(a + 1).Item(3)
                        y3 = dt_T6.Rows(a + 2).Item(3)
                        y4 = dt_T6.Rows(a + 3).Item(3)
                        y5 = dt_T6.Rows(a + 4).Item(3)
                        y6 = dt_T6.Rows(a + 5).Item(3)
                        y7 = dt_T6.Rows(a + 6).Item(3)
                        y8 = dt_T6.Rows(a + 7).Item(3)
                        y9 = dt_T6.Rows(a + 8).Item(3)
                        y10 = dt_T6.Rows(a + 9).Item(3)
                        If (y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10) Then
                            f_start_position = a
                            f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                            If (f_start_position >= 1) Then
                                f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

            End If

            If (CheckBox_WAIVER_T6.Checked) Then
                waiver = Double.Parse(TextBox_WAIVER_T6.Text)
                For a = (x_min - 1) To (x_max) Step 1
                    y1 = dt_T6.Rows(a + 0).Item(3)
                    ' The waiver start compares against row 0 of column 3, channel B's own first
                    ' sample, not channel A's.
                    If ((y1 - dt_T6.Rows(0).Item(3)) >= waiver) Then
                        f_start_position = a
                        f_start_time = Double.Parse(dt_T6.Rows(a).Item(1))
                        If (f_start_position >= 1) Then
                            f_start_value = Double.Parse(dt_T6.Rows(a - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T6.Rows(a).Item(3))
                        End If
                        Exit For
                    End If
                Next
            End If

            ' This is where channel A's rows, written back into the box, take over channel B's
            ' start.
            If (TextBox_Xmin_T6.Text <> "") Then
                f_start_position = Math.Round(Double.Parse(TextBox_Xmin_T6.Text))
                f_start_time = Double.Parse(dt_T6.Rows(f_start_position).Item(1))
                If (f_start_position >= 1) Then
                    ' Even when the row comes from channel A, the baseline is read from column 3,
                    ' so each channel is corrected against its own reading.
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position).Item(3))
                End If
            End If

            ' With channel A checked, Xmax also holds A's end row, so whatever these end searches
            ' find on column 3 is replaced a few lines below.
            If (CheckBox_INCREMENTAL_T6.Checked) Then
                steady_state = Double.Parse(TextBox_STEADY_STATE_T6.Text)
                For a = f_start_position To (x_max - 1) Step 1
                    y1 = Double.Parse(dt_T6.Rows(a).Item(3))
                    f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                    If (y1 <= f_start_value And f_end_time > steady_state) Then
                        f_end_position = a
                        f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                        Exit For
                    End If
                Next
            End If

            If (CheckBox_WAIVER_T6.Checked) Then
                waiver = Double.Parse(TextBox_WAIVER_T6.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T6.Text)
                For a = f_start_position To (x_max - 1) Step 1
                    y1 = Double.Parse(dt_T6.Rows(a).Item(3)) - (f_start_value)
                    f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                    If (y1 <= waiver And f_end_time > steady_state) Then
                        f_end_position = a
                        f_end_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                        Exit For
                    End If
                Next
            End If

            If (TextBox_Xmax_T6.Text <> "") Then
                f_end_position = Math.Round(Double.Parse(TextBox_Xmax_T6.Text))
                f_end_time = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            End If

            ' An exit here leaves channel A's curve, markers and labels in place, because only B's
            ' series is still empty at this point.
            If (f_start_position = f_end_position Or f_start_position >= f_end_position) Then
                If (MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok) Then
                    Exit Sub
                End If
            End If

            fmax_value = -1000000000
            For a = f_start_position To f_end_position
                If ((Double.Parse(dt_T6.Rows(a).Item(3))) - (f_start_value) > fmax_value) Then
                    fmax_value = (Double.Parse(dt_T6.Rows(a).Item(3))) - (f_start_value)
                    fmax_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                End If
            Next

            favg = 0.0
            For a = f_start_position To f_end_position
                favg = favg + ((Double.Parse(dt_T6.Rows(a).Item(3))) - (f_start_value))
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ito = 0.0
            For a = f_start_position To (f_end_position - 1)
                ito = ito + ((((Double.Parse(dt_T6.Rows(a).Item(3))) - (f_start_value) + (Double.Parse(dt_T6.Rows(a + 1).Item(3))) - (f_start_value)) / 2) * (Double.Parse(dt_T6.Rows(a + 1).Item(1)) - (Double.Parse(dt_T6.Rows(a).Item(1)))))
            Next

            ' With the box empty, mass is read from column 3, so A and B can show different masses
            ' for the same rows.
            If (TextBox_MGR_T6.Text <> "") Then
                mgr = TextBox_MGR_T6.Text
            Else
                If (f_start_position >= 1) Then
                    mgr_start = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T6.Rows(f_start_position).Item(3))
                End If
                If (f_end_position + 0 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 0).Item(3))
                End If
                If (f_end_position + 1 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 1).Item(3))
                End If
                If (f_end_position + 2 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 2).Item(3))
                End If
                If (f_end_position + 3 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 3).Item(3))
                End If
                If (f_end_position + 4 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 4).Item(3))
                End If
                If (f_end_position + 5 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 5).Item(3))
                End If
                If (f_end_position + 10 <= dt_T6.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T6.Rows(f_end_position + 10).Item(3))
                End If
                mgr = ((mgr_start - (mgr_end))) / (0.00980665)
            End If
            isp = ito / (mgr * 0.00980665002864)

            If (0.0000000000000000000000000000000 < ito And ito <= 0.3125) Then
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
            If (2.5 < ito And ito <= 5.0) Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If (5.0 < ito And ito <= 10.0) Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If (10.0 < ito And ito <= 20.0) Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            If (20.0 < ito And ito <= 40.0) Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If (40.0 < ito And ito <= 80.0) Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If (80.0 < ito And ito <= 160.0) Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If (160.0 < ito And ito <= 320.0) Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If (320.0 < ito And ito <= 640.0) Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If (640.0 < ito And ito <= 1280.0) Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If (1280.0 < ito And ito <= 2560.0) Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If (2560.0 < ito And ito <= 5120.0) Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If (5120.0 < ito And ito <= 10240.0) Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If (10240.0 < ito And ito <= 20480.0) Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If (20480.0 < ito And ito <= 40960.0) Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' When only B is checked and both boxes started empty, this write fixes the rows that
            ' C and T then use.
            TextBox_Xmin_T6.Text = (f_start_position.ToString())
            TextBox_Xmax_T6.Text = (f_end_position.ToString())
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' These replace the texts channel A set, so the labels describe B whenever B is
            ' checked.
            Label_Fmax_T6.Text = ("Fmax=" + fmax_value.ToString + " N")
            Label_TFmax_T6.Text = ("Tfmax=" + fmax_time.ToString + " sec")
            Label_Favg_T6.Text = ("Favg=" + favg.ToString + " N")
            Label_Tburn_T6.Text = ("Tburn=" + tburn.ToString + " sec")
            Label_Isp_T6.Text = ("Isp=" + isp.ToString + " sec")
            Label_Ito_T6.Text = ("Ito=" + ito.ToString + " N/sec")
            Label_Mgr_T6.Text = ("Mgr=" + mgr.ToString + " gr")
            Label_CLASS_T6.Text = ("CLASS " + motor_class)
            Label_M_LEVEL_T6.Text = (motor_level)

            Label_Fmax_T6.Visible = True
            Label_TFmax_T6.Visible = True
            Label_Favg_T6.Visible = True
            Label_Tburn_T6.Visible = True
            Label_Isp_T6.Visible = True
            Label_Ito_T6.Visible = True
            Label_Mgr_T6.Visible = True
            Label_CLASS_T6.Visible = True
            Label_M_LEVEL_T6.Visible = True

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''SUMMARY
            Label_Fmax_T6_SUMMARY.Text = ("Fmax=" + fmax_value.ToString + " N")
            Label_Favg_T6_SUMMARY.Text = ("Favg=" + favg.ToString + " N")
            Label_Ito_T6_SUMMARY.Text = ("Ito=" + ito.ToString + " N/sec")
            Label_Isp_T6_SUMMARY.Text = ("Isp=" + isp.ToString + " sec")
            Label_Tburn_T6_SUMMARY.Text = ("Tburn=" + tburn.ToString + " sec")
            Label_Mgr_T6_SUMMARY.Text = ("Mgr=" + mgr.ToString + " gr")

            Label_Fmax_T6_SUMMARY.Visible = True
            Label_Favg_T6_SUMMARY.Visible = True
            Label_Ito_T6_SUMMARY.Visible = True
            Label_Isp_T6_SUMMARY.Visible = True
            Label_Tburn_T6_SUMMARY.Visible = True
            Label_Mgr_T6_SUMMARY.Visible = True

            If (TextBox_Ymin_T6.Text <> "") Then
                T6_y_min_abs = TextBox_Ymin_T6.Text
            Else
                T6_y_min_abs = 0
            End If

            If (TextBox_Ymax_T6.Text <> "") Then
                T6_y_max_abs = TextBox_Ymax_T6.Text
            Else
                T6_y_max_abs = fmax_value + 1
                T6_y_max_abs = T6_y_max_abs + (T6_y_max_abs * 0.05)
            End If

            If (T6_y_min_abs > T6_y_max_abs) Then
                temp = T6_y_max_abs
                T6_y_max_abs = T6_y_min_abs
                T6_y_min_abs = temp
            End If

            Chart_T6.Series("T6_CHB").Points.Clear()

            ' Setting the axis again means that, with A and B both drawn, the Y range follows
            ' channel B's peak and bounds, not A's.
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum = Math.Round(T6_y_min_abs, 2)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Math.Round(T6_y_max_abs, 2)

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.LabelStyle.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserEnabled = True
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserSelectionEnabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T6.ChartAreas("ChartArea_T6").Visible = True

            ' dt_T6_SUMMARY now drops channel A's points and refills with B's.
            dt_T6_SUMMARY.Clear()

            '''''''''''''''''''''''''''''''''START-LINE''''''''''''''''''''''''''''''''''
            For i = 15 To 1 Step -1
                If ((f_start_position - i) >= 0) Then
                    x = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(1))) - (f_start_time)
                    y = ((Double.Parse(dt_T6.Rows(f_start_position - i).Item(3))) - (f_start_value))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHB").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHB").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = (-i) * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1))))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHB").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHB").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' These are appended after channel A's pair. When both starts came from the branches
            ' above, both pairs sit at x = 0.
            Chart_T6.Series("START").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)

            '''''''''''''''''''''''''''''CURVE''''''''''''''''''''''''''''''''
            For a = f_start_position To f_end_position
                x = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                y = ((Double.Parse(dt_T6.Rows(a).Item(3))) - (f_start_value))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T6.Series("T6_CHB").Points.AddXY(x, y)
                Chart_T6.Series("T6_CHB").ToolTip = "#VALX : #VALY"
                dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            '''''''''''''''''''''''''''''END-LINE''''''''''''''''''''''''''''''''''
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                If ((f_end_position + i) <= (dt_T6.Rows.Count - 1)) Then
                    x = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(1))) - (f_start_time)
                    y = ((Double.Parse(dt_T6.Rows(f_end_position + i).Item(3))) - (f_start_value))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHB").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHB").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = ((Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)) + (i * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1)))))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHB").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHB").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            CheckBox_T6_SUMMARY.Checked = False
            CheckBox_T6_SUMMARY.Checked = True

        End If

        ' Channel C has no detection of its own. Start and end come from the Xmin/Xmax boxes or
        ' from the fields left by an earlier channel or call. Its values are measured and plotted
        ' raw, not against a baseline.
        If (CheckBox_CHC_T6.Checked) Then

            x_min = 1
            x_max = (dt_T6.Rows.Count - 1)

            ' With Xmin empty, f_start_position, f_start_time and f_start_value keep whatever the
            ' last channel or an earlier call left.
            If (TextBox_Xmin_T6.Text <> "") Then
                f_start_position = Math.Round(Double.Parse(TextBox_Xmin_T6.Text))
                f_start_time = Double.Parse(dt_T6.Rows(f_start_position).Item(1))
                If (f_start_position >= 1) Then
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position).Item(4))
                End If
            End If

            ' With Xmax empty, f_end_position and f_end_time likewise keep their earlier values.
            If (TextBox_Xmax_T6.Text <> "") Then
                f_end_position = Math.Round(Double.Parse(TextBox_Xmax_T6.Text))
                f_end_time = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            End If

            ' If neither box holds text and no earlier block ran in this call, this check runs on
            ' positions left by a previous call.
            If (f_start_position = f_end_position Or f_start_position >= f_end_position) Then
                If (MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok) Then
                    Exit Sub
                End If
            End If

            ' Peak and mean here are raw channel values, not baseline-corrected.
            fmax_value = -1000000000
            For a = f_start_position To f_end_position
                ' Readings of 20.5, 22.1 and 21.0 give a peak of 22.1, timed from the second row.
                If ((Double.Parse(dt_T6.Rows(a).Item(4))) > fmax_value) Then
                    fmax_value = (Double.Parse(dt_T6.Rows(a).Item(4)))
                    fmax_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                End If
            Next

            favg = 0.0
            For a = f_start_position To f_end_position
                favg = favg + ((Double.Parse(dt_T6.Rows(a).Item(4))))
            Next
            ' Same end-start+1 samples over an end-start+1 divisor as for channel A.
            favg = favg / (f_end_position - f_start_position + 1)

            ' No impulse, mass or class is derived for C, so those fields keep their earlier
            ' values.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' Only the Fmax, TFmax and Favg labels are rewritten. With A or B also checked, the
            ' other six detail labels still show that channel's values.
            Label_Fmax_T6.Text = ("CHCmax=" + fmax_value.ToString)
            Label_TFmax_T6.Text = ("TCHCmax=" + fmax_time.ToString + " sec")
            Label_Favg_T6.Text = ("CHCavg=" + favg.ToString)

            Label_Fmax_T6.Visible = True
            Label_TFmax_T6.Visible = True
            Label_Favg_T6.Visible = True

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''SUMMARY
            Label_Fmax_T6_SUMMARY.Text = ("CHCmax=" + fmax_value.ToString)
            ' The Ito and Tburn summary labels are reused here to show C's peak time and mean,
            ' while the Favg, Isp and Mgr summary labels stay hidden.
            Label_Ito_T6_SUMMARY.Text = ("TCHCmax=" + fmax_time.ToString + " sec")
            Label_Tburn_T6_SUMMARY.Text = ("CHCavg=" + favg.ToString)

            Label_Fmax_T6_SUMMARY.Visible = True
            Label_Ito_T6_SUMMARY.Visible = True
            Label_Tburn_T6_SUMMARY.Visible = True

            ' This block reads TextBox_Ymin_T6 and TextBox_Ymax_T6. With Ymin empty,
            ' T6_y_min_abs keeps whatever an earlier block or call left.
            If (TextBox_Ymin_T6.Text <> "") Then
                T6_y_min_abs = TextBox_Ymin_T6.Text
            End If

            If (TextBox_Ymax_T6.Text <> "") Then
                T6_y_max_abs = TextBox_Ymax_T6.Text
            Else
                ' The default ceiling uses the raw peak, so a peak of 39 gives (39 + 1) × 1.05 =
                ' 42.
                T6_y_max_abs = fmax_value + 1
                T6_y_max_abs = T6_y_max_abs + (T6_y_max_abs * 0.05)
            End If

            ' The swap compares against T6_y_min_abs as it stands, which may be a minimum carried
            ' over from an earlier block or call.
            If (T6_y_min_abs > T6_y_max_abs) Then
                temp = T6_y_max_abs
                T6_y_max_abs = T6_y_min_abs
                T6_y_min_abs = temp
            End If

            Chart_T6.Series("T6_CHC").Points.Clear()
            ' Only the maximum is set here; the axis minimum stays as an earlier channel or call
            ' left it.
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Math.Round(T6_y_max_abs, 2)

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.LabelStyle.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserEnabled = True
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserSelectionEnabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T6.ChartAreas("ChartArea_T6").Visible = True

            dt_T6_SUMMARY.Clear()

            '''''''''''''''''''''''''''''''''START-LINE''''''''''''''''''''''''''''''''''
            For i = 15 To 1 Step -1
                ' Pre-start rows keep their raw readings here, with no baseline subtracted.
                If ((f_start_position - i) >= 0) Then
                    x = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(1))) - (f_start_time)
                    y = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(4)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHC").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHC").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Synthesised points before row 0 hold the start row's value instead of 0,
                    ' since this channel is not baseline-corrected.
                    x = (-i) * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1))))
                    y = Double.Parse(dt_T6.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHC").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHC").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' These points are appended to any START pair an earlier channel added in this call.
            Chart_T6.Series("START").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)

            '''''''''''''''''''''''''''''CURVE''''''''''''''''''''''''''''''''
            For a = f_start_position To f_end_position
                ' Curve values are raw column-4 readings, unlike the baseline-corrected values of
                ' A and B.
                x = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                y = (Double.Parse(dt_T6.Rows(a).Item(4)))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T6.Series("T6_CHC").Points.AddXY(x, y)
                Chart_T6.Series("T6_CHC").ToolTip = "#VALX : #VALY"
                dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            '''''''''''''''''''''''''''''END-LINE''''''''''''''''''''''''''''''''''
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                ' Real samples are used while rows exist after the end, as for A and B.
                If ((f_end_position + i) <= (dt_T6.Rows.Count - 1)) Then
                    x = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(1))) - (f_start_time)
                    y = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(4)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHC").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHC").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = ((Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)) + (i * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1)))))
                    ' Past the last row, the end row's value is held level.
                    y = (Double.Parse(dt_T6.Rows(f_end_position + 0).Item(4)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHC").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHC").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The toggle comes after dt_T6_SUMMARY has been refilled with C's points.
            CheckBox_T6_SUMMARY.Checked = False
            CheckBox_T6_SUMMARY.Checked = True

            ' Reads back the axis minimum actually in use, so the field matches the chart for
            ' later blocks and calls.
            T6_y_min_abs = Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum

        End If

        ' Channel T follows the same steps as C, using column 5, with results labelled in degrees
        ' C.
        If (CheckBox_CHT_T6.Checked) Then

            x_min = 1
            x_max = (dt_T6.Rows.Count - 1)

            ' This reads the same boxes as C, so with both checked, T uses the same start and end
            ' rows.
            If (TextBox_Xmin_T6.Text <> "") Then
                f_start_position = Math.Round(Double.Parse(TextBox_Xmin_T6.Text))
                f_start_time = Double.Parse(dt_T6.Rows(f_start_position).Item(1))
                If (f_start_position >= 1) Then
                    ' Column 5 holds channel T. The baseline is read here but not used in T's
                    ' measurements or plot.
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T6.Rows(f_start_position).Item(5))
                End If
            End If

            If (TextBox_Xmax_T6.Text <> "") Then
                f_end_position = Math.Round(Double.Parse(TextBox_Xmax_T6.Text))
                f_end_time = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            End If

            ' An exit here leaves every channel drawn earlier in this call on the chart.
            If (f_start_position = f_end_position Or f_start_position >= f_end_position) Then
                If (MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok) Then
                    Exit Sub
                End If
            End If

            fmax_value = -1000000000
            For a = f_start_position To f_end_position
                If ((Double.Parse(dt_T6.Rows(a).Item(5))) > fmax_value) Then
                    fmax_value = (Double.Parse(dt_T6.Rows(a).Item(5)))
                    fmax_time = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                End If
            Next

            favg = 0.0
            For a = f_start_position To f_end_position
                favg = favg + ((Double.Parse(dt_T6.Rows(a).Item(5))))
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ' Temperatures are rounded to two places before display. Like C, T derives no impulse,
            ' mass or class.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The labels carry a C unit for this channel's peak and mean.
            Label_Fmax_T6.Text = ("Tmax=" + fmax_value.ToString + " C")
            Label_TFmax_T6.Text = ("TTmax=" + fmax_time.ToString + " sec")
            Label_Favg_T6.Text = ("Tavg=" + favg.ToString + " C")

            Label_Fmax_T6.Visible = True
            Label_TFmax_T6.Visible = True
            Label_Favg_T6.Visible = True

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''SUMMARY
            Label_Fmax_T6_SUMMARY.Text = ("Tmax=" + fmax_value.ToString + " C")
            Label_Ito_T6_SUMMARY.Text = ("TTmax=" + fmax_time.ToString + " sec")
            Label_Tburn_T6_SUMMARY.Text = ("Tavg=" + favg.ToString + " C")

            Label_Fmax_T6_SUMMARY.Visible = True
            Label_Ito_T6_SUMMARY.Visible = True
            Label_Tburn_T6_SUMMARY.Visible = True

            ' As for channel C, the _T6 boxes are read, and an empty Ymin keeps
            ' the earlier minimum.
            If (TextBox_Ymin_T6.Text <> "") Then
                T6_y_min_abs = TextBox_Ymin_T6.Text
            End If

            If (TextBox_Ymax_T6.Text <> "") Then
                T6_y_max_abs = TextBox_Ymax_T6.Text
            Else
                ' The default ceiling comes from the raw peak temperature, so a peak of 99 gives
                ' (99 + 1) × 1.05 = 105.
                T6_y_max_abs = fmax_value + 1
                T6_y_max_abs = T6_y_max_abs + (T6_y_max_abs * 0.05)
            End If

            If (T6_y_min_abs > T6_y_max_abs) Then
                temp = T6_y_max_abs
                T6_y_max_abs = T6_y_min_abs
                T6_y_min_abs = temp
            End If

            ' Only T's own series is cleared, so curves from A, B and C drawn in this call remain.
            Chart_T6.Series("T6_CHT").Points.Clear()
            ' Only the maximum is set; the minimum comes from the axis as left before.
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Math.Round(T6_y_max_abs, 2)

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = True
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.LabelStyle.Enabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserEnabled = True
            Chart_T6.ChartAreas("ChartArea_T6").CursorX.IsUserSelectionEnabled = True

            Chart_T6.ChartAreas("ChartArea_T6").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T6.ChartAreas("ChartArea_T6").Visible = True

            dt_T6_SUMMARY.Clear()

            '''''''''''''''''''''''''''''''''START-LINE''''''''''''''''''''''''''''''''''
            For i = 15 To 1 Step -1
                ' Pre-start rows are raw column-5 readings.
                If ((f_start_position - i) >= 0) Then
                    x = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(1))) - (f_start_time)
                    y = (Double.Parse(dt_T6.Rows(f_start_position - i).Item(5)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHT").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHT").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = (-i) * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1))))
                    ' As for C, synthesised pre-start points hold the start row's column-5
                    ' reading.
                    y = Double.Parse(dt_T6.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHT").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHT").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_start_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("START").Points.AddXY(x, y)

            '''''''''''''''''''''''''''''CURVE''''''''''''''''''''''''''''''''
            For a = f_start_position To f_end_position
                x = (Double.Parse(dt_T6.Rows(a).Item(1))) - (f_start_time)
                y = (Double.Parse(dt_T6.Rows(a).Item(5)))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T6.Series("T6_CHT").Points.AddXY(x, y)
                Chart_T6.Series("T6_CHT").ToolTip = "#VALX : #VALY"
                dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            '''''''''''''''''''''''''''''END-LINE''''''''''''''''''''''''''''''''''
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)
            x = (Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)
            y = T6_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T6.Series("END").Points.AddXY(x, y)

            For i = 1 To 15
                If ((f_end_position + i) <= (dt_T6.Rows.Count - 1)) Then
                    x = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(1))) - (f_start_time)
                    y = (Double.Parse(dt_T6.Rows(f_end_position + i).Item(5)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHT").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHT").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = ((Double.Parse(dt_T6.Rows(f_end_position).Item(1))) - (f_start_time)) + (i * ((Double.Parse(dt_T6.Rows(f_start_position + 1).Item(1))) - (Double.Parse(dt_T6.Rows(f_start_position + 0).Item(1)))))
                    ' Past the last row, the end row's column-5 reading is held level.
                    y = (Double.Parse(dt_T6.Rows(f_end_position + 0).Item(5)))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T6.Series("T6_CHT").Points.AddXY(x, y)
                    Chart_T6.Series("T6_CHT").ToolTip = "#VALX : #VALY"
                    dt_T6_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The toggle comes after dt_T6_SUMMARY has been refilled, so when T is checked the
            ' table holds T's points.
            CheckBox_T6_SUMMARY.Checked = False
            CheckBox_T6_SUMMARY.Checked = True

            ' Keeps the field in step with the minimum the chart shows.
            T6_y_min_abs = Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum

        End If

    End Sub

End Class
