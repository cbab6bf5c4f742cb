' Turns the recorded table dt_T1 into plotted curves and summary figures on Chart_T1, one channel
' per ticked checkbox. Column 1 of each row is read as time and columns 2, 3, 4 and 5 as the four
' channel readings. Columns 2 and 3 get start/end detection plus force, impulse, Isp, mass and
' class results. Columns 4 and 5 only get a maximum and an average over a row range. The branches
' run in the order CHA, CHB, CHC, CHT and share the same position, time, baseline and axis
' variables, so values left by one branch carry into the next.
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the T1 plot and its labels from dt_T1; results go to labels, the Xmin/Xmax text
    ''' boxes, the chart series and dt_T1_SUMMARY. Every row used must hold text that Double.Parse
    ''' accepts in column 1 and in the channel's column, or parsing throws. If a channel's start/end
    ''' check fails, a message is shown and the whole Sub ends at once, so any channel after the
    ''' failing one is not drawn.
    ''' </summary>
    Sub PlotOffLine_T1()
        ' The chart area stays hidden while the series are rebuilt and is shown again only inside
        ' a channel branch that gets past the start/end check. If no channel box is ticked, or the
        ' first ticked channel fails the check, the area stays hidden.
        Chart_T1.ChartAreas.Item("ChartArea_T1").Visible = False
        HideLabels_T1()
        ' All four channel series are emptied, ticked or not, so unticking a channel's box and
        ' re-running removes its curve.
        Chart_T1.Series.Item("T1_CHA").Points.Clear()
        Chart_T1.Series.Item("T1_CHB").Points.Clear()
        Chart_T1.Series.Item("T1_CHC").Points.Clear()
        Chart_T1.Series.Item("T1_CHT").Points.Clear()

        ' The summary series is emptied and the summary labels hidden here. Only the branches
        ' below show those labels again, and the CHC and CHT branches show just three of them.
        Chart_SUMMARY.Series.Item("T1_SUMMARY").Points.Clear()
        Label_Fmax_T1_SUMMARY.Visible = False 'Fmax
        Label_Favg_T1_SUMMARY.Visible = False 'Favg
        Label_Ito_T1_SUMMARY.Visible = False
        Label_Isp_T1_SUMMARY.Visible = False
        Label_Tburn_T1_SUMMARY.Visible = False
        Label_Mgr_T1_SUMMARY.Visible = False


        ' START and END are emptied once per call, not per channel. Each ticked channel adds two
        ' more points to each, so ticking several channels leaves several start and end marker
        ' pairs on the chart.
        Chart_T1.Series.Item("START").Points.Clear()
        Chart_T1.Series.Item("END").Points.Clear()

        If CheckBox_CHA_T1.Checked = True Then 'T1 CHA = 4th AVERAGE DATA

            'AUTOMATIC START/END DETECTION ALGORITHMS FOR T1 
            x_min = 1
            ' x_max is the index of the last row, and the detection loops start at x_min - 1,
            ' which is row 0. Example: a table of 500 rows gives x_max = 499.
            x_max = (dt_T1.Rows.Count - 1)
            ' Incremental start detection. The start is the first row that begins a run of N
            ' strictly rising readings in column 2, where N is read from TextBox_INCREMENTS_T1.
            ' Only the values 2 to 10 match a block below; any other number leaves
            ' f_start_position as it was. A non-numeric entry makes CDbl throw, and the text is
            ' converted again for each block.
            If CheckBox_INCREMENTAL_T1.Checked = True Then
                If CDbl(TextBox_INCREMENTS_T1.Text) = 2 Then
                    ' For N = 2, i runs from 0 to x_max - 2, so row i + 1 is at most x_max - 1 and
                    ' the last row never enters the window. Example: readings 0.10, 0.10, 0.30
                    ' give no match at i = 0, because the readings are equal, and a match at i =
                    ' 1.
                    For i As Integer = x_min - 1 To x_max - 2
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        If y1 < y2 Then
                            ' The start row is the first row of the rising window, not the row
                            ' where the reading crosses any threshold.
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            ' The baseline f_start_value is the reading one row before the start,
                            ' or the start row's own reading when the start is row 0 and there is
                            ' no earlier row. Every force figure below is measured from this
                            ' baseline.
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            ' Leaving the loop at the first match keeps the earliest rising run.
                            ' Later runs, such as noise spikes after the burn, cannot move the
                            ' start.
                            Exit For
                        End If
                    Next
                End If

                If CDbl(TextBox_INCREMENTS_T1.Text) = 3 Then
                    ' Same search with a window of three readings. The upper bound shrinks by N so
                    ' that the last row read, i + N - 1, stays at x_max - 1. Example: 100 rows
                    ' give x_max = 99, so i runs up to 96 and the highest row read is 98.
                    For i As Integer = x_min - 1 To x_max - 3
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        ' All N - 1 comparisons must hold, meaning each reading is strictly above
                        ' the one before it. A single equal or falling pair anywhere in the window
                        ' rejects that i.
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of four readings. A larger N needs a longer clean rise before a start is
                ' accepted, so small bumps in a noisy rest signal are skipped.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 4 Then
                    For i As Integer = x_min - 1 To x_max - 4
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of five readings, with i running from 0 up to x_max - 5.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 5 Then
                    For i As Integer = x_min - 1 To x_max - 5
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of six readings, with i running from 0 up to x_max - 6.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 6 Then
                    For i As Integer = x_min - 1 To x_max - 6
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of seven readings. Example: with 50 rows, i runs from 0 to 42 and the
                ' highest row read is 48.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 7 Then
                    For i As Integer = x_min - 1 To x_max - 7
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(2))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of eight readings, with i running from 0 up to x_max - 8.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 8 Then
                    For i As Integer = x_min - 1 To x_max - 8
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(2))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(2))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of nine readings, with i running from 0 up to x_max - 9.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 9 Then
                    For i As Integer = x_min - 1 To x_max - 9
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(2))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(2))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(2))
                        y9 = CDbl(dt_T1.Rows(i + 8).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of ten readings, the largest this branch supports. If the table has fewer
                ' than 11 rows, the loop body never runs and the start keeps its earlier value.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 10 Then
                    For i As Integer = x_min - 1 To x_max - 10
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(2))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(2))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(2))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(2))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(2))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(2))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(2))
                        y9 = CDbl(dt_T1.Rows(i + 8).Item(2))
                        y10 = CDbl(dt_T1.Rows(i + 9).Item(2))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If

            End If

            ' Waiver start detection. The start is the first row whose column 2 reading has risen
            ' by at least the waiver amount above row 0's reading. This runs after the incremental
            ' block, so if both boxes are ticked the waiver result replaces the incremental one.
            ' If no row rises that far, the start keeps its earlier value.
            If CheckBox_WAIVER_T1.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T1.Text)
                ' This loop runs up to x_max itself, so unlike the incremental search the last row
                ' can be chosen as the start.
                For i As Integer = x_min - 1 To x_max
                    y1 = CDbl(dt_T1.Rows(i + 0).Item(2))
                    ' The reference here is row 0, not the baseline. Example: row 0 reads 0.20 and
                    ' the waiver is 0.5, so the first row reading 0.70 or more becomes the start.
                    If y1 - dt_T1.Rows(0).Item(2) >= waiver Then
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T1.Rows(i).Item(2))
                        End If
                        Exit For
                    End If
                Next
            End If

            ' A non-empty Xmin box overrides both automatic results. The chosen start is written
            ' back into this box further down, so a later run, and the CHB branch later in the
            ' same call, take this path unless the box is emptied first.
            If TextBox_Xmin_T1.Text <> "" Then
                ' CInt rounds the parsed number to an integer row index, with halves going to the
                ' even integer: "12.6" gives 13 and "12.5" gives 12. An index outside the table
                ' makes the Rows lookup throw.
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T1.Text))
                f_start_time = Double.Parse(dt_T1.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position).Item(2))
                End If
            End If

            ' Incremental end detection scans forward from the start for the first row whose
            ' reading has fallen back to the baseline or below, once more than steady_state
            ' seconds have passed since the start. The time condition keeps a dip just after the
            ' start from ending the range. Example: steady_state 0.5 and start time 2.0; a low
            ' reading at 2.3 s is ignored and one at 2.6 s ends the range.
            If CheckBox_INCREMENTAL_T1.Checked = True Then 'END VALUE AUTOMATIC DETECTION
                steady_state = Double.Parse(TextBox_STEADY_STATE_T1.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T1.Rows(i).Item(2))
                    ' f_end_time is recomputed on every pass. If no row matches, f_end_position
                    ' keeps its earlier value, while f_end_time holds the elapsed time of row
                    ' x_max - 1.
                    f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If

            ' Waiver end detection. The range ends at the first row, after steady_state seconds,
            ' whose reading above the baseline is no more than the waiver. This runs after the
            ' incremental end search, so when both boxes are ticked this result is the one kept.
            If CheckBox_WAIVER_T1.Checked = True Then 'END VALUE AUTOMATIC DETECTION
                waiver = Double.Parse(TextBox_WAIVER_T1.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T1.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value
                    f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If

            ' A non-empty Xmax box overrides any detected end. Its time is measured from the start
            ' row's time, whichever way the start was chosen.
            If TextBox_Xmax_T1.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T1.Text))
                f_end_time = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' Any range whose end does not lie after its start is rejected. The dialog has only an
            ' OK button, so it returns Ok and the Sub ends, leaving later channels undrawn and the
            ' chart area hidden.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If

            'COMPUTE MOTOR CHARACTERISTICS FOR T1
            fmax_value = -1000000000
            ' The peak is the largest baseline-relative reading over the inclusive range. The
            ' -1000000000 starting value lets the first row replace it, and the strict > keeps the
            ' earliest row on ties. Example: relative readings 3, 7, 7, 2 give fmax 7 at the time
            ' of the first 7.
            For i As Integer = f_start_position To f_end_position
                If Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                End If
            Next

            ' The average force is the plain mean of the baseline-relative readings over end -
            ' start + 1 rows. Example: start 10 and end 14 average five rows, and readings 1, 2,
            ' 3, 4, 5 give 3.
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value)
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ' The total impulse is the trapezoidal area under the baseline-relative curve, using
            ' the real time step between each pair of rows, so uneven sampling is handled.
            ' Example: readings 0, 2, 4 at 0.0, 0.1 and 0.2 s give (0+2)/2*0.1 + (2+4)/2*0.1 =
            ' 0.4.
            ito = 0
            For i As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value) + (Double.Parse(dt_T1.Rows(i + 1).Item(2)) - f_start_value)) / 2 * (Double.Parse(dt_T1.Rows(i + 1).Item(1)) - Double.Parse(dt_T1.Rows(i).Item(1)))
            Next

            ' The mass is taken from TextBox_MGR_T1 when it is filled. Otherwise it comes from the
            ' drop in the channel reading between just before the start and a row after the end.
            If TextBox_MGR_T1.Text <> "" Then 'ROCKET MASS. GR USED FOR SPECIFIC IMPULSE AND NMT
                mgr = CDbl(TextBox_MGR_T1.Text)
            Else
                ' mgr_start uses the same row as the baseline, so both share the rule for a start
                ' at row 0.
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T1.Rows(f_start_position).Item(2))
                End If

                ' Each If overwrites the one before it, so mgr_end ends as the reading of the
                ' farthest row that exists among end, end+1 through end+5, and end+10. Example:
                ' 200 rows (last index 199) and end 192 give no row at end+10, so row 197 (end+5)
                ' is used. The end row itself was read earlier, so mgr_end is always set.
                If f_end_position + 0 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 0).Item(2))
                End If
                If f_end_position + 1 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 1).Item(2))
                End If
                If f_end_position + 2 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 2).Item(2))
                End If
                If f_end_position + 3 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 3).Item(2))
                End If
                If f_end_position + 4 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 4).Item(2))
                End If
                If f_end_position + 5 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 5).Item(2))
                End If
                If f_end_position + 10 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 10).Item(2))
                End If
                ' The reading drop is divided by 0.00980665 to give the gram figure shown on the
                ' Mgr label. Example: a drop of 0.49 gives about 49.97, which is displayed as 50
                ' after rounding.
                mgr = ((mgr_start) - (mgr_end)) / 0.00980665
            End If

            ' Isp uses the unrounded ito and mgr, because rounding happens only later for display.
            ' Example: ito 10 and mgr 50 give 10 / 0.4903325, about 20.39. Because these are
            ' Double values, an mgr of 0 gives Infinity or NaN rather than an exception.
            isp = ito / (mgr * 0.00980665002864)
            ' Class ladder: each upper bound is twice the one before it, from 0.3125 up to 40960,
            ' and every upper bound is inclusive, so an ito of exactly 5 is class B. An ito of 0
            ' or less, or above 40960, matches no rung and keeps the earlier class and level text.
            ' The test uses the unrounded ito, so 5.004 gives C even though the label shows 5.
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
            If 2.5 < ito And ito <= 5 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If 5 < ito And ito <= 10 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If 10 < ito And ito <= 20 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            ' The level text changes above 20 (Mid Power), above 160 (Level 1), above 640 (Level
            ' 2) and above 5120 (Level 3). All classes from 1/4A through D share "Low Power".
            If 20 < ito And ito <= 40 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If 40 < ito And ito <= 80 Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If 80 < ito And ito <= 160 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If 160 < ito And ito <= 320 Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If 320 < ito And ito <= 640 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If 640 < ito And ito <= 1280 Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If 1280 < ito And ito <= 2560 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If 2560 < ito And ito <= 5120 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If 5120 < ito And ito <= 10240 Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If 10240 < ito And ito <= 20480 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If 20480 < ito And ito <= 40960 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' The start and end rows are written back into the Xmin/Xmax boxes. A later run, and
            ' the CHB, CHC and CHT branches later in this same call, therefore read these rows
            ' back as manual limits.
            TextBox_Xmin_T1.Text = f_start_position.ToString
            TextBox_Xmax_T1.Text = f_end_position.ToString

            ' Rounding is applied only after every derived value has been computed, so the class,
            ' Isp and plot are not affected by it. tburn is simply the end time relative to the
            ' start, rounded.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            ' Each label is built by concatenating the rounded number's ToString, which uses the
            ' current culture's decimal separator.
            Label_Fmax_T1.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T1.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T1.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T1.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T1.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T1.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T1.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T1.Text = "CLASS " + motor_class

            Label_M_LEVEL_T1.Text = motor_level

            Label_Fmax_T1.Visible = True
            Label_TFmax_T1.Visible = True
            Label_Favg_T1.Visible = True
            Label_Tburn_T1.Visible = True
            Label_Isp_T1.Visible = True
            Label_Ito_T1.Visible = True
            Label_Mgr_T1.Visible = True
            Label_CLASS_T1.Visible = True
            Label_M_LEVEL_T1.Visible = True

            ' The summary labels repeat the main results except the peak time, class and level.
            Label_Fmax_T1_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N" ' SUMMARY
            Label_Favg_T1_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T1_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T1_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T1_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T1_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"

            Label_Fmax_T1_SUMMARY.Visible = True
            Label_Favg_T1_SUMMARY.Visible = True
            Label_Ito_T1_SUMMARY.Visible = True
            Label_Isp_T1_SUMMARY.Visible = True
            Label_Tburn_T1_SUMMARY.Visible = True
            Label_Mgr_T1_SUMMARY.Visible = True

            'AUTOMATIC MINIMUM AND MAXIMUM Y-AXIS RANGE SET FOR T1
            If TextBox_Ymin_T1.Text <> "" Then
                ' The Y-axis minimum comes from the Ymin box, or 0 when the box is empty. A
                ' non-numeric entry makes CDbl throw.
                T1_y_min_abs = CDbl(TextBox_Ymin_T1.Text)
            Else
                T1_y_min_abs = 0
            End If

            If TextBox_Ymax_T1.Text <> "" Then
                T1_y_max_abs = CDbl(TextBox_Ymax_T1.Text)
            Else
                ' With no Ymax entered, the top of the axis is fmax plus 1, and then 5% more for
                ' headroom. Example: fmax 20 gives 21 * 1.05 = 22.05.
                T1_y_max_abs = (fmax_value + 1)
                T1_y_max_abs = T1_y_max_abs + T1_y_max_abs * 0.05
            End If

            'AUTOMATIC AXIS SETTING FOR T1 PLOT
            If T1_y_min_abs > T1_y_max_abs Then
                ' Swapping keeps the axis range ordered. Example: fmax -3 gives a top of -2.1,
                ' which is below the default minimum of 0, so the axis runs from -2.1 to 0.
                temp = T1_y_max_abs
                T1_y_max_abs = T1_y_min_abs
                T1_y_min_abs = temp
            End If

            ' The channel series is emptied again right before it is refilled, so repeated
            ' branches cannot add points on top of old ones.
            Chart_T1.Series.Item("T1_CHA").Points.Clear()
            ' The axis limits are rounded to two decimals. Points near the rounded edge can
            ' therefore sit slightly outside the visible range.
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Minimum = Math.Round(T1_y_min_abs, 2)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Maximum = Math.Round(T1_y_max_abs, 2)

            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.LabelStyle.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            ' These two settings let the user place a cursor and drag a selection along the X
            ' axis.
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserSelectionEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            ' The area is shown only at this point, after its axes have been set.
            Chart_T1.ChartAreas.Item("ChartArea_T1").Visible = True

            ' dt_T1_SUMMARY receives exactly the (x, y) pairs plotted for this channel, in plot
            ' order: 15 lead-in rows, end - start + 1 range rows, and 15 tail rows.
            dt_T1_SUMMARY.Clear()

            ' Fifteen lead-in points come before the start. Rows that exist are plotted relative
            ' to the start time and baseline. For positions before row 0, a padding point at y = 0
            ' is used, spaced by the time step between the start row and the next row. Example:
            ' start 5 and a step of 0.01 give padding at -0.15 to -0.06 and real rows for i = 5
            ' down to 1.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T1.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_start_position - i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHA").Points.AddXY(x, y)
                    ' #VALX and #VALY are Chart keywords that show the hovered point's X and Y.
                    ' The same value is set on every pass.
                    Chart_T1.Series.Item("T1_CHA").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' The padding needs the row after the start to exist in order to measure the
                    ' time step.
                    x = -i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHA").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHA").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The START marker is two points at the same X, 0 because the start row's time minus
            ' itself is zero, spanning from the axis minimum to the axis maximum.
            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            ' The main range is plotted with time measured from the start and readings measured
            ' from the baseline, so the curve begins near (0, 0).
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i).Item(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T1.Series.Item("T1_CHA").Points.AddXY(x, y)
                Chart_T1.Series.Item("T1_CHA").ToolTip = "#VALX : #VALY"
                dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            ' The END marker is the same two-point form, placed at the burn time.
            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            ' Fifteen tail points come after the end. Past the last row, padding at y = 0
            ' continues from the end time, using the time step measured at the start row. Example:
            ' end time 3.2 s, step 0.01, and only three rows left after the end; the tail for i =
            ' 4 is placed at 3.24.
            For i = 1 To 15
                If f_end_position + i <= (dt_T1.Rows.Count - 1) Then
                    x = Double.Parse(dt_T1.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_end_position + i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHA").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHA").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHA").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHA").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next


            ' Setting the box to False and then True raises CheckedChanged even if it was already
            ' ticked, so any handler of that event runs against the freshly filled dt_T1_SUMMARY.
            CheckBox_T1_SUMMARY.Checked = False
            CheckBox_T1_SUMMARY.Checked = True

        End If ' IF T1 CHA = 4th AVERAGE DATA


        '*************************************
        If CheckBox_CHB_T1.Checked = True Then 'T1 CHB = 4th MAX DATA

            'AUTOMATIC START/END DETECTION ALGORITHMS FOR T1
            x_min = 1
            ' The CHB branch repeats the CHA steps on column 3, using the same detection settings,
            ' text boxes and shared variables.
            x_max = (dt_T1.Rows.Count - 1)
            ' Incremental start search on column 3. When CHA already ran in this call, the Xmin
            ' box it filled overrides whatever this search finds.
            If CheckBox_INCREMENTAL_T1.Checked = True Then
                If CDbl(TextBox_INCREMENTS_T1.Text) = 2 Then
                    ' Window of two readings, with i running from 0 to x_max - 2. Example: column
                    ' 3 readings 0.4, 0.4, 0.6 first match at i = 1.
                    For i As Integer = x_min - 1 To x_max - 2
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        If y1 < y2 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                ' The baseline comes from column 3, even when the start row was
                                ' taken from a box filled by CHA.
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                If CDbl(TextBox_INCREMENTS_T1.Text) = 3 Then
                    ' Window of three readings. The upper bound shrinks with N so the window never
                    ' reaches the last row.
                    For i As Integer = x_min - 1 To x_max - 3
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of four readings, with i running up to x_max - 4.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 4 Then
                    For i As Integer = x_min - 1 To x_max - 4
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of five readings, with i running up to x_max - 5.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 5 Then
                    For i As Integer = x_min - 1 To x_max - 5
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of six readings, with i running up to x_max - 6.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 6 Then
                    For i As Integer = x_min - 1 To x_max - 6
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of seven readings, with i running up to x_max - 7.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 7 Then
                    For i As Integer = x_min - 1 To x_max - 7
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(3))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of eight readings, with i running up to x_max - 8.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 8 Then
                    For i As Integer = x_min - 1 To x_max - 8
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(3))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(3))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of nine readings, with i running up to x_max - 9.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 9 Then
                    For i As Integer = x_min - 1 To x_max - 9
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(3))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(3))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(3))
                        y9 = CDbl(dt_T1.Rows(i + 8).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' Window of ten readings. If the table has fewer than 11 rows, there is no pass
                ' and no new start.
                If CDbl(TextBox_INCREMENTS_T1.Text) = 10 Then
                    For i As Integer = x_min - 1 To x_max - 10
                        y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                        y2 = CDbl(dt_T1.Rows(i + 1).Item(3))
                        y3 = CDbl(dt_T1.Rows(i + 2).Item(3))
                        y4 = CDbl(dt_T1.Rows(i + 3).Item(3))
                        y5 = CDbl(dt_T1.Rows(i + 4).Item(3))
                        y6 = CDbl(dt_T1.Rows(i + 5).Item(3))
                        y7 = CDbl(dt_T1.Rows(i + 6).Item(3))
                        y8 = CDbl(dt_T1.Rows(i + 7).Item(3))
                        y9 = CDbl(dt_T1.Rows(i + 8).Item(3))
                        y10 = CDbl(dt_T1.Rows(i + 9).Item(3))
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = i
                            f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If

            End If

            ' Waiver start on column 3, measured against row 0's column 3 reading. It replaces the
            ' incremental result when both boxes are ticked.
            If CheckBox_WAIVER_T1.Checked = True Then
                waiver = Double.Parse(TextBox_WAIVER_T1.Text)
                For i As Integer = x_min - 1 To x_max
                    y1 = CDbl(dt_T1.Rows(i + 0).Item(3))
                    If y1 - dt_T1.Rows(0).Item(3) >= waiver Then
                        f_start_position = i
                        f_start_time = Double.Parse(dt_T1.Rows(i).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T1.Rows(i - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T1.Rows(i).Item(3))
                        End If
                        Exit For
                    End If
                Next
            End If

            ' The manual or carried-over start row overrides detection. The baseline is read from
            ' column 3.
            If TextBox_Xmin_T1.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T1.Text))
                f_start_time = Double.Parse(dt_T1.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position).Item(3))
                End If
            End If

            ' The incremental end is the first row, past steady_state seconds, whose column 3
            ' reading is back at or below the baseline.
            If CheckBox_INCREMENTAL_T1.Checked = True Then 'END VALUE AUTOMATIC DETECTION
                steady_state = Double.Parse(TextBox_STEADY_STATE_T1.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T1.Rows(i).Item(3))
                    f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If

            ' The waiver end is the first row, past steady_state seconds, whose column 3 rise
            ' above the baseline is no more than the waiver.
            If CheckBox_WAIVER_T1.Checked = True Then 'END VALUE AUTOMATIC DETECTION
                waiver = Double.Parse(TextBox_WAIVER_T1.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T1.Text)
                For i As Integer = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value
                    f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = i
                        f_end_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If

            ' A filled Xmax box sets the end row. Its time is measured from this branch's start
            ' time.
            If TextBox_Xmax_T1.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T1.Text))
                f_end_time = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' The same check as for CHA: an end at or before the start ends the Sub, and CHC and
            ' CHT are not drawn.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If

            'COMPUTE MOTOR CHARACTERISTICS FOR T1
            fmax_value = -1000000000
            ' Peak of the baseline-relative column 3 readings, with the earliest row winning ties.
            For i As Integer = f_start_position To f_end_position
                If Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                End If
            Next

            ' Mean over the inclusive row count. Example: rows 20 to 29 are ten rows.
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value)
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ito = 0
            ' Trapezoidal impulse over column 3, using the actual time step between each pair of
            ' rows.
            For i As Integer = f_start_position To f_end_position - 1
                ito = ito + ((Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value) + (Double.Parse(dt_T1.Rows(i + 1).Item(3)) - f_start_value)) / 2 * (Double.Parse(dt_T1.Rows(i + 1).Item(1)) - Double.Parse(dt_T1.Rows(i).Item(1)))
            Next

            ' As in CHA, the mass is typed in or taken from the column 3 drop between the baseline
            ' row and a row after the end.
            If TextBox_MGR_T1.Text <> "" Then 'ROCKET MASS. GR USED FOR SPECIFIC IMPULSE AND NMT
                mgr = CDbl(TextBox_MGR_T1.Text)
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T1.Rows(f_start_position).Item(3))
                End If

                ' The last existing row among end to end+5 and end+10 wins, because each matching
                ' If overwrites mgr_end.
                If f_end_position + 0 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 0).Item(3))
                End If
                If f_end_position + 1 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 1).Item(3))
                End If
                If f_end_position + 2 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 2).Item(3))
                End If
                If f_end_position + 3 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 3).Item(3))
                End If
                If f_end_position + 4 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 4).Item(3))
                End If
                If f_end_position + 5 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 5).Item(3))
                End If
                If f_end_position + 10 <= (dt_T1.Rows.Count - 1) Then
                    mgr_end = Double.Parse(dt_T1.Rows(f_end_position + 10).Item(3))
                End If
                ' The same conversion as in CHA: a drop of 0.98 gives about 99.93, shown as 100.
                mgr = ((mgr_start) - (mgr_end)) / 0.00980665
            End If

            ' Isp is computed from the unrounded values. An mgr of 0 gives Infinity or NaN.
            isp = ito / (mgr * 0.00980665002864)
            ' The same inclusive doubling ladder as in CHA. An ito outside (0, 40960] keeps the
            ' previous class and level text, which may be CHA's from this call.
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
            If 2.5 < ito And ito <= 5 Then
                motor_class = "B"
                motor_level = "Low Power"
            End If
            If 5 < ito And ito <= 10 Then
                motor_class = "C"
                motor_level = "Low Power"
            End If
            If 10 < ito And ito <= 20 Then
                motor_class = "D"
                motor_level = "Low Power"
            End If
            If 20 < ito And ito <= 40 Then
                motor_class = "E"
                motor_level = "Mid Power"
            End If
            If 40 < ito And ito <= 80 Then
                motor_class = "F"
                motor_level = "Mid Power"
            End If
            If 80 < ito And ito <= 160 Then
                motor_class = "G"
                motor_level = "Mid Power"
            End If
            If 160 < ito And ito <= 320 Then
                motor_class = "H"
                motor_level = "Level 1"
            End If
            If 320 < ito And ito <= 640 Then
                motor_class = "I"
                motor_level = "Level 1"
            End If
            If 640 < ito And ito <= 1280 Then
                motor_class = "J"
                motor_level = "Level 2"
            End If
            If 1280 < ito And ito <= 2560 Then
                motor_class = "K"
                motor_level = "Level 2"
            End If
            If 2560 < ito And ito <= 5120 Then
                motor_class = "L"
                motor_level = "Level 2"
            End If
            If 5120 < ito And ito <= 10240 Then
                motor_class = "M"
                motor_level = "Level 3"
            End If
            If 10240 < ito And ito <= 20480 Then
                motor_class = "N"
                motor_level = "Level 3"
            End If
            If 20480 < ito And ito <= 40960 Then
                motor_class = "O"
                motor_level = "Level 3"
            End If

            ' CHB's range is written back into the boxes, so the CHC and CHT branches that follow
            ' use it.
            TextBox_Xmin_T1.Text = f_start_position.ToString
            TextBox_Xmax_T1.Text = f_end_position.ToString

            ' Values are rounded for display only, after all calculations have been done.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)

            Label_Fmax_T1.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T1.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T1.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T1.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T1.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T1.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T1.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T1.Text = "CLASS " + motor_class

            Label_M_LEVEL_T1.Text = motor_level

            Label_Fmax_T1.Visible = True
            Label_TFmax_T1.Visible = True
            Label_Favg_T1.Visible = True
            Label_Tburn_T1.Visible = True
            Label_Isp_T1.Visible = True
            Label_Ito_T1.Visible = True
            Label_Mgr_T1.Visible = True
            Label_CLASS_T1.Visible = True
            Label_M_LEVEL_T1.Visible = True

            Label_Fmax_T1_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N" ' SUMMARY
            Label_Favg_T1_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T1_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T1_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T1_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T1_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"

            Label_Fmax_T1_SUMMARY.Visible = True
            Label_Favg_T1_SUMMARY.Visible = True
            Label_Ito_T1_SUMMARY.Visible = True
            Label_Isp_T1_SUMMARY.Visible = True
            Label_Tburn_T1_SUMMARY.Visible = True
            Label_Mgr_T1_SUMMARY.Visible = True

            'AUTOMATIC MINIMUM AND MAXIMUM Y-AXIS RANGE SET FOR T1
            If TextBox_Ymin_T1.Text <> "" Then
                ' An empty Ymin resets the axis minimum to 0 for this channel.
                T1_y_min_abs = CDbl(TextBox_Ymin_T1.Text)
            Else
                T1_y_min_abs = 0
            End If

            If TextBox_Ymax_T1.Text <> "" Then
                T1_y_max_abs = CDbl(TextBox_Ymax_T1.Text)
            Else
                ' Headroom rule: fmax 12 gives 13 * 1.05 = 13.65.
                T1_y_max_abs = (fmax_value + 1)
                T1_y_max_abs = T1_y_max_abs + T1_y_max_abs * 0.05
            End If

            'AUTOMATIC AXIS SETTING FOR T1 PLOT
            If T1_y_min_abs > T1_y_max_abs Then
                temp = T1_y_max_abs
                T1_y_max_abs = T1_y_min_abs
                T1_y_min_abs = temp
            End If

            ' Emptying CHB's series here discards nothing from CHA, because each channel has its
            ' own series.
            Chart_T1.Series.Item("T1_CHB").Points.Clear()
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Minimum = Math.Round(T1_y_min_abs, 2)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Maximum = Math.Round(T1_y_max_abs, 2)

            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.LabelStyle.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserSelectionEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T1.ChartAreas.Item("ChartArea_T1").Visible = True

            ' Emptying the summary table discards CHA's rows, so when both channels are ticked the
            ' table ends with CHB's points only.
            dt_T1_SUMMARY.Clear()

            ' Same lead-in as CHA. Positions before row 0 are padded at y = 0, using the step
            ' between the start row and the next row.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T1.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_start_position - i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHB").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHB").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHB").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHB").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' A second START marker pair is added. Because CHB usually reuses CHA's rows, it
            ' normally lands on the same X.
            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            ' The range is plotted relative to the start time and the column 3 baseline.
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i).Item(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T1.Series.Item("T1_CHB").Points.AddXY(x, y)
                Chart_T1.Series.Item("T1_CHB").ToolTip = "#VALX : #VALY"
                dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            ' A second END marker pair is added at CHB's burn time.
            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            ' Tail points. Beyond the table, padding at y = 0 is spaced by the start-row time
            ' step.
            For i = 1 To 15
                If f_end_position + i <= (dt_T1.Rows.Count - 1) Then
                    x = Double.Parse(dt_T1.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_end_position + i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHB").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHB").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHB").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHB").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The toggle raises CheckedChanged even if the box was already ticked.
            CheckBox_T1_SUMMARY.Checked = False
            CheckBox_T1_SUMMARY.Checked = True

        End If ' IF T1 CHB = 4th MAX DATA

        '*************************************

        If CheckBox_CHC_T1.Checked = True Then 'T1 CHC = 4th MIN DATA

            'AUTOMATIC START/END DETECTION ALGORITHMS FOR T1
            x_min = 1
            ' CHC has no automatic detection. Its range comes only from the Xmin/Xmax boxes or
            ' from values left in the position variables, for example by CHA or CHB earlier in
            ' this call.
            x_max = (dt_T1.Rows.Count - 1)
            ' f_start_value is computed from column 4, but nothing in this branch subtracts it.
            ' CHC figures and points are raw readings.
            If TextBox_Xmin_T1.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T1.Text))
                f_start_time = Double.Parse(dt_T1.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position).Item(4))
                End If
            End If

            ' Without an Xmax entry, the end row and end time are whatever an earlier step left
            ' behind.
            If TextBox_Xmax_T1.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T1.Text))
                f_end_time = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' The same range check. Failing it ends the Sub before CHT runs.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If

            'COMPUTE MOTOR CHARACTERISTICS FOR CHC
            fmax_value = -1000000000
            ' The maximum of the raw column 4 readings over the inclusive range. Its time is still
            ' measured from the start row.
            For i As Integer = f_start_position To f_end_position
                If Double.Parse(dt_T1.Rows(i).Item(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T1.Rows(i).Item(4))
                    fmax_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                End If
            Next

            ' The mean of the raw column 4 readings. Example: readings 2, 4, 6 give 4.
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T1.Rows(i).Item(4)))
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ' Only these three values are produced for CHC. The Ito, Isp, Mgr, burn time and class
            ' labels are not updated here.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The force labels are reused with CHC names and no unit.
            Label_Fmax_T1.Text = "CHCmax=" + fmax_value.ToString
            Label_TFmax_T1.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Favg_T1.Text = "CHCavg=" + favg.ToString

            Label_Fmax_T1.Visible = True
            Label_TFmax_T1.Visible = True
            Label_Favg_T1.Visible = True

            ' The summary reuses the Ito and Tburn label slots for the peak time and the average.
            ' The Favg, Isp and Mgr summary labels stay hidden, as they were at the top.
            Label_Fmax_T1_SUMMARY.Text = "CHCmax=" + fmax_value.ToString
            Label_Ito_T1_SUMMARY.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T1_SUMMARY.Text = "CHCavg=" + favg.ToString

            Label_Fmax_T1_SUMMARY.Visible = True
            Label_Ito_T1_SUMMARY.Visible = True
            Label_Tburn_T1_SUMMARY.Visible = True

            'AUTOMATIC MINIMUM AND MAXIMUM Y-AXIS RANGE SET FOR T1
            If TextBox_Ymin_T1.Text <> "" Then
                ' An empty Ymin leaves T1_y_min_abs as it was. AxisY.Minimum is not assigned in
                ' this branch, so the axis keeps its earlier minimum.
                T1_y_min_abs = CDbl(TextBox_Ymin_T1.Text)
            Else
            End If

            If TextBox_Ymax_T1.Text <> "" Then
                T1_y_max_abs = CDbl(TextBox_Ymax_T1.Text)
            Else
                ' Headroom rule on the raw peak: a peak of 30 gives 31 * 1.05 = 32.55.
                T1_y_max_abs = (fmax_value + 1)
                T1_y_max_abs = T1_y_max_abs + T1_y_max_abs * 0.05
            End If

            'AUTOMATIC AXIS SETTING FOR CHC PLOT
            If T1_y_min_abs > T1_y_max_abs Then
                temp = T1_y_max_abs
                T1_y_max_abs = T1_y_min_abs
                T1_y_min_abs = temp
            End If

            Chart_T1.Series.Item("T1_CHC").Points.Clear()
            ' Only the maximum is set. The minimum shown is whatever the axis already had.
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Maximum = Math.Round(T1_y_max_abs, 2)

            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.LabelStyle.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserSelectionEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T1.ChartAreas.Item("ChartArea_T1").Visible = True

            ' The summary table now holds CHC's points, replacing those of any earlier channel in
            ' this call.
            dt_T1_SUMMARY.Clear()

            ' Lead-in points use raw readings. Positions before row 0 are filled with the start
            ' row's own reading, not 0, so the padding stays level with the raw curve.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T1.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_start_position - i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHC").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHC").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    ' The padding's height is the start row's reading.
                    y = Double.Parse(dt_T1.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHC").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHC").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The START marker spans T1_y_min_abs to T1_y_max_abs, which may differ from the axis
            ' minimum actually shown when Ymin is empty.
            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            ' The range is plotted with raw column 4 values against time from the start.
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i).Item(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T1.Series.Item("T1_CHC").Points.AddXY(x, y)
                Chart_T1.Series.Item("T1_CHC").ToolTip = "#VALX : #VALY"
                dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            ' The END marker is placed at the end row's time relative to the start.
            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            ' Tail points. Positions past the last row repeat the end row's reading, spaced by the
            ' start-row time step.
            For i = 1 To 15
                If f_end_position + i <= (dt_T1.Rows.Count - 1) Then
                    x = Double.Parse(dt_T1.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_end_position + i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHC").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHC").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    ' The padding's height is the end row's reading.
                    y = Double.Parse(dt_T1.Rows(f_end_position + 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHC").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHC").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The toggle raises CheckedChanged even if the box was already ticked.
            CheckBox_T1_SUMMARY.Checked = False
            CheckBox_T1_SUMMARY.Checked = True

            ' Copies the minimum actually shown on the axis back into T1_y_min_abs. A later branch
            ' or run that leaves Ymin empty then starts from that shown value.
            T1_y_min_abs = Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Minimum

        End If '  IF T1 CHC = 4th MIN DATA

        '*************************************

        If CheckBox_CHT_T1.Checked = True Then 'T1 CHT = TEMPERATURE

            'AUTOMATIC START/END DETECTION ALGORITHMS FOR T1
            x_min = 1
            ' CHT works like CHC but on column 5, again with no automatic detection and no
            ' baseline subtraction.
            x_max = (dt_T1.Rows.Count - 1)

            ' A start row from the box, or left over from an earlier branch. f_start_value is read
            ' from column 5 but not used below.
            If TextBox_Xmin_T1.Text <> "" Then
                f_start_position = CInt(Double.Parse(TextBox_Xmin_T1.Text))
                f_start_time = Double.Parse(dt_T1.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T1.Rows(f_start_position).Item(5))
                End If
            End If

            ' A manual end row. Without it, the end comes from an earlier branch or earlier state.
            If TextBox_Xmax_T1.Text <> "" Then
                f_end_position = CInt(Double.Parse(TextBox_Xmax_T1.Text))
                f_end_time = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            End If

            ' The same range check. Since CHT is the last branch, failing it only skips CHT.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then Exit Sub
            End If

            'COMPUTE TEMPERATURE CHARACTERISTICS FOR CHT
            fmax_value = -1000000000
            ' The maximum of the raw column 5 readings, with the earliest row winning ties.
            For i As Integer = f_start_position To f_end_position
                If Double.Parse(dt_T1.Rows(i).Item(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T1.Rows(i).Item(5))
                    fmax_time = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                End If
            Next

            ' The mean of the raw column 5 readings over end - start + 1 rows.
            favg = 0
            For i As Integer = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T1.Rows(i).Item(5)))
            Next
            favg = favg / (f_end_position - f_start_position + 1)

            ' Rounding to two decimals is for the labels only.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)

            ' The force labels are reused with temperature names and the unit C.
            Label_Fmax_T1.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_TFmax_T1.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Favg_T1.Text = "Tavg=" + favg.ToString + " C"

            Label_Fmax_T1.Visible = True
            Label_TFmax_T1.Visible = True
            Label_Favg_T1.Visible = True

            ' As in CHC, the Ito and Tburn summary slots carry the peak time and the average.
            Label_Fmax_T1_SUMMARY.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_Ito_T1_SUMMARY.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T1_SUMMARY.Text = "Tavg=" + favg.ToString + " C"

            Label_Fmax_T1_SUMMARY.Visible = True
            Label_Ito_T1_SUMMARY.Visible = True
            Label_Tburn_T1_SUMMARY.Visible = True

            'AUTOMATIC MINIMUM AND MAXIMUM Y-AXIS RANGE SET FOR T1
            If TextBox_Ymin_T1.Text <> "" Then
                ' An empty Ymin keeps the current T1_y_min_abs, which may be the value copied back
                ' from the axis by CHC.
                T1_y_min_abs = CDbl(TextBox_Ymin_T1.Text)
            Else
            End If

            If TextBox_Ymax_T1.Text <> "" Then
                T1_y_max_abs = CDbl(TextBox_Ymax_T1.Text)
            Else
                ' Headroom rule: a peak of 80 gives 81 * 1.05 = 85.05.
                T1_y_max_abs = (fmax_value + 1)
                T1_y_max_abs = T1_y_max_abs + T1_y_max_abs * 0.05
            End If

            'AUTOMATIC AXIS SETTING FOR CHT PLOT
            If T1_y_min_abs > T1_y_max_abs Then
                temp = T1_y_max_abs
                T1_y_max_abs = T1_y_min_abs
                T1_y_min_abs = temp
            End If

            Chart_T1.Series.Item("T1_CHT").Points.Clear()
            ' Only the maximum is assigned. The axis minimum stays as it was.
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Maximum = Math.Round(T1_y_max_abs, 2)

            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MajorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.MinorGrid.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.LabelStyle.Enabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").CursorX.IsUserSelectionEnabled = True
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T1.ChartAreas.Item("ChartArea_T1").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

            Chart_T1.ChartAreas.Item("ChartArea_T1").Visible = True

            ' The summary table ends with CHT's points whenever this branch runs.
            dt_T1_SUMMARY.Clear()

            ' Lead-in points use raw readings. Positions before row 0 repeat the start row's
            ' reading at X positions spaced by the start-row step.
            For i = 15 To 1 Step -1
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T1.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_start_position - i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHT").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHT").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T1.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHT").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHT").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The START marker pair spans the stored minimum to the computed maximum.
            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_start_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("START").Points.AddXY(x, y)

            ' The range is plotted with raw column 5 values.
            For i As Integer = f_start_position To f_end_position
                x = Double.Parse(dt_T1.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i).Item(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T1.Series.Item("T1_CHT").Points.AddXY(x, y)
                Chart_T1.Series.Item("T1_CHT").ToolTip = "#VALX : #VALY"
                dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
            Next

            ' The END marker is placed at the end row's time relative to the start.
            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time
            y = T1_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T1.Series.Item("END").Points.AddXY(x, y)

            ' Tail points. Positions past the last row repeat the end row's reading.
            For i = 1 To 15
                If f_end_position + i <= (dt_T1.Rows.Count - 1) Then
                    x = Double.Parse(dt_T1.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T1.Rows(f_end_position + i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHT").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHT").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T1.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T1.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T1.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T1.Rows(f_end_position + 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T1.Series.Item("T1_CHT").Points.AddXY(x, y)
                    Chart_T1.Series.Item("T1_CHT").ToolTip = "#VALX : #VALY"
                    dt_T1_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next

            ' The toggle raises CheckedChanged even if the box was already ticked.
            CheckBox_T1_SUMMARY.Checked = False
            CheckBox_T1_SUMMARY.Checked = True

            ' Stores the minimum shown on the axis, as CHC does, so the next run's empty-Ymin case
            ' starts from what is currently displayed.
            T1_y_min_abs = Chart_T1.ChartAreas.Item("ChartArea_T1").AxisY.Minimum

        End If '  IF T1 CHT = TEMPERATURE

    End Sub

End Class
