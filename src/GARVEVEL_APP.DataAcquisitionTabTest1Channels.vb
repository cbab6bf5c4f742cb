' Event handlers for the data-acquisition tab of the main form. They cover starting and stopping a
' capture, saving, opening, clearing and resetting test data, taking a screenshot, serial-port
' setup and chart display options. Serial text arrives on a worker thread in
' SerialPort1_DataReceived and is marshalled to the UI thread by ReceivedText. ReceivedText echoes
' it to TextBox_Input and, only while apply_button is 1, passes it on to PortDataReceivedSP.
' Button_Apply_Click sets that flag and opens the shared temp.log writer sw, which Stop, Clear,
' Reset and leaving real-time mode close again. Lines read from a saved file go through TempBuffer
' and PortDataReceived, much as live data does.
Imports System.Math
Imports System
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Text
Imports System.Drawing.Printing
Imports System.Media
Imports System.Globalization.CultureInfo

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click in the STOP state ends the capture and closes the log. Otherwise the first matching
    ''' case wins: the USB stand with stored data, then the open serial port with stored data, then
    ''' live capture on either link. Offline mode falls through every check and changes nothing.
    ''' </summary>
    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        ' The button's caption doubles as its state. While it reads STOP, a second click clears
        ' apply_button, so ReceivedText stops forwarding data to PortDataReceivedSP.
        If Button_Apply.Text = "STOP" Then
            apply_button = 0
            Button_Apply.Text = "APPLY"
            sw.Close()
            Exit Sub
        End If

        ' A green stand button is taken here as a sign that the USB link is available. With
        ' stored-data mode selected, a two-byte output buffer is sent through the HID interface,
        ' with byte 0 set to zero and byte 1 set to &HFF.
        If Button_GLCD_THRUST_STAND.BackColor = Color.Green Then
            If RadioButton_DL_Data.Checked = True Then
                Button_Apply.Text = "STOP"
                apply_button = 1
                BufferOut(0) = &H0
                BufferOut(1) = &HFF
                Call HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
                Exit Sub
            End If
        End If

        ' btnConnect is disabled only after SerialPort1.Open succeeds, so this branch runs only
        ' with the serial port open. It sends the single byte &HFF instead of the HID report.
        If btnConnect.Enabled = False Then
            If RadioButton_DL_Data.Checked = True Then
                Button_Apply.Text = "STOP"
                apply_button = 1

                PrintByte(&HFF)

                Exit Sub
            End If
        End If

        ' Live capture needs either link. Before opening temp.log it sets apply_button, so
        ' incoming serial text gets forwarded.
        If Button_GLCD_THRUST_STAND.BackColor = Color.Green Or btnConnect.Enabled = False Then
            If RadioButton_Real_Time.Checked = True Then
                Button_Apply.Text = "STOP"
                apply_button = 1

                Try
                    ' The writer opens in append mode, so earlier captures in temp.log are kept.
                    ' If the file is already held open, the open throws and the click ends with a
                    ' message.
                    sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() + "\temp.log", True)
                Catch ex As Exception
                    'already open exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", MsgBoxStyle.OkOnly, "TEMP.LOG")
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Builds the whole file in memory: a fixed comment header, then the notes, the coefficient and
    ''' info records, then the captured data, then an end marker. It is written to disk only when
    ''' the dialog returns OK. Cancelling discards the text.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        SaveString = "'*****************************************************************************" & vbCrLf _
                   & "'**************************** GARVEVEL APP v.1.00 ***************************" & vbCrLf _
                   & "'                                                                           **" & vbCrLf _
                   & "'    GARVEVEL APP - GLCD THRUST STAND                                      **" & vbCrLf _
                   & "'    Copyright (C) <2013>  <JANE ROE>				    **" & vbCrLf _
                   & "'									    **" & vbCrLf & "'" _
                   & "    This program is free software: you can redistribute it and/or modify   **" & vbCrLf _
                   & "'    it under the terms of the GNU General Public License as published by   **" & vbCrLf _
                   & "'    the Free Software Foundation, either version 3 of the License, or      **" & vbCrLf _
                   & "'    (at your option) any later version.				    **" & vbCrLf _
                   & "'									    **" & vbCrLf _
                   & "'    This program is distributed in the hope that it will be useful,        **" & vbCrLf _
                   & "'    but WITHOUT ANY WARRANTY; without even the implied warranty of         **" & vbCrLf _
                   & "'    MERCHANTABILITY or FITNESS FOR A PARTICULAR PURPOSE.  See the          **" & vbCrLf _
                   & "'    GNU General Public License for more details.                           **" & vbCrLf _
                   & "'									    **" & vbCrLf _
                   & "'    You should have received a copy of the GNU General Public License      **" & vbCrLf _
                   & "'    along with this program.  If not, see <http://www.gnu.org/licenses/>.  **" & vbCrLf _
                   & "'									    **" & vbCrLf _
                   & "' JANE ROE							    **" & vbCrLf _
                   & "' jane.roe@mail.example 						 	    **" & vbCrLf _
                   & "' www.thruststand.example 							    **" & vbCrLf _
                   & "' www.blog.thruststand.example 						    **" & vbCrLf _
                   & "'*****************************************************************************" & vbCrLf _
                   & "'*****************************************************************************" & vbCrLf _
                   & "'" & vbCrLf _
                   & "'" & vbCrLf _
                   & "'*****************************************************************************" & vbCrLf _
                   & "'*********************************** DEVICE **********************************" & vbCrLf _
                   & "'GLCD THRUST STAND" & vbCrLf _
                   & "'*****************************************************************************" & vbCrLf _
                   & "'*********************************** INPUT DATA ******************************" & vbCrLf

        ' Each note line is prefixed with an apostrophe. The open routine skips lines that start
        ' with an apostrophe, so notes survive a save and reopen without being treated as data.
        temp_string_array = TextBox_Notes.Lines
        For i = 0 To UBound(temp_string_array)
            SaveString = SaveString + "'" + temp_string_array(i) & vbCrLf
        Next

        ' Records are semicolon separated, with a trailing semicolon. Example: coefficients 1, 2,
        ' 3 and 4 give "CH_Coef;1;2;3;4;".
        SaveString = SaveString + "CH_Coef;" + TextBox_CoefA.Text & ";" + TextBox_CoefB.Text & ";" + TextBox_CoefC.Text & ";" + TextBox_CoefT.Text & ";" & vbCrLf

        SaveString = SaveString + "Info;" + TextBox_Name.Text & ";" + TextBox_Test_Number.Text & ";" + TextBox_Mgr.Text & ";" + TextBox_Tiggering_port.Text & ";" & vbCrLf

        ' This reuses the shared counter field to count non-comment lines. Other handlers also
        ' reset counter, so it holds this loop's count after a save.
        temp_string_array = TextBox_Input.Lines
        counter = 0
        ' The upper bound is UBound - 1, so the last line of the box is never visited. With lines
        ' "a", "b", "c", "d", only "c" is kept. "a" and "b" are the first two data lines, which
        ' the counter check drops, and "d" is never reached.
        For i = 0 To UBound(temp_string_array) - 1

            If Strings.Left(temp_string_array(i), 1) <> "'" Then 'any data and not coments
                ' The first two non-comment lines are dropped. Only the lines after them are
                ' copied, because counter is compared before it is incremented.
                If counter > 1 Then
                    SaveString = SaveString + temp_string_array(i) + vbCrLf
                End If
                counter = counter + 1
            End If

        Next i

        SaveString = SaveString + "'*********************************** END OF DATA *****************************" & vbCrLf _
                                + "'*****************************************************************************"

        saveFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
        saveFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"
        If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
            My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, SaveString, False)
        End If
    End Sub

    ''' <summary>
    ''' Clears the captured data and text boxes but keeps the settings, coefficients and chart
    ''' series points; Reset clears those as well. It runs only if the user answers Yes.
    ''' </summary>
    Private Sub Button_Clear_Input_output_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear_Input_output.Click

        Dim returnVal As Integer

        ' Displays the MessageBox.
        returnVal = MsgBox("ATTENTION INPUT/OUTPUT DATA WILL BE LOST", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "RESET")

        ' Gets the result of the MessageBox display.
        If returnVal = MsgBoxResult.Yes Then
            ' dt is cleared along with the text boxes, so nothing from the previous run is left in
            ' dt for the next one.
            dt.Clear()
            TextBox_Output.Clear()
            TextBox_Input.Clear()
            HideLabels()

            Chart1.ChartAreas.Item("CHA").Visible = False
            Chart1.ChartAreas.Item("CHB").Visible = False
            Chart1.ChartAreas.Item("CHC").Visible = False
            Chart1.ChartAreas.Item("CHT").Visible = False

            ' Closes the temp.log writer, but apply_button and the button caption are left
            ' unchanged.
            sw.Close()
            counter = 0
            info_ok = 0

            ' The min sentinels start at 1e10 and the max sentinels at -1e10, so the first real
            ' sample replaces both. A first reading of 5 gives a min and max of 5.
            CH2_live_y_min = 10000000000.0
            CH2_live_y_max = -10000000000.0
            CH2_live_y_min_abs = 10000000000.0
            CH2_live_y_max_abs = -10000000000.0
            CH3_live_y_min = 10000000000.0
            CH3_live_y_max = -10000000000.0
            CH3_live_y_min_abs = 10000000000.0
            CH3_live_y_max_abs = -10000000000.0
            CH4_live_y_min = 10000000000.0
            CH4_live_y_max = -10000000000.0
            CH4_live_y_min_abs = 10000000000.0
            CH4_live_y_max_abs = -10000000000.0
            CH5_live_y_min = 10000000000.0
            CH5_live_y_max = -10000000000.0
            CH5_live_y_min_abs = 10000000000.0
            CH5_live_y_max_abs = -10000000000.0

        End If

    End Sub

    ''' <summary>
    ''' Replays a saved file through the same handler that processes incoming data, so offline data
    ''' takes the same path as live data.
    ''' </summary>
    Private Sub Button_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Open.Click

        If TextBox_Input.Text <> "" Or TextBox_Output.Text <> "" Then
            ' The box offers only an OK button, so if either text box has content the open is
            ' always cancelled. The user has to clear first.
            If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then Exit Sub
        End If

        Dim sr As StreamReader

        OpenFileDialog1.Title = "Please Select a File"
        OpenFileDialog1.InitialDirectory = System.IO.Directory.GetCurrentDirectory()
        OpenFileDialog1.Filter = "TXT Files (*.txt*)|*.txt"

        ' counter and info_ok are reset before parsing, so a newly opened file is counted from its
        ' first line.
        counter = 0
        info_ok = 0

        dt.Clear()
        Try
            If (OpenFileDialog1.ShowDialog() = DialogResult.OK) Then
                ' Clearing the real-time option fires RadioButton_Real_Time_CheckedChanged, which
                ' closes the log writer before offline parsing starts.
                RadioButton_Real_Time.Checked = False
                RadioButton_Off_Line.Checked = True

                sr = New StreamReader(OpenFileDialog1.FileName)
                Using sr
                    ' The seed is a comment line, so the loop is entered and its first pass only
                    ' reads the first real line. The loop ends at the first blank line or at end
                    ' of file, because ReadLine returns Nothing and Visual Basic treats Nothing as
                    ' equal to "".
                    line = "''''"
                    Do While (line <> "")
                        ' Lets the form repaint and handle input while a long file is parsed on
                        ' the UI thread.
                        Application.DoEvents()

                        If Strings.Left(line, 1) <> "'" Then
                            ' Each data line is ASCII-encoded into the shared TempBuffer before
                            ' PortDataReceived is called, which is where that handler gets its
                            ' input.
                            TempBuffer = Encoding.ASCII.GetBytes(line)

                            PortDataReceived()
                            line = sr.ReadLine()
                        Else
                            line = sr.ReadLine()
                        End If

                    Loop
                End Using
            End If

        Catch Ex As Exception

            ' Any failure in the dialog, the reader or PortDataReceived lands here. The message
            ' shows the exception text.
            MsgBox("THE FILE COULD NOT BE OPENED" + vbCrLf + "Error message:" + vbCrLf + vbCrLf + Ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the screen area under the form at its current position and size, so any window
    ''' overlapping the form is captured too. The image is saved as a timestamped PNG in the working
    ''' directory, which is then opened in Explorer.
    ''' </summary>
    Private Sub Button_Image_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Image.Click

        Dim bm As Bitmap = New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)

        ' The date parts are written without zero padding, so month 3 gives "_3_" and not "_03_".
        ' Two captures within the same second get the same name, and the second overwrites the
        ' first.
        bm.Save(Directory.GetCurrentDirectory() + IO.Path.DirectorySeparatorChar + "GLCD_THRUST_STAND_" + CStr(Date.Now.Year) + "_" + CStr(Date.Now.Month) + "_" + CStr(Date.Now.Day) + "_" + CStr(Date.Now.Hour) + "_" + CStr(Date.Now.Minute) + "_" + CStr(Date.Now.Second) + ".png", System.Drawing.Imaging.ImageFormat.Png)

        gr.Dispose()
        bm.Dispose()
        Process.Start("explorer.exe", Directory.GetCurrentDirectory())

    End Sub

    ''' <summary>
    ''' Acts only when the stand button is green, and then just sets the status label. The same rule
    ''' as in the open routine applies: content in either text box cancels the action.
    ''' </summary>
    Private Sub Button_GLCD_THRUST_STAND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GLCD_THRUST_STAND.Click

        If Button_GLCD_THRUST_STAND.BackColor = Color.Green Then
            If TextBox_Input.Text <> "" Or TextBox_Output.Text <> "" Then
                If MsgBox("INPUT AND/OR OUTPUT NOT EMPTY", MsgBoxStyle.Exclamation, "MESSAGE") = MsgBoxResult.Ok Then Exit Sub
            End If

            Label_Status.Text = "CONNECTED"
        Else
        End If

    End Sub

    ''' <summary>
    ''' Returns the whole tab to its starting state after a Yes answer. That covers capture state,
    ''' series points, channel and grid options, mode, test info, coefficients, axis limits and the
    ''' live min/max sentinels.
    ''' </summary>
    Private Sub Button_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reset.Click

        Dim returnVal As Integer

        ' Displays the MessageBox.
        returnVal = MsgBox("ATTENTION ALL DATA WILL BE LOST", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "RESET")

        ' Gets the result of the MessageBox display.
        If returnVal = MsgBoxResult.Yes Then
            Button_Apply.Text = "APPLY"

            dt.Clear()
            sw.Close()
            ' Unlike the input/output clear, Reset removes the plotted points from all four
            ' series.
            Chart1.Series("CHA").Points.Clear()
            Chart1.Series("CHB").Points.Clear()
            Chart1.Series("CHC").Points.Clear()
            Chart1.Series("CHT").Points.Clear()
            counter = 0
            info_ok = 0

            ' Unchecking the channel boxes fires their CheckedChanged handlers, which hide their
            ' chart areas. The explicit hiding below also covers areas shown some other way.
            CheckBox_CHB.Checked = False
            CheckBox_CHA.Checked = False
            CheckBox_CHC.Checked = False
            CheckBox_CHT.Checked = False

            TextBox_Input.Clear()
            TextBox_Output.Clear()

            ' If real time was selected, clearing it fires its handler, which closes the writer
            ' closed just above a second time.
            RadioButton_DL_Data.Checked = False
            RadioButton_Off_Line.Checked = False
            RadioButton_Real_Time.Checked = False
            TextBox_Name.Clear()
            TextBox_Test_Number.Clear()
            TextBox_Tiggering_port.Clear()
            TextBox_Mgr.Clear()
            TextBox_CoefA.Clear()
            TextBox_CoefB.Clear()
            TextBox_CoefC.Clear()
            TextBox_CoefT.Clear()
            TextBox_Notes.Clear()
            TextBox_Xmin.Clear()
            TextBox_Xmax.Clear()
            TextBox_Ymin.Clear()
            TextBox_Ymax.Clear()


            ' The grid handlers listen to MouseClick and not CheckedChanged. Unchecking the boxes
            ' here therefore does not turn off grids already enabled on the chart.
            CheckBox_X_MajorGrid.Checked = False
            CheckBox_X_MinorGrid.Checked = False
            CheckBox_Y_MajorGrid.Checked = False
            CheckBox_Y_MinorGrid.Checked = False

            HideLabels()

            Chart1.ChartAreas.Item("CHA").Visible = False
            Chart1.ChartAreas.Item("CHB").Visible = False
            Chart1.ChartAreas.Item("CHC").Visible = False
            Chart1.ChartAreas.Item("CHT").Visible = False

            apply_button = 0
            realtime = 0

            CH2_live_y_min = 10000000000.0
            CH2_live_y_max = -10000000000.0
            CH2_live_y_min_abs = 10000000000.0
            CH2_live_y_max_abs = -10000000000.0

            CH3_live_y_min = 10000000000.0
            CH3_live_y_max = -10000000000.0
            CH3_live_y_min_abs = 10000000000.0
            CH3_live_y_max_abs = -10000000000.0

            CH4_live_y_min = 10000000000.0
            CH4_live_y_max = -10000000000.0
            CH4_live_y_min_abs = 10000000000.0
            CH4_live_y_max_abs = -10000000000.0

            CH5_live_y_min = 10000000000.0
            CH5_live_y_max = -10000000000.0
            CH5_live_y_min_abs = 10000000000.0
            CH5_live_y_max_abs = -10000000000.0

        End If

    End Sub

    ''' <summary>
    ''' Sets the shared realtime flag before plotting, so the chosen plot routine and any code that
    ''' reads the flag agree on the mode.
    ''' </summary>
    Private Sub Button_Plot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Plot.Click
        If RadioButton_Real_Time.Checked = True Then
            realtime = 1
            PlotRealTime()
        Else
            realtime = 0
            PlotOffLine()
        End If
    End Sub

    ''' <summary>
    ''' Applies the box state to all four chart areas at once. Because this is a MouseClick handler,
    ''' only a user click updates the chart.
    ''' </summary>
    Private Sub CheckBox_X_MajorGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox_X_MajorGrid.MouseClick
        If CheckBox_X_MajorGrid.Checked = True Then
            Chart1.ChartAreas("CHA").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisX.MajorGrid.Enabled = True
        Else
            Chart1.ChartAreas("CHA").AxisX.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHB").AxisX.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHC").AxisX.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHT").AxisX.MajorGrid.Enabled = False
        End If

    End Sub

    Private Sub CheckBox_X_MinorGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox_X_MinorGrid.MouseClick
        ' CheckBox_X_MinorGrid
        If CheckBox_X_MinorGrid.Checked = True Then
            Chart1.ChartAreas("CHA").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisX.MinorGrid.Enabled = True
        Else
            Chart1.ChartAreas("CHA").AxisX.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHB").AxisX.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHC").AxisX.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHT").AxisX.MinorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MajorGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox_Y_MajorGrid.MouseClick
        'CheckBox_Y_MajorGrid
        If CheckBox_Y_MajorGrid.Checked = True Then
            Chart1.ChartAreas("CHA").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.MajorGrid.Enabled = True
        Else
            Chart1.ChartAreas("CHA").AxisY.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHB").AxisY.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHC").AxisY.MajorGrid.Enabled = False
            Chart1.ChartAreas("CHT").AxisY.MajorGrid.Enabled = False
        End If
    End Sub

    Private Sub CheckBox_Y_MinorGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckBox_Y_MinorGrid.MouseClick
        If CheckBox_Y_MinorGrid.Checked = True Then
            Chart1.ChartAreas("CHA").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.MinorGrid.Enabled = True
        Else
            Chart1.ChartAreas("CHA").AxisY.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHB").AxisY.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHC").AxisY.MinorGrid.Enabled = False
            Chart1.ChartAreas("CHT").AxisY.MinorGrid.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The four channel boxes behave like radio buttons that can all be off. Checking one clears
    ''' the others, and their handlers then hide their own areas.
    ''' </summary>
    Private Sub CheckBox_CHA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA.CheckedChanged
        If CheckBox_CHA.Checked = True Then
            CheckBox_CHB.Checked = False
            CheckBox_CHC.Checked = False
            CheckBox_CHT.Checked = False
            ' CHA is already checked at this point, so setting it again raises no further event.
            CheckBox_CHA.Checked = True

        End If
        ' The selected area is shown only in real-time mode. In other modes, checking a box only
        ' hides the others.
        If CheckBox_CHA.Checked = True And RadioButton_Real_Time.Checked = True Then
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHC").Visible = False
            Chart1.ChartAreas("CHT").Visible = False

            Chart1.ChartAreas("CHA").Visible = True

        End If
        If CheckBox_CHA.Checked = False Then
            Chart1.ChartAreas("CHA").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive-selection rule as CHA: unchecking CHA, CHC and CHT runs their handlers, which
    ''' hide those areas.
    ''' </summary>
    Private Sub CheckBox_CHB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB.CheckedChanged
        If CheckBox_CHB.Checked = True Then
            CheckBox_CHA.Checked = False
            CheckBox_CHC.Checked = False
            CheckBox_CHT.Checked = False
            CheckBox_CHB.Checked = True

        End If
        If CheckBox_CHB.Checked = True And RadioButton_Real_Time.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHC").Visible = False
            Chart1.ChartAreas("CHT").Visible = False

            Chart1.ChartAreas("CHB").Visible = True
        End If
        If CheckBox_CHB.Checked = False Then
            Chart1.ChartAreas("CHB").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive-selection rule, applied to channel C.
    ''' </summary>
    Private Sub CheckBox_CHC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC.CheckedChanged
        If CheckBox_CHC.Checked = True Then
            CheckBox_CHA.Checked = False
            CheckBox_CHB.Checked = False
            CheckBox_CHT.Checked = False
            CheckBox_CHC.Checked = True

        End If
        If CheckBox_CHC.Checked = True And RadioButton_Real_Time.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHT").Visible = False

            Chart1.ChartAreas("CHC").Visible = True
        End If
        If CheckBox_CHC.Checked = False Then
            Chart1.ChartAreas("CHC").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive-selection rule, applied to channel T.
    ''' </summary>
    Private Sub CheckBox_CHT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT.CheckedChanged
        If CheckBox_CHT.Checked = True Then
            CheckBox_CHA.Checked = False
            CheckBox_CHB.Checked = False
            CheckBox_CHC.Checked = False
            CheckBox_CHT.Checked = True

        End If

        If CheckBox_CHT.Checked = True And RadioButton_Real_Time.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHC").Visible = False

            Chart1.ChartAreas("CHT").Visible = True

        End If
        If CheckBox_CHT.Checked = False Then
            Chart1.ChartAreas("CHT").Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Waiver and incremental exclude each other, but both may be off. Each handler clears the
    ''' other only when its own box becomes checked.
    ''' </summary>
    Private Sub CheckBox_waiver_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_waiver.CheckedChanged
        If CheckBox_waiver.Checked = True Then
            CheckBox_incremental.Checked = False
        End If
    End Sub

    Private Sub CheckBox_incremental_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_incremental.CheckedChanged
        If CheckBox_incremental.Checked = True Then
            CheckBox_waiver.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Leaving real-time mode always closes the log writer. A failure here shows the same message
    ''' as a failed open and leaves the handler.
    ''' </summary>
    Private Sub RadioButton_Real_Time_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Real_Time.CheckedChanged
        If RadioButton_Real_Time.Checked = False Then 'off line or DL-STORED DATA

            Try
                sw.Close()
            Catch ex As Exception
                MsgBox("THE temp.log FILE CAN NOT BE OPENED.", MsgBoxStyle.OkOnly, "TEMP.LOG")
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens SerialPort1 at 8 data bits, no parity and one stop bit, using the chosen port name and
    ''' baud rate. The button states switch only after Open succeeds, so a failed open leaves
    ''' Connect enabled.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim newPort As String = cmbPort.Text   'New port
        Try
            ' The text is converted to Integer implicitly; a non-numeric entry throws
            ' InvalidCastException, which the Catch below reports.
            Dim newBaud As Integer = cmbBaud.Text   'New baud rate

            SerialPort1.PortName = newPort
            SerialPort1.BaudRate = newBaud
            SerialPort1.Parity = Parity.None
            SerialPort1.StopBits = StopBits.One
            SerialPort1.DataBits = 8

            SerialPort1.Open()
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
        Catch ex As Exception
            MsgBox("THE COM PORT COULD NOT BE OPENED" + vbCrLf + "Error message:" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try

    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        ' Re-enabling Connect is what the capture routine reads as the port being closed.
        SerialPort1.Close()
        btnConnect.Enabled = True
        btnDisconnect.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs on a serial-port worker thread. ReadExisting returns whatever is buffered, so one call
    ''' may carry part of a line or several lines.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        line = SerialPort1.ReadExisting

        ReceivedText(line)
    End Sub

    ''' <summary>
    ''' Re-invokes itself on the UI thread when called from another thread. The second call then
    ''' takes the Else branch and updates the controls safely.
    ''' </summary>
    Private Sub ReceivedText(ByVal [text] As [String])

        If Me.TextBox_Input.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf ReceivedText)

            Me.Invoke(x, New Object() {(text)})
        Else
            ' Round-tripping through ASCII replaces any non-ASCII character with "?". It also
            ' leaves the received bytes in TempBuffer when PortDataReceivedSP runs.
            TempBuffer = Encoding.ASCII.GetBytes(text)

            TextBox_Input.AppendText(Encoding.ASCII.GetString(TempBuffer))
            ' A line break is added after each chunk, so one physical line split across two events
            ' shows as two lines.
            TextBox_Input.AppendText(vbCrLf)

            If apply_button = 1 Then PortDataReceivedSP()

        End If

    End Sub

    ''' <summary>
    ''' Refreshes the port list each time the box is clicked, but only while the port is closed. If
    ''' no ports exist, reading Items(0) throws, and the empty Catch leaves the list empty.
    ''' </summary>
    Private Sub cmbPort_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbPort.MouseClick
        If SerialPort1.IsOpen = False Then
            myPort = IO.Ports.SerialPort.GetPortNames()


            cmbPort.Items.Clear()
            Try 'When app is run for the second time
                For i = 0 To UBound(myPort)
                    cmbPort.Items.Add(myPort(i))
                Next
                cmbPort.Text = cmbPort.Items.Item(0)
            Catch ex As Exception
            End Try
        Else
            MsgBox("THE COM PORT IS STILL OPEN", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmbPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPort.SelectedIndexChanged
        If SerialPort1.IsOpen = False Then
            ' Port name and baud can be changed only while the port is closed. An open port keeps
            ' its settings until it is disconnected.
            SerialPort1.PortName = cmbPort.Text
        Else
            MsgBox("THE COM PORT IS STILL OPEN", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmbBaud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBaud.SelectedIndexChanged
        If SerialPort1.IsOpen = False Then
            ' The text is converted implicitly to Integer, so a non-numeric entry throws here.
            SerialPort1.BaudRate = cmbBaud.Text
        Else
            MsgBox("THE COM PORT IS STILL OPEN", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' Sends one byte. The Integer is narrowed to Byte when the array is built, so a value above
    ''' 255 throws OverflowException.
    ''' </summary>
    Private Sub PrintByte(ByVal value As Integer)
        Dim data() As Byte = {value}
        SerialPort1.Write(data, 0, data.Length)

    End Sub

    ''' <summary>
    ''' The T1 channel boxes follow the same exclusive rule as the main channel boxes, but they do
    ''' not change any chart area.
    ''' </summary>
    Private Sub CheckBox_CHA_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHA_T1.CheckedChanged
        If CheckBox_CHA_T1.Checked = True Then
            CheckBox_CHB_T1.Checked = False
            CheckBox_CHC_T1.Checked = False
            CheckBox_CHT_T1.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHB_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHB_T1.CheckedChanged
        If CheckBox_CHB_T1.Checked = True Then
            CheckBox_CHA_T1.Checked = False
            CheckBox_CHC_T1.Checked = False
            CheckBox_CHT_T1.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHC_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHC_T1.CheckedChanged
        If CheckBox_CHC_T1.Checked = True Then
            CheckBox_CHA_T1.Checked = False
            CheckBox_CHB_T1.Checked = False
            CheckBox_CHT_T1.Checked = False
        End If
    End Sub

    Private Sub CheckBox_CHT_T1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_CHT_T1.CheckedChanged
        If CheckBox_CHT_T1.Checked = True Then
            CheckBox_CHA_T1.Checked = False
            CheckBox_CHB_T1.Checked = False
            CheckBox_CHC_T1.Checked = False
        End If
    End Sub

    Private Sub Button_PLOT_T1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PLOT_T1.Click
        PlotOffLine_T1()
    End Sub

End Class
