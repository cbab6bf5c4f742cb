' Analyses a recorded test table, dt_T3, whose column 1 holds time and columns 2 to 5 hold four
' channels, then redraws it on Chart_T3 and fills the status and summary labels. A single routine
' runs one section per checked channel box, in the fixed order CHA, CHB, CHC, CHT. Each section
' picks a start row and an end row, either automatically or from the Xmin/Xmax boxes, and computes
' statistics over that span. It then plots 15 samples of context on each side with START and END
' markers and refills dt_T3_SUMMARY. CHA and CHB subtract a baseline and derive peak, mean, total
' impulse, mass, specific impulse and motor class, while CHC and CHT report only a raw maximum and
' average. All working values are form-level fields shared between sections and between calls, so
' when a step finds nothing, the values left by an earlier section or call feed the next one.
Option Explicit On
Imports System
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.IO.Ports
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the T3 chart and labels from dt_T3 for every checked channel. The sections share
    ''' f_start_position, f_end_position, f_start_time, f_start_value and the Y limits, so each
    ''' later section starts from whatever an earlier one left. A section whose span check fails
    ''' leaves through Exit Sub, and the channels after it are not drawn in that call.
    ''' </summary>
    Sub PlotOffLine_T3()
        ' The chart area stays hidden while the series are cleared and refilled. Each channel
        ' section sets Visible back to True after configuring the axes, so if no channel box is
        ' checked, or the first checked channel fails its span check, the area remains hidden.
        Chart_T3.ChartAreas("ChartArea_T3").Visible = False
        HideLabels_T3()
        ' All four channel series and the summary series are emptied up front. A channel whose box
        ' is now unchecked therefore disappears instead of keeping its curve from a previous call.
        Chart_T3.Series("T3_CHA").Points.Clear()
        Chart_T3.Series("T3_CHB").Points.Clear()
        Chart_T3.Series("T3_CHC").Points.Clear()
        Chart_T3.Series("T3_CHT").Points.Clear()
        Chart_SUMMARY.Series("T3_SUMMARY").Points.Clear()
        ' These six summary labels are hidden here and shown again only by the sections that fill
        ' them: CHA and CHB re-show all six, while CHC and CHT re-show three.
        Label_Fmax_T3_SUMMARY.Visible = False
        Label_Favg_T3_SUMMARY.Visible = False
        Label_Ito_T3_SUMMARY.Visible = False
        Label_Isp_T3_SUMMARY.Visible = False
        Label_Tburn_T3_SUMMARY.Visible = False
        Label_Mgr_T3_SUMMARY.Visible = False

        ' START and END are cleared once per call, not once per channel. Each plotted channel
        ' section appends its own two-point marker, so several markers can coexist when more than
        ' one channel is checked.
        Chart_T3.Series("START").Points.Clear()
        Chart_T3.Series("END").Points.Clear()
        '-------------------------CHA OFF LINE
        If CheckBox_CHA_T3.Checked = True Then
            ' x_min is 1 so that loops starting at x_min - 1 begin at row 0, and x_max is the last
            ' row index; with 500 rows, x_max is 499.
            x_min = 1
            x_max = dt_T3.Rows.Count - 1
            'CALCULATE START POSITION AND TIME BY INCREMENTS
            If CheckBox_INCREMENTAL_T3.Checked = True Then
                ' The increments box text is compared with a number, so at most one of the blocks
                ' for 2 to 10 can match. Any other number leaves the start fields exactly as an
                ' earlier section or call left them.
                If TextBox_INCREMENTS_T3.Text = 2 Then
                    ' Finds the first row i where the CHA value in column 2 strictly rises into
                    ' row i + 1. The bound x_max - 2 keeps i + 1 at or below x_max - 1. The start
                    ' value is read from the row before i, the level just before the rise, and
                    ' becomes the baseline subtracted from every later CHA reading.
                    For i As Integer = x_min - 1 To x_max - 2
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        If y1 < y2 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            ' A rise found at row 0 has no earlier row, so the start row's own
                            ' value serves as the baseline instead.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 3 Then
                    ' Same search, but with a three-sample window that must rise at every step.
                    ' Example with CHA values 5, 5, 5, 6, 7, 8 in rows 0 to 5: i = 0 and i = 1
                    ' fail, and i = 2 has 5 < 6 < 7. So f_start_position is 2, f_start_time is row
                    ' 2's time, and f_start_value is row 1's value, 5.
                    For i As Integer = x_min - 1 To x_max - 3
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        ' And is the non-short-circuit operator, so every comparison is evaluated;
                        ' the outcome equals AndAlso here because all the yN values were already
                        ' read.
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 4 Then
                    ' A wider window demands a longer unbroken climb, which ignores brief noise
                    ' upticks but only accepts a start once N consecutive samples have risen. The
                    ' bound x_max - N keeps the last row read, i + N - 1, at x_max - 1 or below.
                    For i As Integer = x_min - 1 To x_max - 4
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 5 Then
                    For i As Integer = x_min - 1 To x_max - 5
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 6 Then
                    For i As Integer = x_min - 1 To x_max - 6
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        y6 = dt_T3.Rows(i + 5).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 7 Then
                    For i As Integer = x_min - 1 To x_max - 7
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        y6 = dt_T3.Rows(i + 5).Item(2)
                        y7 = dt_T3.Rows(i + 6).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 8 Then
                    For i As Integer = x_min - 1 To x_max - 8
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        y6 = dt_T3.Rows(i + 5).Item(2)
                        y7 = dt_T3.Rows(i + 6).Item(2)
                        y8 = dt_T3.Rows(i + 7).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 9 Then
                    For i As Integer = x_min - 1 To x_max - 9
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        y6 = dt_T3.Rows(i + 5).Item(2)
                        y7 = dt_T3.Rows(i + 6).Item(2)
                        y8 = dt_T3.Rows(i + 7).Item(2)
                        y9 = dt_T3.Rows(i + 8).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 10 Then
                    ' Ten-sample window: rows i through i + 9 must each exceed the row before.
                    ' When the table has fewer than eleven rows the loop body never runs, and the
                    ' start fields keep their earlier values.
                    For i As Integer = x_min - 1 To x_max - 10
                        y1 = dt_T3.Rows(i + 0).Item(2)
                        y2 = dt_T3.Rows(i + 1).Item(2)
                        y3 = dt_T3.Rows(i + 2).Item(2)
                        y4 = dt_T3.Rows(i + 3).Item(2)
                        y5 = dt_T3.Rows(i + 4).Item(2)
                        y6 = dt_T3.Rows(i + 5).Item(2)
                        y7 = dt_T3.Rows(i + 6).Item(2)
                        y8 = dt_T3.Rows(i + 7).Item(2)
                        y9 = dt_T3.Rows(i + 8).Item(2)
                        y10 = dt_T3.Rows(i + 9).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
            'CALCULATE START POSITION BY WAIVER
            If CheckBox_WAIVER_T3.Checked = True Then
                ' Waiver mode picks the first row whose CHA value exceeds row 0's value by at
                ' least the waiver. Example: row 0 reads 0.2 and the waiver is 1.0, so rows
                ' reading 0.5 and 1.1 fail and the first row reading 1.2 or more is chosen. When
                ' both the incremental and waiver boxes are checked, this block runs later and
                ' overwrites the incremental start.
                waiver = Double.Parse(TextBox_WAIVER_T3.Text)
                ' The loop may run through x_max itself because only row i is read. If no row
                ' qualifies, the start fields stay as they were.
                For i As Integer = x_min - 1 To x_max
                    y1 = dt_T3.Rows(i + 0).Item(2)
                    If y1 - dt_T3.Rows(0).Item(2) >= waiver Then
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T3.Rows(i).Item(2))
                        End If
                        Exit For
                    End If
                Next
            End If
            'CALCULATE START POSITION BY BRUSH MOUSE
            If TextBox_Xmin_T3.Text <> "" Then
                ' A non-empty Xmin box overrides any automatic start, because this block runs
                ' after both detection blocks. This section later writes the start row it used
                ' back into the box, so the next call takes this branch too unless the box is
                ' cleared.
                f_start_position = Double.Parse(TextBox_Xmin_T3.Text)
                f_start_time = Double.Parse(dt_T3.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position).Item(2))
                End If
            End If
            'CALCULATE END POSITION BY DEFINED STEADY STATE
            If CheckBox_INCREMENTAL_T3.Checked = True Then
                ' Incremental end is the first row, from the start row on, whose CHA value has
                ' fallen to the baseline or below once more than steady_state seconds have passed
                ' since the start. Example with baseline 5 and steady_state 0.5: a row at 0.3 s
                ' reading 4 is skipped as too early, and a row at 1.8 s reading 5 becomes the end.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T3.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T3.Rows(i).Item(2))
                    ' f_end_time is updated on every pass. If no row matches, it ends holding the
                    ' elapsed time of row x_max - 1 while f_end_position keeps its previous value.
                    f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            If CheckBox_WAIVER_T3.Checked = True Then
                ' Waiver end is the first row, after steady_state seconds, whose value above the
                ' baseline has dropped to the waiver or less. When both boxes are checked both end
                ' blocks run, and this one decides because it runs last.
                waiver = Double.Parse(TextBox_WAIVER_T3.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T3.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = (Double.Parse(dt_T3.Rows(i).Item(2))) - f_start_value
                    f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            'CALCULATE END POSITION BY BURSH MOUSE
            If TextBox_Xmax_T3.Text <> "" Then
                ' A non-empty Xmax box overrides any detected end row. The end time is measured
                ' from f_start_time, so it is the duration later shown as Tburn.
                f_end_position = Double.Parse(TextBox_Xmax_T3.Text)
                f_end_time = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            End If
            'DETECT WRONG CALIBRATION
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' Rejects a span of fewer than two rows. An OK-only message box can only return
                ' OK, so this always leaves the whole routine, and the later channel sections do
                ' not run in this call.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation + vbOKOnly, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If
            'CALCULATE Fmax AND FmaxTime/sec
            fmax_value = -1000000000
            ' The peak is searched on baseline-subtracted values over the inclusive span. The -1e9
            ' seed lets the first row always win, and the strict greater-than keeps the earliest
            ' row on ties, so fmax_time is the first moment the peak is reached, measured from the
            ' start.
            For i As Integer = f_start_position To f_end_position
                If (Double.Parse(dt_T3.Rows(i).Item(2)) - f_start_value > fmax_value) Then
                    fmax_value = Double.Parse(dt_T3.Rows(i).Item(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                End If
            Next
            'CALCULATE Favg/N
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T3.Rows(i).Item(2)) - f_start_value)
            Next
            ' Divides by end - start + 1, the inclusive row count; a start of 10 and an end of 19
            ' give ten samples. The span check above guarantees a divisor of at least 2.
            favg = favg / (f_end_position - f_start_position + 1)
            'CALCULATE Ito/sec.N
            ito = 0
            ' Total impulse by the trapezoid rule: each step adds the mean of two neighbouring
            ' baseline-corrected readings times their time gap. Example: readings of 0 and 10
            ' taken 0.01 s apart add 5 × 0.01 = 0.05. The loop stops at end - 1 because it also
            ' reads row i + 1, and readings below the baseline reduce the total.
            For i As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T3.Rows(i).Item(2)) - f_start_value + Double.Parse(dt_T3.Rows(i + 1).Item(2)) - f_start_value) / 2 * (Double.Parse(dt_T3.Rows(i + 1).Item(1)) - Double.Parse(dt_T3.Rows(i).Item(1))))
            Next
            ' A typed Mgr value is used as is. Otherwise mgr is derived from the drop in this
            ' channel's reading between just before the start and a row after the end.
            If TextBox_MGR_T3.Text <> "" Then
                mgr = CDbl(TextBox_MGR_T3.Text)
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T3.Rows(f_start_position).Item(2))
                End If
                ' Each test reads a later row if it exists and overwrites the previous result, so
                ' mgr_end comes from the farthest of offsets 0 to 5 and 10 that stays inside the
                ' table. Example: with 100 rows (last index 99) and end row 92, offset 10 gives
                ' 102 and is out of range, so offset 5 gives row 97, which is used.
                If f_end_position + 0 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 0).Item(2))
                If f_end_position + 1 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 1).Item(2))
                If f_end_position + 2 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 2).Item(2))
                If f_end_position + 3 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 3).Item(2))
                If f_end_position + 4 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 4).Item(2))
                If f_end_position + 5 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 5).Item(2))
                If f_end_position + 10 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 10).Item(2))
                ' The drop is divided by 9.80665/1000, the newton value of one gram-force under
                ' standard gravity, which gives the grams shown on the Mgr label. Example: 1.5
                ' before and 1.2 after gives 0.3 / 0.00980665 ≈ 30.6, shown as 31 after rounding.
                mgr = (mgr_start - mgr_end) / (9.80665 / 1000)
            End If
            'CALCULATE ISP/sec.
            isp = ito / (mgr * 0.00980665002864)
            ' DETECT MOTOR CLASS
            If (0 < ito And ito <= 0.3125) Then
                motor_class = "1/8A"
                motor_level = "Micro"
            End If
            ' The bands are consecutive doublings from 0.3125, exclusive below and inclusive
            ' above, so at most one block matches; ito 2.5 is class A and 2.51 is B. An ito of 0
            ' or less, or above 40960, matches no band, and motor_class and motor_level keep
            ' whatever an earlier run assigned.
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
            'DISPLAY OF Xmin AND Xmax
            TextBox_Xmin_T3.Text = f_start_position.ToString
            ' The span actually used is written back into the Xmin and Xmax boxes. Later sections
            ' in this call, and the next call, find the boxes non-empty and take these rows
            ' through their brush-mouse branches instead of detecting afresh.
            TextBox_Xmax_T3.Text = f_end_position.ToString
            'DISPLAY LABELS ON THE STATUS BAR
            fmax_value = Math.Round(fmax_value, 2)
            ' Rounding overwrites the fields themselves, so the rounded peak is also what sizes
            ' the automatic Y maximum below. tburn is the end time measured from the start,
            ' rounded to two decimals.
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' Each label is built by concatenating the rounded numbers' ToString output, so the
            ' decimal separator follows the current culture.
            Label_Fmax_T3.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T3.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T3.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T3.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T3.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T3.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T3.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T3.Text = "CLASS " + motor_class
            Label_M_LEVEL_T3.Text = motor_level
            Label_Fmax_T3.Visible = True
            Label_TFmax_T3.Visible = True
            Label_Favg_T3.Visible = True
            Label_Tburn_T3.Visible = True
            Label_Isp_T3.Visible = True
            Label_Ito_T3.Visible = True
            Label_Mgr_T3.Visible = True
            Label_CLASS_T3.Visible = True
            Label_M_LEVEL_T3.Visible = True
            ' The summary labels repeat the main values except peak time, class and level.
            Label_Fmax_T3_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_Favg_T3_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T3_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T3_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T3_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T3_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"

            Label_Fmax_T3_SUMMARY.Visible = True
            Label_Favg_T3_SUMMARY.Visible = True
            Label_Ito_T3_SUMMARY.Visible = True
            Label_Isp_T3_SUMMARY.Visible = True
            Label_Tburn_T3_SUMMARY.Visible = True
            Label_Mgr_T3_SUMMARY.Visible = True
            'SET y_min, y_max AND PLOT CH.A DATA
            If TextBox_Ymin_T3.Text <> "" Then
                ' Typed limits are converted with CDbl. An empty Ymin box puts the CHA axis bottom
                ' at 0.
                T3_y_min_abs = CDbl(TextBox_Ymin_T3.Text)
            Else
                T3_y_min_abs = 0
            End If
            If TextBox_Ymax_T3.Text <> "" Then
                T3_y_max_abs = CDbl(TextBox_Ymax_T3.Text)
            Else
                ' With an empty Ymax box, the top is the rounded peak plus one, then plus 5 %: a
                ' peak of 20 gives 21, and 21 + 1.05 = 22.05.
                T3_y_max_abs = fmax_value + 1
                T3_y_max_abs = T3_y_max_abs + T3_y_max_abs * 0.05
            End If
            ' Swapping keeps the minimum below the maximum. Example: a typed Ymin of 50 with an
            ' automatic Ymax of 22.05 gives an axis from 22.05 to 50.
            If T3_y_min_abs > T3_y_max_abs Then
                temp = T3_y_max_abs
                T3_y_max_abs = T3_y_min_abs
                T3_y_min_abs = temp
            End If
            Chart_T3.Series("T3_CHA").Points.Clear()
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Minimum = Math.Round(T3_y_min_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Maximum = Math.Round(T3_y_max_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.LabelStyle.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            ' Enables the user cursor and range selection along X on the T3 chart area, together
            ' with scroll bar buttons on both axes.
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserSelectionEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            ' The chart area becomes visible again only here, after its axes are configured.
            Chart_T3.ChartAreas("ChartArea_T3").Visible = True
            '---------------------------- CLEAR OUT dt_T3_SUMMARY DATA TALBE----------------------------
            dt_T3_SUMMARY.Clear()
            'BEFORE START PLOT
            For i = 15 To 1 Step -1
                ' Context before the start runs for i = 15 down to 1, so row start - i is added in
                ' time order. Its x is relative to the start time, so these points lie at negative
                ' x and the start sits at 0. Every point goes both to the chart and to
                ' dt_T3_SUMMARY as an (x, y) pair.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T3.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_start_position - i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHA").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHA").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    ' Points that would fall before row 0 are synthesized at zero, spaced by the
                    ' gap between the start row and the next. Example: a start of 3 with 0.01 s
                    ' spacing gives synthetic x from -0.15 to -0.04 for i = 15 to 4, then the real
                    ' rows 0 to 2.
                    x = -i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHA").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHA").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            'START PLOT
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            ' The START marker is two points sharing one x, one at the axis minimum and one at the
            ' maximum. That x is the start time minus itself, so it is always 0.
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            'DURING START - END POINTS PLOT
            For i As Integer = f_start_position To f_end_position
                ' The span itself, both ends included, is baseline-subtracted and rounded to three
                ' decimals, so the start row is plotted at x = 0.
                x = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i).Item(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T3.Series("T3_CHA").Points.AddXY(x, y)
                Chart_T3.Series("T3_CHA").ToolTip = "#VALX : #VALY"
                dt_T3_SUMMARY.Rows.Add(x, y)
            Next
            'END PLOT
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            ' The END marker sits at the end row's time measured from the start, the unrounded
            ' burn time, again spanning the Y limits.
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            'AFTER END PLOT
            For i = 1 To 15
                ' Fifteen points follow the end. Rows beyond the table are synthesized at zero,
                ' spaced by the same start-row gap used for the leading padding.
                If f_end_position + i <= dt_T3.Rows.Count - 1 Then
                    x = Double.Parse(dt_T3.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_end_position + i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHA").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHA").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    ' Example: the end lies 2.40 s after the start, the step is 0.01 s, and i = 3
                    ' falls beyond the table, giving x = 2.43.
                    x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHA").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHA").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            ' Assigning the value Checked already holds raises no CheckedChanged event. Dropping
            ' it to False and back to True therefore makes both transitions fire, even if the box
            ' was already checked. dt_T3_SUMMARY now holds 30 padding points plus the span, so a
            ' span from 10 to 19 gives 40 rows.
            CheckBox_T3_SUMMARY.Checked = False
            CheckBox_T3_SUMMARY.Checked = True
        End If

        '-------------------------CHB OFF LINE
        If CheckBox_CHB_T3.Checked = True Then
            ' Same procedure as CHA, but every channel read uses column 3. It works on the same
            ' shared fields, so anything it leaves undetected carries over from CHA or an earlier
            ' call.
            x_min = 1
            x_max = dt_T3.Rows.Count - 1
            ' Only the detection steps and the rows they read differ from CHA. The increments,
            ' waiver and steady-state boxes are the same controls, so both channels are judged by
            ' identical thresholds.
            If CheckBox_INCREMENTAL_T3.Checked = True Then
                'CALCULATE START POSITION AND TIME BY INCREMENTS
                If TextBox_INCREMENTS_T3.Text = 2 Then
                    For i As Integer = x_min - 1 To x_max - 2
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        If y1 < y2 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 3 Then
                    For i As Integer = x_min - 1 To x_max - 3
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 4 Then
                    For i As Integer = x_min - 1 To x_max - 4
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 5 Then
                    For i As Integer = x_min - 1 To x_max - 5
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 6 Then
                    For i As Integer = x_min - 1 To x_max - 6
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        y6 = dt_T3.Rows(i + 5).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 7 Then
                    For i As Integer = x_min - 1 To x_max - 7
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        y6 = dt_T3.Rows(i + 5).Item(3)
                        y7 = dt_T3.Rows(i + 6).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 8 Then
                    For i As Integer = x_min - 1 To x_max - 8
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        y6 = dt_T3.Rows(i + 5).Item(3)
                        y7 = dt_T3.Rows(i + 6).Item(3)
                        y8 = dt_T3.Rows(i + 7).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 9 Then
                    For i As Integer = x_min - 1 To x_max - 9
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        y6 = dt_T3.Rows(i + 5).Item(3)
                        y7 = dt_T3.Rows(i + 6).Item(3)
                        y8 = dt_T3.Rows(i + 7).Item(3)
                        y9 = dt_T3.Rows(i + 8).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                If TextBox_INCREMENTS_T3.Text = 10 Then
                    For i As Integer = x_min - 1 To x_max - 10
                        y1 = dt_T3.Rows(i + 0).Item(3)
                        y2 = dt_T3.Rows(i + 1).Item(3)
                        y3 = dt_T3.Rows(i + 2).Item(3)
                        y4 = dt_T3.Rows(i + 3).Item(3)
                        y5 = dt_T3.Rows(i + 4).Item(3)
                        y6 = dt_T3.Rows(i + 5).Item(3)
                        y7 = dt_T3.Rows(i + 6).Item(3)
                        y8 = dt_T3.Rows(i + 7).Item(3)
                        y9 = dt_T3.Rows(i + 8).Item(3)
                        y10 = dt_T3.Rows(i + 9).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If

            'CALCULATE START POSITION BY WAIVER
            If CheckBox_WAIVER_T3.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T3.Text)
                For i As Integer = x_min - 1 To x_max
                    y1 = dt_T3.Rows(i + 0).Item(3)
                    If y1 - dt_T3.Rows(0).Item(3) >= waiver Then
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T3.Rows(i).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T3.Rows(i - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T3.Rows(i).Item(3))
                        End If
                        Exit For
                    End If
                Next
            End If
            'CALCULATE START POSITION BY BRUSH MOUSE
            If TextBox_Xmin_T3.Text <> "" Then
                ' When CHA ran earlier in this call, it has already written its start row into
                ' TextBox_Xmin_T3. This branch therefore replaces any CHB detection with the CHA
                ' start row, and only the baseline is taken from column 3.
                f_start_position = Double.Parse(TextBox_Xmin_T3.Text)
                f_start_time = Double.Parse(dt_T3.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position).Item(3))
                End If
            End If

            'CALCULATE END POSITION BY DEFINED STEADY STATE
            If CheckBox_INCREMENTAL_T3.Checked = True Then
                steady_state = Double.Parse(TextBox_STEADY_STATE_T3.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T3.Rows(i).Item(3))
                    f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            If CheckBox_WAIVER_T3.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T3.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T3.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = (Double.Parse(dt_T3.Rows(i).Item(3))) - f_start_value
                    f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            'CALCULATE END POSITION BY BURSH MOUSE
            If TextBox_Xmax_T3.Text <> "" Then
                ' Likewise, a CHA end row written into TextBox_Xmax_T3 replaces the CHB end, so
                ' both channels then share one span.
                f_end_position = Double.Parse(TextBox_Xmax_T3.Text)
                f_end_time = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            End If
            'DETECT WRONG CALIBRATION
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' Leaving here skips CHC and CHT, but any CHA curve, labels and summary drawn
                ' earlier in this call remain on screen.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation + vbOKOnly, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If
            'CALCULATE Fmax AND FmaxTime/sec
            fmax_value = -1000000000
            For i As Integer = f_start_position To f_end_position
                If (Double.Parse(dt_T3.Rows(i).Item(3)) - f_start_value > fmax_value) Then
                    fmax_value = Double.Parse(dt_T3.Rows(i).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                End If
            Next
            'CALCULATE Favg/N
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T3.Rows(i).Item(3)) - f_start_value)
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            'CALCULATE Ito/sec.N
            ito = 0
            For i As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T3.Rows(i).Item(3)) - f_start_value + Double.Parse(dt_T3.Rows(i + 1).Item(3)) - f_start_value) / 2 * (Double.Parse(dt_T3.Rows(i + 1).Item(1)) - Double.Parse(dt_T3.Rows(i).Item(1))))
            Next
            If TextBox_MGR_T3.Text <> "" Then
                mgr = CDbl(TextBox_MGR_T3.Text)
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T3.Rows(f_start_position).Item(3))
                End If
                ' mgr_end and mgr_start come from column 3, so CHB's mass and Isp depend only on
                ' its own channel and overwrite any values CHA put on the shared labels.
                If f_end_position + 0 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 0).Item(3))
                If f_end_position + 1 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 1).Item(3))
                If f_end_position + 2 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 2).Item(3))
                If f_end_position + 3 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 3).Item(3))
                If f_end_position + 4 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 4).Item(3))
                If f_end_position + 5 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 5).Item(3))
                If f_end_position + 10 <= dt_T3.Rows.Count - 1 Then mgr_end = Double.Parse(dt_T3.Rows(f_end_position + 10).Item(3))
                mgr = (mgr_start - mgr_end) / (9.80665 / 1000)
            End If
            'CALCULATE ISP/sec.
            isp = ito / (mgr * 0.00980665002864)
            ' DETECT MOTOR CLASS
            If (0 < ito And ito <= 0.3125) Then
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
            'DISPLAY OF Xmin AND Xmax
            TextBox_Xmin_T3.Text = f_start_position.ToString
            ' These writes replace what CHA stored, and CHC and CHT read the boxes next.
            TextBox_Xmax_T3.Text = f_end_position.ToString
            'DISPLAY LABELS ON THE STATUS BAR
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            Label_Fmax_T3.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T3.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T3.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T3.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T3.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T3.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T3.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T3.Text = "CLASS " + motor_class
            Label_M_LEVEL_T3.Text = motor_level
            Label_Fmax_T3.Visible = True
            Label_TFmax_T3.Visible = True
            Label_Favg_T3.Visible = True
            Label_Tburn_T3.Visible = True
            Label_Isp_T3.Visible = True
            Label_Ito_T3.Visible = True
            Label_Mgr_T3.Visible = True
            Label_CLASS_T3.Visible = True
            Label_M_LEVEL_T3.Visible = True
            Label_Fmax_T3_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_Favg_T3_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T3_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T3_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T3_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T3_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"

            Label_Fmax_T3_SUMMARY.Visible = True
            Label_Favg_T3_SUMMARY.Visible = True
            Label_Ito_T3_SUMMARY.Visible = True
            Label_Isp_T3_SUMMARY.Visible = True
            Label_Tburn_T3_SUMMARY.Visible = True
            Label_Mgr_T3_SUMMARY.Visible = True

            'SET y_min, y_max AND PLOT CHB DATA
            If TextBox_Ymin_T3.Text <> "" Then
                T3_y_min_abs = CDbl(TextBox_Ymin_T3.Text)
            Else
                T3_y_min_abs = 0
            End If
            If TextBox_Ymax_T3.Text <> "" Then
                T3_y_max_abs = CDbl(TextBox_Ymax_T3.Text)
            Else
                ' The automatic top is recomputed from CHB's peak and replaces the axis limits set
                ' by CHA, so when both channels are checked the shared axis fits CHB.
                T3_y_max_abs = fmax_value + 1
                T3_y_max_abs = T3_y_max_abs + T3_y_max_abs * 0.05
            End If
            If T3_y_min_abs > T3_y_max_abs Then
                temp = T3_y_max_abs
                T3_y_max_abs = T3_y_min_abs
                T3_y_min_abs = temp
            End If
            Chart_T3.Series("T3_CHB").Points.Clear()
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Minimum = Math.Round(T3_y_min_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Maximum = Math.Round(T3_y_max_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.LabelStyle.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserSelectionEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").Visible = True
            '---------------------------- CLEAR OUT dt_T3_SUMMARY DATA TALBE----------------------------
            dt_T3_SUMMARY.Clear()
            'BEFORE START PLOT
            For i = 15 To 1 Step -1
                ' dt_T3_SUMMARY was just cleared again, so after a call with both CHA and CHB
                ' checked it holds only CHB's points.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T3.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_start_position - i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHB").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHB").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = -i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHB").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHB").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            'START PLOT DURING
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            ' A second START pair is appended; since x is again 0, it overlaps the CHA pair
            ' whenever both channels ran.
            Chart_T3.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            'DURING START - END POINTS PLOT
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i).Item(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T3.Series("T3_CHB").Points.AddXY(x, y)
                Chart_T3.Series("T3_CHB").ToolTip = "#VALX : #VALY"
                dt_T3_SUMMARY.Rows.Add(x, y)
            Next
            'END PLOT
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            'AFTER END PLOT
            For i = 1 To 15
                If f_end_position + i <= dt_T3.Rows.Count - 1 Then
                    x = Double.Parse(dt_T3.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_end_position + i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHB").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHB").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHB").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHB").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            CheckBox_T3_SUMMARY.Checked = False
            CheckBox_T3_SUMMARY.Checked = True
        End If

        '-------------------------CHC OFF LINE
        If CheckBox_CHC_T3.Checked = True Then
            ' CHC has no automatic detection. It uses the Xmin/Xmax boxes, or the positions
            ' already held in the shared fields from an earlier section or call. Its column 4
            ' values are plotted and summarized raw, with no baseline removed, although
            ' f_start_value is still set from column 4.
            x_min = 1
            x_max = dt_T3.Rows.Count - 1
            'CALCULATE START POSITION BY BRUSH MOUSE
            If TextBox_Xmin_T3.Text <> "" Then
                ' The chosen row anchors the time axis, so CHC's x values are seconds from that
                ' row's time.
                f_start_position = Double.Parse(TextBox_Xmin_T3.Text)
                f_start_time = Double.Parse(dt_T3.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position).Item(4))
                End If
            End If

            'CALCULATE END POSITION BY BURSH MOUSE
            If TextBox_Xmax_T3.Text <> "" Then
                f_end_position = Double.Parse(TextBox_Xmax_T3.Text)
                f_end_time = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            End If
            'DETECT WRONG CALIBRATION
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' Exiting here leaves CHT undrawn for this call.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation + vbOKOnly, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If
            'CALCULATE Fmax AND FmaxTime/sec
            fmax_value = -1000000000
            For i As Integer = f_start_position To f_end_position
                ' The same -1e9 seed and earliest-row tie rule as for thrust apply, but on raw
                ' readings.
                If (Double.Parse(dt_T3.Rows(i).Item(4))) > fmax_value Then
                    fmax_value = Double.Parse(dt_T3.Rows(i).Item(4))
                    fmax_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                End If
            Next
            'CALCULATE Favg/N
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T3.Rows(i).Item(4))
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            'DISPLAY LABELS ON THE STATUS BAR
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' Only three main labels are rewritten, without units. The remaining main labels keep
            ' text set earlier in this or a previous call.
            Label_Fmax_T3.Text = "CHCmax=" + fmax_value.ToString
            Label_TFmax_T3.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Favg_T3.Text = "CHCavg=" + favg.ToString
            Label_Fmax_T3.Visible = True
            Label_TFmax_T3.Visible = True
            Label_Favg_T3.Visible = True
            ' The summary slots used for Ito and Tburn carry CHC's peak time and average here. The
            ' Favg, Isp and Mgr summary labels hidden at the top stay hidden.
            Label_Fmax_T3_SUMMARY.Text = "CHCmax=" + fmax_value.ToString
            Label_Ito_T3_SUMMARY.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T3_SUMMARY.Text = "CHCavg=" + favg.ToString
            Label_Fmax_T3_SUMMARY.Visible = True
            Label_Ito_T3_SUMMARY.Visible = True
            Label_Tburn_T3_SUMMARY.Visible = True
            'SET y_min, y_max AND PLOT CHC DATA
            If TextBox_Ymin_T3.Text <> "" Then
                ' With TextBox_Ymin_T3 empty, T3_y_min_abs keeps its current value, and AxisY.Minimum
                ' is not set in this section.
                T3_y_min_abs = CDbl(TextBox_Ymin_T3.Text)
            End If
            If TextBox_Ymax_T3.Text <> "" Then
                T3_y_max_abs = CDbl(TextBox_Ymax_T3.Text)
            Else
                ' Example: a raw peak of 3.4 gives an automatic top of (3.4 + 1) × 1.05 = 4.62.
                T3_y_max_abs = fmax_value + 1
                T3_y_max_abs = T3_y_max_abs + T3_y_max_abs * 0.05
            End If
            ' The swap can also fire on a carried-over minimum. Example: a minimum of 0 with a raw
            ' peak of -5 gives a top of -4 × 1.05 = -4.2, so the limits become -4.2 and 0.
            If T3_y_min_abs > T3_y_max_abs Then
                temp = T3_y_max_abs
                T3_y_max_abs = T3_y_min_abs
                T3_y_min_abs = temp
            End If
            ' Only AxisY.Maximum is assigned. The minimum stays whatever the axis already holds,
            ' which is why the section reads it back at the end.
            Chart_T3.Series("T3_CHC").Points.Clear()
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Maximum = Math.Round(T3_y_max_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.LabelStyle.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserSelectionEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").Visible = True
            '---------------------------- CLEAR OUT dt_T3_SUMMARY DATA TALBE----------------------------
            dt_T3_SUMMARY.Clear()
            'BEFORE START PLOT
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T3.Rows(f_start_position - i).Item(1)) - f_start_time
                    ' Leading context points carry raw column 4 readings.
                    y = Double.Parse(dt_T3.Rows(f_start_position - i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHC").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHC").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = -i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    ' Padding before row 0 repeats the start row's own reading instead of zero, so
                    ' the curve runs flat into the span.
                    y = Double.Parse(dt_T3.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHC").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHC").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            'START PLOT DURING
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            'DURING START - END POINTS PLOT
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i).Item(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T3.Series("T3_CHC").Points.AddXY(x, y)
                Chart_T3.Series("T3_CHC").ToolTip = "#VALX : #VALY"
                dt_T3_SUMMARY.Rows.Add(x, y)
            Next
            'END PLOT
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            'AFTER END PLOT
            For i = 1 To 15
                If f_end_position + i <= dt_T3.Rows.Count - 1 Then
                    x = Double.Parse(dt_T3.Rows(f_end_position + i).Item(1)) - f_start_time
                    ' Trailing context also uses raw readings from rows after the end.
                    y = Double.Parse(dt_T3.Rows(f_end_position + i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHC").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHC").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    ' Padding past the table repeats the end row's reading, continuing the curve
                    ' flat.
                    y = Double.Parse(dt_T3.Rows(f_end_position + 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHC").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHC").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            CheckBox_T3_SUMMARY.Checked = False
            CheckBox_T3_SUMMARY.Checked = True
            'GET RID OF ymin HOLD AUTO SETTINGS FOR ymin HOLD
            T3_y_min_abs = Chart_T3.ChartAreas("ChartArea_T3").AxisY.Minimum
        End If
        '-------------------------CHT OFF LINE
        If CheckBox_CHT_T3.Checked = True Then
            ' Same as CHC but on column 5, with labels suffixed " C". Like CHC, it uses only the
            ' brush boxes or carried-over positions, and raw values.
            x_min = 1
            x_max = dt_T3.Rows.Count - 1

            'CALCULATE START POSITION BY BRUSH MOUSE
            If TextBox_Xmin_T3.Text <> "" Then
                ' After any earlier section in this call, this box holds that section's start row,
                ' so CHT is drawn over the same span.
                f_start_position = Double.Parse(TextBox_Xmin_T3.Text)
                f_start_time = Double.Parse(dt_T3.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T3.Rows(f_start_position).Item(5))
                End If
            End If

            'CALCULATE END POSITION BY BURSH MOUSE
            If TextBox_Xmax_T3.Text <> "" Then
                f_end_position = Double.Parse(TextBox_Xmax_T3.Text)
                f_end_time = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            End If
            'DETECT WRONG CALIBRATION
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                ' CHT is the last section, so failing here only leaves CHT undrawn.
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", vbExclamation + vbOKOnly, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If
            'CALCULATE Fmax AND FmaxTime/sec
            fmax_value = -1000000000
            For i As Integer = f_start_position To f_end_position
                ' Maximum and average are of raw column 5 readings, and the time of the maximum is
                ' measured from the start row.
                If (Double.Parse(dt_T3.Rows(i).Item(5))) > fmax_value Then
                    fmax_value = Double.Parse(dt_T3.Rows(i).Item(5))
                    fmax_time = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                End If
            Next
            'CALCULATE Favg/N
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T3.Rows(i).Item(5))
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            'DISPLAY LABELS ON THE STATUS BAR
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' These overwrite the same three main labels CHC uses, so with both boxes checked only
            ' CHT's values remain shown.
            Label_Fmax_T3.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_TFmax_T3.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Favg_T3.Text = "Tavg=" + favg.ToString + " C"
            Label_Fmax_T3.Visible = True
            Label_TFmax_T3.Visible = True
            Label_Favg_T3.Visible = True
            ' As with CHC, the Ito and Tburn summary slots hold CHT's peak time and average.
            Label_Fmax_T3_SUMMARY.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_Ito_T3_SUMMARY.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T3_SUMMARY.Text = "Tavg=" + favg.ToString + " C"
            Label_Fmax_T3_SUMMARY.Visible = True
            Label_Ito_T3_SUMMARY.Visible = True
            Label_Tburn_T3_SUMMARY.Visible = True
            ' SET y_min, y_max AND PLOT CHT DATA
            If TextBox_Ymin_T3.Text <> "" Then
                ' With TextBox_Ymin_T3 empty, T3_y_min_abs carries over from the previous section or
                ' call, and the axis minimum is not set here.
                T3_y_min_abs = CDbl(TextBox_Ymin_T3.Text)
            End If
            If TextBox_Ymax_T3.Text <> "" Then
                T3_y_max_abs = CDbl(TextBox_Ymax_T3.Text)
            Else
                ' Example: a maximum of 25 gives an automatic top of 26 × 1.05 = 27.3, replacing
                ' whatever top an earlier section set.
                T3_y_max_abs = fmax_value + 1
                T3_y_max_abs = T3_y_max_abs + T3_y_max_abs * 0.05
            End If
            If T3_y_min_abs > T3_y_max_abs Then
                temp = T3_y_max_abs
                T3_y_max_abs = T3_y_min_abs
                T3_y_min_abs = temp
            End If

            ' Only T3_CHT is cleared; a CHC curve drawn earlier in this call stays on the chart
            ' under CHT's axis limits.
            Chart_T3.Series("T3_CHT").Points.Clear()
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.Maximum = Math.Round(T3_y_max_abs, 2)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MajorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.MinorGrid.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.LabelStyle.Enabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.IntervalAutoMode = CType(-1, IntervalAutoMode)
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").CursorX.IsUserSelectionEnabled = True
            Chart_T3.ChartAreas("ChartArea_T3").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart_T3.ChartAreas("ChartArea_T3").Visible = True
            '---------------------------- CLEAR OUT dt_T3_SUMMARY DATA TALBE----------------------------
            dt_T3_SUMMARY.Clear()
            'BEFORE START PLOT
            For i = 15 To 1 Step -1
                ' Leading context for CHT mirrors CHC, with raw column 5 readings and negative x
                ' before the start.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T3.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_start_position - i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHT").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHT").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = -i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    ' Padding before row 0 repeats the start row's reading.
                    y = Double.Parse(dt_T3.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHT").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHT").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            'START PLOT DURING
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_start_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("START").Points.AddXY(x, y)
            'DURING START - END POINTS PLOT
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T3.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i).Item(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T3.Series("T3_CHT").Points.AddXY(x, y)
                Chart_T3.Series("T3_CHT").ToolTip = "#VALX : #VALY"
                dt_T3_SUMMARY.Rows.Add(x, y)
            Next
            'END PLOT
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time
            y = T3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T3.Series("END").Points.AddXY(x, y)
            'AFTER END PLOT
            For i = 1 To 15
                If f_end_position + i <= dt_T3.Rows.Count - 1 Then
                    x = Double.Parse(dt_T3.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T3.Rows(f_end_position + i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHT").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHT").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                Else
                    x = Double.Parse(dt_T3.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T3.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T3.Rows(f_start_position + 0).Item(1)))
                    ' Padding past the table repeats the end row's reading.
                    y = Double.Parse(dt_T3.Rows(f_end_position + 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T3.Series("T3_CHT").Points.AddXY(x, y)
                    Chart_T3.Series("T3_CHT").ToolTip = "#VALX : #VALY"
                    dt_T3_SUMMARY.Rows.Add(x, y)
                End If
            Next
            ' CHT is the last section, so after this toggle dt_T3_SUMMARY holds only CHT's points
            ' whenever CHT was plotted.
            CheckBox_T3_SUMMARY.Checked = False
            CheckBox_T3_SUMMARY.Checked = True
            'GET RID OF ymin HOLD AUTO SETTINGS FOR ymin HOLD
            T3_y_min_abs = Chart_T3.ChartAreas("ChartArea_T3").AxisY.Minimum
        End If
    End Sub
End Class
