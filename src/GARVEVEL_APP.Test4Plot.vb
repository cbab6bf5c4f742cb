Imports System
Imports System.Threading.Thread
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the T4 chart and its result labels from the rows of dt_T4, handling each checked
    ''' channel in turn: A, then B, then C, then T. Column 1 is used as time. Columns 2 to 5 hold
    ''' channels A, B, C and T. For A and B it finds a window, computes peak, mean, trapezoid
    ''' integral, mass and the ratio of integral to mass, picks a letter band and plots the window
    ''' with up to 15 samples of context on each side. C and T reuse the current window and report
    ''' only the maximum and the mean.
    ''' </summary>
    Public Sub PlotOffLine_T4()

        ' The chart area is hidden while its series are rebuilt. Only a channel branch that passes
        ' its start/end check makes it visible again. If no channel is checked, or every checked
        ' branch exits at that check, the area stays hidden.
        Chart_T4.ChartAreas("ChartArea_T4").Visible = False

        ' All channel series and the summary series are emptied first, so points from an earlier
        ' call never mix with this one.
        HideLabels_T4()
        Chart_T4.Series("T4_CHA").Points.Clear()
        Chart_T4.Series("T4_CHB").Points.Clear()
        Chart_T4.Series("T4_CHC").Points.Clear()
        Chart_T4.Series("T4_CHT").Points.Clear()
        Chart_SUMMARY.Series("T4_SUMMARY").Points.Clear()

        ' If only channel C or T runs, the Favg, Isp and Mgr summary labels stay hidden. Those
        ' branches re-show only the Fmax, Ito and Tburn summary labels, and they reuse them for
        ' other quantities.
        Label_Fmax_T4_SUMMARY.Visible = False
        Label_Favg_T4_SUMMARY.Visible = False
        Label_Ito_T4_SUMMARY.Visible = False
        Label_Isp_T4_SUMMARY.Visible = False
        Label_Tburn_T4_SUMMARY.Visible = False
        Label_Mgr_T4_SUMMARY.Visible = False

        ' START and END are emptied once per call. Each channel branch that runs then adds its own
        ' pair of marker points, so with several channels checked the markers accumulate within
        ' one call.
        Chart_T4.Series("START").Points.Clear()
        Chart_T4.Series("END").Points.Clear()

        ' Channel A works on column 2. It sets the shared window fields f_start_position,
        ' f_end_position, f_start_time, f_start_value and f_end_time. These are not declared in
        ' this method, so any field that no step below sets keeps its value from an earlier branch
        ' or call.
        If CheckBox_CHA_T4.Checked = True Then

            ' x_min is 1 so each start scan begins at row x_min - 1 = 0. x_max is the index of the
            ' last row.
            x_min = 1
            x_max = dt_T4.Rows.Count - 1

            ' Incremental start detection takes a count n from TextBox_INCREMENTS_T4. The first
            ' row at which n consecutive column-2 samples rise strictly becomes the start. The
            ' text is compared as a number, so only 2 through 10 select a scan. Any other count,
            ' or no rising run, leaves the start fields as they were.
            If CheckBox_INCREMENTAL_T4.Checked = True Then

                ' For each n, the loop bound x_max - n keeps the furthest read, row T4_ii + n - 1,
                ' at or below x_max - 1, so the window never runs off the table.
                If TextBox_INCREMENTS_T4.Text = 2 Then
                    For T4_ii = x_min - 1 To x_max - 2

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)

                        ' Two rising samples are enough here. With values 3, 3, 4 the test fails
                        ' at index 0 (3 < 3 is false) and passes at index 1, so the start is row
                        ' 1.
                        If y1 < y2 Then
                            ' The start time is taken from the start row itself, so every later
                            ' time in this branch is measured from 0 at that row.
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            ' The baseline is the sample just before the rising one, so the rise
                            ' is measured from the last reading ahead of it. At row 0 there is no
                            ' earlier row, so the row's own value is used instead.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            ' Leaving at the first match keeps the earliest qualifying index, not
                            ' the steepest one.
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' The same scan needs three rising samples. Example: with values 5, 5, 6, 7, index
                ' 0 fails (5 < 5 is false) and index 1 passes (5 < 6 < 7). The start becomes row 1
                ' and the baseline becomes row 0's value, 5.
                If TextBox_INCREMENTS_T4.Text = 3 Then
                    For T4_ii = x_min - 1 To x_max - 3

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)

                        If y1 < y2 And y2 < y3 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Four rising samples are required, so the loop stops four rows short of x_max.
                If TextBox_INCREMENTS_T4.Text = 4 Then
                    For T4_ii = x_min - 1 To x_max - 4

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Five rising samples are required. A larger n ignores short noise bumps, but it
                ' needs a longer clean rise before the start is found.
                If TextBox_INCREMENTS_T4.Text = 5 Then
                    For T4_ii = x_min - 1 To x_max - 5

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Six rising samples are required. A start still takes the first sample of the
                ' run, not its end.
                If TextBox_INCREMENTS_T4.Text = 6 Then
                    For T4_ii = x_min - 1 To x_max - 6

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Seven rising samples are required. A table shorter than n + 1 rows gives an
                ' empty loop, and the start stays unchanged.
                If TextBox_INCREMENTS_T4.Text = 7 Then
                    For T4_ii = x_min - 1 To x_max - 7

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(2)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Eight rising samples are required. The structure is the same as the smaller
                ' counts, with one more comparison in the chain.
                If TextBox_INCREMENTS_T4.Text = 8 Then
                    For T4_ii = x_min - 1 To x_max - 8

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(2)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(2)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Nine rising samples are required.
                If TextBox_INCREMENTS_T4.Text = 9 Then
                    For T4_ii = x_min - 1 To x_max - 9

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(2)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(2)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(2)
                        y9 = dt_T4.Rows(T4_ii + 8).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                ' Ten rising samples are required. This is the largest count handled; higher
                ' values match no block.
                If TextBox_INCREMENTS_T4.Text = 10 Then
                    For T4_ii = x_min - 1 To x_max - 10

                        y1 = dt_T4.Rows(T4_ii + 0).Item(2)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(2)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(2)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(2)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(2)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(2)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(2)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(2)
                        y9 = dt_T4.Rows(T4_ii + 8).Item(2)
                        y10 = dt_T4.Rows(T4_ii + 9).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

            End If

            ' Waiver start detection finds the first row whose column-2 value exceeds row 0's
            ' value by at least the waiver amount. It runs after the incremental scan, so when
            ' both boxes are checked and a row qualifies, this result replaces the incremental
            ' one. Example: row 0 = 1.0, waiver = 0.5, values 1.0, 1.2, 1.6. Row 2 qualifies (0.6
            ' ≥ 0.5), and the baseline becomes row 1's 1.2.
            If CheckBox_WAIVER_T4.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T4.Text)

                ' Only one row is read per pass, so this loop can run through x_max itself.
                For T4_ii = x_min - 1 To x_max

                    y1 = dt_T4.Rows(T4_ii + 0).Item(2)

                    If y1 - dt_T4.Rows(0).Item(2) >= waiver Then

                        f_start_position = T4_ii

                        f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                        End If
                        Exit For

                    End If

                Next T4_ii

            End If

            ' A non-empty Xmin box overrides both detections. After computing results, this branch
            ' writes its final start index back into this box. So B, C and T in the same call, and
            ' every later call, reuse that index until the box is cleared.
            If TextBox_Xmin_T4.Text <> "" Then

                f_start_position = Double.Parse(TextBox_Xmin_T4.Text)
                f_start_time = Double.Parse(dt_T4.Rows(f_start_position).Item(1))
                ' The baseline follows the same rule as detection: the row before the start, or
                ' the start row itself at index 0.
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position).Item(2))
                End If

            End If

            ' Incremental end detection scans forward from the start row. It takes the first row
            ' whose raw value has fallen to or below the baseline and whose time since the start
            ' exceeds steady_state seconds. The time test keeps the early part of the window,
            ' where the trace can still sit at the baseline, from ending it. Example: baseline
            ' 0.2, steady_state 1.0. A row at 0.6 s with 0.1 is skipped; a row at 1.4 s with 0.15
            ' becomes the end.
            If CheckBox_INCREMENTAL_T4.Checked = True Then

                steady_state = Double.Parse(TextBox_STEADY_STATE_T4.Text)

                For T4_ii = f_start_position To x_max - 1

                    y1 = Double.Parse(dt_T4.Rows(T4_ii).Item(2))
                    ' f_end_time is updated on every pass. If no row qualifies, f_end_position
                    ' keeps its previous value while f_end_time holds the elapsed time of the last
                    ' row scanned.
                    f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time

                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = T4_ii
                        f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                        Exit For
                    End If

                Next T4_ii

            End If

            ' Waiver end detection measures each row against the baseline rather than against row
            ' 0. The end is the first row past steady_state seconds whose value above the baseline
            ' is at most the waiver. It runs after the incremental end scan, so it wins whenever
            ' it finds a row.
            If CheckBox_WAIVER_T4.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T4.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T4.Text)

                For T4_ii = f_start_position To x_max - 1

                    ' Here y1 is reused to hold the height above the baseline, not the raw value.
                    y1 = Double.Parse(dt_T4.Rows(T4_ii).Item(2)) - f_start_value
                    f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time

                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = T4_ii
                        f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                        Exit For
                    End If

                Next T4_ii

            End If

            ' A non-empty Xmax box overrides the detected end, and its time is measured from the
            ' chosen start. Like Xmin, this box is refilled with the final end index further down.
            If TextBox_Xmax_T4.Text <> "" Then

                f_end_position = Double.Parse(TextBox_Xmax_T4.Text)
                f_end_time = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' The window must have its start strictly before its end. An exclamation message box
            ' shows only an OK button, so dismissing it returns Ok and the whole method returns.
            ' Later channels are then not processed and the chart area stays hidden.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' The fmax_value sentinel of -1000000000 is replaced by the first sample. The strict >
            ' keeps the earliest sample when peaks tie. fmax_time is that sample's time since the
            ' start.
            fmax_value = -1000000000
            For T4_ii = f_start_position To f_end_position
                If Double.Parse(dt_T4.Rows(T4_ii).Item(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T4.Rows(T4_ii).Item(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                End If
            Next T4_ii

            ' favg is the mean height above the baseline over the inclusive window. Example: start
            ' 10 and end 19 give 10 samples, so the sum is divided by 10. The guard above makes
            ' the divisor at least 2.
            favg = 0
            For T4_ii = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T4.Rows(T4_ii).Item(2)) - f_start_value
            Next T4_ii
            favg = favg / (f_end_position - f_start_position + 1)


            ' ito is a trapezoid integral. Each pair of neighbouring samples adds their mean
            ' height above the baseline times their time gap. Example: heights 2 and 4 taken 0.1 s
            ' apart add (2 + 4) / 2 × 0.1 = 0.3. A sample below the baseline contributes a
            ' negative amount.
            ito = 0
            For T4_ii = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T4.Rows(T4_ii).Item(2)) - f_start_value + Double.Parse(dt_T4.Rows(T4_ii + 1).Item(2)) - f_start_value) / 2) * (Double.Parse(dt_T4.Rows(T4_ii + 1).Item(1)) - Double.Parse(dt_T4.Rows(T4_ii).Item(1)))
            Next T4_ii

            ' A non-empty MGR box gives the mass directly through CDbl. Otherwise the mass is
            ' derived from how far column 2 drops across the window.
            If TextBox_MGR_T4.Text <> "" Then

                mgr = CDbl(TextBox_MGR_T4.Text)

            Else
                ' mgr_start is read from the same row that supplied the baseline.
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T4.Rows(f_start_position).Item(2))
                End If

                ' This chain picks the furthest existing row among offsets 0, 1, 2, 3, 4, 5 and 10
                ' past the end; each later test that passes overwrites the earlier value. Example:
                ' 100 rows (last index 99) and an end at 95. Offsets 0 to 4 fit, but 5 and 10 do
                ' not, so row 99 is used.
                If f_end_position + 0 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 0).Item(2))
                End If

                If f_end_position + 1 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 1).Item(2))
                End If

                If f_end_position + 2 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 2).Item(2))
                End If

                If f_end_position + 3 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 3).Item(2))
                End If

                If f_end_position + 4 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 4).Item(2))
                End If

                If f_end_position + 5 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 5).Item(2))
                End If

                If f_end_position + 10 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 10).Item(2))
                End If

                ' The drop is divided by 0.00980665. Example: a drop of 0.49 gives about 49.97,
                ' displayed as 50 after rounding. If the column rises instead of falling, mgr
                ' comes out negative.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If

            ' isp uses the unrounded ito and mgr. Example: ito 10 and mgr 50 give 50 ×
            ' 0.00980665002864 ≈ 0.4903, so isp ≈ 20.39. A mgr of 0 makes this Double division
            ' give an infinite or NaN result instead of raising an error.
            isp = ito / (mgr * 0.00980665002864)

            ' Each band covers the interval (lower, upper], with the upper limit doubling from
            ' 0.3125 up to 40960, so each ito in (0, 40960] matches exactly one band. Example: ito
            ' 12.5 falls in (10, 20] and gives "D" and "Low Power". An ito at or below 0, or above
            ' 40960, matches none, so motor_class and motor_level keep whatever an earlier branch
            ' or call left.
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

            ' The unrounded ito selects the band, so 20.004 falls in "E" even though the label
            ' later shows 20.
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

            ' Writing the indices back makes the next branches in this call, and the next call,
            ' take the manual-override path with this window.
            TextBox_Xmin_T4.Text = f_start_position.ToString
            TextBox_Xmax_T4.Text = f_end_position.ToString

            ' Rounding comes after classification and isp, so it affects only the displayed and
            ' plotted range values. mgr is rounded to a whole number.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' tburn is the end row's time since the start row, whichever step last set f_end_time.
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' The main labels show all seven results plus the class and level chosen above.
            Label_Fmax_T4.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T4.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T4.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T4.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T4.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T4.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T4.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T4.Text = "CLASS " + motor_class
            Label_M_LEVEL_T4.Text = motor_level

            Label_Fmax_T4.Visible = True
            Label_TFmax_T4.Visible = True
            Label_Favg_T4.Visible = True
            Label_Tburn_T4.Visible = True
            Label_Isp_T4.Visible = True
            Label_Ito_T4.Visible = True
            Label_Mgr_T4.Visible = True
            Label_CLASS_T4.Visible = True
            Label_M_LEVEL_T4.Visible = True

            ' The summary panel mirrors six of the results. It has no labels for time of peak,
            ' class or level.
            Label_Fmax_T4_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_Favg_T4_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T4_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T4_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T4_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T4_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"

            Label_Fmax_T4_SUMMARY.Visible = True
            Label_Favg_T4_SUMMARY.Visible = True
            Label_Ito_T4_SUMMARY.Visible = True
            Label_Isp_T4_SUMMARY.Visible = True
            Label_Tburn_T4_SUMMARY.Visible = True
            Label_Mgr_T4_SUMMARY.Visible = True

            ' An empty Ymin box gives an axis minimum of 0, since heights are measured above the
            ' baseline.
            If TextBox_Ymin_T4.Text <> "" Then
                T4_y_min_abs = CDbl(TextBox_Ymin_T4.Text)
            Else
                T4_y_min_abs = 0
            End If

            ' The default maximum pads the rounded peak. Example: fmax 20 gives 21, and 21 × 1.05
            ' = 22.05.
            If TextBox_Ymax_T4.Text <> "" Then
                T4_y_max_abs = CDbl(TextBox_Ymax_T4.Text)
            Else
                T4_y_max_abs = fmax_value + 1
                T4_y_max_abs = T4_y_max_abs + (T4_y_max_abs * 0.05)
            End If

            ' The swap keeps the minimum below the maximum when the boxes are filled in reverse,
            ' so the axis limits stay ordered.
            If T4_y_min_abs > T4_y_max_abs Then
                temp = T4_y_max_abs
                T4_y_max_abs = T4_y_min_abs
                T4_y_min_abs = temp
            End If

            Chart_T4.Series("T4_CHA").Points.Clear()
            ' The axis limits are rounded to two decimals. Enabling CursorX selection lets the
            ' user pick a range on the time axis with the mouse.
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum = Math.Round(T4_y_min_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Math.Round(T4_y_max_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.LabelStyle.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserSelectionEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").Visible = True

            ' dt_T4_SUMMARY is refilled with exactly the (x, y) pairs plotted for this channel. A
            ' later channel in the same call replaces them.
            dt_T4_SUMMARY.Clear()

            ' The pre-roll runs i from 15 down to 1, so points are added in rising time order
            ' before the window. Example: with a start of 3, i from 15 to 4 gives synthetic points
            ' and i from 3 to 1 gives real rows 0 to 2.
            For i = 15 To 1 Step -1

                If f_start_position - i >= 0 Then

                    ' Context points use the same time and baseline shift as the window, so the
                    ' trace joins the window without a step. Both coordinates are rounded to three
                    ' decimals.
                    x = Double.Parse(dt_T4.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_start_position - i).Item(2)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHA").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHA").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    ' There is no real row this far back, so a point is made at -i times the
                    ' interval between the start row and the next one, with height 0. The guard
                    ' above ensures that next row exists.
                    x = -i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHA").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHA").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' START is drawn as two points at the start row's offset, which is 0 when f_start_time
            ' came from that row. They sit at the axis minimum and maximum, which draws a vertical
            ' line across the plot.
            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)


            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)


            ' The window itself is plotted inclusive of both ends, with heights above the
            ' baseline.
            For i = f_start_position To f_end_position

                x = Double.Parse(dt_T4.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T4.Rows(i).Item(2)) - f_start_value

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T4.Series("T4_CHA").Points.AddXY(x, y)
                Chart_T4.Series("T4_CHA").ToolTip = "#VALX : #VALY"
                dt_T4_SUMMARY.Rows.Add(x, y)

            Next i

            ' END is a matching vertical line at the end row's time since the start, the same
            ' value shown as tburn.
            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)


            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            ' The post-roll adds up to 15 real rows after the end. Beyond the last row it
            ' continues with synthetic points at height 0.
            For i = 1 To 15

                If f_end_position + i <= dt_T4.Rows.Count - 1 Then

                    x = Double.Parse(dt_T4.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_end_position + i).Item(2)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHA").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHA").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    ' Synthetic times step forward from the end time by the start row's sample
                    ' interval. Example: end time 5.0 and an interval of 0.01 give 5.01 for i = 1.
                    x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHA").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHA").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)
                End If

            Next i

            ' Toggling off and then on makes CheckedChanged fire both ways even when the box was
            ' already checked. Anything reacting to it therefore sees the refilled summary table.
            CheckBox_T4_SUMMARY.Checked = False
            CheckBox_T4_SUMMARY.Checked = True


        End If

        ' Channel B repeats channel A's steps on column 3. If channel A ran in this call, the Xmin
        ' and Xmax boxes now hold A's window. B's detected start and end are then overridden, and
        ' B keeps A's indices but with its own baseline from column 3.
        If CheckBox_CHB_T4.Checked = True Then

            x_min = 1
            x_max = dt_T4.Rows.Count - 1

            ' This is the same incremental start scan as channel A, applied to column 3.
            If CheckBox_INCREMENTAL_T4.Checked = True Then

                If TextBox_INCREMENTS_T4.Text = 2 Then
                    For T4_ii = x_min - 1 To x_max - 2

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)

                        ' Example for n = 2: with values 3, 3, 4 the start lands on row 1 and the
                        ' baseline is row 0's 3.
                        If y1 < y2 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 3 Then
                    For T4_ii = x_min - 1 To x_max - 3

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)

                        ' Three strictly rising column-3 samples are required.
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 4 Then
                    For T4_ii = x_min - 1 To x_max - 4

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)

                        ' Four rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 5 Then
                    For T4_ii = x_min - 1 To x_max - 5

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)

                        ' Five rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = T4_ii
                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 6 Then
                    For T4_ii = x_min - 1 To x_max - 6

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(3)

                        ' Six rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 7 Then
                    For T4_ii = x_min - 1 To x_max - 7

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(3)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(3)

                        ' Seven rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 8 Then
                    For T4_ii = x_min - 1 To x_max - 8

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(3)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(3)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(3)

                        ' Eight rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 9 Then
                    For T4_ii = x_min - 1 To x_max - 9

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(3)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(3)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(3)
                        y9 = dt_T4.Rows(T4_ii + 8).Item(3)

                        ' Nine rising samples are required.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If

                If TextBox_INCREMENTS_T4.Text = 10 Then
                    For T4_ii = x_min - 1 To x_max - 10

                        y1 = dt_T4.Rows(T4_ii + 0).Item(3)
                        y2 = dt_T4.Rows(T4_ii + 1).Item(3)
                        y3 = dt_T4.Rows(T4_ii + 2).Item(3)
                        y4 = dt_T4.Rows(T4_ii + 3).Item(3)
                        y5 = dt_T4.Rows(T4_ii + 4).Item(3)
                        y6 = dt_T4.Rows(T4_ii + 5).Item(3)
                        y7 = dt_T4.Rows(T4_ii + 6).Item(3)
                        y8 = dt_T4.Rows(T4_ii + 7).Item(3)
                        y9 = dt_T4.Rows(T4_ii + 8).Item(3)
                        y10 = dt_T4.Rows(T4_ii + 9).Item(3)

                        ' Ten rising samples are required; it is the last count handled.
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = T4_ii

                            f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                            End If
                            Exit For
                        End If

                    Next T4_ii
                End If
            End If

            ' The waiver start compares against column 3's row 0. If it finds a row, it overrides
            ' the incremental result.
            If CheckBox_WAIVER_T4.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T4.Text)

                For T4_ii = x_min - 1 To x_max

                    y1 = dt_T4.Rows(T4_ii + 0).Item(3)

                    If y1 - dt_T4.Rows(0).Item(3) >= waiver Then
                        f_start_position = T4_ii

                        f_start_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1))

                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T4.Rows(T4_ii - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                        End If
                        Exit For

                    End If

                Next T4_ii
            End If

            ' This is the manual start override. After channel A has run it is always non-empty,
            ' so B starts where A started.
            If TextBox_Xmin_T4.Text <> "" Then

                f_start_position = Double.Parse(TextBox_Xmin_T4.Text)
                f_start_time = Double.Parse(dt_T4.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position).Item(3))
                End If

            End If

            ' This is the incremental end on column 3: back to the baseline after steady_state
            ' seconds.
            If CheckBox_INCREMENTAL_T4.Checked = True Then

                steady_state = Double.Parse(TextBox_STEADY_STATE_T4.Text)

                For T4_ii = f_start_position To x_max - 1

                    y1 = Double.Parse(dt_T4.Rows(T4_ii).Item(3))
                    f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time

                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = T4_ii
                        f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                        Exit For
                    End If

                Next T4_ii
            End If

            ' This is the waiver end on column 3, measured against B's own baseline.
            If CheckBox_WAIVER_T4.Checked = True Then

                waiver = Double.Parse(TextBox_WAIVER_T4.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T4.Text)

                For T4_ii = f_start_position To x_max - 1

                    y1 = Double.Parse(dt_T4.Rows(T4_ii).Item(3)) - f_start_value
                    f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time

                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = T4_ii
                        f_end_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                        Exit For
                    End If

                Next T4_ii
            End If

            ' This is the manual end override. After channel A has run it fixes B's end to A's end
            ' index.
            If TextBox_Xmax_T4.Text <> "" Then

                f_end_position = Double.Parse(TextBox_Xmax_T4.Text)
                f_end_time = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' This is the same start-before-end guard. Returning here also skips channels C and T.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' The peak height above the baseline is computed over column 3, keeping the earliest
            ' sample on ties.
            fmax_value = -1000000000
            For T4_ii = f_start_position To f_end_position
                If Double.Parse(dt_T4.Rows(T4_ii).Item(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T4.Rows(T4_ii).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                End If
            Next T4_ii

            ' This is the mean height over the inclusive window, as for channel A.
            favg = 0
            For T4_ii = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T4.Rows(T4_ii).Item(3)) - f_start_value
            Next T4_ii
            favg = favg / (f_end_position - f_start_position + 1)


            ' This is the trapezoid integral of column 3 above its baseline.
            ito = 0
            For T4_ii = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T4.Rows(T4_ii).Item(3)) - f_start_value + Double.Parse(dt_T4.Rows(T4_ii + 1).Item(3)) - f_start_value) / 2) * (Double.Parse(dt_T4.Rows(T4_ii + 1).Item(1)) - Double.Parse(dt_T4.Rows(T4_ii).Item(1)))
            Next T4_ii

            ' The MGR box is shared with channel A, so a typed mass applies to both channels.
            If TextBox_MGR_T4.Text <> "" Then
                mgr = CDbl(TextBox_MGR_T4.Text)
            Else

                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T4.Rows(f_start_position).Item(3))
                End If

                ' As for channel A, the furthest existing row among the same offsets past the end
                ' gives mgr_end, here from column 3.
                If f_end_position + 0 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 0).Item(3))
                End If

                If f_end_position + 1 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 1).Item(3))
                End If

                If f_end_position + 2 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 2).Item(3))
                End If

                If f_end_position + 3 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 3).Item(3))
                End If

                If f_end_position + 4 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 4).Item(3))
                End If

                If f_end_position + 5 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 5).Item(3))
                End If

                If f_end_position + 10 <= dt_T4.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T4.Rows(f_end_position + 10).Item(3))
                End If

                ' This is the same scaling of the column-3 drop as for channel A.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If

            ' isp uses B's unrounded ito and mgr.
            isp = ito / (mgr * 0.00980665002864)

            ' These are the same ito bands as for channel A. They overwrite motor_class and
            ' motor_level only when B's ito falls in (0, 40960].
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

            ' B writes its window back to the boxes. Because it used A's indices when A ran, the
            ' values usually stay the same.
            TextBox_Xmin_T4.Text = f_start_position.ToString
            TextBox_Xmax_T4.Text = f_end_position.ToString

            ' Rounding happens only for display, after classification.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' B's results replace A's in the same labels, so the last channel that runs decides
            ' what is shown.
            Label_Fmax_T4.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T4.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T4.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T4.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T4.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T4.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T4.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T4.Text = "CLASS " + motor_class
            Label_M_LEVEL_T4.Text = motor_level

            Label_Fmax_T4.Visible = True
            Label_TFmax_T4.Visible = True
            Label_Favg_T4.Visible = True
            Label_Tburn_T4.Visible = True
            Label_Isp_T4.Visible = True
            Label_Ito_T4.Visible = True
            Label_Mgr_T4.Visible = True
            Label_CLASS_T4.Visible = True
            Label_M_LEVEL_T4.Visible = True


            ' The summary labels are overwritten in the same way.
            Label_Fmax_T4_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_Favg_T4_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T4_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T4_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T4_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T4_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"


            Label_Fmax_T4_SUMMARY.Visible = True
            Label_Favg_T4_SUMMARY.Visible = True
            Label_Ito_T4_SUMMARY.Visible = True
            Label_Isp_T4_SUMMARY.Visible = True
            Label_Tburn_T4_SUMMARY.Visible = True
            Label_Mgr_T4_SUMMARY.Visible = True

            ' The Y range uses the same defaults as channel A: a minimum of 0 and a maximum of
            ' (peak + 1) × 1.05.
            If TextBox_Ymin_T4.Text <> "" Then
                T4_y_min_abs = CDbl(TextBox_Ymin_T4.Text)
            Else
                T4_y_min_abs = 0
            End If

            If TextBox_Ymax_T4.Text <> "" Then
                T4_y_max_abs = CDbl(TextBox_Ymax_T4.Text)
            Else
                T4_y_max_abs = fmax_value + 1
                T4_y_max_abs = T4_y_max_abs + (T4_y_max_abs * 0.05)
            End If

            ' The swap keeps the axis minimum below the maximum.
            If T4_y_min_abs > T4_y_max_abs Then
                temp = T4_y_max_abs
                T4_y_max_abs = T4_y_min_abs
                T4_y_min_abs = temp
            End If

            ' The axis limits are reset from B's range. This replaces A's limits for the whole
            ' chart area, including A's series.
            Chart_T4.Series("T4_CHB").Points.Clear()
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum = Math.Round(T4_y_min_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Math.Round(T4_y_max_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.LabelStyle.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserSelectionEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").Visible = True

            ' The summary table is refilled with B's points, discarding A's.
            dt_T4_SUMMARY.Clear()

            ' The pre-roll works as for A: up to 15 earlier rows, and synthetic zero-height points
            ' before row 0.
            For i = 15 To 1 Step -1

                If f_start_position - i >= 0 Then

                    x = Double.Parse(dt_T4.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_start_position - i).Item(3)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHB").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHB").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    ' The synthetic spacing uses the interval between the start row and the next
                    ' one.
                    x = -i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHB").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHB").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' B adds its own START pair, so the marker series now holds two pairs when A also ran.
            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            ' The window is plotted as heights above B's baseline.
            For i = f_start_position To f_end_position

                x = Double.Parse(dt_T4.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T4.Rows(i).Item(3)) - f_start_value

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T4.Series("T4_CHB").Points.AddXY(x, y)
                Chart_T4.Series("T4_CHB").ToolTip = "#VALX : #VALY"
                dt_T4_SUMMARY.Rows.Add(x, y)

            Next i

            ' B adds its own END pair at B's end time.
            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            ' The post-roll works as for A, with zero-height synthetic points past the last row.
            For i = 1 To 15 Step 1

                If f_end_position + i <= dt_T4.Rows.Count - 1 Then

                    x = Double.Parse(dt_T4.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_end_position + i).Item(3)) - f_start_value

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHB").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHB").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    ' Example: an end time of 5.0 and an interval of 0.01 give 5.15 for i = 15.
                    x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = 0

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHB").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHB").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' The off-then-on toggle makes the summary change event fire for B's table.
            CheckBox_T4_SUMMARY.Checked = False
            CheckBox_T4_SUMMARY.Checked = True

        End If

        ' Channel C works on column 4. It runs no detection and computes no integral. Its window
        ' comes from the Xmin/Xmax boxes, or from the shared start/end fields left by an earlier
        ' branch or call. It reports the raw maximum, the time of the maximum and the mean.
        If CheckBox_CHC_T4.Checked = True Then

            x_min = 1
            x_max = dt_T4.Rows.Count - 1

            If TextBox_Xmin_T4.Text <> "" Then

                ' A filled Xmin box sets the start row and start time. The start time is the zero
                ' point for every x value below.
                f_start_position = Double.Parse(TextBox_Xmin_T4.Text)
                f_start_time = Double.Parse(dt_T4.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position).Item(4))
                End If

            End If

            If TextBox_Xmax_T4.Text <> "" Then

                f_end_position = Double.Parse(TextBox_Xmax_T4.Text)
                ' f_end_time is updated, but this branch shows no burn time.
                f_end_time = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' This is the same start-before-end guard. Returning here also skips channel T.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' The peak is taken from raw column-4 values, with no baseline subtracted.
            fmax_value = -1000000000
            For T4_ii = f_start_position To f_end_position
                If Double.Parse(dt_T4.Rows(T4_ii).Item(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T4.Rows(T4_ii).Item(4))
                    fmax_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                End If
            Next T4_ii

            ' This is the mean of raw column-4 values over the inclusive window.
            favg = 0
            For T4_ii = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T4.Rows(T4_ii).Item(4))
            Next T4_ii
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The Fmax, TFmax and Favg labels are reused with CHC text. The Isp, Mgr, class and
            ' level labels keep whatever content and visibility earlier branches left.
            Label_Fmax_T4.Text = "CHCmax=" + fmax_value.ToString
            Label_TFmax_T4.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Favg_T4.Text = "CHCavg=" + favg.ToString

            Label_Fmax_T4.Visible = True
            Label_TFmax_T4.Visible = True
            Label_Favg_T4.Visible = True

            ' Summary labels are repurposed: Ito shows the time of the maximum and Tburn shows the
            ' mean.
            Label_Fmax_T4_SUMMARY.Text = "CHCmax=" + fmax_value.ToString
            Label_Ito_T4_SUMMARY.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T4_SUMMARY.Text = "CHCavg=" + favg.ToString

            Label_Fmax_T4_SUMMARY.Visible = True
            Label_Ito_T4_SUMMARY.Visible = True
            Label_Tburn_T4_SUMMARY.Visible = True

            ' When Ymin is empty, T4_y_min_abs keeps its current value. This branch never sets
            ' AxisY.Minimum, so the axis keeps its existing minimum.
            If TextBox_Ymin_T4.Text <> "" Then
                T4_y_min_abs = CDbl(TextBox_Ymin_T4.Text)
            Else
            End If

            ' The default maximum pads the raw peak. Example: a peak of 40 gives 41 × 1.05 =
            ' 43.05.
            If TextBox_Ymax_T4.Text <> "" Then
                T4_y_max_abs = CDbl(TextBox_Ymax_T4.Text)
            Else
                T4_y_max_abs = fmax_value + 1
                T4_y_max_abs = T4_y_max_abs + (T4_y_max_abs * 0.05)
            End If

            If T4_y_min_abs > T4_y_max_abs Then
                temp = T4_y_max_abs
                T4_y_max_abs = T4_y_min_abs
                T4_y_min_abs = temp
            End If

            ' Only the axis maximum is set here; the minimum stays as an earlier branch or call
            ' left it.
            Chart_T4.Series("T4_CHC").Points.Clear()

            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Math.Round(T4_y_max_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.LabelStyle.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserSelectionEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").Visible = True

            dt_T4_SUMMARY.Clear()

            ' The pre-roll plots raw values. Synthetic points before row 0 repeat the start row's
            ' value, so the trace runs flat to the left instead of dropping to 0.
            For i = 15 To 1 Step -1

                If f_start_position - i >= 0 Then

                    x = Double.Parse(dt_T4.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_start_position - i).Item(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHC").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHC").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    x = -i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T4.Rows(f_start_position - 0).Item(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHC").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHC").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' START spans from T4_y_min_abs to T4_y_max_abs. It may not match the visible axis
            ' minimum, which is read back only at the end of this branch.
            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            ' The window is plotted as raw column-4 values against time since the start.
            For i = f_start_position To f_end_position

                x = Double.Parse(dt_T4.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T4.Rows(i).Item(4))

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T4.Series("T4_CHC").Points.AddXY(x, y)
                Chart_T4.Series("T4_CHC").ToolTip = "#VALX : #VALY"
                dt_T4_SUMMARY.Rows.Add(x, y)

            Next i

            ' The END pair is drawn at the end row's time since the start.
            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            ' Synthetic points past the last row hold the end row's value, keeping the trace flat.
            For i = 1 To 15 Step 1

                If f_end_position + i <= dt_T4.Rows.Count - 1 Then

                    x = Double.Parse(dt_T4.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_end_position + i).Item(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHC").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHC").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T4.Rows(f_end_position + 0).Item(4))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHC").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHC").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' The toggle makes the summary change event fire for C's table.
            CheckBox_T4_SUMMARY.Checked = False
            CheckBox_T4_SUMMARY.Checked = True

            ' Reading the axis minimum back keeps T4_y_min_abs in step with the axis actually
            ' shown. The next branch or call that leaves Ymin empty then starts from that value.
            T4_y_min_abs = Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum

        End If

        ' Channel T applies channel C's steps to column 5, with labels in C. It shares the same
        ' window, label slots and Y-axis handling.
        If CheckBox_CHT_T4.Checked = True Then

            x_min = 1
            x_max = dt_T4.Rows.Count - 1

            If TextBox_Xmin_T4.Text <> "" Then

                ' A filled Xmin box fixes the start row; otherwise the shared start fields from
                ' earlier are used.
                f_start_position = Double.Parse(TextBox_Xmin_T4.Text)
                f_start_time = Double.Parse(dt_T4.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T4.Rows(f_start_position).Item(5))
                End If

            End If

            If TextBox_Xmax_T4.Text <> "" Then

                f_end_position = Double.Parse(TextBox_Xmax_T4.Text)
                f_end_time = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time

            End If

            ' This is the start-before-end guard. It is the last channel, so returning here only
            ' skips T's own output.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If

            ' The peak is taken from raw column-5 values, keeping the earliest sample on ties.
            fmax_value = -1000000000
            For T4_ii = f_start_position To f_end_position
                If Double.Parse(dt_T4.Rows(T4_ii).Item(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T4.Rows(T4_ii).Item(5))
                    fmax_time = Double.Parse(dt_T4.Rows(T4_ii).Item(1)) - f_start_time
                End If
            Next T4_ii

            ' This is the mean of raw column-5 values over the inclusive window.
            favg = 0
            For T4_ii = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T4.Rows(T4_ii).Item(5))
            Next T4_ii
            favg = favg / (f_end_position - f_start_position + 1)

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The labels show the maximum and mean with unit C, and the time of the maximum in
            ' seconds.
            Label_Fmax_T4.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_TFmax_T4.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Favg_T4.Text = "Tavg=" + favg.ToString + " C"

            Label_Fmax_T4.Visible = True
            Label_TFmax_T4.Visible = True
            Label_Favg_T4.Visible = True

            ' As in channel C, the Ito and Tburn summary labels hold the time of the maximum and
            ' the mean.
            Label_Fmax_T4_SUMMARY.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_Ito_T4_SUMMARY.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T4_SUMMARY.Text = "Tavg=" + favg.ToString + " C"

            Label_Fmax_T4_SUMMARY.Visible = True
            Label_Ito_T4_SUMMARY.Visible = True
            Label_Tburn_T4_SUMMARY.Visible = True

            ' An empty Ymin box leaves both T4_y_min_abs and the axis minimum unchanged.
            If TextBox_Ymin_T4.Text <> "" Then
                T4_y_min_abs = CDbl(TextBox_Ymin_T4.Text)
            Else
            End If

            ' The default maximum pads the raw column-5 peak by 1 and then 5%.
            If TextBox_Ymax_T4.Text <> "" Then
                T4_y_max_abs = CDbl(TextBox_Ymax_T4.Text)
            Else
                T4_y_max_abs = fmax_value + 1
                T4_y_max_abs = T4_y_max_abs + (T4_y_max_abs * 0.05)
            End If

            If T4_y_min_abs > T4_y_max_abs Then
                temp = T4_y_max_abs
                T4_y_max_abs = T4_y_min_abs
                T4_y_min_abs = temp
            End If

            ' Only the maximum is applied to the axis here.
            Chart_T4.Series("T4_CHT").Points.Clear()

            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Math.Round(T4_y_max_abs, 2)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.LabelStyle.Enabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").CursorX.IsUserSelectionEnabled = True
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T4.ChartAreas("ChartArea_T4").Visible = True

            dt_T4_SUMMARY.Clear()
            ' The pre-roll holds the start row's value for synthetic points before row 0.
            For i = 15 To 1 Step -1

                If f_start_position - i >= 0 Then

                    x = Double.Parse(dt_T4.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_start_position - i).Item(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHT").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHT").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    x = -i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T4.Rows(f_start_position - 0).Item(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHT").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHT").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i

            ' The START pair is drawn at the start row's offset, which is 0 when the start time
            ' came from that row.
            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_start_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("START").Points.AddXY(x, y)

            ' The window is plotted as raw column-5 values.
            For i = f_start_position To f_end_position

                x = Double.Parse(dt_T4.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T4.Rows(i).Item(5))

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                Chart_T4.Series("T4_CHT").Points.AddXY(x, y)
                Chart_T4.Series("T4_CHT").ToolTip = "#VALX : #VALY"
                dt_T4_SUMMARY.Rows.Add(x, y)

            Next i

            ' The END pair is drawn at the end row's time since the start.
            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time
            y = T4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T4.Series("END").Points.AddXY(x, y)

            ' The post-roll holds the end row's value past the last row.
            For i = 1 To 15 Step 1

                If f_end_position + i <= dt_T4.Rows.Count - 1 Then

                    x = Double.Parse(dt_T4.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T4.Rows(f_end_position + i).Item(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHT").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHT").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                Else

                    x = Double.Parse(dt_T4.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T4.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T4.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T4.Rows(f_end_position + 0).Item(5))

                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)

                    Chart_T4.Series("T4_CHT").Points.AddXY(x, y)
                    Chart_T4.Series("T4_CHT").ToolTip = "#VALX : #VALY"
                    dt_T4_SUMMARY.Rows.Add(x, y)

                End If

            Next i


            ' The toggle makes the summary change event fire for T's table, which is the last one
            ' written in this call.
            CheckBox_T4_SUMMARY.Checked = False
            CheckBox_T4_SUMMARY.Checked = True
            ' Reading the axis minimum back keeps T4_y_min_abs in step with the displayed axis for
            ' the next call.
            T4_y_min_abs = Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum
        End If

    End Sub

End Class
