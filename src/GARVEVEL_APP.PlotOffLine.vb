' Reads a recorded sample table, dt, and plots up to four channels on Chart1, one chart area for
' each checked channel box. Column 1 gives the time axis for every channel. For the channels in
' columns 2 and 3, it finds a start row and an end row in one of three ways: a run of rising
' samples, a threshold above the first sample, or the Xmin and Xmax boxes. It then computes the
' peak, mean, trapezoid integral, mass difference, the ratio labelled Isp and a class letter, and
' writes them to the result labels. The channels in columns 4 and 5 take their range only from
' those boxes and report the raw peak and mean. Positions, baselines and axis limits are kept in
' variables that persist between calls, and the first two blocks write their positions back into
' TextBox_Xmin and TextBox_Xmax, so later blocks and later calls treat them as manual overrides.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects dt to be filled already. Every block reads rows by index and parses cells with
    ''' Double.Parse, so a non-numeric cell or a row index outside dt raises an exception that is
    ''' not caught here. The blocks run in the order CHA, CHB, CHC, CHT, and an Exit Sub in any
    ''' block skips all the blocks after it.
    ''' </summary>
    Sub PlotOffLine()

        ' All four areas are hidden first. Each checked block makes its own area visible again
        ' only after its start and end check passes, so an unchecked or rejected channel stays
        ' hidden.
        Chart1.ChartAreas("CHA").Visible = False
        Chart1.ChartAreas("CHB").Visible = False
        Chart1.ChartAreas("CHC").Visible = False
        Chart1.ChartAreas("CHT").Visible = False


        '----------------------------------------------------------------------------------------


        If CheckBox_CHA.Checked = True Then

            ' Only the two marker series are cleared at this point. The CHA data series is cleared
            ' later, just before it is redrawn, so an early exit leaves its old points in place
            ' inside the hidden area.
            Chart1.Series("START_CHA").Points.Clear()
            Chart1.Series("END_CHA").Points.Clear()

            ' x_max is the last valid row index, and each start search below begins at x_min - 1,
            ' which is row 0.
            x_min = 1
            x_max = dt.Rows.Count - 1
            'start position

            If CheckBox_incremental.Checked = True Then

                If TextBox_increments.Text = 2 Then
                    ' The bound x_max - 2 keeps I + 1 at or below x_max - 1, so with this bound
                    ' the last row of the table never falls inside a window.
                    For I As Integer = x_min - 1 To x_max - 2
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)

                        If y1 < y2 Then
                            f_start_position = I
                            ' Double.Parse uses the current culture, so time and value cells must
                            ' use the machine's decimal separator. The start time stored here
                            ' becomes the zero of every x value plotted for this channel.
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            ' The baseline comes from the row just before the detected rise, so
                            ' the first rising sample is measured above it. Row 0 has no earlier
                            ' row, so there it uses its own value.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            ' The jump stops the search at the first match. The later increment
                            ' blocks are still tested, but their equality checks fail because the
                            ' box holds a single value.
                            GoTo ALI1
                        End If
                    Next
                End If
ALI1:

                ' Example with N = 3 and CHA values 5, 5, 5, 6, 7, 8: windows at I = 0 and I = 1
                ' fail, and I = 2 gives 5 < 6 < 7. The start row is therefore 2, and the baseline
                ' is row 1 with value 5.
                If TextBox_increments.Text = 3 Then
                    For I As Integer = x_min - 1 To x_max - 3
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)

                        ' And does not short-circuit in Visual Basic, so every pairwise comparison
                        ' in the window is evaluated even after one of them has failed.
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI2
                        End If
                    Next
                End If
ALI2:

                If TextBox_increments.Text = 4 Then
                    ' Each larger N lowers the loop bound by one more row, so that the window's
                    ' last index, I + N - 1, never goes past x_max - 1.
                    For I As Integer = x_min - 1 To x_max - 4
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI3
                        End If
                    Next
                End If
ALI3:

                If TextBox_increments.Text = 5 Then
                    For I As Integer = x_min - 1 To x_max - 5
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI4
                        End If
                    Next
                End If
ALI4:

                ' If no window of N rising samples exists, the loop ends without setting
                ' f_start_position. It then keeps the value left by an earlier call or an earlier
                ' channel block.
                If TextBox_increments.Text = 6 Then
                    For I As Integer = x_min - 1 To x_max - 6
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)
                        y6 = dt.Rows(I + 5).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI5
                        End If
                    Next
                End If
ALI5:

                If TextBox_increments.Text = 7 Then
                    For I As Integer = x_min - 1 To x_max - 7
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)
                        y6 = dt.Rows(I + 5).Item(2)
                        y7 = dt.Rows(I + 6).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI6
                        End If
                    Next
                End If
ALI6:

                If TextBox_increments.Text = 8 Then
                    For I As Integer = x_min - 1 To x_max - 8
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)
                        y6 = dt.Rows(I + 5).Item(2)
                        y7 = dt.Rows(I + 6).Item(2)
                        y8 = dt.Rows(I + 7).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI7
                        End If
                    Next
                End If
ALI7:

                ' Runs of two to ten samples are handled. An increments value outside that range
                ' matches none of these blocks and leaves the start unchanged.
                If TextBox_increments.Text = 9 Then
                    For I As Integer = x_min - 1 To x_max - 9
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)
                        y6 = dt.Rows(I + 5).Item(2)
                        y7 = dt.Rows(I + 6).Item(2)
                        y8 = dt.Rows(I + 7).Item(2)
                        y9 = dt.Rows(I + 8).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI8
                        End If
                    Next
                End If
ALI8:

                If TextBox_increments.Text = 10 Then
                    For I As Integer = x_min - 1 To x_max - 10
                        y1 = dt.Rows(I + 0).Item(2)
                        y2 = dt.Rows(I + 1).Item(2)
                        y3 = dt.Rows(I + 2).Item(2)
                        y4 = dt.Rows(I + 3).Item(2)
                        y5 = dt.Rows(I + 4).Item(2)
                        y6 = dt.Rows(I + 5).Item(2)
                        y7 = dt.Rows(I + 6).Item(2)
                        y8 = dt.Rows(I + 7).Item(2)
                        y9 = dt.Rows(I + 8).Item(2)
                        y10 = dt.Rows(I + 9).Item(2)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(2))
                            End If
                            GoTo ALI9
                        End If
                    Next
                End If
ALI9:
            End If

            ' The threshold method runs after the rising-run method. When both boxes are checked
            ' and it finds a row, its start replaces the rising-run start.
            If CheckBox_waiver.Checked = True Then
                waiver = Double.Parse(TextBox_waiver.Text)
                For I As Integer = x_min - 1 To x_max
                    y1 = dt.Rows(I + 0).Item(2)
                    ' Each sample is compared with row 0, not with a moving baseline. With row 0
                    ' at 2.0 and a waiver of 1.5, the first row reading 3.5 or more becomes the
                    ' start.
                    If y1 - dt.Rows(0).Item(2) >= waiver Then
                        f_start_position = I
                        f_start_time = Double.Parse(dt.Rows(I).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt.Rows(I - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt.Rows(I).Item(2))
                        End If
                        GoTo ALI10
                    End If
                Next
            End If
ALI10:

            ' A non-empty Xmin box overrides both detection methods. The text is parsed as a
            ' Double and rounded by CInt, so 12.6 selects row 13; a row beyond the table throws
            ' when dt is indexed.
            If TextBox_Xmin.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin.Text))
                f_start_time = Double.Parse(dt.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt.Rows(f_start_position).Item(2))
                End If
            End If

            'end position
            If CheckBox_incremental.Checked = True Then
                ' The end search starts at the start row and stops before x_max. The first row
                ' whose raw value has dropped to the baseline or below, more than steady_state
                ' seconds after the start, becomes the end.
                steady_state = Double.Parse(TextBox_steady_state.Text)
                For I As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt.Rows(I).Item(2))
                    ' f_end_time is recomputed on every pass. If no row qualifies, it ends up
                    ' holding the elapsed time of row x_max - 1, while f_end_position keeps its
                    ' earlier value.
                    f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time

                    ' Example: baseline 5, steady_state 0.5, start time 1.0. A row at time 1.3
                    ' reading 4.9 is skipped because only 0.3 s have passed; a row at 1.6 reading
                    ' 5.0 becomes the end, with f_end_time 0.6.
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = I
                        f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                        GoTo ALI11
                    End If
                Next
ALI11:
            End If

            'waiver method

            If CheckBox_waiver.Checked = True Then
                ' Here the end is the first row past steady_state seconds whose value above the
                ' baseline is no more than the waiver. When both boxes are checked and a row is
                ' found, this end replaces the rising-run end.
                waiver = Double.Parse(TextBox_waiver.Text)
                steady_state = Double.Parse(TextBox_steady_state.Text)

                For I As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt.Rows(I).Item(2)) - f_start_value
                    f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = I
                        f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                        GoTo ALI12
                    End If
                Next
ALI12:
            End If

            ' A non-empty Xmax box overrides the detected end, in the same way Xmin overrides the
            ' start. The elapsed end time is recomputed from the chosen row, relative to the
            ' current start time.
            If TextBox_Xmax.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax.Text))
                f_end_time = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' Equal or reversed positions stop the whole Sub, so the CHB, CHC and CHT blocks do
            ' not run either. The dialog shows only an OK button, and the Sub exits once it
            ' returns Ok.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then

                    Exit Sub
                End If
            End If


            'FMAX VALUE
            fmax_value = -1000000000.0
            ' Finds the peak over the inclusive range from start to end, using baseline-subtracted
            ' values. The large negative starting value lets a range of all-negative samples still
            ' set a peak. Because the test is strictly greater, the earliest of several equal
            ' peaks keeps its time.
            For I As Integer = f_start_position To f_end_position
                If Double.Parse(dt.Rows(I).Item(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt.Rows(I).Item(2)) - f_start_value
                    fmax_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                End If
            Next

            'favg value

            favg = 0

            ' Sums baseline-subtracted values over the same inclusive range; the sum is divided by
            ' the row count just below.
            For I As Integer = f_start_position To f_end_position
                favg += Double.Parse(dt.Rows(I).Item(2)) - f_start_value
            Next

            ' The range check above ensures end > start, so the divisor is at least 2. Rows 10 to
            ' 14 reading 1, 2, 3, 4, 5 above the baseline give 15 / 5 = 3.
            favg = favg / (f_end_position - f_start_position + 1)

            ' ito


            ito = 0
            ' Applies the trapezoid rule to each pair of neighbouring rows, using that pair's
            ' actual time step, so uneven sampling is handled. Values 0, 10, 20 above the baseline
            ' at times 0, 0.1, 0.2 give 0.5 + 1.5 = 2.0.
            For I As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt.Rows(I).Item(2)) - f_start_value + Double.Parse(dt.Rows(I + 1).Item(2)) - f_start_value) / 2.0) * (Double.Parse(dt.Rows(I + 1).Item(1)) - Double.Parse(dt.Rows(I).Item(1)))
            Next

            'mgr

            'MANUALLY

            If TextBox_Mgr.Text <> "" Then
                ' A typed mass is converted with CDbl and used as is, and the calculation from the
                ' table is skipped.
                mgr = CDbl(TextBox_Mgr.Text)
            Else

                ' Without a typed value, the mass difference comes from this channel's own column.
                ' The start reading is the row just before the start row, or the start row itself
                ' when the start is row 0.
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt.Rows(f_start_position).Item(2))
                End If

                ' These checks run in order, and each one that passes overwrites mgr_end. The
                ' reading kept is the farthest of end, end+1 through end+5, and end+10 that lies
                ' inside the table. With 100 rows and end 95, rows 95 to 99 are read in turn and
                ' row 99 is kept.
                If f_end_position + 0 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 0).Item(2))
                End If

                If f_end_position + 1 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 1).Item(2))
                End If

                If f_end_position + 2 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 2).Item(2))
                End If

                If f_end_position + 3 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 3).Item(2))
                End If

                If f_end_position + 4 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 4).Item(2))
                End If

                If f_end_position + 5 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 5).Item(2))
                End If

                If f_end_position + 10 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 10).Item(2))
                End If

                ' A start-minus-end difference of 0.49033 divided by 0.00980665 gives a mgr of
                ' about 50. The isp line that follows divides ito by mgr times 0.00980665002864,
                ' so ito 40 with mgr 50 gives about 81.6. A mgr of 0 gives an infinite or NaN isp
                ' rather than an exception, because this is Double division.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If

            'isp

            isp = ito / (mgr * 0.00980665002864)


            ' The class bands start at 0.3125, and each upper limit doubles the previous one. Each
            ' band excludes its lower bound and includes its upper bound, so ito = 2.5 gives A and
            ' 2.51 gives B. Every If is tested on its own, against the unrounded ito.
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

            'medium

            If 20.0 < ito And ito <= 40.0 Then
                ' The band labels change at 20 and 160, but the doubling of the limits carries on
                ' across those points.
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

            'high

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

            ' An ito of zero or less, or above 40960, matches no band. motor_class and motor_level
            ' then keep their values from an earlier call.
            If 20480.0 < ito And ito <= 40960.0 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' HideLabels runs before the labels are refilled. This block then shows nine labels,
            ' while the CHC and CHT blocks show only three.
            HideLabels()


            ' Writing the positions back means the next call, and the CHB block in this same call,
            ' read them as manual Xmin and Xmax overrides instead of detecting again.
            TextBox_Xmin.Text = f_start_position.ToString
            TextBox_Xmax.Text = f_end_position.ToString

            ' Rounding is for display only and happens after the class was chosen from the
            ' unrounded ito. tburn takes the elapsed end time, and mgr is rounded to whole units.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' ToString follows the current culture, so the decimal separator shown in the labels
            ' depends on machine settings.
            Label_R1.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_R5.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_R9.Text = "Favg=" + favg.ToString + " N"

            Label_R2.Text = "Tburn=" + tburn.ToString + " sec"
            Label_R6.Text = "Isp=" + isp.ToString + " sec"
            Label_R10.Text = "Ito=" + ito.ToString + " N/sec"

            Label_R3.Text = "Mgr=" + mgr.ToString + " gr"
            Label_R7.Text = "CLASS " + motor_class
            Label_R11.Text = motor_level

            Label_R1.Visible = True
            Label_R5.Visible = True
            Label_R9.Visible = True

            Label_R2.Visible = True
            Label_R6.Visible = True
            Label_R10.Visible = True

            Label_R3.Visible = True
            Label_R7.Visible = True
            Label_R11.Visible = True

            ' An empty Ymin box puts the lower axis limit at zero.
            If TextBox_Ymin.Text <> "" Then
                CH2_y_min_abs = CDbl(TextBox_Ymin.Text)
            Else
                CH2_y_min_abs = 0
            End If


            ' Example of the automatic upper limit: a peak of 100 gives 101, and adding 5% gives
            ' 106.05.
            If TextBox_Ymax.Text <> "" Then
                CH2_y_max_abs = CDbl(TextBox_Ymax.Text)
            Else
                CH2_y_max_abs = fmax_value + 1
                CH2_y_max_abs += (CH2_y_max_abs * 0.05)
            End If

            ' The swap keeps the lower limit below the upper one. For example, a Ymin of 50 with
            ' an automatic maximum of 10.5 becomes a range of 10.5 to 50.
            If CH2_y_min_abs > CH2_y_max_abs Then
                temp = CH2_y_max_abs
                CH2_y_max_abs = CH2_y_min_abs
                CH2_y_min_abs = temp
            End If

            ' The data series is rebuilt from scratch on every call, and the axis limits are
            ' rounded to two decimals.
            Chart1.Series("CHA").Points.Clear()
            Chart1.ChartAreas("CHA").AxisY.Minimum = Math.Round(CH2_y_min_abs, 2)
            Chart1.ChartAreas("CHA").AxisY.Maximum = Math.Round(CH2_y_max_abs, 2)
            Chart1.ChartAreas("CHA").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHA").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.IntervalAutoMode = True
            Chart1.ChartAreas("CHA").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHA").AxisX.IntervalAutoMode = True
            ' Enabling the user cursor and selection lets the operator pick a range on the plot
            ' with the mouse. The scroll bar buttons on both axes allow moving along the view.
            Chart1.ChartAreas("CHA").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHA").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHA").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHA").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHA").Visible = True


            ' Up to fifteen rows before the start are plotted for context. The count runs down so
            ' that points are added in rising time order, and their x values are negative because
            ' they are measured from the start time.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_start_position - i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHA").Points.AddXY(x, y)
                    Chart1.Series("CHA").ToolTip = "#VALX : #VALY"
                Else
                    ' When fewer than fifteen rows exist before the start, the missing points are
                    ' padded with zeros, spaced by the first sample interval after the start. With
                    ' a 0.01 s interval, i = 3 is placed at x = -0.03. This reads row start + 1,
                    ' so the start must not be the last row.
                    x = -1 * i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHA").Points.AddXY(x, y)
                    Chart1.Series("CHA").ToolTip = "#VALX : #VALY"
                End If
            Next i
            'START POSITION
            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            ' The start marker is a two-point vertical segment from the lower to the upper axis
            ' limit, drawn at x = 0 because the start row's own time is the reference.
            y = CH2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHA").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHA").Points.AddXY(x, y)

            ' The main trace covers the inclusive range from start to end with baseline-subtracted
            ' values, continuing from the padding drawn before it.
            For I As Integer = f_start_position To f_end_position
                x = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                y = Double.Parse(dt.Rows(I).Item(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart1.Series("CHA").Points.AddXY(x, y)
                Chart1.Series("CHA").ToolTip = "#VALX : #VALY"
            Next
            'END POSITON
            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            ' The end marker is another vertical segment at the end row's elapsed time, spanning
            ' the same lower and upper limits as the start marker.
            y = CH2_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHA").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH2_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHA").Points.AddXY(x, y)

            ' Up to fifteen rows after the end follow. Past the last row, the trace is padded with
            ' zeros spaced by the start row's interval, not the end row's.
            For i = 1 To 15
                If f_end_position + i <= dt.Rows.Count - 1 Then
                    x = Double.Parse(dt.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_end_position + i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHA").Points.AddXY(x, y)
                    Chart1.Series("CHA").ToolTip = "#VALX : #VALY"
                Else
                    x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHA").Points.AddXY(x, y)
                    Chart1.Series("CHA").ToolTip = "#VALX : #VALY"
                End If
            Next i
        End If

        ' CHB repeats the CHA analysis on column 3, with its own axis-limit variables. When CHA
        ' also ran in this call, it has already filled the Xmin and Xmax boxes, and those values
        ' override whatever CHB detects.
        If CheckBox_CHB.Checked = True Then
            Chart1.Series("START_CHB").Points.Clear()
            Chart1.Series("END_CHB").Points.Clear()
            x_min = 1
            x_max = dt.Rows.Count - 1

            'start position

            If CheckBox_incremental.Checked = True Then

                ' Uses the same rising-run search as CHA, but on column 3. The jump labels differ
                ' only because label names must be unique within one Sub.
                If TextBox_increments.Text = 2 Then
                    For I As Integer = x_min - 1 To x_max - 2
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)

                        If y1 < y2 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                ' The baseline and, further on, the mass difference are taken from
                                ' column 3, while time still comes from column 1.
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI13
                        End If
                    Next
                End If
ALI13:

                If TextBox_increments.Text = 3 Then
                    For I As Integer = x_min - 1 To x_max - 3
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)

                        If y1 < y2 And y2 < y3 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI14
                        End If
                    Next
                End If
ALI14:

                If TextBox_increments.Text = 4 Then
                    For I As Integer = x_min - 1 To x_max - 4
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI15
                        End If
                    Next
                End If
ALI15:

                If TextBox_increments.Text = 5 Then
                    For I As Integer = x_min - 1 To x_max - 5
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI16
                        End If
                    Next
                End If
ALI16:

                If TextBox_increments.Text = 6 Then
                    For I As Integer = x_min - 1 To x_max - 6
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)
                        y6 = dt.Rows(I + 5).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI17
                        End If
                    Next
                End If
ALI17:

                If TextBox_increments.Text = 7 Then
                    For I As Integer = x_min - 1 To x_max - 7
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)
                        y6 = dt.Rows(I + 5).Item(3)
                        y7 = dt.Rows(I + 6).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI18
                        End If
                    Next
                End If
ALI18:

                If TextBox_increments.Text = 8 Then
                    For I As Integer = x_min - 1 To x_max - 8
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)
                        y6 = dt.Rows(I + 5).Item(3)
                        y7 = dt.Rows(I + 6).Item(3)
                        y8 = dt.Rows(I + 7).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI19
                        End If
                    Next
                End If
ALI19:

                If TextBox_increments.Text = 9 Then
                    For I As Integer = x_min - 1 To x_max - 9
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)
                        y6 = dt.Rows(I + 5).Item(3)
                        y7 = dt.Rows(I + 6).Item(3)
                        y8 = dt.Rows(I + 7).Item(3)
                        y9 = dt.Rows(I + 8).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI20
                        End If
                    Next
                End If
ALI20:

                If TextBox_increments.Text = 10 Then
                    For I As Integer = x_min - 1 To x_max - 10
                        y1 = dt.Rows(I + 0).Item(3)
                        y2 = dt.Rows(I + 1).Item(3)
                        y3 = dt.Rows(I + 2).Item(3)
                        y4 = dt.Rows(I + 3).Item(3)
                        y5 = dt.Rows(I + 4).Item(3)
                        y6 = dt.Rows(I + 5).Item(3)
                        y7 = dt.Rows(I + 6).Item(3)
                        y8 = dt.Rows(I + 7).Item(3)
                        y9 = dt.Rows(I + 8).Item(3)
                        y10 = dt.Rows(I + 9).Item(3)

                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = I
                            f_start_time = Double.Parse(dt.Rows(I).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt.Rows(I).Item(3))
                            End If
                            GoTo ALI21
                        End If
                    Next
                End If
ALI21:
            End If


            ' The threshold start compares column 3 against row 0 of column 3. When both methods
            ' are checked, it replaces the rising-run start as before.
            If CheckBox_waiver.Checked = True Then
                waiver = Double.Parse(TextBox_waiver.Text)
                For I As Integer = x_min - 1 To x_max
                    y1 = dt.Rows(I + 0).Item(3)
                    If y1 - dt.Rows(0).Item(3) >= waiver Then
                        f_start_position = I
                        f_start_time = Double.Parse(dt.Rows(I).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt.Rows(I - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt.Rows(I).Item(3))
                        End If
                        GoTo ALI22
                    End If
                Next
            End If
ALI22:

            ' The manual start override; after a CHA pass in this call, the box already holds
            ' CHA's start row.
            If TextBox_Xmin.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin.Text))
                f_start_time = Double.Parse(dt.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt.Rows(f_start_position).Item(3))
                End If
            End If

            'end position
            If CheckBox_incremental.Checked = True Then
                ' The end search uses the same rule as CHA: the value back at or below the
                ' baseline after steady_state seconds, applied to column 3.
                steady_state = Double.Parse(TextBox_steady_state.Text)
                For I As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt.Rows(I).Item(3))
                    f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time

                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = I
                        f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                        GoTo ALI23
                    End If
                Next
ALI23:
            End If

            'waiver method
            If CheckBox_waiver.Checked = True Then
                waiver = Double.Parse(TextBox_waiver.Text)
                steady_state = Double.Parse(TextBox_steady_state.Text)

                For I As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt.Rows(I).Item(3)) - f_start_value
                    f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = I
                        f_end_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                        GoTo ALI24
                    End If
                Next
ALI24:
            End If

            ' After a CHA pass in this call, this box holds CHA's end row, so the CHB range
            ' matches CHA's.
            If TextBox_Xmax.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax.Text))
                f_end_time = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' A rejected range here also skips the CHC and CHT blocks. Results already written by
            ' CHA stay on screen.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            'FMAX VALUE
            fmax_value = -1000000000.0
            ' The peak, mean and integral below mirror the CHA steps, using column 3 minus the CHB
            ' baseline.
            For I As Integer = f_start_position To f_end_position
                If Double.Parse(dt.Rows(I).Item(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt.Rows(I).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                End If
            Next
            'favg value
            favg = 0

            For I As Integer = f_start_position To f_end_position
                favg += Double.Parse(dt.Rows(I).Item(3)) - f_start_value
            Next

            favg = favg / (f_end_position - f_start_position + 1)

            ' ito

            ito = 0
            ' The integral's units follow from column 3 and the column 1 time units; a single time
            ' step of 0.1 between readings of 4 and 6 adds 0.5.
            For I As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt.Rows(I).Item(3)) - f_start_value + Double.Parse(dt.Rows(I + 1).Item(3)) - f_start_value) / 2.0) * (Double.Parse(dt.Rows(I + 1).Item(1)) - Double.Parse(dt.Rows(I).Item(1)))
            Next

            'mgr

            'MANUALLY

            If TextBox_Mgr.Text <> "" Then
                mgr = CDbl(TextBox_Mgr.Text)
            Else

                ' The mass difference is read from column 3, not from the column used by CHA, so a
                ' typed Mgr is the only way to share one mass across both channels.
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt.Rows(f_start_position).Item(3))
                End If

                If f_end_position + 0 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 0).Item(3))
                End If

                If f_end_position + 1 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 1).Item(3))
                End If

                If f_end_position + 2 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 2).Item(3))
                End If

                If f_end_position + 3 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 3).Item(3))
                End If

                If f_end_position + 4 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 4).Item(3))
                End If

                If f_end_position + 5 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 5).Item(3))
                End If

                If f_end_position + 10 <= dt.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt.Rows(f_end_position + 10).Item(3))
                End If

                ' Uses the same divisor and Isp formula as CHA, so the same worked example applies
                ' to column 3 values.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If
            'isp
            isp = ito / (mgr * 0.00980665002864)


            ' The class bands are copied from CHA, and any change to the limits must be made in
            ' both places to keep the two channels consistent.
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

            'medium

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

            'high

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

            ' CHB writes into the same result labels as CHA, so when both are checked the labels
            ' show the CHB results.
            HideLabels()


            ' Writes the CHB positions back, which the CHC and CHT blocks then read as their
            ' range.
            TextBox_Xmin.Text = f_start_position.ToString
            TextBox_Xmax.Text = f_end_position.ToString

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            Label_R1.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_R5.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_R9.Text = "Favg=" + favg.ToString + " N"

            Label_R2.Text = "Tburn=" + tburn.ToString + " sec"
            Label_R6.Text = "Isp=" + isp.ToString + " sec"
            Label_R10.Text = "Ito=" + ito.ToString + " N/sec"

            Label_R3.Text = "Mgr=" + mgr.ToString + " gr"
            Label_R7.Text = "CLASS " + motor_class
            Label_R11.Text = motor_level

            Label_R1.Visible = True
            Label_R5.Visible = True
            Label_R9.Visible = True

            Label_R2.Visible = True
            Label_R6.Visible = True
            Label_R10.Visible = True

            Label_R3.Visible = True
            Label_R7.Visible = True
            Label_R11.Visible = True

            ' CH3 limits belong to this channel alone; the default lower limit is zero, as for
            ' CHA.
            If TextBox_Ymin.Text <> "" Then
                CH3_y_min_abs = CDbl(TextBox_Ymin.Text)

            Else
                CH3_y_min_abs = 0
            End If

            If TextBox_Ymax.Text <> "" Then
                CH3_y_max_abs = CDbl(TextBox_Ymax.Text)
            Else
                CH3_y_max_abs = fmax_value + 1
                CH3_y_max_abs += (CH3_y_max_abs * 0.05)

            End If

            If CH3_y_min_abs > CH3_y_max_abs Then
                temp = CH3_y_max_abs
                CH3_y_max_abs = CH3_y_min_abs
                CH3_y_min_abs = temp
            End If

            ' Configures the CHB area in the same way as the CHA area, with its own limits.
            Chart1.Series("CHB").Points.Clear()
            Chart1.ChartAreas("CHB").AxisY.Minimum = Math.Round(CH3_y_min_abs, 2)
            Chart1.ChartAreas("CHB").AxisY.Maximum = Math.Round(CH3_y_max_abs, 2)
            Chart1.ChartAreas("CHB").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHB").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.IntervalAutoMode = True
            Chart1.ChartAreas("CHB").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHB").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHB").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHB").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHB").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHB").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHB").Visible = True

            ' The lead-in before the start uses column 3 minus the CHB baseline, with zero padding
            ' before row 0.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_start_position - i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHB").Points.AddXY(x, y)
                    Chart1.Series("CHB").ToolTip = "#VALX : #VALY"
                Else
                    ' Padding spacing comes from the interval between the start row and the next
                    ' row, so the start must not be the last row.
                    x = -1 * i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHB").Points.AddXY(x, y)
                    Chart1.Series("CHB").ToolTip = "#VALX : #VALY"
                End If
            Next i

            'START POSITION
            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHB").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHB").Points.AddXY(x, y)

            ' The inclusive range from start to end, plotted as column 3 minus the baseline.
            For I As Integer = f_start_position To f_end_position
                x = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                y = Double.Parse(dt.Rows(I).Item(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart1.Series("CHB").Points.AddXY(x, y)
                Chart1.Series("CHB").ToolTip = "#VALX : #VALY"
            Next
            'END POSITON
            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH3_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHB").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH3_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHB").Points.AddXY(x, y)

            ' The tail after the end mirrors CHA, with zero padding past the last row.
            For i = 1 To 15
                If f_end_position + i <= dt.Rows.Count - 1 Then
                    x = Double.Parse(dt.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_end_position + i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHB").Points.AddXY(x, y)
                    Chart1.Series("CHB").ToolTip = "#VALX : #VALY"
                Else
                    x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHB").Points.AddXY(x, y)
                    Chart1.Series("CHB").ToolTip = "#VALX : #VALY"
                End If
            Next i
        End If

        ' CHC, on column 4, does no detection of its own. It takes its range from the Xmin and
        ' Xmax boxes, or else from positions left by an earlier block or call. It reports the peak
        ' and mean of raw values, with no baseline subtracted.
        If CheckBox_CHC.Checked = True Then

            Chart1.Series("START_CHC").Points.Clear()
            Chart1.Series("END_CHC").Points.Clear()

            x_min = 1
            x_max = dt.Rows.Count - 1

            If TextBox_Xmin.Text <> "" Then
                ' The box value is parsed and rounded with CInt, then used as a row index, so it
                ' must lie inside dt.
                f_start_position = CInt(Double.Parse(TextBox_Xmin.Text))
                f_start_time = Double.Parse(dt.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt.Rows(f_start_position).Item(4))
                End If

            End If

            If TextBox_Xmax.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax.Text))
                f_end_time = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' Rejecting the range here also skips the CHT block.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub

                End If
            End If


            'FMAX VALUE
            fmax_value = -1000000000.0
            ' The peak and mean use raw column 4 values. No integral, mass, Isp or class is
            ' computed for this channel.
            For I As Integer = f_start_position To f_end_position
                If Double.Parse(dt.Rows(I).Item(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt.Rows(I).Item(4))
                    fmax_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                End If
            Next

            'favg value

            favg = 0

            For I As Integer = f_start_position To f_end_position
                favg += Double.Parse(dt.Rows(I).Item(4))
            Next

            ' The divisor is the inclusive row count, so a range of 20 to 29 averages 10 rows.
            favg = favg / (f_end_position - f_start_position + 1)

            ' Only three labels are refilled here, and the CHC values carry no unit.
            HideLabels()

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            Label_R1.Text = "CHCmax=" + fmax_value.ToString
            Label_R5.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_R9.Text = "CHCavg=" + favg.ToString

            Label_R1.Visible = True
            Label_R5.Visible = True
            Label_R9.Visible = True

            ' When Ymin is empty, CH4_y_min_abs keeps its earlier value. It feeds the swap and the
            ' marker segments, and this block sets only the axis Maximum.
            If TextBox_Ymin.Text <> "" Then
                CH4_y_min_abs = CDbl(TextBox_Ymin.Text)
            Else
            End If


            ' Gives the same automatic upper limit as the force channels, computed from the raw
            ' peak.
            If TextBox_Ymax.Text <> "" Then
                CH4_y_max_abs = CDbl(TextBox_Ymax.Text)
            Else
                CH4_y_max_abs = fmax_value + 1
                CH4_y_max_abs += (CH4_y_max_abs * 0.05)
            End If

            If CH4_y_min_abs > CH4_y_max_abs Then
                temp = CH4_y_max_abs
                CH4_y_max_abs = CH4_y_min_abs
                CH4_y_min_abs = temp
            End If

            Chart1.Series("CHC").Points.Clear()
            Chart1.ChartAreas("CHC").AxisY.Maximum = Math.Round(CH4_y_max_abs, 2)
            Chart1.ChartAreas("CHC").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHC").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.IntervalAutoMode = True
            Chart1.ChartAreas("CHC").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHC").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHC").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHC").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHC").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHC").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHC").Visible = True

            ' Padding before the start repeats the start row's raw value instead of zero, so the
            ' lead-in stays flat at the measured level.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_start_position - i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHC").Points.AddXY(x, y)
                    Chart1.Series("CHC").ToolTip = "#VALX : #VALY"
                Else
                    x = -1 * i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHC").Points.AddXY(x, y)
                    Chart1.Series("CHC").ToolTip = "#VALX : #VALY"

                End If
            Next i
            'START POSITION
            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHC").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHC").Points.AddXY(x, y)

            ' The main trace plots raw column 4 values over the inclusive range, with time
            ' measured from the start row.
            For I As Integer = f_start_position To f_end_position
                x = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                y = Double.Parse(dt.Rows(I).Item(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart1.Series("CHC").Points.AddXY(x, y)
                Chart1.Series("CHC").ToolTip = "#VALX : #VALY"
            Next
            'END POSITON
            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH4_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHC").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH4_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHC").Points.AddXY(x, y)

            ' After the end, rows beyond the table repeat the end row's raw value, placed at
            ' intervals taken from the start row.
            For i = 1 To 15
                If f_end_position + i <= dt.Rows.Count - 1 Then
                    x = Double.Parse(dt.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_end_position + i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHC").Points.AddXY(x, y)
                    Chart1.Series("CHC").ToolTip = "#VALX : #VALY"
                Else
                    x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt.Rows(f_end_position + 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHC").Points.AddXY(x, y)
                    Chart1.Series("CHC").ToolTip = "#VALX : #VALY"

                End If
            Next i
        End If

        ' CHT mirrors CHC on column 5, taking its range only from the boxes or from earlier
        ' positions. Its labels give both the peak and the mean a C unit.
        If CheckBox_CHT.Checked = True Then

            Chart1.Series("START_CHT").Points.Clear()
            Chart1.Series("END_CHT").Points.Clear()

            x_min = 1
            x_max = dt.Rows.Count - 1

            ' Without Xmin text, f_start_position and f_start_time come from whichever block or
            ' call set them last.
            If TextBox_Xmin.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin.Text))
                f_start_time = Double.Parse(dt.Rows(f_start_position).Item(1))

                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt.Rows(f_start_position).Item(5))
                End If
            End If

            If TextBox_Xmax.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax.Text))
                f_end_time = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' Equal or reversed positions end the Sub before the CHT area is shown, leaving it
            ' hidden.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If


            'FMAX VALUE
            fmax_value = -1000000000.0
            ' The peak and the time of the peak come from raw column 5. As with the other
            ' channels, the earliest of several equal peaks keeps its time.
            For I As Integer = f_start_position To f_end_position
                If Double.Parse(dt.Rows(I).Item(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt.Rows(I).Item(5))
                    fmax_time = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                End If
            Next

            'favg value

            favg = 0

            ' Sums raw column 5 over the inclusive range, and the sum is divided by the row count
            ' just below.
            For I As Integer = f_start_position To f_end_position
                favg += Double.Parse(dt.Rows(I).Item(5))
            Next

            favg = favg / (f_end_position - f_start_position + 1)

            ' HideLabels runs again, then three labels are refilled with this channel's values.
            HideLabels()

            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            Label_R1.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_R5.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_R9.Text = "Tavg=" + favg.ToString + " C"

            Label_R1.Visible = True
            Label_R5.Visible = True
            Label_R9.Visible = True


            ' An empty Ymin box leaves CH5_y_min_abs at its previous value, which the markers use
            ' as their lower end.
            If TextBox_Ymin.Text <> "" Then
                CH5_y_min_abs = CDbl(TextBox_Ymin.Text)
            Else
            End If


            If TextBox_Ymax.Text <> "" Then
                CH5_y_max_abs = CDbl(TextBox_Ymax.Text)
            Else
                CH5_y_max_abs = fmax_value + 1
                CH5_y_max_abs += (CH5_y_max_abs * 0.05)
            End If

            If CH5_y_min_abs > CH5_y_max_abs Then
                temp = CH5_y_max_abs
                CH5_y_max_abs = CH5_y_min_abs
                CH5_y_min_abs = temp
            End If

            ' Only the upper Y limit is set here, and it is rounded to two decimals.
            Chart1.Series("CHT").Points.Clear()
            Chart1.ChartAreas("CHT").AxisY.Maximum = Math.Round(CH5_y_max_abs, 2)
            Chart1.ChartAreas("CHT").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHT").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.IntervalAutoMode = True
            Chart1.ChartAreas("CHT").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHT").AxisX.IntervalAutoMode = True
            Chart1.ChartAreas("CHT").AxisY.IntervalAutoMode = True
            Chart1.ChartAreas("CHT").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHT").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHT").AxisY.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHT").AxisX.ScrollBar.ButtonStyle = ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHT").Visible = True

            ' The lead-in uses raw column 5 values, and the start row's value is repeated where
            ' rows before the table would be needed.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_start_position - i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHT").Points.AddXY(x, y)
                    Chart1.Series("CHT").ToolTip = "#VALX : #VALY"
                Else
                    x = -1 * i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHT").Points.AddXY(x, y)
                    Chart1.Series("CHT").ToolTip = "#VALX : #VALY"

                End If
            Next i
            'START POSITION
            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH5_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHT").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_start_position).Item(1)) - f_start_time
            y = CH5_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("START_CHT").Points.AddXY(x, y)

            ' The main CHT trace plots raw column 5 over the inclusive range, with time relative
            ' to the start row.
            For I As Integer = f_start_position To f_end_position
                x = Double.Parse(dt.Rows(I).Item(1)) - f_start_time
                y = Double.Parse(dt.Rows(I).Item(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart1.Series("CHT").Points.AddXY(x, y)
                Chart1.Series("CHT").ToolTip = "#VALX : #VALY"
            Next
            'END POSITON
            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH5_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHT").Points.AddXY(x, y)

            x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time
            y = CH5_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart1.Series("END_CHT").Points.AddXY(x, y)

            ' After the end, rows beyond the table repeat the end row's value, spaced by the start
            ' row's interval.
            For i = 1 To 15
                If f_end_position + i <= dt.Rows.Count - 1 Then
                    x = Double.Parse(dt.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt.Rows(f_end_position + i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHT").Points.AddXY(x, y)
                    Chart1.Series("CHT").ToolTip = "#VALX : #VALY"
                Else
                    x = Double.Parse(dt.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt.Rows(f_end_position + 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart1.Series("CHT").Points.AddXY(x, y)
                    Chart1.Series("CHT").ToolTip = "#VALX : #VALY"

                End If
            Next i


        End If


    End Sub
End Class
