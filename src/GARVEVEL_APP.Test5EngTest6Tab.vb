' Handles two parts of the main form: exporting a trimmed burn from the tab-5 table as ENG text
' and chart points, and loading a logged text file offline on tab 6. The Open handler reads the
' file line by line, puts each line into the shared TempBuffer, and calls PortDataReceived_T6.
' That parser uses the counter and info_ok fields as a small state machine: the first data line
' supplies calibration coefficients, the second supplies test details, and every later line
' becomes a scaled row in dt_T6 and in the output text. The tab-6 channel check boxes act as a
' single choice, and the axis text boxes override the chart limits. Reset returns the tab to its
' defaults, so the next load refills the header boxes from the file.
Imports System.IO.Ports
Imports System.Text
Imports System.IO
Imports System.Data.OleDb
Imports System.Math

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////

#Region "DECLARATION"

    ''' <summary>
    ''' Fallback Y-axis limits, applied when the Ymin or Ymax box is emptied; both are rounded to
    ''' two decimals before use.
    ''' </summary>
    Private T6_y_min_abs As Double
    Private T6_y_max_abs As Double
#End Region

#Region "CONTROLS"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can attach to their events.
    ''' </summary>
    Friend WithEvents TextBox_Ymax_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_NAME_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmax_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmin_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INPUT_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OUTPUT_T6 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_X_MajorGrid_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_X_MinorGrid_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MajorGrid_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Y_MinorGrid_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_Isp_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_Ito_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_M_LEVEL_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_Tburn_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_Favg_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_Fmax_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_CLASS_T6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_CHC_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHB_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHA_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHT_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RESET_T6 As System.Windows.Forms.Button
    Friend WithEvents Button_IMG_T6 As System.Windows.Forms.Button
    Friend WithEvents Button_OPEN_T6 As System.Windows.Forms.Button
    Friend WithEvents Button_PLOT_T6 As System.Windows.Forms.Button
#End Region

#Region "ENG"
    ''' <summary>
    ''' Waiver and incremental modes exclude each other: checking one clears the other. Unchecking
    ''' does nothing, so both can end up off.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WAIVER_T5.CheckedChanged
        If CheckBox_WAIVER_T5.Checked = True Then
            CheckBox_INCREMENTAL_T5.Checked = False
        End If
    End Sub
    Private Sub CheckBox_INCREMENTAL_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_INCREMENTAL_T5.CheckedChanged
        If CheckBox_INCREMENTAL_T5.Checked = True Then
            CheckBox_WAIVER_T5.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Builds the ENG export from tab 5. ResetEng runs first so the chart and text start empty. The
    ''' motor code joins motor_class with the average force rounded to a whole number, e.g. class
    ''' "F" and favg 23.6 give "F24".
    ''' </summary>
    Private Sub Button_ENG_T5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ENG_T5.Click
        ResetEng()

        TextBox_ENG_MGR.Text = TextBox_MGR_T5.Text
        TextBox_ENG_CODE.Text = motor_class + Math.Round(favg, 0).ToString

        ' temp_string is not reset between the two channel blocks. If both A and B are checked,
        ' the text holds channel A's points followed by channel B's, and both go into the same ENG
        ' series.
        temp_string = ""

        If CheckBox_CHA_T5.Checked = True Then
            ' Emits rows after f_start_position through f_end_position inclusive. Time is made
            ' relative to f_start_time and column 2 relative to f_start_value, both rounded to
            ' three decimals, giving one "x y" pair per line.
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(CStr(dt_T5.Rows(i).Item(1))) - f_start_time
                y = Double.Parse(CStr(dt_T5.Rows(i).Item(2))) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next

            ' If the last raw sample is not zero at three decimals, a zero-valued closing point is
            ' appended one sample interval past the end. Its time is the span from start row to
            ' end row plus the last row spacing, e.g. start 1.000, previous 3.490, end 3.500 gives
            ' 2.5 + 0.01 = 2.51. The test reads the raw column, not the offset value, and this
            ' point goes into the text only, not the chart.
            If Math.Round(Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(2))), 3) <> 0.0 Then
                x = Math.Round((Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(1))) - Double.Parse(CStr(dt_T5.Rows(f_start_position).Item(1)))), 3) + _
                    Math.Round(Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(1))) - Double.Parse(CStr(dt_T5.Rows(f_end_position - 1).Item(1))), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            ' Switches to the tab that holds the ENG chart and text.
            TabControl1.SelectedTab = TabPage12
        End If

        ' Same steps as channel A, but values come from column 3.
        If CheckBox_CHB_T5.Checked = True Then
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(CStr(dt_T5.Rows(i).Item(1))) - f_start_time
                y = Double.Parse(CStr(dt_T5.Rows(i).Item(3))) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next

            If Math.Round(Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(3))), 3) <> 0.0 Then
                x = Math.Round((Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(1))) - Double.Parse(CStr(dt_T5.Rows(f_start_position).Item(1)))), 3) + _
                    Math.Round(Double.Parse(CStr(dt_T5.Rows(f_end_position).Item(1))) - Double.Parse(CStr(dt_T5.Rows(f_end_position - 1).Item(1))), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbNewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12
        End If
    End Sub
#End Region

#Region "T6"

    ''' <summary>
    ''' Channel boxes form a single choice: checking any one clears the other three. The cleared
    ''' boxes raise their own CheckedChanged, but they do nothing because they are now unchecked, so
    ''' the handlers do not loop.
    ''' </summary>
    Private Sub CheckBox_CHA_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T6.CheckedChanged
        If CheckBox_CHA_T6.Checked = True Then
            CheckBox_CHB_T6.Checked = False
            CheckBox_CHC_T6.Checked = False
            CheckBox_CHT_T6.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHB_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T6.CheckedChanged
        If CheckBox_CHB_T6.Checked = True Then
            CheckBox_CHA_T6.Checked = False
            CheckBox_CHC_T6.Checked = False
            CheckBox_CHT_T6.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHC_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T6.CheckedChanged
        If CheckBox_CHC_T6.Checked = True Then
            CheckBox_CHA_T6.Checked = False
            CheckBox_CHB_T6.Checked = False
            CheckBox_CHT_T6.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHT_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T6.CheckedChanged
        If CheckBox_CHT_T6.Checked = True Then
            CheckBox_CHA_T6.Checked = False
            CheckBox_CHB_T6.Checked = False
            CheckBox_CHC_T6.Checked = False
        End If
    End Sub
#Region "PLOT"
    Private Sub Button_PLOT_T6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT_T6.Click
        PlotOffLine_T6()
    End Sub

    ''' <summary>
    ''' Captures the screen rectangle the form covers at its screen location, so any window
    ''' overlapping the form is captured too. The image is saved as a PNG in the current directory,
    ''' named from the current date and time fields without zero padding, and Explorer then opens
    ''' that folder.
    ''' </summary>
    Private Sub Button_IMG_T6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IMG_T6.Click
        Dim img As New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim graph As Graphics = Graphics.FromImage(img)

        graph.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size, CopyPixelOperation.SourceCopy)
        img.Save(Directory.GetCurrentDirectory() & IO.Path.DirectorySeparatorChar & "GLCD_THRUST_STAND_T6_" & System.DateTime.Now.Year & "_" & System.DateTime.Now.Month & "_" & System.DateTime.Now.Day & "_" & System.DateTime.Now.Hour & "_" & System.DateTime.Now.Minute & "_" & System.DateTime.Now.Second & ".png", Imaging.ImageFormat.Png)
        ' The Graphics object and the bitmap hold GDI resources, so both are disposed once the
        ' file is written.
        graph.Dispose()
        img.Dispose()
        System.Diagnostics.Process.Start("explorer.exe", Directory.GetCurrentDirectory())
    End Sub
#End Region

#Region "OPEN"
    ''' <summary>
    ''' Refuses to load over existing data. The exclamation box offers only an OK button, so
    ''' whenever either text box has content the handler always returns, and Reset must be used
    ''' first.
    ''' </summary>
    Private Sub Button_OPEN_T6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OPEN_T6.Click
        If TextBox_INPUT_T6.Text <> "" Or TextBox_OUTPUT_T6.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then : Exit Sub : End If
        End If

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

        ' Clears the shared parse state so PortDataReceived_T6 treats the first data line of the
        ' new file as the coefficient line.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0

        dt_T6.Clear()

        Cursor = Cursors.WaitCursor

        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim objReader As StreamReader = New StreamReader(OpenFileDialog1.FileName)
                Using objReader

                    ' Seeded with an apostrophe value so the loop runs and its first pass only
                    ' reads the first line. The loop stops at the first blank line and at end of
                    ' file, because ReadLine returns Nothing there and VB compares Nothing as
                    ' equal to "".
                    line = "''''"
                    Do Until line = ""
                        ' Processes pending window messages between lines, since parsing runs on
                        ' the UI thread.
                        Application.DoEvents()

                        ' Lines that begin with an apostrophe are skipped as comments. Any other
                        ' line goes to the parser through TempBuffer as ASCII bytes.
                        If Not Strings.Left(line, 1) = "'" Then
                            TempBuffer = Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T6()
                            line = objReader.ReadLine()
                        Else
                            line = objReader.ReadLine()
                        End If
                    Loop

                End Using
            End If
        Catch ex As Exception
            ' Any failure while reading or parsing ends the load here, including an exception
            ' thrown from PortDataReceived_T6 on a malformed line. Rows parsed before the error
            ' stay in dt_T6 and are still shown in the text boxes below.
            MsgBox("THE FILE COULD NOT BE OPENED" & vbNewLine & _
                   "Error message:" & vbNewLine & vbNewLine & ex.Message, _
                   MsgBoxStyle.OkOnly, _
                   "ERROR")
        End Try

        TextBox_INPUT_T6.Text = input_string
        TextBox_OUTPUT_T6.Text = output_string

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Parses the one line held in TempBuffer. The raw line is appended to input_string before
    ''' anything else, so header lines appear in the input text as well.
    ''' </summary>
    Public Sub PortDataReceived_T6()
        input_string = input_string & Encoding.ASCII.GetString(TempBuffer) & vbNewLine
        line = Encoding.ASCII.GetString(TempBuffer)

        If Strings.Left(line, 1) = "'" Then : Exit Sub : End If

        ' The line must split into at least six fields, or the index shift below throws. After the
        ' shift, fields 0 to 4 sit in CH(1) to CH(5), the sixth field is overwritten, and CH(0)
        ' holds the running sample counter.
        CH = line.Split(StringSeparators, StringSplitOptions.None)

        For i = 5 To 1 Step -1
            CH(i) = CH(i - 1)
        Next
        CH(0) = counter.ToString

        ' Sample branch. It sits before the header branches so the line that sets info_ok to 1 is
        ' not also stored as a sample. Coefficients are re-read from the text boxes on every line,
        ' so values typed by the user take effect; CDbl throws if a box is empty or not numeric.
        If info_ok = 1 Then
            coefa = CDbl(TextBox_COEF_A_T6.Text)
            coefb = CDbl(TextBox_COEF_B_T6.Text)
            coefc = CDbl(TextBox_COEF_C_T6.Text)
            coeft = CDbl(TextBox_COEF_T_T6.Text)
            ' Force channels use raw × coefficient × 0.00980665, which is standard gravity divided
            ' by 1000 (grams-force to newtons). For example, raw 1000 with coefficient 0.5 gives
            ' 4.903325, stored as "4.9".
            temp = Double.Parse(CH(2)) * coefa * 0.00980665
            CH(2) = System.Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(3)) * coefb * 0.00980665
            CH(3) = System.Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(4)) * coefc * 0.00980665
            CH(4) = System.Math.Round(temp, 2).ToString
            ' The last channel is divided by its coefficient instead, e.g. raw 2500 with
            ' coefficient 10 gives 250.
            temp = Double.Parse(CH(5)) / coeft
            CH(5) = System.Math.Round(temp, 2).ToString
            dt_T6.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))

            ' Mirrors the row just added as a semicolon-separated line: counter, first field, the
            ' three forces, then the last channel.
            output_string = output_string & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(0).ToString & ";" _
                                          & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(1).ToString & ";" _
                                          & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(2).ToString & ";" _
                                          & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(3).ToString & ";" _
                                          & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(4).ToString & ";" _
                                          & dt_T6.Rows(dt_T6.Rows.Count - 1).Item(5).ToString & Environment.NewLine
        End If

        ' The first data line (counter 0) carries the coefficients. They only fill boxes that are
        ' empty, so values the user typed are kept.
        If counter = 0 And info_ok = 0 Then
            coefa = Double.Parse(CH(2))
            coefb = Double.Parse(CH(3))
            coefc = Double.Parse(CH(4))
            coeft = Double.Parse(CH(5))
            If TextBox_COEF_A_T6.Text = "" Then : TextBox_COEF_A_T6.Text = coefa.ToString : End If
            If TextBox_COEF_B_T6.Text = "" Then : TextBox_COEF_B_T6.Text = coefb.ToString : End If
            If TextBox_COEF_C_T6.Text = "" Then : TextBox_COEF_C_T6.Text = coefc.ToString : End If
            If TextBox_COEF_T_T6.Text = "" Then : TextBox_COEF_T_T6.Text = coeft.ToString : End If
        End If

        ' The second data line carries the test details. Setting counter to 0 here and adding 1
        ' below numbers the first sample 1, and info_ok = 1 sends every later line to the sample
        ' branch.
        If counter = 1 And info_ok = 0 Then
            If TextBox_TEST_NAME_T6.Text = "" Then : TextBox_TEST_NAME_T6.Text = CH(2) : End If
            If TextBox_TEST_N_T6.Text = "" Then : TextBox_TEST_N_T6.Text = CH(3) : End If
            If TextBox_MGR_T6.Text = "" Then : TextBox_MGR_T6.Text = CH(4) : End If
            If TextBox_TRIG_PORT_T6.Text = "" Then : TextBox_TRIG_PORT_T6.Text = CH(5) : End If
            counter = 0
            info_ok = 1
        End If
        counter = counter + 1
    End Sub

    Sub HideLabels_T6()
        Label_Fmax_T6.Visible = False
        Label_TFmax_T6.Visible = False
        Label_Favg_T6.Visible = False
        Label_Tburn_T6.Visible = False
        Label_Isp_T6.Visible = False
        Label_Ito_T6.Visible = False
        Label_Mgr_T6.Visible = False
        Label_CLASS_T6.Visible = False
        Label_M_LEVEL_T6.Visible = False
    End Sub
#End Region

#Region "PLOT AXIS"
    ''' <summary>
    ''' Each grid box maps directly to the matching grid on ChartArea_T6, so clearing the box during
    ''' Reset also turns the grid off.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MajorGrid_T6.CheckedChanged
        If CheckBox_X_MajorGrid_T6.Checked = True Then
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = True
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MajorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_X_MinorGrid_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MinorGrid_T6.CheckedChanged
        If CheckBox_X_MinorGrid_T6.Checked = True Then
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = True
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisX.MinorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_Y_MajorGrid_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T6.CheckedChanged
        If CheckBox_Y_MajorGrid_T6.Checked = True Then
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = True
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MajorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_Y_MinorGrid_T6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T6.CheckedChanged
        If CheckBox_Y_MinorGrid_T6.Checked = True Then
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = True
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.MinorGrid.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' A typed value overrides the Y minimum. An unparseable entry is ignored and the axis keeps
    ''' its previous minimum. An empty box restores the stored lower extreme, rounded to two
    ''' decimals.
    ''' </summary>
    Private Sub TextBox_Ymin_T6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin_T6.TextChanged
        If TextBox_Ymin_T6.Text <> "" Then
            Try : Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum = Double.Parse(TextBox_Ymin_T6.Text) : Catch ex As Exception : End Try
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Minimum = Math.Round(T6_y_min_abs, 2)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the Y maximum, falling back to the stored upper extreme.
    ''' </summary>
    Private Sub TextBox_Ymax_T6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax_T6.TextChanged
        If TextBox_Ymax_T6.Text <> "" Then
            Try : Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Double.Parse(TextBox_Ymax_T6.Text) : Catch ex As Exception : End Try
        Else
            Chart_T6.ChartAreas("ChartArea_T6").AxisY.Maximum = Math.Round(T6_y_max_abs, 2)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns tab 6 to its initial state. Clearing the coefficient and header boxes matters for
    ''' the next load, because the header lines only fill empty boxes. Clearing the Ymin/Ymax and
    ''' grid boxes fires their handlers, which reset the axis limits to the stored extremes and turn
    ''' the grids off.
    ''' </summary>
    Private Sub Button_RESET_T6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RESET_T6.Click
        HideLabels_T6()

        Chart_T6.ChartAreas("ChartArea_T6").Visible = False

        Chart_T6.Series("T6_CHA").Points.Clear()
        Chart_T6.Series("T6_CHB").Points.Clear()
        Chart_T6.Series("T6_CHC").Points.Clear()
        Chart_T6.Series("T6_CHT").Points.Clear()

        dt_T6.Clear()

        TextBox_INPUT_T6.Clear()
        TextBox_OUTPUT_T6.Clear()

        CheckBox_CHA_T6.Checked = False
        CheckBox_CHB_T6.Checked = False
        CheckBox_CHC_T6.Checked = False
        CheckBox_CHT_T6.Checked = False

        TextBox_Xmin_T6.Clear()
        TextBox_Ymin_T6.Clear()
        TextBox_Xmax_T6.Clear()
        TextBox_Ymax_T6.Clear()

        CheckBox_X_MajorGrid_T6.Checked = False
        CheckBox_Y_MajorGrid_T6.Checked = False
        CheckBox_X_MinorGrid_T6.Checked = False
        CheckBox_Y_MinorGrid_T6.Checked = False

        ' Restores the default analysis settings shown on the tab: waiver off, incremental on, and
        ' their numeric entries refilled.
        CheckBox_WAIVER_T6.Checked = False
        TextBox_WAIVER_T6.Text = "0.5"

        CheckBox_INCREMENTAL_T6.Checked = True
        TextBox_INCREMENTS_T6.Text = "3"
        TextBox_STEADY_STATE_T6.Text = "0.25"

        TextBox_COEF_A_T6.Clear()
        TextBox_COEF_C_T6.Clear()
        TextBox_COEF_B_T6.Clear()
        TextBox_COEF_T_T6.Clear()

        TextBox_TEST_N_T6.Clear()
        TextBox_TRIG_PORT_T6.Clear()
        TextBox_TEST_NAME_T6.Clear()
        TextBox_MGR_T6.Clear()
        TextBox_NOTES_T6.Clear()
    End Sub
#End Region
End Class
