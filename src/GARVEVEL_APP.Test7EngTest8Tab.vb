' Handles the T7 and T8 tabs of the thrust stand form: the ENG buttons turn channel A and/or B of
' a loaded table into "time value" text lines and chart points, and the T8 offline section loads a
' text file, scales it and lets the user plot and capture it. On load, Button_OPEN_T8_Click feeds
' each non-comment line through TempBuffer into PortDataReceived_T8. That method fills dt_T8,
' input_string and output_string, using counter and info_ok so the first two data lines are read
' as coefficients and test info rather than samples. The ENG buttons only read f_start_position,
' f_end_position, f_start_time, f_start_value, favg and motor_class, so these must already
' describe the burn window when the buttons are pressed.
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fallback Y-axis limits, only read in this file: when the Ymin or Ymax box is emptied, the
    ''' matching value, rounded to 2 decimals, is put back on the T8 chart axis.
    ''' </summary>
    Private T8_y_min_abs As Double      '     PLOT T8
    Private T8_y_max_abs As Double


#Region "ENG T7"
    ''' <summary>
    ''' Checking either WAIVER or INCREMENTAL clears the other, but unchecking does not re-check
    ''' anything, so both can end up off.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_WAIVER_T7.CheckedChanged
        If CheckBox_WAIVER_T7.Checked Then CheckBox_INCREMENTAL_T7.Checked = False
    End Sub
    Private Sub CheckBox_INCREMENTAL_T7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_INCREMENTAL_T7.CheckedChanged
        If CheckBox_INCREMENTAL_T7.Checked Then CheckBox_WAIVER_T7.Checked = False
    End Sub
    ''' <summary>
    ''' Results from both channel blocks accumulate in temp_string and the ENG series, because
    ''' temp_string is reset only once at the top; with A and B both checked, B's lines follow A's
    ''' in the same text and on the same series.
    ''' </summary>
    Private Sub Button_ENG_T7_Click(sender As System.Object, e As System.EventArgs) Handles Button_ENG_T7.Click

        ResetEng()

        TextBox_ENG_MGR.Text = TextBox_MGR_T7.Text
        ' Math.Round(x, 0) rounds halves to even, so a favg of 12.5 gives code suffix 12 while
        ' 13.5 gives 14.
        TextBox_ENG_CODE.Text = motor_class & Math.Round(favg, 0).ToString

        temp_string = ""

        Dim i1 As Integer
        Dim j1 As Integer

        If CheckBox_CHA_T7.Checked Then

            ' Starts one row past f_start_position, so that row is not written; each later row up
            ' to f_end_position inclusive is written with its time shifted by f_start_time and its
            ' value shifted by f_start_value, both rounded to 3 decimals.
            For j1 = f_start_position + 1 To f_end_position

                ' Column 1 is read as time and column 2 as channel A; Double.Parse uses the
                ' current culture, so the decimal separator in the table must match it.
                x = (Double.Parse(dt_T7.Rows(j1).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T7.Rows(j1).Item(2)) - f_start_value)

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

                Chart_ENG.Series("ENG").Points.AddXY(x, y)

                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"

            Next j1

            ' If the last row's raw channel value does not round to zero, a closing point with y =
            ' 0 is appended one sample step after the end. For example, start row time 1.000, end
            ' 2.500 and previous 2.490 give x = 1.5 + 0.01 = 1.51. This point goes to the text
            ' only, not to the chart.
            If Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(2)), 3) <> 0.0 Then
                x = Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(1)) - Double.Parse(dt_T7.Rows(f_start_position).Item(1)), 3) + _
                    Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(1)) - Double.Parse(dt_T7.Rows(f_end_position - 1).Item(1)), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf
            End If

            TextBox_ENG_DATA.Text = temp_string

            ' Switches to the page that shows the engine chart and text, so the user sees the
            ' result right away.
            TabControl1.SelectedTab = TabPage12

        End If

        ' Same steps as the channel A block, but the values come from column 3.
        If CheckBox_CHB_T7.Checked Then

            For i1 = f_start_position + 1 To f_end_position

                x = (Double.Parse(dt_T7.Rows(i1).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T7.Rows(i1).Item(3)) - f_start_value)

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

                Chart_ENG.Series("ENG").Points.AddXY(x, y)

                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"

            Next i1

            If Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(3)), 3) <> 0.0 Then

                x = Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(1)) - Double.Parse(dt_T7.Rows(f_start_position).Item(1)), 3) + _
                    Math.Round(Double.Parse(dt_T7.Rows(f_end_position).Item(1)) - Double.Parse(dt_T7.Rows(f_end_position - 1).Item(1)), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

            End If

            TextBox_ENG_DATA.Text = temp_string

            TabControl1.SelectedTab = TabPage12

        End If
    End Sub
#End Region

#Region "OFFLINE PLOT"
    ''' <summary>
    ''' The four channel boxes work like radio buttons: checking one clears the other three, and all
    ''' four may be left unchecked.
    ''' </summary>
    Private Sub CheckBox_CHA_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CHA_T8.CheckedChanged
        If CheckBox_CHA_T8.Checked Then
            CheckBox_CHB_T8.Checked = False
            CheckBox_CHC_T8.Checked = False
            CheckBox_CHT_T8.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHB_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CHB_T8.CheckedChanged
        If CheckBox_CHB_T8.Checked Then
            CheckBox_CHA_T8.Checked = False
            CheckBox_CHC_T8.Checked = False
            CheckBox_CHT_T8.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHC_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CHC_T8.CheckedChanged
        If CheckBox_CHC_T8.Checked Then
            CheckBox_CHA_T8.Checked = False
            CheckBox_CHB_T8.Checked = False
            CheckBox_CHT_T8.Checked = False
        End If
    End Sub
    Private Sub CheckBox_CHT_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_CHT_T8.CheckedChanged
        If CheckBox_CHT_T8.Checked Then
            CheckBox_CHA_T8.Checked = False
            CheckBox_CHB_T8.Checked = False
            CheckBox_CHC_T8.Checked = False
        End If
    End Sub
    Private Sub Button_PLOT_T8_Click(sender As System.Object, e As System.EventArgs) Handles Button_PLOT_T8.Click
        PlotOffLine_T8()
    End Sub
    Private Sub Button_IMG_T8_Click(sender As System.Object, e As System.EventArgs) Handles Button_IMG_T8.Click
        ' The bitmap is the form's full Width by Height. The image is copied from the screen at
        ' the form's location, so any window lying over the form is captured as well.
        Dim imageToSave As New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
        ' graphics:
        Dim g As Graphics = Graphics.FromImage(imageToSave)
        g.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)
        ' plot:
        imageToSave.Save(IO.Directory.GetCurrentDirectory & IO.Path.DirectorySeparatorChar & "GLCD_THRUST_STAND_T8_" & Date.Now.Year & "_" & Date.Now.Month & "_" & Date.Now.Day & "_" & Date.Now.Hour & "_" & Date.Now.Minute & "_" & Date.Now.Second & ".png", System.Drawing.Imaging.ImageFormat.Png)
        g.Dispose()
        imageToSave.Dispose()
        Process.Start("explorer.exe", IO.Directory.GetCurrentDirectory)
    End Sub
    Private Sub Button_OPEN_T8_Click(sender As System.Object, e As System.EventArgs) Handles Button_OPEN_T8.Click
        ' A vbExclamation box has only an OK button, so whenever either text box holds text the
        ' load is always cancelled; RESET must clear the boxes first.
        If TextBox_INPUT_T8.Text <> "" Or TextBox_OUTPUT_T8.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", vbExclamation, "MESSAGE") = vbOK Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Title = "Please Select a File"                                       ' Title
        OpenFileDialog1.InitialDirectory = IO.Directory.GetCurrentDirectory()                ' Initial Directory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"                                  ' Filter files by extension

        ' Resets the parser state before reading, so that counter 0 and info_ok 0 make the next
        ' two data lines be read as the coefficient line and the info line.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0
        dt_T8.Clear()
        Me.Cursor = Cursors.WaitCursor

        Try
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim fileReader As System.IO.StreamReader
                fileReader = New System.IO.StreamReader(OpenFileDialog1.FileName)
                Using fileReader

                    ' The seed starts with a quote, so the first pass only reads a line. Reading
                    ' stops at the first empty line or at end of file, because ReadLine then
                    ' returns Nothing, which VB compares equal to "".
                    line = "''''"

                    While (line <> "")
                        ' Lets the window repaint during long files; the wait cursor stays until
                        ' the method ends.
                        Application.DoEvents()
                        If Microsoft.VisualBasic.Left(line, 1) <> "'" Then
                            ' Lines starting with ' are skipped. Others are handed over as ASCII
                            ' bytes, so any non-ASCII character arrives as '?'.
                            TempBuffer = System.Text.Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T8()
                            line = fileReader.ReadLine
                        Else
                            line = fileReader.ReadLine
                        End If
                    End While

                End Using
            End If
        Catch ex As Exception
            MsgBox("THE FILE COULD NOT BE OPENED" & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try

        ' Runs even after a cancel or an error, so the boxes show whatever was parsed up to that
        ' point.
        TextBox_INPUT_T8.Text = input_string
        TextBox_OUTPUT_T8.Text = output_string
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each split line must have at least six fields or CH(5) is out of range. Shifting right drops
    ''' the sixth field and puts the running counter first, so "t;a;b;c;d;z" becomes counter, t, a,
    ''' b, c, d.
    ''' </summary>
    Public Sub PortDataReceived_T8()
        input_string = input_string & System.Text.Encoding.ASCII.GetString(TempBuffer) & vbCrLf
        line = System.Text.Encoding.ASCII.GetString(TempBuffer)

        If Microsoft.VisualBasic.Left(line, 1) = "'" Then
        Else
            CH = line.Split(StringSeparators, StringSplitOptions.None)
            For i = 5 To 1 Step -1
                CH(i) = CH(i - 1)
            Next
            CH(0) = counter.ToString

            ' Rows are stored only after both header lines have set info_ok to 1.
            If info_ok = 1 Then

                ' Coefficients are re-read from the text boxes for every row, so edited values
                ' override the file's coefficient line. Text that does not convert to a number
                ' throws, and the Catch in the caller then ends the load.
                coefa = TextBox_COEF_A_T8.Text
                coefb = TextBox_COEF_B_T8.Text
                coefc = TextBox_COEF_C_T8.Text
                coeft = TextBox_COEF_T_T8.Text

                ' 0.00980665 is standard gravity, 9.80665 m/s², divided by 1000, the newtons in
                ' one gram-force. For example, raw 1000 with coefficient 0.5 gives 4.903325,
                ' stored as 4.9.
                temp = Double.Parse(CH(2)) * coefa * 0.00980665
                CH(2) = Math.Round(temp, 2).ToString
                temp = Double.Parse(CH(3)) * coefb * 0.00980665
                CH(3) = Math.Round(temp, 2).ToString
                temp = Double.Parse(CH(4)) * coefc * 0.00980665
                CH(4) = Math.Round(temp, 2).ToString
                ' Channel T is divided by its coefficient instead of being multiplied, with no
                ' gravity factor.
                temp = Double.Parse(CH(5)) / coeft
                CH(5) = Math.Round(temp, 2).ToString

                ' Stored column order is counter, time, A, B, C, T; the ENG buttons read column 1
                ' as time and columns 2 and 3 as channels A and B.
                dt_T8.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))

                output_string = output_string & dt_T8.Rows(dt_T8.Rows.Count - 1).Item(0).ToString & ";" & _
                                                dt_T8.Rows(dt_T8.Rows.Count - 1).Item(1).ToString & ";" & _
                                                dt_T8.Rows(dt_T8.Rows.Count - 1).Item(2).ToString & ";" & _
                                                dt_T8.Rows(dt_T8.Rows.Count - 1).Item(3).ToString & ";" & _
                                                dt_T8.Rows(dt_T8.Rows.Count - 1).Item(4).ToString & ";" & _
                                                dt_T8.Rows(dt_T8.Rows.Count - 1).Item(5).ToString & Environment.NewLine

            End If

            ' On the first data line, fields 2 to 5 hold the four coefficients; they fill only
            ' empty boxes, so values the user already typed are kept.
            If counter = 0 And info_ok = 0 Then
                coefa = Double.Parse(CH(2))
                coefb = Double.Parse(CH(3))
                coefc = Double.Parse(CH(4))
                coeft = Double.Parse(CH(5))
                If TextBox_COEF_A_T8.Text = "" Then TextBox_COEF_A_T8.Text = coefa.ToString
                If TextBox_COEF_B_T8.Text = "" Then TextBox_COEF_B_T8.Text = coefb.ToString
                If TextBox_COEF_C_T8.Text = "" Then TextBox_COEF_C_T8.Text = coefc.ToString
                If TextBox_COEF_T_T8.Text = "" Then TextBox_COEF_T_T8.Text = coeft.ToString
            End If
            ' On the second line, fields 2 to 5 hold test name, test number, MGR and trigger port.
            ' counter is set back to 0 and then incremented below, so the first sample row is
            ' numbered 1.
            If counter = 1 And info_ok = 0 Then
                If TextBox_TEST_NAME_T8.Text = "" Then TextBox_TEST_NAME_T8.Text = CH(2)
                If TextBox_TEST_N_T8.Text = "" Then TextBox_TEST_N_T8.Text = CH(3)
                If TextBox_MGR_T8.Text = "" Then TextBox_MGR_T8.Text = CH(4)
                If TextBox_TRIG_PORT_T8.Text = "" Then TextBox_TRIG_PORT_T8.Text = CH(5)
                counter = 0
                info_ok = 1
            End If
            counter = counter + 1

        End If

    End Sub
    Public Sub HideLabels_T8()
        Label_Fmax_T8.Visible = False
        Label_TFmax_T8.Visible = False
        Label_Favg_T8.Visible = False
        Label_Tburn_T8.Visible = False
        Label_Isp_T8.Visible = False
        Label_Ito_T8.Visible = False
        Label_Mgr_T8.Visible = False
        Label_CLASS_T8.Visible = False
        Label_M_LEVEL_T8.Visible = False
    End Sub
    Private Sub CheckBox_X_MajorGrid_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_X_MajorGrid_T8.CheckedChanged
        If CheckBox_X_MajorGrid_T8.Checked Then
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = True
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MajorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_X_MinorGrid_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_X_MinorGrid_T8.CheckedChanged
        If CheckBox_X_MinorGrid_T8.Checked Then
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = True
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisX.MinorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_Y_MajorGrid_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T8.CheckedChanged
        If CheckBox_Y_MajorGrid_T8.Checked Then
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = True
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MajorGrid.Enabled = False
        End If
    End Sub
    Private Sub CheckBox_Y_MinorGrid_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T8.CheckedChanged
        If CheckBox_Y_MinorGrid_T8.Checked Then
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = True
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.MinorGrid.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A value that does not parse, such as a lone "-", is ignored and the axis keeps its last
    ''' minimum.
    ''' </summary>
    Private Sub TextBox_Ymin_T8_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Ymin_T8.TextChanged
        If TextBox_Ymin_T8.Text <> "" Then
            Try
                Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum = Double.Parse(TextBox_Ymin_T8.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Minimum = Math.Round(T8_y_min_abs, 2)
        End If
    End Sub
    Private Sub TextBox_Ymax_T8_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_Ymax_T8.TextChanged
        If TextBox_Ymax_T8.Text <> "" Then
            Try
                Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Double.Parse(TextBox_Ymax_T8.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T8.ChartAreas("ChartArea_T8").AxisY.Maximum = Math.Round(T8_y_max_abs, 2)
        End If
    End Sub
    ''' <summary>
    ''' Puts the T8 tab back to its defaults. Clearing Ymin and Ymax fires their TextChanged
    ''' handlers, which restore the stored axis limits. Checking INCREMENTAL also clears WAIVER
    ''' through its handler. Emptying the input and output boxes allows OPEN to load again.
    ''' </summary>
    Private Sub Button_RESET_T8_Click(sender As System.Object, e As System.EventArgs) Handles Button_RESET_T8.Click

        HideLabels_T8()

        Chart_T8.ChartAreas("ChartArea_T8").Visible = False
        Chart_T8.Series("T8_CHA").Points.Clear()
        Chart_T8.Series("T8_CHB").Points.Clear()
        Chart_T8.Series("T8_CHC").Points.Clear()
        Chart_T8.Series("T8_CHT").Points.Clear()

        dt_T8.Clear()

        TextBox_INPUT_T8.Clear()
        TextBox_OUTPUT_T8.Clear()

        CheckBox_CHA_T8.Checked = False
        CheckBox_CHB_T8.Checked = False
        CheckBox_CHC_T8.Checked = False
        CheckBox_CHT_T8.Checked = False

        TextBox_Xmin_T8.Clear()
        TextBox_Ymin_T8.Clear()
        TextBox_Xmax_T8.Clear()
        TextBox_Ymax_T8.Clear()

        CheckBox_X_MajorGrid_T8.Checked = False
        CheckBox_Y_MajorGrid_T8.Checked = False
        CheckBox_X_MinorGrid_T8.Checked = False
        CheckBox_Y_MinorGrid_T8.Checked = False

        CheckBox_WAIVER_T8.Checked = False
        TextBox_WAIVER_T8.Text = "0.5"
        CheckBox_INCREMENTAL_T8.Checked = True
        TextBox_INCREMENTS_T8.Text = "3"

        TextBox_STEADY_STATE_T8.Text = "0.25"

        TextBox_COEF_A_T8.Clear()
        TextBox_COEF_C_T8.Clear()
        TextBox_COEF_B_T8.Clear()
        TextBox_COEF_T_T8.Clear()

        TextBox_TEST_N_T8.Clear()
        TextBox_TRIG_PORT_T8.Clear()
        TextBox_TEST_NAME_T8.Clear()
        TextBox_MGR_T8.Clear()
        TextBox_NOTES_T8.Clear()

    End Sub
#End Region

#Region "ENG T8"
    Private Sub CheckBox_WAIVER_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_WAIVER_T8.CheckedChanged
        If CheckBox_WAIVER_T8.Checked Then CheckBox_INCREMENTAL_T8.Checked = False
    End Sub
    Private Sub CheckBox_INCREMENTAL_T8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox_INCREMENTAL_T8.CheckedChanged
        If CheckBox_INCREMENTAL_T8.Checked Then CheckBox_WAIVER_T8.Checked = False
    End Sub
    ''' <summary>
    ''' Same steps as the T7 ENG button, but the data comes from dt_T8, whose columns 2 and 3 hold
    ''' scaled channels A and B from the file loader, and the MGR value comes from the T8 box.
    ''' </summary>
    Private Sub Button_ENG_T8_Click(sender As System.Object, e As System.EventArgs) Handles Button_ENG_T8.Click

        ResetEng()

        TextBox_ENG_MGR.Text = TextBox_MGR_T8.Text
        TextBox_ENG_CODE.Text = motor_class & Math.Round(favg, 0).ToString

        temp_string = ""

        Dim i1 As Integer
        Dim j1 As Integer

        If CheckBox_CHA_T8.Checked Then

            ' Rows f_start_position+1 to f_end_position must exist in dt_T8, or Rows(j1) throws;
            ' the closing-point check below also reads row f_end_position - 1.
            For j1 = f_start_position + 1 To f_end_position

                x = (Double.Parse(dt_T8.Rows(j1).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T8.Rows(j1).Item(2)) - f_start_value)

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

                Chart_ENG.Series("ENG").Points.AddXY(x, y)

                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"

            Next j1

            ' Same zero-thrust closing point as in the T7 version: it is based on the raw value of
            ' the last row and is added to the text only.
            If Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(2)), 3) <> 0.0 Then
                x = Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position).Item(1)), 3) + _
                    Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - Double.Parse(dt_T8.Rows(f_end_position - 1).Item(1)), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf
            End If

            TextBox_ENG_DATA.Text = temp_string

            TabControl1.SelectedTab = TabPage12

        End If

        ' Uses column 3, the channel B value scaled by coefb, and appends to any channel A output
        ' above.
        If CheckBox_CHB_T8.Checked Then

            For i1 = f_start_position + 1 To f_end_position

                x = (Double.Parse(dt_T8.Rows(i1).Item(1)) - f_start_time)
                y = (Double.Parse(dt_T8.Rows(i1).Item(3)) - f_start_value)

                x = Math.Round(x, 3)
                y = Math.Round(y, 3)

                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

                Chart_ENG.Series("ENG").Points.AddXY(x, y)

                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"

            Next i1

            If Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(3)), 3) <> 0.0 Then

                x = Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - Double.Parse(dt_T8.Rows(f_start_position).Item(1)), 3) + _
                    Math.Round(Double.Parse(dt_T8.Rows(f_end_position).Item(1)) - Double.Parse(dt_T8.Rows(f_end_position - 1).Item(1)), 3)
                y = 0.0
                temp_string = temp_string & x.ToString & " " & y.ToString & vbCrLf

            End If

            TextBox_ENG_DATA.Text = temp_string

            TabControl1.SelectedTab = TabPage12

        End If
    End Sub
#End Region

End Class
