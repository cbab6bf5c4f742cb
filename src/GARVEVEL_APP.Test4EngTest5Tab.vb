' Covers two jobs: exporting a test fire 4 engine curve, and the offline test 5 tab that loads a
' logged text file, scales it and resets it. Opening a file reads it line by line. Each
' non-comment line goes through TempBuffer into PortDataReceived_T5, the same routine used for
' port data. That routine relies on the shared fields counter and info_ok. The first data line
' supplies calibration coefficients, the second supplies test details, and every later line is
' scaled, stored in dt_T5 and appended to output_string. The input and output text boxes are
' filled only after the whole file has been read, and the reset button must empty them before
' another file can be opened.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing
Imports System.Text
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fallback Y axis limits, rounded to two decimals, that are applied whenever the matching Ymin
    ''' or Ymax text box becomes empty.
    ''' </summary>
    Private T5_y_min_abs As Double
    Private T5_y_max_abs As Double

    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Chart_T5 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_INCREMENTAL_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WAIVER_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_STEADY_STATE_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymax_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_NAME_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmax_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmin_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INPUT_T5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OUTPUT_T5 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_X_MajorGrid_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_X_MinorGrid_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MajorGrid_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Y_MinorGrid_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_Isp_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_Ito_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_M_LEVEL_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_Tburn_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_Favg_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_Fmax_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_CLASS_T5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_CHC_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHB_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHA_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHT_T5 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RESET_T5 As System.Windows.Forms.Button
    Friend WithEvents Button_IMG_T5 As System.Windows.Forms.Button
    Friend WithEvents Button_OPEN_T5 As System.Windows.Forms.Button
    Friend WithEvents Button_PLOT_T5 As System.Windows.Forms.Button

#Region "TEST FIRE 4 HIDDEN SERIES EVENT HANDLERS"

    ''' <summary>
    ''' The waiver and incremental options exclude each other. Checking one clears the other, and
    ''' the cleared box's handler does nothing because it is now unchecked, so there is no loop.
    ''' Unchecking never checks the other box, so both can end up off.
    ''' </summary>
    Private Sub CheckBox_WAIVER_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_WAIVER_T4.CheckedChanged
        If CheckBox_WAIVER_T4.Checked = True Then
            CheckBox_INCREMENTAL_T4.Checked = False
        End If
    End Sub

    Private Sub CheckBox_INCREMENTAL_T4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_INCREMENTAL_T4.CheckedChanged
        If CheckBox_INCREMENTAL_T4.Checked = True Then
            CheckBox_WAIVER_T4.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Builds the engine curve from the dt_T4 rows between f_start_position and f_end_position.
    ''' Column 1 is time, and column 2 or 3 is the value for channel A or B. Points are shifted by
    ''' f_start_time and f_start_value, rounded to three decimals and written as "x y" lines. The
    ''' same points are also added to the ENG chart series.
    ''' </summary>
    Private Sub Button_ENG_T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ENG_T4.Click
        'in this event handler I create the engine data obtained by test fire 4 that will
        'be saved uploaded on the data logger of the data ACQ control box       
        Dim j As Integer
        Dim h As Integer

        'reset the label values from previous calculations
        ResetEng()
        'record the manufacturer name from test set 4 data
        TextBox_ENG_MGR.Text = TextBox_MGR_T4.Text
        'record the engine code
        TextBox_ENG_CODE.Text = motor_class & System.Math.Round(favg, 0).ToString()

        ' The text is reset once, before both channel blocks. If both A and B are checked, the
        ' output holds the A points followed by the B points, and the chart gets both sets.
        temp_string = ""

        If CheckBox_CHA_T4.Checked = True Then
            ' The loop starts one row past f_start_position, so the start row itself is not
            ' exported. For example, a row time of 2.1504 with f_start_time 2.0 gives x = 0.15.
            For h = f_start_position + 1 To f_end_position
                x = (Double.Parse(CStr(dt_T4.Rows(h).Item(1)))) - f_start_time
                y = (Double.Parse(CStr(dt_T4.Rows(h).Item(2)))) - f_start_value

                x = System.Math.Round(x, 3)
                y = System.Math.Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
                Me.Chart_ENG.Series("ENG").Points.AddXY(x, y)
                ' The tooltip is reassigned on every pass with the same format, so it only needs
                ' to be set once to work.
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next h

            ' If the last exported value does not round to zero, a closing point with y = 0 is
            ' appended. Its x is the start-to-end span plus one more sample step. For example,
            ' start 10.0, end 12.0 and a previous row at 11.99 give x = 2.0 + 0.01 = 2.01.
            If (System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(2)))), 3) <> 0) Then
                x = System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(1)))) - (Double.Parse(CStr(dt_T4.Rows(f_start_position).Item(1)))), 3) + System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(1)))) - (Double.Parse(CStr(dt_T4.Rows(f_end_position - 1).Item(1)))), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            ' Switches to the tab that shows the generated engine data.
            Me.TabControl1.SelectedTab = Me.TabPage12

        End If


        ' Same steps as channel A, but the values come from column 3.
        If CheckBox_CHB_T4.Checked = True Then
            For j = f_start_position + 1 To f_end_position
                x = (Double.Parse(CStr(dt_T4.Rows(j).Item(1)))) - f_start_time
                y = (Double.Parse(CStr(dt_T4.Rows(j).Item(3)))) - f_start_value

                x = System.Math.Round(x, 3)
                y = System.Math.Round(y, 3)

                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
                Me.Chart_ENG.Series("ENG").Points.AddXY(x, y)
                Chart_ENG.Series("ENG").ToolTip = "#VALX : #VALY"
            Next j

            If (System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(3)))), 3) <> 0) Then
                x = System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(1)))) - (Double.Parse(CStr(dt_T4.Rows(f_start_position).Item(1)))), 3) + System.Math.Round((Double.Parse(CStr(dt_T4.Rows(f_end_position).Item(1)))) - (Double.Parse(CStr(dt_T4.Rows(f_end_position - 1).Item(1)))), 3)
                y = 0
                temp_string = temp_string + x.ToString + " " + y.ToString + vbNewLine
            End If

            TextBox_ENG_DATA.Text = temp_string
            Me.TabControl1.SelectedTab = Me.TabPage12

        End If

    End Sub

#End Region

#Region " OFF LINE CHECK BOXES AND EVENT HANDLERS "

    ''' <summary>
    ''' The four channel boxes behave like radio buttons: checking one unchecks the other three.
    ''' Unchecking never selects another box, so none at all may be selected.
    ''' </summary>
    Private Sub CheckBox_CHA_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T5.CheckedChanged
        If CheckBox_CHA_T5.Checked = True Then
            CheckBox_CHB_T5.Checked = False
            CheckBox_CHC_T5.Checked = False
            CheckBox_CHT_T5.Checked = False
        End If
    End Sub


    Private Sub CheckBox_CHB_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T5.CheckedChanged
        If CheckBox_CHB_T5.Checked = True Then
            CheckBox_CHA_T5.Checked = False
            CheckBox_CHC_T5.Checked = False
            CheckBox_CHT_T5.Checked = False
        End If
    End Sub


    Private Sub CheckBox_CHC_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T5.CheckedChanged
        If CheckBox_CHC_T5.Checked = True Then
            CheckBox_CHA_T5.Checked = False
            CheckBox_CHB_T5.Checked = False
            CheckBox_CHT_T5.Checked = False
        End If
    End Sub


    Private Sub CheckBox_CHT_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T5.CheckedChanged
        If CheckBox_CHT_T5.Checked = True Then
            CheckBox_CHA_T5.Checked = False
            CheckBox_CHB_T5.Checked = False
            CheckBox_CHC_T5.Checked = False
        End If
    End Sub

#End Region

#Region " OFF LINE BUTTONS AND EVENT HANDLERS "

    ''' <summary>
    ''' All plotting work is done in PlotOffLine_T5.
    ''' </summary>
    Private Sub Button_PLOT_T5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_PLOT_T5.Click
        PlotOffLine_T5()
    End Sub


    ''' <summary>
    ''' Takes a screenshot of the screen area the form covers, so any window lying on top of the
    ''' form is captured too. The image is saved as a PNG in the current directory, and Explorer is
    ''' then opened on that folder.
    ''' </summary>
    Private Sub Button_IMG_T5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_IMG_T5.Click

        Dim Bmp_T5 As New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim graphicsImage As Graphics = Graphics.FromImage(Bmp_T5)

        graphicsImage.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, Me.Size, CopyPixelOperation.SourceCopy)
        ' The date and time parts are not zero-padded, so a month of 3 appears as "3". Two
        ' captures made within the same second overwrite each other.
        Bmp_T5.Save(Directory.GetCurrentDirectory & IO.Path.DirectorySeparatorChar & "GLCD_THRUST_STAND_T5_" & DateTime.Now.Year & "_" & DateTime.Now.Month & "_" & DateTime.Now.Day & "_" & DateTime.Now.Hour & "_" & DateTime.Now.Minute & "_" & DateTime.Now.Second & ".png", System.Drawing.Imaging.ImageFormat.Png)

        graphicsImage.Dispose()
        Bmp_T5.Dispose()
        System.Diagnostics.Process.Start("explorer.exe", System.IO.Directory.GetCurrentDirectory)
    End Sub


    Private Sub Button_OPEN_T5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OPEN_T5.Click

        ' Loading is refused while either text box still holds data. The exclamation message box
        ' only offers OK, so this always exits, and the user must reset first.
        If TextBox_INPUT_T5.Text <> "" Or TextBox_OUTPUT_T5.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", vbExclamation, "MESSAGE") = vbOK Then
                Exit Sub
            End If
        End If

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

        ' The parser state is cleared so the first data line is read as coefficients again and no
        ' old rows remain in dt_T5.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0
        dt_T5.Clear()

        Me.Cursor = Cursors.WaitCursor

        Try
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim objReader As New System.IO.StreamReader(OpenFileDialog1.FileName)
                Using objReader
                    ' Seeding line with a value that starts with an apostrophe makes the loop run
                    ' once and just read the first real line. The loop stops at end of file,
                    ' because VB compares Nothing equal to "". It also stops at the first blank
                    ' line, so anything after a blank line is ignored.
                    line = "''''"
                    'Do until there are no more lines in the file
                    Do While line <> ""
                        ' Lets the form repaint and react during long files, because the whole
                        ' file is read inside this click handler.
                        Application.DoEvents()

                        '---- CHECK IF IS A COMMENT WITH THE FIRST CHARACTER THAT
                        'MUST BE AN APOSTROPHE

                        If Microsoft.VisualBasic.Left(line, 1) = "'" Then
                            line = objReader.ReadLine()  'read-------------------
                        Else
                            ' The text line is put into TempBuffer as ASCII bytes so the port-data
                            ' routine can handle it. Characters outside ASCII come back as "?".
                            TempBuffer = System.Text.Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T5()
                            line = objReader.ReadLine()  'read-------------------
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            ' Any error in opening, reading or parsing ends the load. Rows and text collected
            ' before the failure are still shown, because the text boxes are filled after the Try.
            MsgBox("THE FILE COULD NOT BE OPENED" & vbCrLf & "Error message:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try

        TextBox_INPUT_T5.Text = input_string
        TextBox_OUTPUT_T5.Text = output_string

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Processes one record held in TempBuffer. The raw text is always appended to input_string.
    ''' Non-comment lines are split with StringSeparators, and the running counter is placed at
    ''' index 0.
    ''' </summary>
    Public Sub PortDataReceived_T5()

        input_string = input_string + System.Text.Encoding.ASCII.GetString(TempBuffer) + vbNewLine
        line = System.Text.Encoding.ASCII.GetString(TempBuffer)

        '---- CHECK IF IS A COMMENT WITH THE FIRST CHARACTER THAT MUST BE AN APOSTROPHE


        If Microsoft.VisualBasic.Left(line, 1) = "'" Then
        Else
            CH = line.Split(StringSeparators, StringSplitOptions.None)


            '---- SHIFT RIGHT THE VALUES
            For i = 5 To 1 Step -1
                CH(i) = CH(i - 1)
            Next i

            CH(0) = counter.ToString     'add the counter


            ' Data lines only. The coefficients are re-read from the text boxes on every row, so
            ' values the user entered before loading take effect. Channels A to C are multiplied
            ' by their coefficient and 0.00980665; for example, a raw value of 1000 with
            ' coefficient 1 gives 9.80665, stored as 9.81.
            If info_ok = 1 Then

                coefa = TextBox_COEF_A_T5.Text
                coefb = TextBox_COEF_B_T5.Text
                coefc = TextBox_COEF_C_T5.Text
                coeft = TextBox_COEF_T_T5.Text

                temp = (Double.Parse(CH(2)) * coefa * 0.00980665)
                CH(2) = System.Math.Round(temp, 2).ToString

                temp = (Double.Parse(CH(3)) * coefb * 0.00980665)
                CH(3) = System.Math.Round(temp, 2).ToString

                temp = (Double.Parse(CH(4)) * coefc * 0.00980665)
                CH(4) = System.Math.Round(temp, 2).ToString

                ' The fourth channel is divided by its coefficient rather than multiplied, and the
                ' result is rounded to two decimals.
                temp = (Double.Parse(CH(5)) / coeft)
                CH(5) = System.Math.Round(temp, 2).ToString


                dt_T5.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))   ' Add row with given column values

                ' The output line is rebuilt from the row just added, with its six columns joined
                ' by semicolons.
                output_string = output_string + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(0).ToString + ";" + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(1).ToString + ";" + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(2).ToString + ";" + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(3).ToString + ";" + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(4).ToString + ";" + dt_T5.Rows(dt_T5.Rows.Count - 1).Item(5).ToString + System.Environment.NewLine

            End If

            ' The first data line carries calibration coefficients in its original fields 1 to 4.
            ' They fill only empty text boxes, so values typed by the user win. Because this check
            ' comes after the info_ok = 1 block, this line is never scaled or stored.
            If counter = 0 And info_ok = 0 Then

                coefa = Double.Parse(CH(2))
                coefb = Double.Parse(CH(3))
                coefc = Double.Parse(CH(4))
                coeft = Double.Parse(CH(5))

                If TextBox_COEF_A_T5.Text = "" Then TextBox_COEF_A_T5.Text = coefa.ToString
                If TextBox_COEF_B_T5.Text = "" Then TextBox_COEF_B_T5.Text = coefb.ToString
                If TextBox_COEF_C_T5.Text = "" Then TextBox_COEF_C_T5.Text = coefc.ToString
                If TextBox_COEF_T_T5.Text = "" Then TextBox_COEF_T_T5.Text = coeft.ToString

            End If

            ' The second line carries the test name, test number, manufacturer and trigger port,
            ' again only where the boxes are empty. The counter is set to 0 and then increased
            ' below, so the first stored data row is numbered 1.
            If counter = 1 And info_ok = 0 Then
                If TextBox_TEST_NAME_T5.Text = "" Then TextBox_TEST_NAME_T5.Text = CH(2)
                If TextBox_TEST_N_T5.Text = "" Then TextBox_TEST_N_T5.Text = CH(3)
                If TextBox_MGR_T5.Text = "" Then TextBox_MGR_T5.Text = CH(4)
                If TextBox_TRIG_PORT_T5.Text = "" Then TextBox_TRIG_PORT_T5.Text = CH(5)

                counter = 0
                info_ok = 1

            End If

            counter = counter + 1

        End If

    End Sub


    ''' <summary>
    ''' Hides every calculated result label on the tab so no stale figures remain visible.
    ''' </summary>
    Public Sub HideLabels_T5()
        Label_Fmax_T5.Visible = False
        Label_TFmax_T5.Visible = False
        Label_Favg_T5.Visible = False
        Label_Tburn_T5.Visible = False
        Label_Isp_T5.Visible = False
        Label_Ito_T5.Visible = False
        Label_Mgr_T5.Visible = False
        Label_CLASS_T5.Visible = False
        Label_M_LEVEL_T5.Visible = False

    End Sub


    ''' <summary>
    ''' Each grid check box turns on or off one grid of the chart area, matching its checked state.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MajorGrid_T5.CheckedChanged
        If Me.CheckBox_X_MajorGrid_T5.Checked = True Then
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = True
        Else
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisX.MajorGrid.Enabled = False
        End If
    End Sub


    Private Sub CheckBox_X_MinorGrid_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_X_MinorGrid_T5.CheckedChanged
        If Me.CheckBox_X_MinorGrid_T5.Checked = True Then
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = True
        Else
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisX.MinorGrid.Enabled = False
        End If

    End Sub


    Private Sub CheckBox_Y_MajorGrid_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MajorGrid_T5.CheckedChanged
        If Me.CheckBox_Y_MajorGrid_T5.Checked = True Then
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = True
        Else
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisY.MajorGrid.Enabled = False
        End If

    End Sub


    Private Sub CheckBox_Y_MinorGrid_T5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Y_MinorGrid_T5.CheckedChanged
        If Me.CheckBox_Y_MinorGrid_T5.Checked = True Then
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = True
        Else
            Me.Chart_T5.ChartAreas("ChartArea_T5").AxisY.MinorGrid.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Text that cannot be parsed, such as a lone "-" while typing, is ignored and the previous
    ''' minimum is kept. Emptying the box restores the stored fallback.
    ''' </summary>
    Private Sub TextBox_Ymin_T5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymin_T5.TextChanged
        If TextBox_Ymin_T5.Text <> "" Then
            Try
                Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum = Double.Parse(TextBox_Ymin_T5.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Minimum = System.Math.Round((T5_y_min_abs), 2)
        End If
    End Sub


    ''' <summary>
    ''' Same rules as the Y minimum, applied to the axis maximum.
    ''' </summary>
    Private Sub TextBox_Ymax_T5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Ymax_T5.TextChanged
        If TextBox_Ymax_T5.Text <> "" Then
            Try
                Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = Double.Parse(TextBox_Ymax_T5.Text)
            Catch ex As Exception
            End Try
        Else
            Chart_T5.ChartAreas("ChartArea_T5").AxisY.Maximum = System.Math.Round((T5_y_max_abs), 2)
        End If
    End Sub

    ''' <summary>
    ''' Puts the tab back to its defaults. It clears the chart, data and text, and sets waiver off,
    ''' incremental on with 3 increments, 0.5 and 0.25. Emptying the input and output boxes is what
    ''' allows another file to be opened. Clearing non-empty Ymin or Ymax boxes fires their
    ''' handlers, which apply the fallback limits.
    ''' </summary>
    Private Sub Button_RESET_T5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_RESET_T5.Click
        HideLabels_T5()

        ' The chart area is hidden here and is not made visible again anywhere in this reset.
        Chart_T5.ChartAreas("ChartArea_T5").Visible = False

        Chart_T5.Series("T5_CHA").Points.Clear()
        Chart_T5.Series("T5_CHB").Points.Clear()
        Chart_T5.Series("T5_CHC").Points.Clear()
        Chart_T5.Series("T5_CHT").Points.Clear()

        dt_T5.Clear()

        TextBox_INPUT_T5.Clear()
        TextBox_OUTPUT_T5.Clear()

        CheckBox_CHA_T5.Checked = False
        CheckBox_CHB_T5.Checked = False
        CheckBox_CHC_T5.Checked = False
        CheckBox_CHT_T5.Checked = False

        TextBox_Xmin_T5.Clear()
        TextBox_Ymin_T5.Clear()
        TextBox_Xmax_T5.Clear()
        TextBox_Ymax_T5.Clear()

        CheckBox_X_MajorGrid_T5.Checked = False
        CheckBox_Y_MajorGrid_T5.Checked = False
        CheckBox_X_MinorGrid_T5.Checked = False
        CheckBox_Y_MinorGrid_T5.Checked = False

        CheckBox_WAIVER_T5.Checked = False
        TextBox_WAIVER_T5.Text = "0.5"

        CheckBox_INCREMENTAL_T5.Checked = True
        TextBox_INCREMENTS_T5.Text = "3"
        TextBox_STEADY_STATE_T5.Text = "0.25"

        TextBox_COEF_A_T5.Clear()
        TextBox_COEF_C_T5.Clear()
        TextBox_COEF_B_T5.Clear()
        TextBox_COEF_T_T5.Clear()

        TextBox_TEST_N_T5.Clear()
        TextBox_TRIG_PORT_T5.Clear()
        TextBox_TEST_NAME_T5.Clear()
        TextBox_MGR_T5.Clear()
        TextBox_NOTES_T5.Clear()

    End Sub

#End Region

End Class
