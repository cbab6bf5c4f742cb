' Handles two tabs of the thrust-stand form: on the T6 tab it exports one channel of the analysed
' burn as relative time and value pairs to the engine tab, and on the T7 tab it loads a logged
' text file, calibrates it and manages the chart and its controls. Loading runs
' Button_OPEN_T7_Click, which passes each non-comment line through TempBuffer into
' PortDataReceived_T7. That routine uses the shared counter and info_ok flags to treat the first
' line as calibration coefficients, the second as test information and the rest as samples.
' Samples are added to dt_T7, input_string and output_string. The remaining handlers keep channel
' and mode check boxes mutually exclusive, set axis grids and limits, save a screenshot and
' restore the tab to its defaults.
Imports System.IO.Ports
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fallback Y-axis limits that the Ymin and Ymax text handlers apply, rounded to two decimals,
    ''' when their box is emptied.
    ''' </summary>
    Dim T7_y_min_abs As Double
    Dim T7_y_max_abs As Double

    ''' <summary>
    ''' Keeps waiver and incremental modes for T6 exclusive; unchecking the partner raises its own
    ''' CheckedChanged, but that handler acts only on a check, so the pair does not bounce back and
    ''' forth.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_WAIVER_T6.CheckedChanged
        If CheckBox_WAIVER_T6.Checked = True Then
            CheckBox_INCREMENTAL_T6.Checked = False
        End If
    End Sub

    Private Sub CheckBox_INCREMENTAL_T6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_INCREMENTAL_T6.CheckedChanged
        If CheckBox_INCREMENTAL_T6.Checked = True Then
            CheckBox_WAIVER_T6.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Builds engine data for the chosen channel from the dt_T6 rows between f_start_position and
    ''' f_end_position, plots it on Chart_ENG and switches to TabPage12. Column 1 holds time, column
    ''' 2 channel A and column 3 channel B. temp_string is cleared only once, so with both boxes
    ''' checked the B pairs follow the A pairs in the same text and the same series.
    ''' </summary>
    Private Sub Button_ENG_T6_Click(sender As Object, e As EventArgs) Handles Button_ENG_T6.Click
        ResetEng()
        TextBox_ENG_MGR.Text = TextBox_MGR_T6.Text
        ' The engine code is motor_class followed by favg rounded to a whole number, so a favg of
        ' 12.6 gives the suffix 13.
        TextBox_ENG_CODE.Text = motor_class & Math.Round(favg, 0).ToString
        temp_string = ""

        If CheckBox_CHA_T6.Checked = True Then
            ' Starts one row after f_start_position, so the first pair is the first sample after
            ' the start point. Time and value are shifted by f_start_time and f_start_value and
            ' rounded to three decimals, e.g. a time of 1.25 with a start of 1.0 gives 0.25.
            For i As Integer = (f_start_position + 1) To f_end_position
                x = (Double.Parse(dt_T6.Rows(i).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T6.Rows(i).Item(2)) - f_start_value)
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            ' When the raw value in the end row does not round to zero, a closing pair at value 0
            ' is appended one sample interval after the end. For a start of 1.000, an end of 2.500
            ' and a previous time of 2.490 this gives 1.5 + 0.01 = 1.51. This pair goes into the
            ' text only, not into the chart series.
            If Math.Round(Double.Parse(dt_T6.Rows(f_end_position).Item(2)), 3) <> 0 Then
                x = (Math.Round((Double.Parse(dt_T6.Rows(f_end_position).Item(1)) - Double.Parse(dt_T6.Rows(f_start_position).Item(1))), 3) + Math.Round((Double.Parse(dt_T6.Rows(f_end_position).Item(1)) - Double.Parse(dt_T6.Rows(f_end_position - 1).Item(1))), 3))
                y = 0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
            End If
            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12

        End If

        ' Same steps as the channel A block, but values come from column 3.
        If CheckBox_CHB_T6.Checked = True Then
            For i As Integer = (f_start_position + 1) To f_end_position
                x = (Double.Parse(dt_T6.Rows(i).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T6.Rows(i).Item(3)) - f_start_value)
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            If Math.Round(Double.Parse(dt_T6.Rows(f_end_position).Item(3)), 3) <> 0 Then
                x = (Math.Round((Double.Parse(dt_T6.Rows(f_end_position).Item(1)) - Double.Parse(dt_T6.Rows(f_start_position).Item(1))), 3) + Math.Round((Double.Parse(dt_T6.Rows(f_end_position).Item(1)) - Double.Parse(dt_T6.Rows(f_end_position - 1).Item(1))), 3))
                y = 0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
            End If
            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12
        End If
    End Sub

    ''' <summary>
    ''' The four T7 channel boxes act like radio buttons that may all be off: checking one clears
    ''' the other three, and the cleared boxes' handlers do nothing because they act only on a
    ''' check.
    ''' </summary>
    Private Sub CheckBox_CHA_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CHA_T7.CheckedChanged
        If CheckBox_CHA_T7.Checked = True Then
            CheckBox_CHB_T7.Checked = False
            CheckBox_CHC_T7.Checked = False
            CheckBox_CHT_T7.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHB_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CHB_T7.CheckedChanged
        If CheckBox_CHB_T7.Checked = True Then
            CheckBox_CHA_T7.Checked = False
            CheckBox_CHC_T7.Checked = False
            CheckBox_CHT_T7.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHC_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CHC_T7.CheckedChanged
        If CheckBox_CHC_T7.Checked = True Then
            CheckBox_CHA_T7.Checked = False
            CheckBox_CHB_T7.Checked = False
            CheckBox_CHT_T7.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHT_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CHT_T7.CheckedChanged
        If CheckBox_CHT_T7.Checked = True Then
            CheckBox_CHA_T7.Checked = False
            CheckBox_CHB_T7.Checked = False
            CheckBox_CHC_T7.Checked = False
        End If
    End Sub

    Private Sub Button_PLOT_T7_Click(sender As Object, e As EventArgs) Handles Button_PLOT_T7.Click
        PlotOffLine_T7()
    End Sub

    ''' <summary>
    ''' Copies the screen rectangle under the form at its current location and size, so any window
    ''' overlapping the form is captured too. The file name joins year, month, day, hour, minute and
    ''' second without zero padding, and Explorer then opens the current directory.
    ''' </summary>
    Private Sub Button_IMG_T7_Click(sender As Object, e As EventArgs) Handles Button_IMG_T7.Click
        Dim ScreenLayer As New Bitmap(Me.Width, Me.Height, PixelFormat.Format32bppArgb)
        Dim Drawing As Graphics = Graphics.FromImage(ScreenLayer)
        Drawing.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)
        ScreenLayer.Save(Directory.GetCurrentDirectory & IO.Path.DirectorySeparatorChar & "GLCD_THRUST_STAND_T7_" & Date.Now.Year & "_" & Date.Now.Month & "_" & Date.Now.Day & "_" & Date.Now.Hour & "_" & Date.Now.Minute & "_" & Date.Now.Second & ".png", System.Drawing.Imaging.ImageFormat.Png)
        Drawing.Dispose()
        ScreenLayer.Dispose()
        System.Diagnostics.Process.Start("explorer.exe", Directory.GetCurrentDirectory)
    End Sub

    ''' <summary>
    ''' Refuses to load while either text pane holds data. The message box offers only OK, so the
    ''' handler always exits in that case and the tab must be reset first.
    ''' </summary>
    Private Sub Button_OPEN_T7_Click(sender As Object, e As EventArgs) Handles Button_OPEN_T7.Click
        Dim StreamReader1 As StreamReader
        If TextBox_INPUT_T7.Text <> "" Or TextBox_OUTPUT_T7.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = vbOK Then
                Exit Sub
            End If

        End If
        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        ' Resets the shared parse state; counter 0 with info_ok 0 makes PortDataReceived_T7 treat
        ' the first line as coefficients.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0

        dt_T7.Clear()
        Cursor = Cursors.WaitCursor
        ' Any exception while reading or parsing ends the load with a message, including a line
        ' with too few fields or a coefficient box that is not numeric. Rows added before the
        ' failure stay in dt_T7, and the text built so far is still shown.
        Try
            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                StreamReader1 = New StreamReader(OpenFileDialog1.FileName)
                Using StreamReader1

                    ' Seeded with a comment-like value, so the first pass only reads the first
                    ' file line. ReadLine returns Nothing at end of file, and Nothing equals an
                    ' empty string in Visual Basic, so the loop stops at the end of the file or at
                    ' the first blank line.
                    line = "''''"

                    Do Until line = ""
                        ' Lets the window repaint and respond while long files are read.
                        Application.DoEvents()
                        If Strings.Left(line, 1) <> "'" Then
                            ' The line is handed over as ASCII bytes in TempBuffer, the buffer
                            ' PortDataReceived_T7 decodes; characters outside ASCII become
                            ' question marks.
                            TempBuffer = System.Text.Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T7()
                            line = StreamReader1.ReadLine
                        Else
                            line = StreamReader1.ReadLine
                        End If
                    Loop
                End Using
            End If

        Catch ex As Exception
            MsgBox("THE FILE COULD NOT BE OPENED" & vbNewLine & "Error message:" & _
         vbNewLine & vbNewLine & ex.Message, , "ERROR")
        End Try
        TextBox_INPUT_T7.Text = input_string
        TextBox_OUTPUT_T7.Text = output_string
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Parses one line from TempBuffer, and every line is echoed to input_string before its role is
    ''' decided. The split must yield at least six fields. Fields are shifted right by one so that
    ''' CH(0) carries the running counter, and the original sixth field is overwritten.
    ''' </summary>
    Sub PortDataReceived_T7()
        input_string = input_string & System.Text.Encoding.ASCII.GetString(TempBuffer) & vbNewLine
        line = System.Text.Encoding.ASCII.GetString(TempBuffer)
        If Strings.Left(line, 1) <> "'" Then

            CH = line.Split(StringSeparators, StringSplitOptions.None)

            For i = 5 To 1 Step -1
                CH(i) = CH(i - 1)
            Next
            CH(0) = counter.ToString

            ' Data line: the coefficients are reread from the text boxes for every row, so values
            ' typed by the user win over those from the file. Channels A to C are multiplied by
            ' their coefficient and by 0.00980665, so a raw 1000 with coefficient 1 gives 9.81
            ' after rounding. The fourth channel is divided by its coefficient, so a zero there
            ' yields infinity or NaN rather than an exception.
            If info_ok = 1 Then
                coefa = CType(TextBox_COEF_A_T7.Text, Double)
                coefb = CType(TextBox_COEF_B_T7.Text, Double)
                coefc = CType(TextBox_COEF_C_T7.Text, Double)
                coeft = CType(TextBox_COEF_T_T7.Text, Double)


                temp = Double.Parse(CH(2)) * coefa * 0.00980665
                CH(2) = Math.Round(temp, 2).ToString

                temp = Double.Parse(CH(3)) * coefb * 0.00980665
                CH(3) = Math.Round(temp, 2).ToString

                temp = Double.Parse(CH(4)) * coefc * 0.00980665
                CH(4) = Math.Round(temp, 2).ToString

                temp = Double.Parse(CH(5)) / coeft
                CH(5) = Math.Round(temp, 2).ToString

                ' dt_T7 columns are the counter, the first original field, the three converted
                ' channels and the divided fourth channel; output_string mirrors the new row
                ' joined with semicolons.
                dt_T7.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))
                output_string = output_string & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(0).ToString & ";" & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(1).ToString & ";" & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(2).ToString & ";" & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(3).ToString & ";" & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(4).ToString & ";" & dt_T7.Rows(dt_T7.Rows.Count - 1).Item(5).ToString & Environment.NewLine
            End If
            ' First line: the four fields after the first become the coefficients. Each text box
            ' is filled only when it is empty, so entries made by the user survive.
            If counter = 0 And info_ok = 0 Then
                coefa = Double.Parse(CH(2))
                coefb = Double.Parse(CH(3))
                coefc = Double.Parse(CH(4))
                coeft = Double.Parse(CH(5))
                If TextBox_COEF_A_T7.Text = "" Then
                    TextBox_COEF_A_T7.Text = coefa.ToString
                End If
                If TextBox_COEF_B_T7.Text = "" Then
                    TextBox_COEF_B_T7.Text = coefb.ToString
                End If
                If TextBox_COEF_C_T7.Text = "" Then
                    TextBox_COEF_C_T7.Text = coefc.ToString
                End If
                If TextBox_COEF_T_T7.Text = "" Then
                    TextBox_COEF_T_T7.Text = coeft.ToString
                End If
            End If
            ' Second line: fills the test name, number, MGR and trigger port boxes when they are
            ' empty, then sets info_ok so later lines count as data. counter is zeroed here and
            ' incremented below, so the first data row is numbered 1.
            If counter = 1 And info_ok = 0 Then
                If TextBox_TEST_NAME_T7.Text = "" Then
                    TextBox_TEST_NAME_T7.Text = CH(2)
                End If
                If TextBox_TEST_N_T7.Text = "" Then
                    TextBox_TEST_N_T7.Text = CH(3)
                End If
                If TextBox_MGR_T7.Text = "" Then
                    TextBox_MGR_T7.Text = CH(4)
                End If
                If TextBox_TRIG_PORT_T7.Text = "" Then
                    TextBox_TRIG_PORT_T7.Text = CH(5)
                End If
                counter = 0
                info_ok = 1
            End If
            counter += 1

        End If

    End Sub

    ''' <summary>
    ''' Hides every T7 result label; Button_RESET_T7_Click calls it first.
    ''' </summary>
    Sub HideLabels_T7()
        Label_Fmax_T7.Visible = False
        Label_TFmax_T7.Visible = False
        Label_Favg_T7.Visible = False
        Label_Tburn_T7.Visible = False
        Label_Isp_T7.Visible = False
        Label_Ito_T7.Visible = False
        Label_Mgr_T7.Visible = False
        Label_CLASS_T7.Visible = False
        Label_M_LEVEL_T7.Visible = False
    End Sub


    ''' <summary>
    ''' Each grid box maps directly onto the matching axis grid, and unchecking during reset turns
    ''' the grids off through these handlers.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_X_MajorGrid_T7.CheckedChanged
        If CheckBox_X_MajorGrid_T7.Checked = True Then
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = True
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_X_MinorGrid_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_X_MinorGrid_T7.CheckedChanged
        If CheckBox_X_MinorGrid_T7.Checked = True Then
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = True
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisX.MinorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MajorGrid_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Y_MajorGrid_T7.CheckedChanged
        If CheckBox_Y_MajorGrid_T7.Checked = True Then
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = True
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MinorGrid_T7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Y_MinorGrid_T7.CheckedChanged
        If CheckBox_Y_MinorGrid_T7.Checked = True Then
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = True
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.MinorGrid.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A typed value sets the axis minimum directly. Text that does not parse, such as a lone minus
    ''' sign while typing, is ignored and the previous limit stays. Emptying the box restores
    ''' T7_y_min_abs rounded to two decimals.
    ''' </summary>
    Private Sub TextBox_Ymin_T7_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Ymin_T7.TextChanged
        If TextBox_Ymin_T7.Text <> "" Then
            Try
                Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum = Double.Parse(TextBox_Ymin_T7.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Minimum = Math.Round(T7_y_min_abs, 2)
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the minimum handler, using T7_y_max_abs as the fallback.
    ''' </summary>
    Private Sub TextBox_Ymax_T7_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Ymax_T7.TextChanged
        If TextBox_Ymax_T7.Text <> "" Then
            Try
                Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Double.Parse(TextBox_Ymax_T7.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T7.ChartAreas("ChartArea_T7").AxisY.Maximum = Math.Round(T7_y_max_abs, 2)
        End If

    End Sub


    ''' <summary>
    ''' Returns the T7 tab to its start state: hides the labels and chart area and empties the four
    ''' series, dt_T7 and both text panes, so Button_OPEN_T7_Click will accept a new file. Clearing
    ''' the Y limit boxes fires their handlers, which put the axis back on the stored fallback
    ''' limits.
    ''' </summary>
    Private Sub Button_RESET_T7_Click(sender As Object, e As EventArgs) Handles Button_RESET_T7.Click
        HideLabels_T7()

        Chart_T7.ChartAreas("ChartArea_T7").Visible = False
        Chart_T7.Series("T7_CHA").Points.Clear()
        Chart_T7.Series("T7_CHB").Points.Clear()
        Chart_T7.Series("T7_CHC").Points.Clear()
        Chart_T7.Series("T7_CHT").Points.Clear()

        dt_T7.Clear()

        TextBox_INPUT_T7.Clear()
        TextBox_OUTPUT_T7.Clear()

        CheckBox_CHA_T7.Checked = False
        CheckBox_CHB_T7.Checked = False
        CheckBox_CHC_T7.Checked = False
        CheckBox_CHT_T7.Checked = False

        TextBox_Xmin_T7.Clear()
        TextBox_Ymin_T7.Clear()
        TextBox_Xmax_T7.Clear()
        TextBox_Ymax_T7.Clear()

        CheckBox_X_MajorGrid_T7.Checked = False
        CheckBox_Y_MajorGrid_T7.Checked = False
        CheckBox_X_MinorGrid_T7.Checked = False
        CheckBox_Y_MinorGrid_T7.Checked = False

        ' Default analysis settings: incremental mode on with 3 increments and a steady state of
        ' 0.25, and waiver off with 0.5 preloaded.
        CheckBox_WAIVER_T7.Checked = False
        TextBox_WAIVER_T7.Text = "0.5"
        CheckBox_INCREMENTAL_T7.Checked = True
        TextBox_INCREMENTS_T7.Text = "3"
        TextBox_STEADY_STATE_T7.Text = "0.25"

        ' The coefficient and header boxes are emptied so that the first two lines of the next
        ' file can fill them.
        TextBox_COEF_A_T7.Clear()
        TextBox_COEF_C_T7.Clear()
        TextBox_COEF_B_T7.Clear()
        TextBox_COEF_T_T7.Clear()
        TextBox_TEST_N_T7.Clear()

        TextBox_TRIG_PORT_T7.Clear()


        TextBox_TEST_NAME_T7.Clear()
        TextBox_MGR_T7.Clear()
        TextBox_NOTES_T7.Clear()

    End Sub

End Class
