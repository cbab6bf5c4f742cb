' Handles the Test 2 engineering export and the whole Test 3 tab: loading a logged text file,
' scaling its readings and controlling how the chart is shown. Loading starts in
' Button_OPEN_T3_Click, which passes each non-comment line to PortDataReceived_T3 through the
' shared TempBuffer and line fields. The first two data lines fill the coefficient and test-info
' boxes, and each later line is scaled and added to dt_T3 and to the output text. The input and
' output boxes act as a lock: loading will not run while either holds text, and only the reset
' handler clears both.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    '****************************************************************
    '****************************************************************

    '****************************************************************
    Dim T3_y_min_abs As Double
    ''' <summary>
    ''' Together with the field above, the Y-axis bounds restored (rounded to two places) when the
    ''' Ymin or Ymax box is emptied.
    ''' </summary>
    Dim T3_y_max_abs As Double

    'http://stackoverflow.com/questions/17606559/only-one-checkbox-checked-at-a-time-in-vb-net
    Private Sub CheckBox_WAIVER_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WAIVER_T2.CheckedChanged
        ' Checking either the waiver box or the incremental box clears the other, so at most one
        ' is set; unchecking one does not check the other, so both can end up off.
        If CheckBox_WAIVER_T2.Checked Then
            CheckBox_INCREMENTAL_T2.Checked = False
        End If
    End Sub
    Private Sub CheckBox_INCREMENTAL_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_INCREMENTAL_T2.CheckedChanged
        If CheckBox_INCREMENTAL_T2.Checked Then
            CheckBox_WAIVER_T2.Checked = False
        End If
    End Sub

    '****************************************************************
    '******************************** TEST 2 ********************************

    Private Sub Button_ENG_T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ENG_T2.Click

        ' ResetEng runs first so this click's points and text are not added to an earlier export.
        ResetEng()
        TextBox_ENG_MGR.Text = TextBox_MGR_T2.Text

        ' Engine code is the class text followed by the whole-number average, e.g. favg 12.6 gives
        ' the class text then "13".
        TextBox_ENG_CODE.Text = motor_class + Math.Round(favg, 0).ToString

        ' The buffer is emptied once here, so if both channel boxes are checked, channel B's lines
        ' follow channel A's in the same text and both go into the single "ENG" series.
        temp_string = ""
        If CheckBox_CHA_T2.Checked = True Then
            ' Starts one row after f_start_position, so the start row itself, which would be (0,
            ' 0) after the offsets, is not emitted; time and value are made relative to
            ' f_start_time and f_start_value.
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(dt_T2.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(i).Item(2)) - f_start_value

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString & vbCrLf
                Me.Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Me.Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            ' If the last row's raw value, rounded to three places, is not zero, a closing point
            ' at y = 0 is written to the text only, not to the chart.
            If Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(2)), 3) <> 0 Then
                ' Its x is the start-to-end span plus one final sample interval, e.g. start 1.000,
                ' last 3.000, previous 2.990 gives 2.000 + 0.010 = 2.01.
                x = Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position).Item(1)), 3) + Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - Double.Parse(dt_T2.Rows(f_end_position - 1).Item(1)), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString & vbCrLf
            End If
            Me.TextBox_ENG_DATA.Text = temp_string
            Me.TabControl1.SelectedTab = TabPage12
        End If
        ' Same as channel A but reads column 3 instead of column 2.
        If CheckBox_CHB_T2.Checked = True Then
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(dt_T2.Rows(i).Item(1)) - f_start_time
                y = Double.Parse(dt_T2.Rows(i).Item(3)) - f_start_value

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString & vbCrLf
                Me.Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Me.Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            If Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(3)), 3) <> 0 Then
                x = Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - Double.Parse(dt_T2.Rows(f_start_position).Item(1)), 3) + Math.Round(Double.Parse(dt_T2.Rows(f_end_position).Item(1)) - Double.Parse(dt_T2.Rows(f_end_position - 1).Item(1)), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString & vbCrLf
            End If
            Me.TextBox_ENG_DATA.Text = temp_string
            Me.TabControl1.SelectedTab = TabPage12
        End If

    End Sub

    '******************************** TEST 3 ********************************
    Private Sub CheckBox_CHA_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T3.CheckedChanged
        ' Checking one channel box clears the other three, so at most one channel is active. The
        ' clears fire those boxes' handlers, but each acts only when its own box becomes checked,
        ' so the chain stops there.
        If CheckBox_CHA_T3.Checked Then
            CheckBox_CHB_T3.Checked = False
            CheckBox_CHC_T3.Checked = False
            CheckBox_CHT_T3.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHB_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T3.CheckedChanged
        If CheckBox_CHB_T3.Checked Then
            CheckBox_CHA_T3.Checked = False
            CheckBox_CHC_T3.Checked = False
            CheckBox_CHT_T3.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHC_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T3.CheckedChanged
        If CheckBox_CHC_T3.Checked Then
            CheckBox_CHA_T3.Checked = False
            CheckBox_CHB_T3.Checked = False
            CheckBox_CHT_T3.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHT_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T3.CheckedChanged
        If CheckBox_CHT_T3.Checked Then
            CheckBox_CHA_T3.Checked = False
            CheckBox_CHB_T3.Checked = False
            CheckBox_CHC_T3.Checked = False
        End If
    End Sub

    Private Sub Button_PLOT_T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT_T3.Click

        PlotOffLine_T3()

    End Sub

    Private Sub Button_IMG_T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IMG_T3.Click

        ' Captures the screen rectangle at the form's position and size, so any window covering
        ' the form appears in the image too.
        Dim Bmp As New Bitmap(Me.Width, Me.Height, PixelFormat.Format32bppArgb)
        Dim Gfx As Graphics = Graphics.FromImage(Bmp)
        Gfx.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size, CopyPixelOperation.SourceCopy)
        ' Name parts are not zero-padded, and a second capture within the same second gets the
        ' same name and replaces the first file.
        Bmp.Save(
                  Directory.GetCurrentDirectory +
                  IO.Path.DirectorySeparatorChar + "GLCD_THRUST_STAND_T3_" +
                  Date.Now.Year.ToString + "_" +
                  Date.Now.Month.ToString + "_" +
                  Date.Now.Day.ToString + "_" +
                  Date.Now.Hour.ToString + "_" +
                  Date.Now.Minute.ToString + "_" +
                  Date.Now.Second.ToString +
                  ".png", Imaging.ImageFormat.Png)
        Gfx.Dispose()
        Bmp.Dispose()
        ' Opens Explorer on the folder the image was saved to.
        System.Diagnostics.Process.Start("explorer.exe", Directory.GetCurrentDirectory())

    End Sub

    Private Sub Button_OPEN_T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OPEN_T3.Click

        ' An exclamation MsgBox only offers OK, so this branch always exits. The user must run the
        ' reset handler, which clears both boxes, before loading another file.
        If TextBox_INPUT_T3.Text <> "" Or TextBox_OUTPUT_T3.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

        ' Clears the parse state that PortDataReceived_T3 depends on: counter and info_ok at 0
        ' make the next two data lines be read as header lines.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0
        dt_T3.Clear()

        Me.Cursor = Cursors.WaitCursor
        Try
            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim fileReader As System.IO.StreamReader
                fileReader = New System.IO.StreamReader(OpenFileDialog1.FileName)
                Using fileReader

                    ' Seeded with a comment-like value so the loop starts; the first pass only
                    ' reads the first real line.
                    line = "''''"
                    ' Reading stops at the first blank line or at end of file, since ReadLine then
                    ' returns Nothing and Nothing compares equal to "".
                    While Not line = ""
                        Application.[DoEvents]()
                        ' Lines starting with an apostrophe are skipped as comments; every other
                        ' line goes to PortDataReceived_T3 through TempBuffer as ASCII bytes.
                        If Not Strings.Left(line, 1) = "'" Then
                            TempBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes(line)
                            PortDataReceived_T3()
                            line = fileReader.ReadLine
                        Else
                            line = fileReader.ReadLine
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            ' Any exception from opening or parsing, including a malformed line inside
            ' PortDataReceived_T3, lands here and ends the load; rows added before the failure
            ' stay in dt_T3.
            MsgBox("THE FILE COULD NOT BE OPENED" & vbCrLf & "Error message:" & _
                vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try

        ' The boxes are filled even after an error, showing whatever was parsed up to that point.
        TextBox_INPUT_T3.Text = input_string
        TextBox_OUTPUT_T3.Text = output_string
        Me.Cursor = Cursors.Default

    End Sub

    Sub PortDataReceived_T3()

        ' Every line reaching here, including the header lines, is echoed to the input text with
        ' CR LF.
        input_string = input_string & System.Text.ASCIIEncoding.ASCII.GetString(TempBuffer) & Chr(13) & Chr(10)
        line = System.Text.ASCIIEncoding.ASCII.GetString(TempBuffer)
        If Strings.Left(line, 1) = "'" Then
            Exit Sub
        End If
        ' The line must split into at least six fields, or the shift below indexes past the end of
        ' the array and throws.
        CH = line.Split(StringSeparators, StringSplitOptions.None)
        ' Moves fields 0 to 4 up one slot and drops the sixth field, freeing slot 0 for the
        ' running counter.
        For i = 5 To 1 Step -1
            CH(i) = CH(i - 1)
        Next i
        CH(0) = counter.ToString
        ' This check runs before the header checks below, so the second header line, which sets
        ' info_ok, is not itself stored as data.
        If info_ok = 1 Then
            ' Coefficients are read from the text boxes on every data line, so values the user
            ' typed override those taken from the file header.
            coefa = TextBox_COEF_A_T3.Text
            coefb = TextBox_COEF_B_T3.Text
            coefc = TextBox_COEF_C_T3.Text
            coeft = TextBox_COEF_T_T3.Text
            ' Channels A to C are multiplied by their coefficient and 0.00980665, e.g. a reading
            ' of 1000 with coefficient 1 becomes 9.81 after rounding to two places.
            temp = Double.Parse(CH(2)) * coefa * 0.00980665
            CH(2) = Math.Round(temp, 2).ToString

            temp = Double.Parse(CH(3)) * coefb * 0.00980665
            CH(3) = Math.Round(temp, 2).ToString

            temp = Double.Parse(CH(4)) * coefc * 0.00980665
            CH(4) = Math.Round(temp, 2).ToString

            ' The T channel is divided by its coefficient instead, so a zero coefficient makes
            ' Double division yield infinity or NaN.
            temp = Double.Parse(CH(5)) / coeft
            CH(5) = Math.Round(temp, 2).ToString

            ' The row is added in the counter-first order built above, and the same six values go
            ' to the output text separated by semicolons.
            dt_T3.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))
            output_string = output_string & dt_T3.Rows(dt_T3.Rows.Count - 1).Item(0).ToString + ";" + _
            dt_T3.Rows(dt_T3.Rows.Count - 1).Item(1).ToString + ";" + _
            dt_T3.Rows(dt_T3.Rows.Count - 1).Item(2).ToString + ";" + _
            dt_T3.Rows(dt_T3.Rows.Count - 1).Item(3).ToString + ";" + _
            dt_T3.Rows(dt_T3.Rows.Count - 1).Item(4).ToString + ";" + _
            dt_T3.Rows(dt_T3.Rows.Count - 1).Item(5).ToString + Environment.NewLine
        End If
        '----------------------------------------------------------------------------------------------------
        If counter = 0 And info_ok = 0 Then
            ' First data line: its four values become the coefficients and fill only coefficient
            ' boxes that are still empty.
            coefa = Double.Parse(CH(2))
            coefb = Double.Parse(CH(3))
            coefc = Double.Parse(CH(4))
            coeft = Double.Parse(CH(5))
            If TextBox_COEF_A_T3.Text = "" Then TextBox_COEF_A_T3.Text = coefa.ToString
            If TextBox_COEF_B_T3.Text = "" Then TextBox_COEF_B_T3.Text = coefb.ToString
            If TextBox_COEF_C_T3.Text = "" Then TextBox_COEF_C_T3.Text = coefc.ToString
            If TextBox_COEF_T_T3.Text = "" Then TextBox_COEF_T_T3.Text = coeft.ToString
        End If
        If counter = 1 And info_ok = 0 Then
            ' Second data line: fills empty test-info boxes, then switches to data mode. Resetting
            ' counter to 0 and the increment below make the first data row number 1.
            If TextBox_TEST_NAME_T3.Text = "" Then TextBox_TEST_NAME_T3.Text = CH(2)
            If TextBox_TEST_N_T3.Text = "" Then TextBox_TEST_N_T3.Text = CH(3)
            If TextBox_MGR_T3.Text = "" Then TextBox_MGR_T3.Text = CH(4)
            If TextBox_TRIG_PORT_T3.Text = "" Then TextBox_TRIG_PORT_T3.Text = CH(5)
            counter = 0
            info_ok = 1
        End If
        counter = counter + 1
        '----------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Hides the nine result labels; the reset handler calls it so results from a previous file
    ''' stop showing.
    ''' </summary>
    Public Sub HideLabels_T3()
        Label_Fmax_T3.Visible = False
        Label_TFmax_T3.Visible = False
        Label_Favg_T3.Visible = False
        Label_Tburn_T3.Visible = False
        Label_Isp_T3.Visible = False
        Label_Ito_T3.Visible = False
        Label_Mgr_T3.Visible = False
        Label_CLASS_T3.Visible = False
        Label_M_LEVEL_T3.Visible = False
    End Sub

    ''' <summary>
    ''' Each grid box switches its grid on or off in ChartArea_T3, and the reset handler relies on
    ''' these handlers to turn all grids off.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MajorGrid_T3.CheckedChanged
        If CheckBox_X_MajorGrid_T3.Checked = True Then
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisX.MajorGrid.Enabled = True
        Else
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisX.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_X_MinorGrid_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MinorGrid_T3.CheckedChanged
        If CheckBox_X_MinorGrid_T3.Checked = True Then
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisX.MinorGrid.Enabled = True
        Else
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisX.MinorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MajorGrid_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T3.CheckedChanged
        If CheckBox_Y_MajorGrid_T3.Checked = True Then
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.MajorGrid.Enabled = True
        Else
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MinorGrid_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T3.CheckedChanged
        If CheckBox_Y_MinorGrid_T3.Checked = True Then
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.MinorGrid.Enabled = True
        Else
            Me.Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.MinorGrid.Enabled = False
        End If
    End Sub

    Private Sub TextBox_Ymin_T3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin_T3.TextChanged
        ' Text that will not parse is ignored and the axis keeps its last minimum; an empty box
        ' restores the stored lower bound.
        If TextBox_Ymin_T3.Text <> "" Then
            Try
                Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.Minimum = Double.Parse(TextBox_Ymin_T3.Text)
            Catch ex As Exception

            End Try
        Else
            Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.Minimum = Math.Round(T3_y_min_abs, 2)
        End If


    End Sub

    Private Sub TextBox_Ymax_T3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax_T3.TextChanged
        ' Same as the Ymin box, but for the axis maximum and the stored upper bound.
        If TextBox_Ymax_T3.Text <> "" Then
            Try
                Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.Maximum = Double.Parse(TextBox_Ymax_T3.Text)
            Catch ex As Exception

            End Try
        Else
            Chart_T3.ChartAreas.Item("ChartArea_T3").AxisY.Maximum = Math.Round(T3_y_max_abs, 2)
        End If
    End Sub

    Private Sub Button_RESET_T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RESET_T3.Click

        HideLabels_T3()

        ' The chart area is hidden until the next plot.
        Chart_T3.ChartAreas.Item("ChartArea_T3").Visible = False
        Chart_T3.Series("T3_CHA").Points.Clear()
        Chart_T3.Series("T3_CHB").Points.Clear()
        Chart_T3.Series("T3_CHC").Points.Clear()
        Chart_T3.Series("T3_CHT").Points.Clear()
        dt_T3.Clear()

        ' Clearing both boxes unlocks Button_OPEN_T3_Click.
        TextBox_INPUT_T3.Clear()
        TextBox_OUTPUT_T3.Clear()

        CheckBox_CHA_T3.Checked = False
        CheckBox_CHB_T3.Checked = False
        CheckBox_CHC_T3.Checked = False
        CheckBox_CHT_T3.Checked = False
        TextBox_Xmin_T3.Clear()
        ' Clearing the Y boxes fires their TextChanged handlers, which put the axis back to the
        ' stored bounds.
        TextBox_Ymin_T3.Clear()
        TextBox_Xmax_T3.Clear()
        TextBox_Ymax_T3.Clear()
        CheckBox_X_MajorGrid_T3.Checked = False
        CheckBox_Y_MajorGrid_T3.Checked = False
        CheckBox_X_MinorGrid_T3.Checked = False
        CheckBox_Y_MinorGrid_T3.Checked = False
        CheckBox_WAIVER_T3.Checked = False
        ' Restores the defaults: waiver off at 0.5, incremental on with 3 increments, steady state
        ' 0.25.
        TextBox_WAIVER_T3.Text = "0.5"
        CheckBox_INCREMENTAL_T3.Checked = True
        TextBox_INCREMENTS_T3.Text = "3"
        TextBox_STEADY_STATE_T3.Text = "0.25"
        ' Empty coefficient and info boxes let the next loaded file's header lines fill them
        ' again.
        TextBox_COEF_A_T3.Clear()
        TextBox_COEF_C_T3.Clear()
        TextBox_COEF_B_T3.Clear()
        TextBox_COEF_T_T3.Clear()
        TextBox_TEST_N_T3.Clear()
        TextBox_TRIG_PORT_T3.Clear()
        TextBox_TEST_NAME_T3.Clear()
        TextBox_MGR_T3.Clear()
        TextBox_NOTES_T3.Clear()
    End Sub
    '--------------------------------------------------------------------------------------------------------------------

End Class
