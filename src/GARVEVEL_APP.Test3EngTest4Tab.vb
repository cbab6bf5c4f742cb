' Serves two test tabs of the form. For T3 it copies one channel's samples between
' f_start_position and f_end_position to the engine tab, as "time value" text and as chart points.
' For T4, Button_OPEN_T4_Click reads a text file line by line and hands each line through the
' shared TempBuffer to PortDataReceived_T4. That routine takes the first data line as channel
' coefficients, the second as test details and every later line as a scaled row in dt_T4. The
' shared counter and info_ok fields must be zeroed before a load for that header order to hold,
' and Button_RESET_T4_Click returns the tab to its defaults.
Imports System.IO
Imports System.IO.Ports
Imports System.Text.ASCIIEncoding
Imports System.Convert
Imports System.Math

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Limits put back on Chart_T4's Y axis, rounded to two decimals, whenever the matching Ymin or
    ''' Ymax box is emptied.
    ''' </summary>
    Dim T4_y_min_abs As Double
    Dim T4_y_max_abs As Double

    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Chart_T4 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_INCREMENTAL_T4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WAIVER_T4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_STEADY_STATE_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymax_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T4 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Keeps the T3 waiver and incremental modes from both being on; unchecking either leaves the
    ''' other as it is, so both may be off.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WAIVER_T3.CheckedChanged
        If CheckBox_WAIVER_T3.Checked = True Then
            CheckBox_INCREMENTAL_T3.Checked = False
        End If
    End Sub

    Private Sub CheckBox_INCREMENTAL_T3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_INCREMENTAL_T3.CheckedChanged
        If CheckBox_INCREMENTAL_T3.Checked = True Then
            CheckBox_WAIVER_T3.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Output text is built up in temp_string and written to TextBox_ENG_DATA only at the end of
    ''' each channel block.
    ''' </summary>
    Private Sub Button_ENG_T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ENG_T3.Click

        ResetEng()

        TextBox_ENG_MGR.Text = TextBox_MGR_T3.Text
        ' The engine code is motor_class followed by favg rounded to a whole number; for example,
        ' favg 12.6 appends "13".
        TextBox_ENG_CODE.Text = motor_class + Round(favg, 0).ToString

        temp_string = ""

        If CheckBox_CHA_T3.Checked = True Then
            ' Starts one row after f_start_position, so the start row, which is the zero point for
            ' both offsets, is not emitted.
            For i As Integer = (f_start_position + 1) To f_end_position

                x = Double.Parse(dt_T3.Rows(i)(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i)(2)) - f_start_value

                ' Rounding to three decimals fixes both the text line and the plotted point.
                x = Round(x, 3)
                y = Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString + ControlChars.NewLine

                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"

            Next

            ' When the last row's raw channel value is not zero after rounding, a closing point at
            ' zero is added one sample interval past the span. Example: start row time 1.000, end
            ' row 3.500 and previous row 3.490 give x = 2.5 + 0.01 = 2.51, with y 0.
            If Not Round(Double.Parse(dt_T3.Rows(f_end_position)(2)), 3) = 0.0 Then
                x = Round(Double.Parse(dt_T3.Rows(f_end_position)(1)) - Double.Parse(dt_T3.Rows(f_start_position)(1)), 3) + Round(Double.Parse(dt_T3.Rows(f_end_position)(1)) - Double.Parse(dt_T3.Rows(f_end_position - 1)(1)), 3)
                y = 0

                temp_string = temp_string + x.ToString + " " + y.ToString + ControlChars.NewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12


        End If

        ' temp_string is not reset here, so if A and B are both checked, B's lines follow A's in
        ' the same text and chart series.
        If CheckBox_CHB_T3.Checked = True Then
            For i As Integer = (f_start_position + 1) To f_end_position

                x = Double.Parse(dt_T3.Rows(i)(1)) - f_start_time
                y = Double.Parse(dt_T3.Rows(i)(3)) - f_start_value

                x = Round(x, 3)
                y = Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString + ControlChars.NewLine

                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next

            If Not Round(Double.Parse(dt_T3.Rows(f_end_position)(3)), 3) = 0.0 Then
                x = Round(Double.Parse(dt_T3.Rows(f_end_position)(1)) - Double.Parse(dt_T3.Rows(f_start_position)(1)), 3) + Round(Double.Parse(dt_T3.Rows(f_end_position)(1)) - Double.Parse(dt_T3.Rows(f_end_position - 1)(1)), 3)
                y = 0

                temp_string = temp_string + x.ToString + " " + y.ToString + ControlChars.NewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12

        End If
    End Sub

    ''' <summary>
    ''' Each T4 channel box clears the other three when checked, so at most one channel is selected;
    ''' the cleared boxes raise their own handlers, which do nothing when unchecked.
    ''' </summary>
    Private Sub CheckBox_CHA_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T4.CheckedChanged
        If CheckBox_CHA_T4.Checked = True Then
            CheckBox_CHB_T4.Checked = False
            CheckBox_CHC_T4.Checked = False
            CheckBox_CHT_T4.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHB_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T4.CheckedChanged
        If CheckBox_CHB_T4.Checked = True Then
            CheckBox_CHA_T4.Checked = False
            CheckBox_CHC_T4.Checked = False
            CheckBox_CHT_T4.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHC_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T4.CheckedChanged
        If CheckBox_CHC_T4.Checked = True Then
            CheckBox_CHA_T4.Checked = False
            CheckBox_CHB_T4.Checked = False
            CheckBox_CHT_T4.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHT_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T4.CheckedChanged
        If CheckBox_CHT_T4.Checked = True Then
            CheckBox_CHA_T4.Checked = False
            CheckBox_CHB_T4.Checked = False
            CheckBox_CHC_T4.Checked = False
        End If
    End Sub

    Private Sub Button_PLOT_T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT_T4.Click
        PlotOffLine_T4()
    End Sub

    Private Sub Button_IMG_T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IMG_T4.Click
        ' The bitmap matches the form's outer size, and CopyFromScreen grabs that rectangle at the
        ' form's screen location, so anything on screen there, overlapping windows included, is
        ' captured.
        Dim screenBitmap As New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim graphic As Graphics = Graphics.FromImage(screenBitmap)
        graphic.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)
        ' The name joins unpadded date and time parts with underscores, so names vary in length
        ' and may not sort in time order.
        screenBitmap.Save(Directory.GetCurrentDirectory() & IO.Path.DirectorySeparatorChar & "GLCD_THRUST_STAND_T4_" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & ".png", Imaging.ImageFormat.Png)
        graphic.Dispose()
        screenBitmap.Dispose()
        ' Opens Explorer on the folder holding the saved image.
        Process.Start("explorer.exe", Directory.GetCurrentDirectory())
    End Sub

    Private Sub Button_OPEN_T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OPEN_T4.Click

        Dim file As System.IO.StreamReader

        ' An Exclamation MsgBox shows only an OK button, so it always returns vbOK and the load is
        ' refused whenever either box holds text; the boxes must be cleared first, for instance
        ' with reset.
        If Not (TextBox_INPUT_T4.Text = "") Or Not (TextBox_OUTPUT_T4.Text = "") Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = vbOK Then Exit Sub
        End If

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

        ' Zeroing counter and info_ok makes the next two non-comment lines be read as the
        ' coefficient and test-detail headers.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0
        dt_T4.Clear()

        Me.Cursor = Cursors.WaitCursor

        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                file = New System.IO.StreamReader(OpenFileDialog1.FileName)
                Using file

                    ' Seeded with a value that looks like a comment, so the loop is entered and
                    ' the first pass only reads the first line.
                    line = "''''"

                    ' The loop stops at the first empty line and also at end of file, since
                    ' ReadLine returns Nothing there and VB compares Nothing equal to "". Lines
                    ' beginning with an apostrophe are skipped.
                    While Not line = ""
                        ' Lets the form repaint and respond while a long file is read.
                        Application.DoEvents()
                        If Not Strings.Left(line, 1) = "'" Then
                            ' The line is passed as ASCII bytes in the shared TempBuffer field,
                            ' which PortDataReceived_T4 decodes back to text.
                            TempBuffer = ASCII.GetBytes(line)
                            PortDataReceived_T4()
                            line = file.ReadLine
                        Else
                            line = file.ReadLine
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            MsgBox("THE FILE COULD NOT BE OPENED" + ControlChars.NewLine + "Error message:" + ControlChars.NewLine + ControlChars.NewLine + ex.Message, , "ERROR")
        End Try

        ' These lines run after the Try block, so after a read or parse error the lines handled
        ' before the failure still appear in both boxes.
        TextBox_INPUT_T4.Text = input_string
        TextBox_OUTPUT_T4.Text = output_string

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Processes the one line held in TempBuffer; state between calls lives in counter, info_ok,
    ''' input_string and output_string. Every line, comment or not, is echoed to input_string.
    ''' </summary>
    Sub PortDataReceived_T4()

        input_string = input_string + ASCII.GetString(TempBuffer) + ControlChars.NewLine

        line = ASCII.GetString(TempBuffer)

        If Strings.Left(line, 1) = "'" Then
        Else

            CH = line.Split(StringSeparators, StringSplitOptions.None)

            ' The split must give at least six fields (five and the empty one after the trailing
            ' ";"). Each field moves up one slot, so CH(5) takes the fifth field and CH(0) is left
            ' free for the row counter.
            For i = 5 To 1 Step -1
                CH(i) = CH(i - 1)
            Next i

            CH(0) = counter.ToString

            ' For data rows, the coefficients are read again from the text boxes on each row, so
            ' values the user typed take precedence over those from the file header.
            If info_ok = 1 Then

                coefa = TextBox_COEF_A_T4.Text
                coefb = TextBox_COEF_B_T4.Text
                coefc = TextBox_COEF_C_T4.Text
                coeft = TextBox_COEF_T_T4.Text

                ' Channels A to C become raw value times coefficient times 0.00980665, rounded to
                ' two decimals; raw 1000 with coefficient 2 gives 19.6133, stored as 19.61.
                temp = Double.Parse(CH(2)) * coefa * 0.00980665
                CH(2) = Round(temp, 2).ToString

                temp = Double.Parse(CH(3)) * coefb * 0.00980665
                CH(3) = Round(temp, 2).ToString

                temp = Double.Parse(CH(4)) * coefc * 0.00980665
                CH(4) = Round(temp, 2).ToString

                ' Channel T is divided by its coefficient instead; raw 500 with coefficient 20
                ' gives 25.
                temp = Double.Parse(CH(5)) / coeft
                CH(5) = Round(temp, 2).ToString

                dt_T4.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))

                ' Echoes the row just added to dt_T4, separated by semicolons, so the output box
                ' shows the values as stored in the table.
                output_string = output_string + dt_T4.Rows(dt_T4.Rows.Count - 1)(0).ToString + ";" + dt_T4.Rows(dt_T4.Rows.Count - 1)(1).ToString + ";" + dt_T4.Rows(dt_T4.Rows.Count - 1)(2).ToString + ";" + dt_T4.Rows(dt_T4.Rows.Count - 1)(3).ToString + ";" + dt_T4.Rows(dt_T4.Rows.Count - 1)(4).ToString + ";" + dt_T4.Rows(dt_T4.Rows.Count - 1)(5).ToString + Environment.NewLine

            End If

            ' On the first non-comment line, fields two to five become the A, B, C and T
            ' coefficients, copied into their boxes only when those are empty.
            If counter = 0 And info_ok = 0 Then

                coefa = Double.Parse(CH(2))
                coefb = Double.Parse(CH(3))
                coefc = Double.Parse(CH(4))
                coeft = Double.Parse(CH(5))

                If TextBox_COEF_A_T4.Text = "" Then
                    TextBox_COEF_A_T4.Text = coefa.ToString
                End If

                If TextBox_COEF_B_T4.Text = "" Then
                    TextBox_COEF_B_T4.Text = coefb.ToString
                End If

                If TextBox_COEF_C_T4.Text = "" Then
                    TextBox_COEF_C_T4.Text = coefc.ToString
                End If

                If TextBox_COEF_T_T4.Text = "" Then
                    TextBox_COEF_T_T4.Text = coeft.ToString
                End If

            End If

            ' On the second line, fields two to five fill the TEST_NAME, TEST_N, MGR and TRIG_PORT
            ' boxes if they are empty. Because info_ok was still 0 at the check above, this line
            ' is not added as data.
            If counter = 1 And info_ok = 0 Then

                If TextBox_TEST_NAME_T4.Text = "" Then
                    TextBox_TEST_NAME_T4.Text = CH(2)
                End If

                If TextBox_TEST_N_T4.Text = "" Then
                    TextBox_TEST_N_T4.Text = CH(3)
                End If

                If TextBox_MGR_T4.Text = "" Then
                    TextBox_MGR_T4.Text = CH(4)
                End If

                If TextBox_TRIG_PORT_T4.Text = "" Then
                    TextBox_TRIG_PORT_T4.Text = CH(5)
                End If

                ' Setting counter to 0 here, followed by the increment below, numbers the first
                ' data row 1.
                counter = 0
                info_ok = 1

            End If

            counter = counter + 1

        End If

    End Sub

    ''' <summary>
    ''' Hides the result labels; reset calls this.
    ''' </summary>
    Sub HideLabels_T4()
        Label_Fmax_T4.Visible = False
        Label_TFmax_T4.Visible = False
        Label_Favg_T4.Visible = False
        Label_Tburn_T4.Visible = False
        Label_Isp_T4.Visible = False
        Label_Ito_T4.Visible = False
        Label_Mgr_T4.Visible = False
        Label_CLASS_T4.Visible = False
        Label_M_LEVEL_T4.Visible = False
    End Sub

    ''' <summary>
    ''' The grid toggles act directly on ChartArea_T4; reset unchecks them, which switches the grids
    ''' off through these handlers.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MajorGrid_T4.CheckedChanged
        If CheckBox_X_MajorGrid_T4.Checked = True Then
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = True
        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_X_MinorGrid_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MinorGrid_T4.CheckedChanged
        If CheckBox_X_MinorGrid_T4.Checked = True Then
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = True
        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisX.MinorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MajorGrid_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T4.CheckedChanged
        If CheckBox_Y_MajorGrid_T4.Checked = True Then
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = True
        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MinorGrid_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T4.CheckedChanged
        If CheckBox_Y_MinorGrid_T4.Checked = True Then
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = True
        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.MinorGrid.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Text that does not parse is ignored and the axis keeps its last value, so a partial entry
    ''' such as "-" raises no error; empty text restores T4_y_min_abs.
    ''' </summary>
    Private Sub TextBox_Ymin_T4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin_T4.TextChanged
        If Not TextBox_Ymin_T4.Text = "" Then
            Try
                Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum = Double.Parse(TextBox_Ymin_T4.Text)
            Catch ex As Exception

            End Try

        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Minimum = Round(T4_y_min_abs, 2)
        End If
    End Sub

    Private Sub TextBox_Ymax_T4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax_T4.TextChanged
        If Not TextBox_Ymax_T4.Text = "" Then
            Try
                Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Double.Parse(TextBox_Ymax_T4.Text)
            Catch ex As Exception

            End Try

        Else
            Chart_T4.ChartAreas("ChartArea_T4").AxisY.Maximum = Round(T4_y_max_abs, 2)
        End If
    End Sub

    ''' <summary>
    ''' Returns the T4 tab to its defaults. Clearing the Ymin and Ymax boxes fires their handlers
    ''' and restores the saved axis limits. Clearing the coefficient and test-detail boxes lets the
    ''' next file's header lines refill them.
    ''' </summary>
    Private Sub Button_RESET_T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RESET_T4.Click
        HideLabels_T4()

        ' Hiding the chart area leaves the chart blank until the area is made visible again.
        Chart_T4.ChartAreas("ChartArea_T4").Visible = False

        Chart_T4.Series("T4_CHA").Points.Clear()
        Chart_T4.Series("T4_CHB").Points.Clear()
        Chart_T4.Series("T4_CHC").Points.Clear()
        Chart_T4.Series("T4_CHT").Points.Clear()

        ' Emptying dt_T4 together with the input and output boxes lets Button_OPEN_T4_Click accept
        ' a new file.
        dt_T4.Clear()

        TextBox_INPUT_T4.Clear()
        TextBox_OUTPUT_T4.Clear()

        CheckBox_CHA_T4.Checked = False
        CheckBox_CHB_T4.Checked = False
        CheckBox_CHC_T4.Checked = False
        CheckBox_CHT_T4.Checked = False

        TextBox_Xmin_T4.Clear()
        TextBox_Ymin_T4.Clear()
        TextBox_Xmax_T4.Clear()
        TextBox_Ymax_T4.Clear()

        CheckBox_X_MajorGrid_T4.Checked = False
        CheckBox_Y_MajorGrid_T4.Checked = False
        CheckBox_X_MinorGrid_T4.Checked = False
        CheckBox_Y_MinorGrid_T4.Checked = False

        ' Defaults are waiver off with 0.5, incremental on with 3 increments, and steady state
        ' 0.25.
        CheckBox_WAIVER_T4.Checked = False
        TextBox_WAIVER_T4.Text = "0.5"

        CheckBox_INCREMENTAL_T4.Checked = True
        TextBox_INCREMENTS_T4.Text = "3"

        TextBox_STEADY_STATE_T4.Text = "0.25"

        TextBox_COEF_A_T4.Clear()
        TextBox_COEF_C_T4.Clear()
        TextBox_COEF_B_T4.Clear()
        TextBox_COEF_T_T4.Clear()

        TextBox_TEST_N_T4.Clear()
        TextBox_TRIG_PORT_T4.Clear()
        TextBox_TEST_NAME_T4.Clear()
        TextBox_MGR_T4.Clear()
        TextBox_NOTES_T4.Clear()
    End Sub

End Class
