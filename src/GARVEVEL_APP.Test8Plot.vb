' For each ticked channel, locates the start and end rows of an event in dt_T8, computes figures
' for the labels, and plots that range plus 15 samples either side on Chart_T8, copying the
' plotted points into dt_T8_SUMMARY. Channels A and B (columns 2 and 3) detect the range from a
' rising run or a threshold, subtract a baseline, and derive peak, mean, trapezoidal impulse, a
' mass, Isp and a class letter. Channels C and T (columns 4 and 5) take the range only from
' Xmin/Xmax and report raw maximum and mean. Channels run in order A, B, C, T and share form
' fields; A and B write positions into Xmin/Xmax, which later channels and calls read as
' overrides.
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    Sub PlotOffLine_T8()
        ' The chart area is hidden while its series are emptied and rebuilt, and is made visible
        ' again only after a channel has set its axis limits. If no channel box is ticked, or the
        ' first ticked channel leaves through the range check, the area stays hidden. The numeric
        ' 0 and 1 used for Visible and Enabled throughout are converted to False and True by the
        ' language's implicit conversion.
        Chart_T8.ChartAreas("ChartArea_T8").Visible = 0
        HideLabels_T8()
        ' All four channel series are emptied at entry, so a channel that is unticked on this call
        ' disappears from the chart instead of keeping its trace from an earlier call.
        Chart_T8.Series("T8_CHA").Points.Clear()
        Chart_T8.Series("T8_CHB").Points.Clear()
        Chart_T8.Series("T8_CHC").Points.Clear()
        Chart_T8.Series("T8_CHT").Points.Clear()
        ' The summary chart series is only cleared in this routine; no points are added to it
        ' here. Refilling it is left to whatever reacts to the CheckBox_T8_SUMMARY toggle at the
        ' end of each channel.
        Chart_SUMMARY.Series("T8_SUMMARY").Points.Clear()
        ' The summary labels start hidden, and each channel that completes shows only the ones it
        ' fills. When only C or T runs, the Favg, Isp and Mgr summary labels therefore stay
        ' hidden.
        Label_Fmax_T8_SUMMARY.Visible = 0
        Label_Favg_T8_SUMMARY.Visible = 0
        Label_Ito_T8_SUMMARY.Visible = 0
        Label_Isp_T8_SUMMARY.Visible = 0
        Label_Tburn_T8_SUMMARY.Visible = 0
        Label_Mgr_T8_SUMMARY.Visible = 0
        ' START and END are cleared once for the whole call, and every channel that completes
        ' appends its own two-point marker. With several channels ticked, these series therefore
        ' hold one pair of points per channel.
        Chart_T8.Series("START").Points.Clear()
        Chart_T8.Series("END").Points.Clear()
        '' ************** CHANNEL A ******************
        If CheckBox_CHA_T8.Checked = True Then
            ' With x_min = 1, every scan begins at row index 0 (x_min - 1). x_max is the last row
            ' index, so a table of 500 rows gives x_max = 499.
            x_min = 1
            ' x_max also caps the end-of-burn searches at x_max - 1, so the final row of the table
            ' can only become the end through the Xmax box.
            x_max = dt_T8.Rows.Count - 1
            '' PROCEDURE FOR TURNING ON THE MOTOR
            If CheckBox_INCREMENTAL_T8.Checked = True Then
                '' FOR 2 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 2 Then
                    ' Of the blocks that follow, only the one matching the number typed in
                    ' TextBox_INCREMENTS_T8 (2 to 10) runs. Any other value runs none of them, and
                    ' the start fields keep their previous values. With 2, the first row n whose
                    ' next sample is strictly larger becomes the start. The bound x_max - 2 means
                    ' row n + 1 reaches at most x_max - 1.
                    For n = x_min - 1 To x_max - 2
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        If y1 < y2 Then
                            f_start_position = n
                            ' f_start_time is the raw time of the start row. Every time later in
                            ' this channel is measured from it, so the start row itself always
                            ' plots at x = 0.
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                ' The baseline is the sample just before the rise, and all channel
                                ' A values are reduced by it from here on. For example, samples
                                ' 0.2, 0.2, 0.5, 0.9 with 2 increments fail at n = 0 (0.2 < 0.2 is
                                ' false) and match at n = 1 (0.2 < 0.5), which gives a baseline of
                                ' 0.2 taken from row 0.
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                ' Row 0 has no earlier sample, so the start row's own value serves
                                ' as the baseline.
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            ' Leaving the loop keeps the first qualifying row; any later rising
                            ' run is ignored.
                            Exit For
                        End If
                    Next
                End If
                '' FOR 3 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 3 Then
                    ' Here three consecutive samples must rise strictly. For example, 1, 2, 2, 3,
                    ' 4 fails at n = 0 and n = 1 because 2 < 2 is false, and matches at n = 2 (2 <
                    ' 3 < 4). The bound x_max - 3 keeps row n + 2 inside the table.
                    For n = x_min - 1 To x_max - 3
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 4 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 4 Then
                    ' Four strictly rising samples are required. A higher count rejects short
                    ' rises that a lower count would accept; a rise lasting only two or three
                    ' samples no longer matches.
                    For n = x_min - 1 To x_max - 4
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 5 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 5 Then
                    ' Five rising samples; the loop stops at x_max - 5, so y5 reads row x_max - 1
                    ' at most.
                    For n = x_min - 1 To x_max - 5
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 6 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 6 Then
                    ' Six rising samples; the bound x_max - 6 keeps row n + 5 in range.
                    For n = x_min - 1 To x_max - 6
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        y6 = dt_T8.Rows(n + 5).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 7 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 7 Then
                    ' Seven rising samples; the bound x_max - 7 keeps row n + 6 in range.
                    For n = x_min - 1 To x_max - 7
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        y6 = dt_T8.Rows(n + 5).Item(2)
                        y7 = dt_T8.Rows(n + 6).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 8 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 8 Then
                    ' Eight rising samples; the bound x_max - 8 keeps row n + 7 in range.
                    For n = x_min - 1 To x_max - 8
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        y6 = dt_T8.Rows(n + 5).Item(2)
                        y7 = dt_T8.Rows(n + 6).Item(2)
                        y8 = dt_T8.Rows(n + 7).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 9 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 9 Then
                    ' Nine rising samples; the bound x_max - 9 keeps row n + 8 in range.
                    For n = x_min - 1 To x_max - 9
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        y6 = dt_T8.Rows(n + 5).Item(2)
                        y7 = dt_T8.Rows(n + 6).Item(2)
                        y8 = dt_T8.Rows(n + 7).Item(2)
                        y9 = dt_T8.Rows(n + 8).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 10 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 10 Then
                    ' Ten rising samples, the largest run handled. A value above 10 in the box
                    ' selects no block, and neither does text that is not a whole number from 2 to
                    ' 10.
                    For n = x_min - 1 To x_max - 10
                        y1 = dt_T8.Rows(n + 0).Item(2)
                        y2 = dt_T8.Rows(n + 1).Item(2)
                        y3 = dt_T8.Rows(n + 2).Item(2)
                        y4 = dt_T8.Rows(n + 3).Item(2)
                        y5 = dt_T8.Rows(n + 4).Item(2)
                        y6 = dt_T8.Rows(n + 5).Item(2)
                        y7 = dt_T8.Rows(n + 6).Item(2)
                        y8 = dt_T8.Rows(n + 7).Item(2)
                        y9 = dt_T8.Rows(n + 8).Item(2)
                        y10 = dt_T8.Rows(n + 9).Item(2)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
            '' PROCEDURE FOR DETECTING F_start_position USING THE WAIVER
            If CheckBox_WAIVER_T8.Checked = True Then
                ' Threshold start: the first row whose value exceeds row 0's value by at least the
                ' waiver. For example, row 0 = 0.3 with a waiver of 1.0 picks the first row
                ' reading 1.3 or more. This block runs after the rising-run search, so when both
                ' boxes are ticked and a row qualifies, this result replaces that one.
                waiver = Double.Parse(TextBox_WAIVER_T8.Text)
                ' The loop runs to x_max itself, which stays in range because only row n is read.
                For n = x_min - 1 To x_max
                    y1 = dt_T8.Rows(n + 0).Item(2)
                    ' The comparison is made against the raw first row of the table, not against a
                    ' baseline. An offset in row 0 therefore shifts the row at which the threshold
                    ' counts as crossed.
                    If y1 - dt_T8.Rows(0).Item(2) >= waiver Then
                        f_start_position = n
                        f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(2))
                        Else
                            f_start_value = Double.Parse(dt_T8.Rows(n).Item(2))
                        End If
                        Exit For
                    End If
                Next
            End If
            '' DETECTING F_start_position MANUALY VIA INPUT TEXTBOXES
            If TextBox_Xmin_T8.Text <> "" Then
                ' A non-empty Xmin box overrides both searches, and its parsed text is used
                ' directly as a row index. Channels A and B write their positions back into this
                ' box, so later channels and later calls take this branch until the box is
                ' emptied.
                f_start_position = Double.Parse(TextBox_Xmin_T8.Text)
                ' Time and baseline follow the same rule as the automatic searches: time from the
                ' start row, and baseline from the row before it, or from the row itself at index
                ' 0.
                f_start_time = Double.Parse(dt_T8.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(2))
                Else
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position).Item(2))
                End If
            End If
            '' FINDING THE END OF BURN FROM THE MOTOR DATA
            If CheckBox_INCREMENTAL_T8.Checked = True Then
                ' The end is where the burn returns to baseline: scanning from the start row, it
                ' is the first row whose raw value is at or below the baseline and whose time is
                ' more than steady_state after the start. The time condition stops the start row,
                ' or an early dip, from ending the burn at once. For example, with steady_state
                ' 0.5 and a start at t = 2.0, a low row at 2.3 is skipped and one at 2.6 is taken.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T8.Text)
                For n = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T8.Rows(n).Item(2))
                    ' f_end_time is updated on every pass. If no row qualifies, it ends holding
                    ' the elapsed time of row x_max - 1, while f_end_position keeps its earlier
                    ' value.
                    f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                    '  END OF THE BURN
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = n
                        ' This assigns the same elapsed time already computed for this row.
                        f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            '' FINDING THE END OF BURN FROM THE WAIVER
            If CheckBox_WAIVER_T8.Checked = True Then
                ' Threshold end: the first row past steady_state whose baseline-subtracted value
                ' has fallen to the waiver or below. For example, with a baseline of 0.2 and a
                ' waiver of 1.0, a reading of 1.1 qualifies because 1.1 - 0.2 = 0.9. This search
                ' runs after the return-to-baseline search, so it decides the end whenever both
                ' boxes are ticked and it finds a row.
                waiver = Double.Parse(TextBox_WAIVER_T8.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T8.Text)
                ' The scan starts at the start row itself. For a threshold start, that row already
                ' meets the waiver, but it is excluded by the steady_state time condition as long
                ' as steady_state is not negative.
                For n = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value
                    f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = n
                        f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            '' END OF BURN THE USER DECIDES 'F_end_position
            If TextBox_Xmax_T8.Text <> "" Then
                ' A typed end overrides both searches, and the elapsed time is still measured from
                ' the chosen start row.
                f_end_position = Double.Parse(TextBox_Xmax_T8.Text)
                f_end_time = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            End If
            ' The start must lie strictly before the end. Equal or reversed indices, including
            ' values left over when no row qualified, show the message and leave the whole
            ' routine, so later channels are skipped as well. The box has only an OK button, so
            ' closing it returns Ok.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            '' FINDING THE Fmax
            fmax_value = -1000000000
            ' The peak of the baseline-subtracted column is taken over the inclusive range. The
            ' starting value of -1000000000 lets even negative readings register, and the strict >
            ' keeps the earliest of several equal peaks. fmax_time is measured from the start row.
            For n = f_start_position To f_end_position
                If Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value
                    fmax_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                End If
            Next
            '' FINDING THE Favg
            favg = 0
            ' The mean includes both endpoints; for example, start 10 and end 19 average 10
            ' samples. The divisor is always at least 2, because the check above requires end >
            ' start.
            For n = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value)
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            '' FINDING THE Ito
            ito = 0
            ' Impulse is a trapezoidal integral of the baseline-subtracted values over time: each
            ' step adds the mean of its two samples times that step's own time difference, so
            ' uneven sampling is handled. For example, values 0, 2, 4 at 0.1 s steps give
            ' (0+2)/2*0.1 + (2+4)/2*0.1 = 0.4. The loop stops at end - 1 because it reads row n +
            ' 1.
            For n = f_start_position To f_end_position - 1
                ito = ito + (Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value + Double.Parse(dt_T8.Rows(n + 1).Item(2)) - f_start_value) / 2 * (Double.Parse(dt_T8.Rows(n + 1).Item(1)) - Double.Parse(dt_T8.Rows(n).Item(1)))
            Next
            ' A typed mass takes priority, and its text is assigned straight to mgr. Otherwise the
            ' mass comes from how far the same column drops between the baseline row and a row
            ' after the end.
            If TextBox_MGR_T8.Text <> "" Then
                mgr = TextBox_MGR_T8.Text
            Else
                '' CALCULATING THE MGR FROM THE LOADCELL OUTPUT
                If f_start_position >= 1 Then
                    ' mgr_start is read from the same row as f_start_value (start - 1, or the
                    ' start row at index 0), so here the two are equal.
                    mgr_start = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(2))
                Else
                    mgr_start = Double.Parse(dt_T8.Rows(f_start_position).Item(2))
                End If
                '' DETECTING THE END OF THE MOTOR BURN
                If f_end_position + 0 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 0).Item(2))
                End If
                If f_end_position + 1 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 1).Item(2))
                End If

                If f_end_position + 2 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 2).Item(2))
                End If
                If f_end_position + 3 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 3).Item(2))
                End If
                If f_end_position + 4 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 4).Item(2))
                End If
                If f_end_position + 5 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 5).Item(2))
                End If
                If f_end_position + 10 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 10).Item(2))
                End If
                ' The drop is divided by 0.00980665. For example, mgr_start 5.0 and mgr_end 4.5
                ' give 0.5 / 0.00980665 ≈ 50.99, which is displayed as 51 after rounding.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If
            '' CALCULATING  Isp
            isp = ito / (mgr * 0.00980665002864)
            ' The Isp line divides impulse by mgr times almost the same constant, so with a
            ' derived mass the denominator comes back to roughly the raw drop: ito 40 with the
            ' 50.99 example gives about 40 / 0.5 = 80. Each class band doubles the last and is
            ' open below and closed above, so ito 5.0 is B and 5.01 is C. The bands test the
            ' unrounded ito. An ito of 0 or less, or above 40960, matches no band, and motor_class
            ' and motor_level keep their previous values.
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
            ' Every band's lower limit equals the previous band's upper limit, so an ito can fall
            ' into only one band, and the order of these blocks does not change the result.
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
            ' Writing the detected rows into the Xmin/Xmax boxes shows them to the user. It also
            ' turns them into manual overrides for channel B in this same call and for every later
            ' call, until the boxes are emptied.
            TextBox_Xmin_T8.Text = f_start_position.ToString
            TextBox_Xmax_T8.Text = f_end_position.ToString
            ' Rounding happens only after every figure and the class have been computed. Isp, for
            ' instance, comes from the unrounded ito and mgr, so the displayed values may not
            ' reproduce one another exactly.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' Tburn is the elapsed time from the start row to the end row, f_end_time, rounded to
            ' two places.
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)
            ' The main labels get the baseline-subtracted results; the Tfmax, CLASS and level
            ' labels appear only here, not on the summary labels.
            Label_Fmax_T8.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T8.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T8.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T8.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T8.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T8.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T8.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T8.Text = "CLASS " + motor_class
            Label_M_LEVEL_T8.Text = motor_level
            Label_Fmax_T8.Visible = 1
            Label_TFmax_T8.Visible = 1
            Label_Favg_T8.Visible = 1
            Label_Tburn_T8.Visible = 1
            Label_Isp_T8.Visible = 1
            Label_Ito_T8.Visible = 1
            Label_Mgr_T8.Visible = 1
            Label_CLASS_T8.Visible = 1
            Label_M_LEVEL_T8.Visible = 1
            '' SUMMARY RESULTS
            Label_Fmax_T8_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            ' The summary labels repeat the same rounded figures, except for the time of the peak,
            ' the class and the level.
            Label_Favg_T8_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T8_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T8_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T8_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T8_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"
            Label_Fmax_T8_SUMMARY.Visible = 1
            Label_Favg_T8_SUMMARY.Visible = 1
            Label_Ito_T8_SUMMARY.Visible = 1
            Label_Isp_T8_SUMMARY.Visible = 1
            Label_Tburn_T8_SUMMARY.Visible = 1
            Label_Mgr_T8_SUMMARY.Visible = 1
            ' Y range: typed limits take priority. Otherwise the minimum is 0 and the maximum is
            ' (Fmax + 1) plus 5%, so an Fmax of 20 gives 21 * 1.05 = 22.05. The typed text is
            ' assigned straight to the numeric field.
            If TextBox_Ymin_T8.Text <> "" Then
                T8_y_min_abs = TextBox_Ymin_T8.Text
            Else
                T8_y_min_abs = 0
            End If
            If TextBox_Ymax_T8.Text <> "" Then
                T8_y_max_abs = TextBox_Ymax_T8.Text
            Else
                T8_y_max_abs = fmax_value + 1
                T8_y_max_abs = T8_y_max_abs + (T8_y_max_abs * 0.05)
            End If
            ' The swap keeps the minimum below the maximum when the typed limits are reversed, or
            ' when Fmax is so negative that the default maximum drops below 0. For example, Fmax
            ' -3 gives -2.1, and the swap produces a range from -2.1 to 0.
            If T8_y_min_abs > T8_y_max_abs Then
                temp = T8_y_max_abs
                T8_y_max_abs = T8_y_min_abs
                T8_y_min_abs = temp
            End If
            Chart_T8.Series("T8_CHA").Points.Clear()
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum = Math.Round(T8_y_min_abs, 2)
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Math.Round(T8_y_max_abs, 2)
            ' These settings target the one shared chart area, so with several channels ticked the
            ' last channel to finish decides the final Y limits. Channels C and T set only the
            ' maximum.
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.LabelStyle.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            '' ENABLING ZOOM
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserEnabled = True        ' Enable user cursor
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserSelectionEnabled = True  '' Enable user selection
            ' Scroll bar buttons appear on both axes once the user zooms by selecting a range
            ' along X with the cursor enabled above.
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            ' The area is shown only after this channel has set its limits; it was hidden at
            ' entry.
            Chart_T8.ChartAreas("ChartArea_T8").Visible = 1

            '' CLEARING SUMMARY DATA GRID
            dt_T8_SUMMARY.Clear()
            '' CHARTING FROM (F_start_position -15) TO (F_start_position -1)
            For i = 15 To 1 Step -1
                ' The 15 samples before the start are added oldest first, because i counts down,
                ' and their times are relative to the start, so they fall at negative x. When the
                ' start is within 15 rows of the top, the missing samples are made up at x = -i *
                ' (time step after the start) with y = 0. For example, a start at row 3 with a
                ' 0.01 s step adds points from -0.15 to -0.04, and then the real rows 0 to 2.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T8.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_start_position - i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHA").Points.AddXY(x, y)
                    ' The tooltip pattern displays each point's X and Y on hover; it is set to the
                    ' same value on every pass.
                    Chart_T8.Series("T8_CHA").ToolTip = "#VALX : #VALY"
                    ' Each plotted point is also added to dt_T8_SUMMARY as an (x, y) row, so the
                    ' table ends up holding the same 15 + (end - start + 1) + 15 points as the
                    ' trace.
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' The step used for made-up points reads row start + 1, which always exists
                    ' here because end > start and end is a valid row.
                    x = -i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHA").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHA").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' SHOWING START OF MOTOR BURN
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            ' The START marker is two points at the start row's relative time, which is always 0
            ' because f_start_time comes from that same row. One point sits at the Y minimum and
            ' the other at the Y maximum, so together they span the plotted range.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            '' CHARTING FROM (F_start_position) TO F_end_position
            For n = f_start_position To f_end_position
                ' The burn itself is plotted with times from the start and values less the
                ' baseline, the same quantities used for Fmax, Favg and Ito. Plotted values are
                ' rounded to three places, while the labels use two.
                x = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                y = Double.Parse(dt_T8.Rows(n).Item(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T8.Series("T8_CHA").Points.AddXY(x, y)
                Chart_T8.Series("T8_CHA").ToolTip = "#VALX : #VALY"
                dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
            Next
            '' SHOWING END OF MOTOR_CHA BURN
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            ' The END marker sits at the end row's elapsed time, which equals Tburn before
            ' rounding, and spans the same Y range as START.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            ' Fifteen samples follow the end. Where the table runs out, the points are extended
            ' past the end row's time by i times the time step measured at the start, with y = 0,
            ' so the trace always gets 15 points after the end.
            For i = 1 To 15 Step 1
                '' CHARTING FROM F_end_position TO F_end_position+15
                If f_end_position + i <= dt_T8.Rows.Count - 1 Then
                    x = Double.Parse(dt_T8.Rows(f_end_position + i).Item(1)) - f_start_time
                    ' Post-end samples still subtract the start baseline, so they show how far the
                    ' channel settles above or below it.
                    y = Double.Parse(dt_T8.Rows(f_end_position + i).Item(2)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHA").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHA").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHA").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHA").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' CHANGING SETTINGS ON THE SUMMARY CHART
            CheckBox_T8_SUMMARY.Checked = 0
            ' Clearing and then setting Checked changes the box twice, so any CheckedChanged
            ' handling runs again after dt_T8_SUMMARY has been refilled, even if the box was
            ' already ticked.
            CheckBox_T8_SUMMARY.Checked = 1
        End If

        '' ************** CHANNEL B ******************
        If CheckBox_CHB_T8.Checked = True Then
            ' Channel B repeats channel A's steps on column 3 and overwrites the same shared
            ' fields and labels, so with both ticked the labels show B's figures. If A finished in
            ' this call, its rows are already in the Xmin/Xmax boxes, so B's manual branches take
            ' over and B is measured over A's range.
            x_min = 1
            x_max = dt_T8.Rows.Count - 1
            '' PROCEDURE FOR TURNING ON THE MOTOR
            If CheckBox_INCREMENTAL_T8.Checked = True Then
                '' FOR 2 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 2 Then
                    ' Same rising-run search as channel A, reading column 3; only the block
                    ' matching the increment box runs.
                    For n = x_min - 1 To x_max - 2
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        If y1 < y2 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                ' The baseline is the column 3 sample just before the start row,
                                ' or the start row's own value at index 0.
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 3 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 3 Then
                    ' Three strictly rising column 3 samples; the bound keeps row n + 2 in range.
                    For n = x_min - 1 To x_max - 3
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        If y1 < y2 And y2 < y3 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 4 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 4 Then
                    ' Four rising samples; the bound keeps row n + 3 in range.
                    For n = x_min - 1 To x_max - 4
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 5 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 5 Then
                    ' Five rising samples; the bound keeps row n + 4 in range.
                    For n = x_min - 1 To x_max - 5
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 6 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 6 Then
                    ' Six rising samples; the bound keeps row n + 5 in range.
                    For n = x_min - 1 To x_max - 6
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        y6 = dt_T8.Rows(n + 5).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 7 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 7 Then
                    ' Seven rising samples; the bound keeps row n + 6 in range.
                    For n = x_min - 1 To x_max - 7
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        y6 = dt_T8.Rows(n + 5).Item(3)
                        y7 = dt_T8.Rows(n + 6).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 8 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 8 Then
                    ' Eight rising samples; the bound keeps row n + 7 in range.
                    For n = x_min - 1 To x_max - 8
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        y6 = dt_T8.Rows(n + 5).Item(3)
                        y7 = dt_T8.Rows(n + 6).Item(3)
                        y8 = dt_T8.Rows(n + 7).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 9 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 9 Then
                    ' Nine rising samples; the bound keeps row n + 8 in range.
                    For n = x_min - 1 To x_max - 9
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        y6 = dt_T8.Rows(n + 5).Item(3)
                        y7 = dt_T8.Rows(n + 6).Item(3)
                        y8 = dt_T8.Rows(n + 7).Item(3)
                        y9 = dt_T8.Rows(n + 8).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
                '' FOR 10 INCREMENT
                If TextBox_INCREMENTS_T8.Text = 10 Then
                    ' Ten rising samples; values outside 2 to 10 run no block, and the earlier
                    ' start is kept.
                    For n = x_min - 1 To x_max - 10
                        y1 = dt_T8.Rows(n + 0).Item(3)
                        y2 = dt_T8.Rows(n + 1).Item(3)
                        y3 = dt_T8.Rows(n + 2).Item(3)
                        y4 = dt_T8.Rows(n + 3).Item(3)
                        y5 = dt_T8.Rows(n + 4).Item(3)
                        y6 = dt_T8.Rows(n + 5).Item(3)
                        y7 = dt_T8.Rows(n + 6).Item(3)
                        y8 = dt_T8.Rows(n + 7).Item(3)
                        y9 = dt_T8.Rows(n + 8).Item(3)
                        y10 = dt_T8.Rows(n + 9).Item(3)
                        If y1 < y2 And y2 < y3 And y3 < y4 And y4 < y5 And y5 < y6 And y6 < y7 And y7 < y8 And y8 < y9 And y9 < y10 Then
                            f_start_position = n
                            f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                            If f_start_position >= 1 Then
                                f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                            Else
                                f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
            '' PROCEDURE FOR DETECTING F_start_position USING THE WAIVER
            If CheckBox_WAIVER_T8.Checked = True Then
                ' Threshold start on column 3, measured against row 0 of that column. When both
                ' boxes are ticked, this replaces the rising-run result whenever a row qualifies.
                waiver = Double.Parse(TextBox_WAIVER_T8.Text)
                For n = x_min - 1 To x_max
                    y1 = dt_T8.Rows(n + 0).Item(3)
                    If y1 - dt_T8.Rows(0).Item(3) >= waiver Then
                        f_start_position = n
                        f_start_time = Double.Parse(dt_T8.Rows(n).Item(1))
                        If f_start_position >= 1 Then
                            f_start_value = Double.Parse(dt_T8.Rows(n - 1).Item(3))
                        Else
                            f_start_value = Double.Parse(dt_T8.Rows(n).Item(3))
                        End If
                        Exit For
                    End If
                Next
            End If
            '' DETECTING F_start_position MANUALY VIA INPUT TEXTBOXES
            If TextBox_Xmin_T8.Text <> "" Then
                ' A non-empty Xmin box overrides both searches; after a successful channel A run,
                ' it already holds A's start row.
                f_start_position = Double.Parse(TextBox_Xmin_T8.Text)
                f_start_time = Double.Parse(dt_T8.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(3))
                Else
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position).Item(3))
                End If
            End If
            '' FINDING THE END OF BURN FROM THE MOTOR DATA
            If CheckBox_INCREMENTAL_T8.Checked = True Then
                ' Return-to-baseline end on column 3: the first row at or below the baseline that
                ' lies more than steady_state seconds after the start.
                steady_state = Double.Parse(TextBox_STEADY_STATE_T8.Text)
                For n = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T8.Rows(n).Item(3))
                    f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                    '  END OF THE BURN
                    If y1 <= f_start_value And f_end_time > steady_state Then
                        f_end_position = n
                        f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            '' FINDING THE END OF BURN FROM THE WAIVER
            If CheckBox_WAIVER_T8.Checked = True Then
                ' Threshold end on column 3, taking priority over the search above when both boxes
                ' are ticked and a row qualifies.
                waiver = Double.Parse(TextBox_WAIVER_T8.Text)
                steady_state = Double.Parse(TextBox_STEADY_STATE_T8.Text)
                For n = f_start_position To x_max - 1
                    y1 = Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value
                    f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                    If y1 <= waiver And f_end_time > steady_state Then
                        f_end_position = n
                        f_end_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                        Exit For
                    End If
                Next
            End If
            '' END OF BURN THE USER DECIDES 'F_end_position
            If TextBox_Xmax_T8.Text <> "" Then
                ' A typed or written-back Xmax overrides both end searches.
                f_end_position = Double.Parse(TextBox_Xmax_T8.Text)
                f_end_time = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            End If
            ' The same strict start-before-end check as channel A; failing it leaves the routine,
            ' so C and T are skipped too.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            '' FINDING THE Fmax
            fmax_value = -1000000000
            ' Peak of the baseline-subtracted column 3; the earliest of several equal peaks is
            ' kept.
            For n = f_start_position To f_end_position
                If Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value > fmax_value Then
                    fmax_value = Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value
                    fmax_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                End If
            Next
            '' FINDING THE Favg
            favg = 0
            ' Mean over the inclusive range; for example, start 40 and end 59 average 20 samples.
            For n = f_start_position To f_end_position
                favg = favg + (Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value)
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            '' FINDING THE Ito
            ito = 0
            ' The same trapezoidal integral as channel A, applied to column 3.
            For n = f_start_position To f_end_position - 1
                ito = ito + (Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value + Double.Parse(dt_T8.Rows(n + 1).Item(3)) - f_start_value) / 2 * (Double.Parse(dt_T8.Rows(n + 1).Item(1)) - Double.Parse(dt_T8.Rows(n).Item(1)))
            Next
            ' A typed mass overrides the column-based estimate, just as for channel A.
            If TextBox_MGR_T8.Text <> "" Then
                mgr = TextBox_MGR_T8.Text
            Else
                If f_start_position >= 1 Then
                    mgr_start = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(3))
                Else
                    mgr_start = Double.Parse(dt_T8.Rows(f_start_position).Item(3))
                End If
                '' DETECTING THE END OF THE MOTOR BURN
                If f_end_position + 0 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 0).Item(3))
                End If
                If f_end_position + 1 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 1).Item(3))
                End If

                If f_end_position + 2 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 2).Item(3))
                End If
                If f_end_position + 3 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 3).Item(3))
                End If
                If f_end_position + 4 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 4).Item(3))
                End If
                If f_end_position + 5 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 5).Item(3))
                End If
                If f_end_position + 10 <= dt_T8.Rows.Count - 1 Then
                    mgr_end = Double.Parse(dt_T8.Rows(f_end_position + 10).Item(3))
                End If
                ' The column 3 drop divided by 0.00980665; for example, a drop of 1.0 gives about
                ' 101.97.
                mgr = (mgr_start - mgr_end) / 0.00980665
            End If
            '' CALCULATING  Isp
            isp = ito / (mgr * 0.00980665002864)
            ' The same doubling bands as channel A; an ito outside 0 to 40960 leaves the previous
            ' class and level in place.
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
            ' Writing the rows back means the next call reuses B's range for every channel unless
            ' the boxes are emptied.
            TextBox_Xmin_T8.Text = f_start_position.ToString
            TextBox_Xmax_T8.Text = f_end_position.ToString
            ' As for channel A, rounding comes after all figures and the class have been computed.
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            tburn = Math.Round(f_end_time, 2)
            isp = Math.Round(isp, 2)
            ito = Math.Round(ito, 2)
            mgr = Math.Round(mgr, 0)
            ' These labels overwrite the figures that channel A wrote to the same controls.
            Label_Fmax_T8.Text = "Fmax=" + fmax_value.ToString + " N"
            Label_TFmax_T8.Text = "Tfmax=" + fmax_time.ToString + " sec"
            Label_Favg_T8.Text = "Favg=" + favg.ToString + " N"
            Label_Tburn_T8.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Isp_T8.Text = "Isp=" + isp.ToString + " sec"
            Label_Ito_T8.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Mgr_T8.Text = "Mgr=" + mgr.ToString + " gr"
            Label_CLASS_T8.Text = "CLASS " + motor_class
            Label_M_LEVEL_T8.Text = motor_level
            Label_Fmax_T8.Visible = 1
            Label_TFmax_T8.Visible = 1
            Label_Favg_T8.Visible = 1
            Label_Tburn_T8.Visible = 1
            Label_Isp_T8.Visible = 1
            Label_Ito_T8.Visible = 1
            Label_Mgr_T8.Visible = 1
            Label_CLASS_T8.Visible = 1
            Label_M_LEVEL_T8.Visible = 1

            '' SUMMARY RESULTS
            Label_Fmax_T8_SUMMARY.Text = "Fmax=" + fmax_value.ToString + " N"
            ' The summary labels also replace channel A's text.
            Label_Favg_T8_SUMMARY.Text = "Favg=" + favg.ToString + " N"
            Label_Ito_T8_SUMMARY.Text = "Ito=" + ito.ToString + " N/sec"
            Label_Isp_T8_SUMMARY.Text = "Isp=" + isp.ToString + " sec"
            Label_Tburn_T8_SUMMARY.Text = "Tburn=" + tburn.ToString + " sec"
            Label_Mgr_T8_SUMMARY.Text = "Mgr=" + mgr.ToString + " gr"
            Label_Fmax_T8_SUMMARY.Visible = 1
            Label_Favg_T8_SUMMARY.Visible = 1
            Label_Ito_T8_SUMMARY.Visible = 1
            Label_Isp_T8_SUMMARY.Visible = 1
            Label_Tburn_T8_SUMMARY.Visible = 1
            Label_Mgr_T8_SUMMARY.Visible = 1
            ' The same Y range rule as channel A: a typed limit, or else 0 and (Fmax + 1) * 1.05,
            ' such as 13.65 for an Fmax of 12.
            If TextBox_Ymin_T8.Text <> "" Then
                T8_y_min_abs = TextBox_Ymin_T8.Text
            Else
                T8_y_min_abs = 0
            End If
            If TextBox_Ymax_T8.Text <> "" Then
                T8_y_max_abs = TextBox_Ymax_T8.Text
            Else
                T8_y_max_abs = fmax_value + 1
                T8_y_max_abs = T8_y_max_abs + (T8_y_max_abs * 0.05)
            End If
            ' The swap keeps the minimum below the maximum when the limits are inverted.
            If T8_y_min_abs > T8_y_max_abs Then
                temp = T8_y_max_abs
                T8_y_max_abs = T8_y_min_abs
                T8_y_min_abs = temp
            End If
            ' B's axis settings overwrite A's on the shared chart area, so the final Y limits
            ' follow B's peak.
            Chart_T8.Series("T8_CHB").Points.Clear()
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum = Math.Round(T8_y_min_abs, 2)
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Math.Round(T8_y_max_abs, 2)
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.LabelStyle.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            '' ENABLING ZOOM
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserEnabled = True        ' Enable user cursor
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserSelectionEnabled = True  '' Enable user selection
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            ' The chart area becomes visible once B's limits are set.
            Chart_T8.ChartAreas("ChartArea_T8").Visible = 1
            '' CLEARING SUMMARY DATA GRID
            dt_T8_SUMMARY.Clear()
            '' CHARTING FROM (F_start_position -15) TO (F_start_position -1)
            For i = 15 To 1 Step -1
                ' B's pre-start window follows the same rule: real rows where they exist, and
                ' otherwise made-up points at negative multiples of the start step with y = 0.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T8.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_start_position - i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHB").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHB").ToolTip = "#VALX : #VALY"
                    ' dt_T8_SUMMARY was cleared again just above, so after this loop it holds only
                    ' channel B's points.
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    ' Row start + 1 exists because the end lies strictly after the start.
                    x = -i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHB").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHB").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' SHOWING START OF MOTOR BURN
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            '' CHARTING FROM (F_start_position) TO F_end_position
            For n = f_start_position To f_end_position
                ' The burn samples of column 3 are plotted as time from the start and value less
                ' the baseline.
                x = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                y = Double.Parse(dt_T8.Rows(n).Item(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T8.Series("T8_CHB").Points.AddXY(x, y)
                Chart_T8.Series("T8_CHB").ToolTip = "#VALX : #VALY"
                dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
            Next
            '' SHOWING END OF MOTOR_CHB BURN
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            ' The post-end padding uses the start-row time step and y = 0, as for channel A.
            For i = 1 To 15 Step 1
                '' CHARTING FROM F_end_position TO F_end_position+15
                If f_end_position + i <= dt_T8.Rows.Count - 1 Then
                    x = Double.Parse(dt_T8.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_end_position + i).Item(3)) - f_start_value
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHB").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHB").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = 0
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHB").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHB").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' CHANGING SETTINGS ON THE SUMMARY CHART
            CheckBox_T8_SUMMARY.Checked = 0
            ' The summary box is toggled so its change handling sees the refilled table.
            CheckBox_T8_SUMMARY.Checked = 1
        End If

        ' ************** CHANNEL C ******************
        If CheckBox_CHC_T8.Checked = True Then
            ' Channel C (column 4) has no automatic detection. Its range comes only from the
            ' Xmin/Xmax boxes, or, when these are empty, from the positions and times already held
            ' by the shared fields. Values are used raw, with no baseline subtracted from the
            ' figures or the plot.
            x_min = 1
            x_max = dt_T8.Rows.Count - 1

            '' DETECTING F_start_position MANUALY VIA INPUT TEXTBOXES
            If TextBox_Xmin_T8.Text <> "" Then
                ' After A or B has run, these boxes hold that channel's rows, so C is measured
                ' over the same range.
                f_start_position = Double.Parse(TextBox_Xmin_T8.Text)
                f_start_time = Double.Parse(dt_T8.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(4))
                Else
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position).Item(4))
                End If
            End If
            '' END OF BURN THE USER DECIDES 'F_end_position
            If TextBox_Xmax_T8.Text <> "" Then
                ' f_end_time is measured from the start row chosen just above.
                f_end_position = Double.Parse(TextBox_Xmax_T8.Text)
                f_end_time = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            End If
            ' The same strict start-before-end check applies; with empty boxes and no earlier run,
            ' the shared fields decide whether it passes.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            '' FINDING THE Fmax
            fmax_value = -1000000000
            ' Maximum of the raw column 4 values, with its time measured from the start row; the
            ' earliest of several equal maxima is kept.
            For n = f_start_position To f_end_position
                If Double.Parse(dt_T8.Rows(n).Item(4)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T8.Rows(n).Item(4))
                    fmax_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                End If
            Next
            '' FINDING THE Favg
            favg = 0
            ' Raw mean over the inclusive range; for example, 3, 4, 5 give 4.
            For n = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T8.Rows(n).Item(4))
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            '' SUMMARY RESULTS
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' Only these three main labels are set and shown, with channel names and no unit; the
            ' other main labels are not touched here.
            Label_Fmax_T8.Text = "CHCmax=" + fmax_value.ToString
            Label_TFmax_T8.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Favg_T8.Text = "CHCavg=" + favg.ToString
            Label_Fmax_T8.Visible = 1
            Label_TFmax_T8.Visible = 1
            Label_Favg_T8.Visible = 1

            ' The summary labels are reused: the Ito summary label carries the time of the
            ' maximum, and the Tburn summary label carries the average.
            Label_Fmax_T8_SUMMARY.Text = "CHCmax=" + fmax_value.ToString
            Label_Ito_T8_SUMMARY.Text = "TCHCmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T8_SUMMARY.Text = "CHCavg=" + favg.ToString
            Label_Fmax_T8_SUMMARY.Visible = 1
            Label_Ito_T8_SUMMARY.Visible = 1
            Label_Tburn_T8_SUMMARY.Visible = 1
            ' This uses TextBox_Ymin_T8 and TextBox_Ymax_T8. With Ymin empty,
            ' T8_y_min_abs keeps the value from earlier code.
            If TextBox_Ymin_T8.Text <> "" Then
                T8_y_min_abs = TextBox_Ymin_T8.Text
            End If
            ' The default maximum uses the raw maximum: 50 gives 51 * 1.05 = 53.55.
            If TextBox_Ymax_T8.Text <> "" Then
                T8_y_max_abs = TextBox_Ymax_T8.Text
            Else
                T8_y_max_abs = fmax_value + 1
                T8_y_max_abs = T8_y_max_abs + (T8_y_max_abs * 0.05)
            End If
            ' The swap compares against whichever minimum is currently held, typed or carried
            ' over.
            If T8_y_min_abs > T8_y_max_abs Then
                temp = T8_y_max_abs
                T8_y_max_abs = T8_y_min_abs
                T8_y_min_abs = temp
            End If
            Chart_T8.Series("T8_CHC").Points.Clear()
            ' Only the Y maximum is set for C; the axis minimum keeps whatever value the chart
            ' area already had.
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Math.Round(T8_y_max_abs, 2)
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.LabelStyle.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            '' ENABLING ZOOM
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserEnabled = True        ' Enable user cursor
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserSelectionEnabled = True  '' Enable user selection
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").Visible = 1
            '' CLEARING SUMMARY DATA GRID
            dt_T8_SUMMARY.Clear()
            '' CHARTING FROM (F_start_position -15) TO (F_start_position -1)
            For i = 15 To 1 Step -1
                ' Made-up pre-start points take the start row's own raw value rather than 0, so
                ' the trace runs flat at that level before the first real row.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T8.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_start_position - i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHC").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHC").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T8.Rows(f_start_position - 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHC").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHC").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' SHOWING START OF MOTOR BURN
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            ' The START marker again sits at x = 0, from the held minimum to the new maximum.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            '' CHARTING FROM (F_start_position) TO F_end_position
            For n = f_start_position To f_end_position
                x = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                ' Burn samples are plotted as raw column 4 values against time from the start.
                y = Double.Parse(dt_T8.Rows(n).Item(4))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T8.Series("T8_CHC").Points.AddXY(x, y)
                Chart_T8.Series("T8_CHC").ToolTip = "#VALX : #VALY"
                dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
            Next
            '' SHOWING END OF MOTOR_CHC BURN
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            ' The END marker is drawn at the end row's elapsed time across the same Y range.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            For i = 1 To 15 Step 1
                '' CHARTING FROM F_end_position TO F_end_position+15
                If f_end_position + i <= dt_T8.Rows.Count - 1 Then
                    x = Double.Parse(dt_T8.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_end_position + i).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHC").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHC").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    ' Made-up post-end points hold the end row's raw value, so the trace stays
                    ' level instead of dropping to 0.
                    y = Double.Parse(dt_T8.Rows(f_end_position + 0).Item(4))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHC").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHC").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' CHANGING SETTINGS ON THE SUMMARY CHART
            CheckBox_T8_SUMMARY.Checked = 0
            CheckBox_T8_SUMMARY.Checked = 1
            ' T8_y_min_abs is reloaded from the minimum the axis actually has. Channel T, which
            ' keeps T8_y_min_abs when the Ymin box is empty, therefore starts from the chart's
            ' current minimum.
            T8_y_min_abs = Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum
        End If

        ' ************** CHANNEL T ******************
        If CheckBox_CHT_T8.Checked = True Then
            ' Channel T (column 5) follows channel C exactly: the range comes only from the boxes
            ' or the shared fields, and the values are used raw.
            x_min = 1
            x_max = dt_T8.Rows.Count - 1

            '' DETECTING F_start_position MANUALY VIA INPUT TEXTBOXES
            If TextBox_Xmin_T8.Text <> "" Then
                ' Filled boxes carry the range from A or B, or from a previous call.
                f_start_position = Double.Parse(TextBox_Xmin_T8.Text)
                f_start_time = Double.Parse(dt_T8.Rows(f_start_position).Item(1))
                If f_start_position >= 1 Then
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position - 1).Item(5))
                Else
                    f_start_value = Double.Parse(dt_T8.Rows(f_start_position).Item(5))
                End If
            End If
            '' END OF BURN THE USER DECIDES 'F_end_position
            If TextBox_Xmax_T8.Text <> "" Then
                ' The elapsed end time is measured from the start row chosen above.
                f_end_position = Double.Parse(TextBox_Xmax_T8.Text)
                f_end_time = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            End If
            ' A failing range check leaves the routine before anything is plotted for T.
            If f_start_position = f_end_position Or f_start_position >= f_end_position Then
                If MsgBox("UNABLE TO DETECT START AND/OR END POSITION", MsgBoxStyle.Exclamation, "ERROR") = MsgBoxResult.Ok Then
                    Exit Sub
                End If
            End If
            '' FINDING THE Fmax
            fmax_value = -1000000000
            ' Maximum of the raw column 5 values, with its time measured from the start row.
            For n = f_start_position To f_end_position
                If Double.Parse(dt_T8.Rows(n).Item(5)) > fmax_value Then
                    fmax_value = Double.Parse(dt_T8.Rows(n).Item(5))
                    fmax_time = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                End If
            Next
            '' FINDING THE Favg
            favg = 0
            ' Raw mean over the inclusive range of column 5.
            For n = f_start_position To f_end_position
                favg = favg + Double.Parse(dt_T8.Rows(n).Item(5))
            Next
            favg = favg / (f_end_position - f_start_position + 1)
            '' SUMMARY RESULTS
            fmax_value = Math.Round(fmax_value, 2)
            fmax_time = Math.Round(fmax_time, 2)
            favg = Math.Round(favg, 2)
            ' The labels carry a " C" unit and overwrite whatever the earlier channels wrote to
            ' them.
            Label_Fmax_T8.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_TFmax_T8.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Favg_T8.Text = "Tavg=" + favg.ToString + " C"
            Label_Fmax_T8.Visible = 1
            Label_TFmax_T8.Visible = 1
            Label_Favg_T8.Visible = 1

            ' As for C, the Ito and Tburn summary labels hold the time of the maximum and the
            ' average.
            Label_Fmax_T8_SUMMARY.Text = "Tmax=" + fmax_value.ToString + " C"
            Label_Ito_T8_SUMMARY.Text = "TTmax=" + fmax_time.ToString + " sec"
            Label_Tburn_T8_SUMMARY.Text = "Tavg=" + favg.ToString + " C"
            Label_Fmax_T8_SUMMARY.Visible = 1
            Label_Ito_T8_SUMMARY.Visible = 1
            Label_Tburn_T8_SUMMARY.Visible = 1
            ' Uses TextBox_Ymin_T8 and TextBox_Ymax_T8. An empty minimum keeps the earlier T8_y_min_abs.
            If TextBox_Ymin_T8.Text <> "" Then
                T8_y_min_abs = TextBox_Ymin_T8.Text
            End If
            ' The default maximum is (raw maximum + 1) * 1.05; for example, 80 gives 85.05.
            If TextBox_Ymax_T8.Text <> "" Then
                T8_y_max_abs = TextBox_Ymax_T8.Text
            Else
                T8_y_max_abs = fmax_value + 1
                T8_y_max_abs = T8_y_max_abs + (T8_y_max_abs * 0.05)
            End If
            If T8_y_min_abs > T8_y_max_abs Then
                temp = T8_y_max_abs
                T8_y_max_abs = T8_y_min_abs
                T8_y_min_abs = temp
            End If
            Chart_T8.Series("T8_CHT").Points.Clear()
            ' Only the maximum is set; the minimum stays as left by earlier channels or by the
            ' chart itself.
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Math.Round(T8_y_max_abs, 2)
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.IntervalAutoMode = True
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.LabelStyle.Enabled = 1
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.IntervalAutoMode = True
            '' ENABLING ZOOM
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserEnabled = True        ' Enable user cursor
            Chart_T8.ChartAreas("ChartArea_T8").CursorX.IsUserSelectionEnabled = True  '' Enable user selection
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart_T8.ChartAreas("ChartArea_T8").Visible = 1
            '' CLEARING SUMMARY DATA GRID
            dt_T8_SUMMARY.Clear()
            '' CHARTING FROM (F_start_position -15) TO (F_start_position -1)
            For i = 15 To 1 Step -1
                ' Pre-start padding holds the start row's raw column 5 value wherever rows before
                ' the table start are missing.
                If f_start_position - i >= 0 Then
                    x = Double.Parse(dt_T8.Rows(f_start_position - i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_start_position - i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHT").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHT").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = -i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    y = Double.Parse(dt_T8.Rows(f_start_position - 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHT").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHT").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '  SHOWING START OF MOTOR BURN
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            ' The START marker is added at x = 0 across the current Y range.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_start_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("START").Points.AddXY(x, y)
            '' CHARTING FROM (F_start_position) TO F_end_position
            For n = f_start_position To f_end_position
                ' Burn samples are plotted as raw column 5 values against time from the start.
                x = Double.Parse(dt_T8.Rows(n).Item(1)) - f_start_time
                y = Double.Parse(dt_T8.Rows(n).Item(5))
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                Chart_T8.Series("T8_CHT").Points.AddXY(x, y)
                Chart_T8.Series("T8_CHT").ToolTip = "#VALX : #VALY"
                dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
            Next
            '' SHOWING END OF MOTOR_CHT BURN
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            ' The END marker sits at the end row's elapsed time.
            y = T8_y_min_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time
            y = T8_y_max_abs
            x = Math.Round(x, 3)
            y = Math.Round(y, 3)
            Chart_T8.Series("END").Points.AddXY(x, y)
            For i = 1 To 15 Step 1
                '' CHARTING FROM F_end_position TO F_end_position+15
                If f_end_position + i <= dt_T8.Rows.Count - 1 Then
                    x = Double.Parse(dt_T8.Rows(f_end_position + i).Item(1)) - f_start_time
                    y = Double.Parse(dt_T8.Rows(f_end_position + i).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHT").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHT").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                Else
                    x = Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - f_start_time + i * (Double.Parse(dt_T8.Rows(f_start_position + 1).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position + 0).Item(1)))
                    ' Made-up post-end points repeat the end row's raw value.
                    y = Double.Parse(dt_T8.Rows(f_end_position + 0).Item(5))
                    x = Math.Round(x, 3)
                    y = Math.Round(y, 3)
                    Chart_T8.Series("T8_CHT").Points.AddXY(x, y)
                    Chart_T8.Series("T8_CHT").ToolTip = "#VALX : #VALY"
                    dt_T8_SUMMARY.Rows.Add(New Object() {x, y})
                End If
            Next
            '' CHANGING SETTINGS ON THE SUMMARY CHART
            CheckBox_T8_SUMMARY.Checked = 0
            ' Toggling the box makes its change handling see the table that T has just refilled.
            CheckBox_T8_SUMMARY.Checked = 1
            ' Storing the axis minimum lets the next call, when the Ymin box is empty, start C or
            ' T from the minimum now shown.
            T8_y_min_abs = Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum
        End If

    End Sub

End Class
