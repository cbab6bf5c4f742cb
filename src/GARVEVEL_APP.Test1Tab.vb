' Loads a thrust-stand test log from a text file into the Test 1 tab and runs it through
' calibration, scaling and display. Button_OPEN_T1_Click reads each line into the shared
' TempBuffer and calls PortDataReceived_T1, which uses the shared fields line, CH, counter and
' info_ok as a small state machine. The first data line gives calibration coefficients, the second
' gives test info, and every later line is scaled, added to dt_T1 and echoed as semicolon text.
' Other handlers toggle chart grids, set Y axis limits, capture a screenshot and reset the tab to
' defaults.
#Region " Imports "

Imports System.IO
Imports System.Data.SqlTypes
Imports System.Data.DataTable
Imports System.Math
Imports System.Drawing.Imaging

#End Region


Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    '' TEST 1
    Dim input_string As String
    ''' <summary>
    ''' Holds one semicolon-separated line per scaled row, built in PortDataReceived_T1, while
    ''' input_string holds every raw line that was processed.
    ''' </summary>
    Dim output_string As String
    ''' <summary>
    ''' Fallback Y axis limits, used rounded to two decimals when the matching limit text box is
    ''' emptied.
    ''' </summary>
    Dim T1_y_min_abs, T1_y_max_abs As Double

    '' TEST 1
    ''''''''''''''''
#Region "FUNCTIONS AND ROUTINES TEST 1"
    ''' <summary>
    ''' Captures the screen rectangle the whole form covers, including its border, and saves it as a
    ''' PNG in the current directory with an unpadded time stamp in the name, so 9:05:07 becomes
    ''' "9_5_7".
    ''' </summary>
    Private Sub Button_IMG_T1_Click(sender As Object, e As EventArgs) Handles Button_IMG_T1.Click

        Dim img = New Bitmap(Width, Height, PixelFormat.Format32bppArgb)
        Dim g = Graphics.FromImage(img)

        ' Copies from screen coordinates, so any window lying over the form is captured too.
        g.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)
        img.Save(Directory.GetCurrentDirectory + IO.Path.DirectorySeparatorChar + "GLCD_THRUST_STAND_" + "T1_" + System.DateTime.Now.Year.ToString + "_" + System.DateTime.Now.Month.ToString + "_" + System.DateTime.Now.Day.ToString + "_" + System.DateTime.Now.Hour.ToString + "_" + System.DateTime.Now.Minute.ToString + "_" + System.DateTime.Now.Second.ToString + ".png", ImageFormat.Png)
        g.Dispose()
        img.Dispose()
        System.Diagnostics.Process.Start("explorer.exe", Directory.GetCurrentDirectory)

    End Sub

    ''' <summary>
    ''' Loading is refused whenever either text box has text: the message box has only an OK button,
    ''' so it always returns OK and the handler exits, and the tab must be reset first.
    ''' </summary>
    Private Sub Button_OPEN_T1_Click(sender As Object, e As EventArgs) Handles Button_OPEN_T1.Click


        If TextBox_INPUT_T1.Text <> "" Or TextBox_OUTPUT_T1.Text <> "" Then
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then

                Exit Sub

            End If

        End If

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = Directory.GetCurrentDirectory
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        ' Clearing counter and info_ok makes the next data line count as the calibration line
        ' again.
        input_string = ""
        output_string = ""
        counter = 0
        info_ok = 0
        dt_T1.Clear()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim reader As StreamReader = New StreamReader(OpenFileDialog1.FileName)
                Using reader
                    ' Seeding line with an apostrophe string makes the While condition true and
                    ' routes the first pass to the Else branch, which only reads the first real
                    ' line. ReadLine gives Nothing at end of file, and VB compares that equal to
                    ' "", so the loop stops at end of file or at the first blank line, and lines
                    ' after a blank line are ignored.
                    line = "''''"

                    While line <> ""

                        ' Keeps the form responsive while a long file is read.
                        Application.DoEvents()
                        If Strings.Left(line, 1) <> "'" Then

                            TempBuffer = System.Text.Encoding.ASCII.GetBytes(line)
                            PortDataReceived_T1()

                            line = reader.ReadLine

                        Else
                            line = reader.ReadLine

                        End If

                    End While

                End Using

            End If
        Catch Ex As Exception

            ' Any exception, including a failed number parse inside PortDataReceived_T1, stops
            ' loading, but the text boxes below still show what had built up before the failure.
            MsgBox("THE FILE COULD NOT BE OPENED" + vbCrLf + "Error message:" + _
            vbCrLf + vbCrLf + Ex.Message, , "ERROR")

        End Try

        TextBox_INPUT_T1.Text = input_string
        TextBox_OUTPUT_T1.Text = output_string
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Decodes TempBuffer, splits it on StringSeparators into CH and moves the fields into the
    ''' layout below. Rows are chosen by counter and info_ok: (0,0) is calibration, (1,0) is test
    ''' info, and after that info_ok stays 1 and every row is scaled.
    ''' </summary>
    Sub PortDataReceived_T1()

        '' update input text box
        ''''''''''''''''''''''''''
        input_string = input_string + System.Text.Encoding.ASCII.GetString(TempBuffer) + vbCrLf
        '' update input text box
        ''''''''''''''''''''''''''

        line = System.Text.Encoding.ASCII.GetString(TempBuffer)

        If Strings.Left(line, 1) = "'" Then

            '' do nothing... (available for future implementations)
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Else

            ' CH must end up with at least six elements, or the shift below raises an index error.
            CH = line.Split(StringSeparators, StringSplitOptions.None)

            '' CH(0) - datalogger counter
            '' CH(1) - test name
            '' CH(2) - load cell A
            '' CH(3) - load cell B
            '' CH(4) - load cell C
            '' CH(5) - load cell total or thrust
            ''''''''''''''''''''''''''''''''''''''''''

            '' Exchange elements in  array
            ''''''''''''''''''''''''''''''''
            For i = 5 To 1 Step -1

                ' Walking from 5 down to 1 moves each field up one slot without overwriting the
                ' ones still to move, so raw fields f0..f5 become counter,f0,f1,f2,f3,f4 and f5 is
                ' dropped.
                CH(i) = CH(i - 1)

            Next
            CH(0) = counter.ToString
            '' Exchange elements in  array
            ''''''''''''''''''''''''''''''''

            '' m = f / a -> VERY IMPORTANT!!!! - time to prepare
            '' the acceleration of gravity in function of the
            '' altitud
            '' As first aproximation use g srtandar = 9,80665 m/s^2
            '' in levels of Bogota (altitud 2600 m above sea level)

            '' display after calibration
            '''''''''''''''''''''''''''''''''''''''''''
            If info_ok = 1 Then

                ' The coefficients are read back from the boxes on each row, so values the user
                ' typed before loading override the file's calibration line; non-numeric text
                ' throws and ends the load.
                coefa = TextBox_COEF_A_T1.Text
                coefb = TextBox_COEF_B_T1.Text
                coefc = TextBox_COEF_C_T1.Text
                coeft = TextBox_COEF_T_T1.Text

                ' Channels A to C are raw × coefficient × 9.80665/1000. For example, raw 1000 with
                ' coefficient 0.5 gives 4.903325, stored as 4.9.
                temp = Double.Parse(CH(2)) * coefa * 0.00980665
                CH(2) = Math.Round(temp, 2).ToString

                temp = Double.Parse(CH(3)) * coefb * 0.00980665
                CH(3) = Math.Round(temp, 2).ToString

                temp = Double.Parse(CH(4)) * coefc * 0.00980665
                CH(4) = Math.Round(temp, 2).ToString


                ' The total channel is divided by its coefficient with no gravity factor, so raw
                ' 500 with coefficient 2 gives 250.
                temp = Double.Parse(CH(5)) / coeft
                CH(5) = Math.Round(temp, 2).ToString


                ' dt_T1 needs six columns. The output line that follows is rebuilt from this last
                ' added row.
                dt_T1.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))


                '' update output text box
                ''''''''''''''''''''''''''''
                output_string = output_string + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(0)).ToString + ";" _
                    + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(1)).ToString + ";" _
                    + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(2)).ToString + ";" _
                    + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(3)).ToString + ";" _
                    + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(4)).ToString + ";" _
                    + (dt_T1.Rows(dt_T1.Rows.Count - 1).Item(5)).ToString + Environment.NewLine
                '' update output text box
                ''''''''''''''''''''''''''''

            End If

            '' first line - calibration
            '''''''''''''''''''''''''''''''''''''''''''
            If counter = 0 And info_ok = 0 Then

                ' The calibration line's four numbers are parsed into the coefficients, but the
                ' boxes are filled only where empty, so existing box values are kept.
                coefa = Double.Parse(CH(2))
                coefb = Double.Parse(CH(3))
                coefc = Double.Parse(CH(4))
                coeft = Double.Parse(CH(5))

                If TextBox_COEF_A_T1.Text = "" Then TextBox_COEF_A_T1.Text = coefa.ToString
                If TextBox_COEF_B_T1.Text = "" Then TextBox_COEF_B_T1.Text = coefb.ToString
                If TextBox_COEF_C_T1.Text = "" Then TextBox_COEF_C_T1.Text = coefc.ToString
                If TextBox_COEF_T_T1.Text = "" Then TextBox_COEF_T_T1.Text = coeft.ToString

            End If

            '' second line - test info
            '''''''''''''''''''''''''''''''''''''''''''
            If counter = 1 And info_ok = 0 Then

                ' The test info boxes are likewise filled only when empty.
                If TextBox_TEST_NAME_T1.Text = "" Then TextBox_TEST_NAME_T1.Text = CH(2)
                If TextBox_TEST_N_T1.Text = "" Then TextBox_TEST_N_T1.Text = CH(3)
                If TextBox_MGR_T1.Text = "" Then TextBox_MGR_T1.Text = CH(4)
                If TextBox_TRIG_PORT_T1.Text = "" Then TextBox_TRIG_PORT_T1.Text = CH(5)

                ' Resetting counter to 0 before the increment below numbers the first measurement
                ' row 1.
                counter = 0
                info_ok = 1

            End If

            ' Runs for every line that is not a comment, including the calibration and info lines.
            counter = counter + 1

        End If

    End Sub

    ''' <summary>
    ''' Hides the nine result labels. Used by the reset.
    ''' </summary>
    Sub HideLabels_T1()

        Label_Fmax_T1.Visible = False
        Label_TFmax_T1.Visible = False
        Label_Favg_T1.Visible = False
        Label_Tburn_T1.Visible = False
        Label_Isp_T1.Visible = False
        Label_Ito_T1.Visible = False
        Label_Mgr_T1.Visible = False
        Label_CLASS_T1.Visible = False
        Label_M_LEVEL_T1.Visible = False

    End Sub

    ''' <summary>
    ''' This and the next three handlers copy a checkbox state onto the matching grid of the chart
    ''' area "ChartArea_T1".
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_T1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_X_MajorGrid_T1.CheckedChanged

        If CheckBox_X_MajorGrid_T1.Checked = True Then

            Chart_T1.ChartAreas("ChartArea_T1").AxisX.MajorGrid.Enabled = True

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisX.MajorGrid.Enabled = False

        End If

    End Sub
    Private Sub CheckBox_X_MinorGrid_T1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_X_MinorGrid_T1.CheckedChanged

        If CheckBox_X_MinorGrid_T1.Checked = True Then

            Chart_T1.ChartAreas("ChartArea_T1").AxisX.MinorGrid.Enabled = True

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisX.MinorGrid.Enabled = False

        End If

    End Sub

    Private Sub CheckBox_Y_MajorGrid_T1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Y_MajorGrid_T1.CheckedChanged

        If CheckBox_Y_MajorGrid_T1.Checked = True Then

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.MajorGrid.Enabled = True

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.MajorGrid.Enabled = False

        End If

    End Sub

    Private Sub CheckBox_Y_MinorGrid_T1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Y_MinorGrid_T1.CheckedChanged

        If CheckBox_Y_MinorGrid_T1.Checked = True Then

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.MinorGrid.Enabled = True

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.MinorGrid.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Runs on each keystroke. Text that does not parse, such as a lone "-", is ignored and keeps
    ''' the old minimum. An empty box falls back to T1_y_min_abs, so 12.3456 gives 12.35.
    ''' </summary>
    Private Sub TextBox_Ymin_T1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Ymin_T1.TextChanged

        If (TextBox_Ymin_T1.Text <> "") Then

            Try
                Chart_T1.ChartAreas("ChartArea_T1").AxisY.Minimum = Double.Parse(TextBox_Ymin_T1.Text)
            Catch ex As Exception

            End Try

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.Minimum = Math.Round(T1_y_min_abs, 2)

        End If

    End Sub

    ''' <summary>
    ''' Works like the minimum handler, using T1_y_max_abs as the fallback for an empty box.
    ''' </summary>
    Private Sub TextBox_Ymax_T1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Ymax_T1.TextChanged

        If (TextBox_Ymax_T1.Text <> "") Then
            Try
                Chart_T1.ChartAreas("ChartArea_T1").AxisY.Maximum = Double.Parse(TextBox_Ymax_T1.Text)
            Catch ex As Exception
            End Try

        Else

            Chart_T1.ChartAreas("ChartArea_T1").AxisY.Maximum = Math.Round(T1_y_max_abs, 2)

        End If

    End Sub

    ''' <summary>
    ''' Restores the tab to its starting state and defaults (waiver 0.5, 3 increments, steady state
    ''' 0.25). Clearing the limit boxes and unchecking the grid boxes raises their handlers, which
    ''' reset the axis limits to the fallbacks and turn the grids off.
    ''' </summary>
    Private Sub Button_RESET_T1_Click(sender As Object, e As EventArgs) Handles Button_RESET_T1.Click

        HideLabels_T1()

        Chart_T1.ChartAreas("ChartArea_T1").Visible = False

        Chart_T1.Series("T1_CHA").Points.Clear()
        Chart_T1.Series("T1_CHB").Points.Clear()
        Chart_T1.Series("T1_CHC").Points.Clear()
        Chart_T1.Series("T1_CHT").Points.Clear()

        '' 1ST PANEL - IMPORT AND DATA OUTPUT
        ''''''''''''''''''''''''''''''''''''''''
        dt_T1.Clear()
        ' Emptying these two boxes is what lets Button_OPEN_T1_Click load a new file.
        TextBox_INPUT_T1.Clear()
        TextBox_OUTPUT_T1.Clear()

        CheckBox_CHA_T1.Checked = False
        CheckBox_CHB_T1.Checked = False
        CheckBox_CHC_T1.Checked = False
        CheckBox_CHT_T1.Checked = False

        TextBox_Xmin_T1.Clear()
        TextBox_Ymin_T1.Clear()
        TextBox_Xmax_T1.Clear()
        TextBox_Ymax_T1.Clear()
        CheckBox_X_MajorGrid_T1.Checked = False
        CheckBox_Y_MajorGrid_T1.Checked = False
        CheckBox_X_MinorGrid_T1.Checked = False
        CheckBox_Y_MinorGrid_T1.Checked = False

        '' first checkbox
        CheckBox_WAIVER_T1.Checked = False
        TextBox_WAIVER_T1.Text = "0.5"

        '' second checkbox
        CheckBox_INCREMENTAL_T1.Checked = True
        TextBox_INCREMENTS_T1.Text = "3"
        TextBox_STEADY_STATE_T1.Text = "0.25"

        '' 1ST PANEL - IMPORT AND DATA OUTPUT
        ''''''''''''''''''''''''''''''''''''''''


        ''''''''''''''''''''''''''''''''
        '' 2ND PANEL - TEST INFO

        '' first checkbox - import calibration coefs
        TextBox_COEF_A_T1.Clear()
        ' The emptied coefficient boxes let the next file's calibration line fill them.
        TextBox_COEF_C_T1.Clear()
        TextBox_COEF_B_T1.Clear()
        TextBox_COEF_T_T1.Clear()

        '' second checkbox
        TextBox_TEST_N_T1.Clear()
        TextBox_TRIG_PORT_T1.Clear()
        TextBox_TEST_NAME_T1.Clear()
        TextBox_MGR_T1.Clear()
        TextBox_NOTES_T1.Clear()
        '' 2ND PANEL - TEST INFO
        ''''''''''''''''''''''''''''''''

    End Sub
#End Region
End Class
