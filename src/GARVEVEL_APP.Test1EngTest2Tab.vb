' Windows Forms handlers for a test-stand form with three jobs: loading a logged text file into
' dt_T2, turning a burn window of dt_T1 into engine data text and chart points, and driving the T2
' chart's axis limits, grids, screenshot and reset. Loading runs Button_OPEN_T2_Click, which feeds
' each line through TempBuffer into PortDataReceived_T2. The two share line, counter, info_ok,
' input_string and output_string, and those values must be reset before a file is read. The first
' data line supplies calibration coefficients, the second supplies test details, and every later
' line becomes a scaled row of dt_T2.
Imports System.Data.OleDb
Imports System.IO
Imports WMPLib
Imports System.Text
Imports Microsoft.VisualBasic
Imports DORMETRA.MODULE_GARVEVEL
Imports DORMETRA.MODULE_USER_DEFINED
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    Dim temp_string As String
    Dim f_start_position As Integer
    ''' <summary>
    ''' Subtracted from every exported time so the engine curve starts at zero seconds.
    ''' </summary>
    Dim f_start_time As Double
    ''' <summary>
    ''' Subtracted from every exported channel value so the curve is measured from the starting
    ''' level.
    ''' </summary>
    Dim f_start_value As Double
    Dim f_end_position As Integer
    Dim favg As Double
    Dim motor_class As String
    Dim x As Double
    Dim y As Double
    Dim T2_y_min_abs As Double
    Dim T2_y_max_abs As Double
    Dim fmax_value As Double
    Dim fmax_time As Double
    Dim f_end_time As Double
    Dim ito As Double
    Dim isp As Double
    Dim mgr As Double
    Dim mgr_start As Double
    Dim mgr_end As Double
    Dim tburn As Double
    Dim waiver As Double
    Dim steady_state As Double
    Dim motor_level As String
    Dim x_min As Integer
    Dim x_max As Integer
    Dim y1, y2, y3, y4, y5, y6, y7, y8, y9, y10 As Double
    Dim CH2_y_min_abs, CH3_y_min_abs, CH4_y_min_abs, CH5_y_min_abs As Double
    Dim CH2_y_max_abs, CH3_y_max_abs, CH4_y_max_abs, CH5_y_max_abs As Double

#Region "TAB 1"
    ''' <summary>
    ''' Waiver and incremental are kept mutually exclusive. Unchecking the other box fires its
    ''' handler, but that handler only acts on a checked box, so the two cannot keep toggling each
    ''' other.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WAIVER_T1.CheckedChanged
        If (CheckBox_WAIVER_T1.Checked = True) Then CheckBox_INCREMENTAL_T1.Checked = False
    End Sub
    Private Sub CheckBox_INCREMENTAL_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_INCREMENTAL_T1.CheckedChanged
        If (CheckBox_INCREMENTAL_T1.Checked = True) Then CheckBox_WAIVER_T1.Checked = False
    End Sub
#End Region
#Region "Tab 5"
    ''' <summary>
    ''' Builds the engine data text from dt_T1 rows after f_start_position up to f_end_position.
    ''' Column 1 is time, and columns 2 and 3 are the A and B channels. If both channel boxes are
    ''' checked, B's points are appended after A's in the same text and the same chart series.
    ''' </summary>
    Private Sub Button_ENG_T1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ENG_T1.Click
        ResetEng()
        TextBox_ENG_MGR.Text = TextBox_MGR_T1.Text
        ' The code joins motor_class to favg rounded to a whole number, so "D" with 12.4 gives
        ' "D12".
        TextBox_ENG_CODE.Text = motor_class + Math.Round(favg, 0).ToString
        temp_string = ""
        If CheckBox_CHA_T1.Checked = True Then
            ' The loop starts one row after f_start_position, so the start row itself, which is
            ' the zero reference, is not exported. If f_end_position is not above
            ' f_start_position, the loop adds nothing.
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(dt_T1.Rows(i)(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i)(2)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            ' If the last exported value is not zero, a closing zero point is appended to the text
            ' only, not to the chart. Its time is the window length plus one sample interval. With
            ' a start at 1.000, a previous sample at 2.990 and an end at 3.000, that gives 2.000 +
            ' 0.010 = 2.010.
            If (Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(2)), 3) <> 0) Then
                x = Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(1)) - Double.Parse(dt_T1.Rows(f_start_position)(1)), 3) + Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(1)) - Double.Parse(dt_T1.Rows(f_end_position - 1)(1)), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
            End If
            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12
        End If
        If CheckBox_CHB_T1.Checked = True Then
            For i As Integer = f_start_position + 1 To f_end_position
                x = Double.Parse(dt_T1.Rows(i)(1)) - f_start_time
                y = Double.Parse(dt_T1.Rows(i)(3)) - f_start_value
                x = Math.Round(x, 3)
                y = Math.Round(y, 3)
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
                Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next
            If (Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(3)), 3) <> 0) Then
                x = Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(1)) - Double.Parse(dt_T1.Rows(f_start_position)(1)), 3) + Math.Round(Double.Parse(dt_T1.Rows(f_end_position)(1)) - Double.Parse(dt_T1.Rows(f_end_position - 1)(1)), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
            End If
            TextBox_ENG_DATA.Text = temp_string
            TabControl1.SelectedTab = TabPage12
        End If
    End Sub 'CALCULATES AND CONTROLLES THE DATA FOR THE SIMULATOR
#End Region

#Region "TAB 2"
    ''' <summary>
    ''' The four T2 channel boxes act like radio buttons. Checking one unchecks the other three, and
    ''' unchecking has no side effect.
    ''' </summary>
    Private Sub CheckBox_CHA_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T2.CheckedChanged
        If (CheckBox_CHA_T2.Checked = True) Then
            CheckBox_CHB_T2.Checked = False
            CheckBox_CHC_T2.Checked = False
            CheckBox_CHT_T2.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHB_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T2.CheckedChanged
        If (CheckBox_CHB_T2.Checked = True) Then
            CheckBox_CHA_T2.Checked = False
            CheckBox_CHC_T2.Checked = False
            CheckBox_CHT_T2.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHC_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T2.CheckedChanged
        If (CheckBox_CHC_T2.Checked = True) Then
            CheckBox_CHA_T2.Checked = False
            CheckBox_CHB_T2.Checked = False
            CheckBox_CHT_T2.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHT_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T2.CheckedChanged
        If (CheckBox_CHT_T2.Checked = True) Then
            CheckBox_CHA_T2.Checked = False
            CheckBox_CHB_T2.Checked = False
            CheckBox_CHC_T2.Checked = False
        End If
    End Sub
    Private Sub Button_PLOT_T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT_T2.Click
        PlotOffLine_T2()
    End Sub

    Private Sub Button_IMG_T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IMG_T2.Click
        ' Copies the screen area under the form, so anything overlapping the window is captured
        ' too. The file is saved in the working directory, which Explorer then opens.
        Dim Screenshot As Bitmap = New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(Screenshot)
        g.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size, CopyPixelOperation.SourceCopy)
        ' The timestamp parts are not zero-padded, so a minute of 5 appears as "_5".
        Screenshot.Save(Directory.GetCurrentDirectory + IO.Path.DirectorySeparatorChar + "GLCD_THRUST_STAND_T2_" + System.DateTime.Now.Year.ToString + "_" + System.DateTime.Now.Month.ToString + "_" + System.DateTime.Now.Day.ToString + "_" + System.DateTime.Now.Hour.ToString + "_" + System.DateTime.Now.Minute.ToString + "_" + System.DateTime.Now.Second.ToString + ".png", System.Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        Screenshot.Dispose()
        Process.Start("explorer.exe", Directory.GetCurrentDirectory)
    End Sub

    Private Sub Button_OPEN_T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OPEN_T2.Click
        ' A vbExclamation box shows only an OK button, so the load is always refused while either
        ' text box holds text. The user must clear them first, for example with Reset.
        If (TextBox_INPUT_T2.Text <> "" Or TextBox_OUTPUT_T2.Text <> "") Then If (MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", vbExclamation, "MESSAGE") = vbOK) Then Exit Sub
        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        input_string = ""
        output_string = ""
        ' Clearing counter and info_ok makes PortDataReceived_T2 read the next two data lines as
        ' the coefficient and test-detail headers again.
        counter = 0
        info_ok = 0
        dt_T2.Clear()
        Me.Cursor = Cursors.WaitCursor
        Try
            If (OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Dim lReader As System.IO.StreamReader = New System.IO.StreamReader(OpenFileDialog1.FileName)
                Using lReader
                    ' Seeded with a comment-like value so the first pass only reads a line.
                    ' Reading stops at the first empty line or at end of file, since VB treats
                    ' Nothing as equal to "".
                    line = "''''"
                    While (line <> "")
                        ' DoEvents keeps the form responsive while long files are read.
                        Application.DoEvents()
                        ' Lines beginning with an apostrophe are skipped here and never reach the
                        ' parser or input_string.
                        If (Microsoft.VisualBasic.Left(line, 1) <> "'") Then
                            TempBuffer = System.Text.Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T2()
                            line = lReader.ReadLine()
                        Else : line = lReader.ReadLine()
                        End If
                    End While
                End Using
            End If
        Catch ex As Exception
            MsgBox("THE FILE COULD NOT BE OPENED" & vbCrLf _
                    & "Error message:" & vbCrLf & vbCrLf _
                    & ex.Message, _
                    MsgBoxStyle.OkOnly, "ERROR")
        End Try
        TextBox_INPUT_T2.Text = input_string
        TextBox_OUTPUT_T2.Text = output_string
        Me.Cursor = Cursors.Default
    End Sub
    Public Sub PortDataReceived_T2()
        ' The raw line is echoed to input_string before the comment check, so callers that do not
        ' filter comments still see them in the input box.
        input_string = input_string + System.Text.Encoding.ASCII.GetString(TempBuffer) + vbNewLine
        line = System.Text.Encoding.ASCII.GetString(TempBuffer)
        If Microsoft.VisualBasic.Left(line, 1) = "'" Then Exit Sub
        ' After the split, the first five fields move up one slot and slot 0 receives the running
        ' counter. The split must therefore produce at least six fields.
        CH = line.Split(StringSeparators, StringSplitOptions.None)
        For i = 5 To 1 Step -1
            CH(i) = CH(i - 1)
        Next
        CH(0) = counter.ToString
        ' Data rows reread the coefficients from the text boxes on every line, so edited values
        ' apply to the rows that follow.
        If info_ok = 1 Then
            coefa = TextBox_COEF_A_T2.Text
            coefb = TextBox_COEF_B_T2.Text
            coefc = TextBox_COEF_C_T2.Text
            coeft = TextBox_COEF_T_T2.Text
            ' Channels A to C are multiplied by their coefficient and by 0.00980665, standard
            ' gravity divided by 1000, then rounded to two places. For example, a raw 100 with
            ' coefficient 2 gives 1.96133, stored as 1.96. Channel T is only divided by its
            ' coefficient.
            temp = (Double.Parse(CH(2)) * coefa * 0.00980665) : CH(2) = Math.Round(temp, 2).ToString
            temp = (Double.Parse(CH(3)) * coefb * 0.00980665) : CH(3) = Math.Round(temp, 2).ToString
            temp = (Double.Parse(CH(4)) * coefc * 0.00980665) : CH(4) = Math.Round(temp, 2).ToString
            temp = (Double.Parse(CH(5)) / coeft) : CH(5) = Math.Round(temp, 2).ToString
            dt_T2.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))
            ' Writes the row just added as semicolon-separated text, so the output box mirrors
            ' dt_T2.
            output_string = output_string + dt_T2.Rows(dt_T2.Rows.Count - 1)(0).ToString + ";" + dt_T2.Rows(dt_T2.Rows.Count - 1)(1).ToString + ";" + dt_T2.Rows(dt_T2.Rows.Count - 1)(2).ToString + ";" + dt_T2.Rows(dt_T2.Rows.Count - 1)(3).ToString + ";" + dt_T2.Rows(dt_T2.Rows.Count - 1)(4).ToString + ";" + dt_T2.Rows(dt_T2.Rows.Count - 1)(5).ToString + System.Environment.NewLine
        End If
        ' The first data line holds the coefficients. They fill only empty boxes, so values the
        ' user typed beforehand win.
        If counter = 0 And info_ok = 0 Then
            coefa = Double.Parse(CH(2))
            coefb = Double.Parse(CH(3))
            coefc = Double.Parse(CH(4))
            coeft = Double.Parse(CH(5))
            If TextBox_COEF_A_T2.Text = "" Then TextBox_COEF_A_T2.Text = coefa.ToString
            If TextBox_COEF_B_T2.Text = "" Then TextBox_COEF_B_T2.Text = coefb.ToString
            If TextBox_COEF_C_T2.Text = "" Then TextBox_COEF_C_T2.Text = coefc.ToString
            If TextBox_COEF_T_T2.Text = "" Then TextBox_COEF_T_T2.Text = coeft.ToString
        End If
        ' The second data line holds the test details. Counter is then set to 0 and immediately
        ' incremented, so data rows are numbered from 1.
        If counter = 1 And info_ok = 0 Then
            If TextBox_TEST_NAME_T2.Text = "" Then TextBox_TEST_NAME_T2.Text = CH(2)
            If TextBox_TEST_N_T2.Text = "" Then TextBox_TEST_N_T2.Text = CH(3)
            If TextBox_MGR_T2.Text = "" Then TextBox_MGR_T2.Text = CH(4)
            If TextBox_TRIG_PORT_T2.Text = "" Then TextBox_TRIG_PORT_T2.Text = CH(5)
            counter = 0
            info_ok = 1
        End If
        counter = counter + 1
    End Sub
    Public Sub HideLabels_T2()
        Label_Fmax_T2.Visible = False
        Label_TFmax_T2.Visible = False
        Label_Favg_T2.Visible = False
        Label_Tburn_T2.Visible = False
        Label_Isp_T2.Visible = False
        Label_Ito_T2.Visible = False
        Label_Mgr_T2.Visible = False
        Label_CLASS_T2.Visible = False
        Label_M_LEVEL_T2.Visible = False
    End Sub
    Private Sub CheckBox_X_MajorGrid_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MajorGrid_T2.CheckedChanged
        If CheckBox_X_MajorGrid_T2.Checked = True Then Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = True Else Chart_T2.ChartAreas("ChartArea_T2").AxisX.MajorGrid.Enabled = False
    End Sub
    Private Sub CheckBox_X_MinorGrid_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MinorGrid_T2.CheckedChanged
        If CheckBox_X_MinorGrid_T2.Checked = True Then Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = True Else Chart_T2.ChartAreas("ChartArea_T2").AxisX.MinorGrid.Enabled = False
    End Sub
    Private Sub CheckBox_Y_MajorGrid_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T2.CheckedChanged
        If CheckBox_Y_MajorGrid_T2.Checked = True Then Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = True Else Chart_T2.ChartAreas("ChartArea_T2").AxisY.MajorGrid.Enabled = False
    End Sub
    Private Sub CheckBox_Y_MinorGrid_T2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T2.CheckedChanged
        If CheckBox_Y_MinorGrid_T2.Checked = True Then Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = True Else Chart_T2.ChartAreas("ChartArea_T2").AxisY.MinorGrid.Enabled = False
    End Sub

    ''' <summary>
    ''' An unparsable entry is ignored and the axis keeps its previous minimum. Clearing the box
    ''' restores the stored lower bound rounded to two places.
    ''' </summary>
    Private Sub TextBox_Ymin_T2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin_T2.TextChanged
        If TextBox_Ymin_T2.Text <> "" Then
            Try
                Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum = Double.Parse(TextBox_Ymin_T2.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Minimum = Math.Round(T2_y_min_abs, 2)
        End If
    End Sub
    ''' <summary>
    ''' Same rule as the minimum box: bad text leaves the maximum unchanged, and empty text restores
    ''' the stored upper bound.
    ''' </summary>
    Private Sub TextBox_Ymax_T2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax_T2.TextChanged
        If TextBox_Ymax_T2.Text <> "" Then
            Try
                Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Double.Parse(TextBox_Ymax_T2.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T2.ChartAreas("ChartArea_T2").AxisY.Maximum = Math.Round(T2_y_max_abs, 2)
        End If
    End Sub
    Private Sub Button_RESET_T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RESET_T2.Click
        ' Clearing the limit boxes and unchecking the grid boxes fires their handlers. As a
        ' result, the axes return to the stored bounds and all grids switch off.
        HideLabels_T2()
        Chart_T2.ChartAreas("ChartArea_T2").Visible = False
        Chart_T2.Series("T2_CHA").Points.Clear()
        Chart_T2.Series("T2_CHB").Points.Clear()
        Chart_T2.Series("T2_CHC").Points.Clear()
        Chart_T2.Series("T2_CHT").Points.Clear()
        dt_T2.Clear()
        TextBox_INPUT_T2.Clear()
        TextBox_OUTPUT_T2.Clear()
        CheckBox_CHA_T2.Checked = False
        CheckBox_CHB_T2.Checked = False
        CheckBox_CHC_T2.Checked = False
        CheckBox_CHT_T2.Checked = False
        TextBox_Xmin_T2.Clear()
        TextBox_Ymin_T2.Clear()
        TextBox_Xmax_T2.Clear()
        TextBox_Ymax_T2.Clear()
        CheckBox_X_MajorGrid_T2.Checked = False
        CheckBox_Y_MajorGrid_T2.Checked = False
        CheckBox_X_MinorGrid_T2.Checked = False
        CheckBox_Y_MinorGrid_T2.Checked = False
        CheckBox_WAIVER_T2.Checked = False
        ' Restores the default analysis settings: waiver 0.5, incremental mode with 3 increments,
        ' and steady state 0.25.
        TextBox_WAIVER_T2.Text = "0.5"
        CheckBox_INCREMENTAL_T2.Checked = True
        TextBox_INCREMENTS_T2.Text = "3"
        TextBox_STEADY_STATE_T2.Text = "0.25"
        TextBox_COEF_A_T2.Clear()
        TextBox_COEF_C_T2.Clear()
        TextBox_COEF_B_T2.Clear()
        TextBox_COEF_T_T2.Clear()
        TextBox_TEST_N_T2.Clear()
        TextBox_TRIG_PORT_T2.Clear()
        TextBox_TEST_NAME_T2.Clear()
        TextBox_MGR_T2.Clear()
        TextBox_NOTES_T2.Clear()
    End Sub
#End Region
End Class
