' Parses text lines received from a measuring device over HID or a serial port, turns them into
' scaled rows in the table dt and in TextBox_Output, optionally logs them through a stream writer,
' and lays out the chart for the chosen channel. PortDataReceived decodes TempBuffer itself,
' whereas PortDataReceivedSP works on the line field as it already stands; after that, both follow
' the same path. The shared counter and info_ok fields track a session: its first data line
' supplies four coefficients, its second supplies test information, and only after that are lines
' treated as measurements. When the DL_Data option is on, every line, skipped or processed, is
' answered with a 0xFF byte.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Vendor and product IDs passed to every hidWriteEx call in this file to address the HID
    ''' device that receives the 0xFF reply.
    ''' </summary>
    Private Const VendorID1 As Integer = &H1781
    Private Const ProductID1 As Integer = &H7EC


    ''' <summary>
    ''' Log writer used only when RadioButton_Real_Time is checked. It receives a CH_Coef line, then
    ''' an Info line, then the raw fields of each measurement line. Any exception from WriteLine is
    ''' shown in a message box and not rethrown.
    ''' </summary>
    Private sw As System.IO.StreamWriter

    ''' <summary>
    ''' Shared loop index for the field shift in both receive handlers.
    ''' </summary>
    Private i As Integer
    Private line As String
    ''' <summary>
    ''' Set to 1 after every line that reaches the end of either receive handler; nothing in this
    ''' file clears it.
    ''' </summary>
    Private DataReceived As Integer
    ''' <summary>
    ''' Before info_ok is 1 this is the header position: 0 for the coefficient line, 1 for the info
    ''' line. After that it is the row number written into CH(0).
    ''' </summary>
    Private counter As Integer
    ''' <summary>
    ''' Must be 1 for PortDataReceivedSP to log measurement lines, in addition to the Real_Time
    ''' option.
    ''' </summary>
    Private apply_button As Integer
    ''' <summary>
    ''' 0 while the two header lines are expected and 1 once the info line has been handled; only
    ''' then are lines scaled and added to dt.
    ''' </summary>
    Private info_ok As Integer

    ''' <summary>
    ''' Scratch value for each scaled channel before rounding.
    ''' </summary>
    Private temp As Double
    Private coefa As Double
    Private coefb As Double
    Private coefc As Double
    Private coeft As Double

    Private SaveString As String
    Private temp_string_array As String()
    Private myPort As String()
    Private objMutex As System.Threading.Mutex
    Private pHandle1 As Integer
    Private HID_Connected As Integer

    Delegate Sub SetTextCallback(ByVal [text] As String)

    ''' <summary>
    ''' Handles one line held in TempBuffer. It echoes the line to TextBox_Input and copies it into
    ''' line, then runs the same skip, header and measurement logic as PortDataReceivedSP, replying
    ''' with HID writes.
    ''' </summary>
    Public Sub PortDataReceived()

        TextBox_Input.AppendText(System.Text.Encoding.ASCII.GetString(TempBuffer))
        TextBox_Input.AppendText(vbNewLine)

        line = System.Text.Encoding.ASCII.GetString(TempBuffer)

        ' Lines that start with an apostrophe, or contain @ or END anywhere, carry no values. They
        ' are only acknowledged and leave counter and info_ok unchanged.
        If Strings.Left(line, 1) = "'" Then
            If RadioButton_DL_Data.Checked = True Then
                BufferOut(0) = &H0      ' First byte of the report ID not used
                BufferOut(1) = &HFF
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            End If

            Exit Sub
        End If


        If line.Contains("@") = True Then
            If RadioButton_DL_Data.Checked = True Then
                BufferOut(0) = &H0      ' First byte of the report ID not used
                BufferOut(1) = &HFF
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))

            End If
            Exit Sub
        End If


        If line.Contains("END") = True Then
            If RadioButton_DL_Data.Checked = True Then
                BufferOut(0) = &H0      ' First byte of the report ID not used
                BufferOut(1) = &HFF
                HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
            End If
            Exit Sub
        End If

        ' The split result must have at least six entries, otherwise the write to CH(5) below
        ' throws IndexOutOfRangeException; StringSplitOptions.None keeps empty fields in place.
        CH = line.Split(StringSeparators, StringSplitOptions.None)

        ' Shifts the first five fields one place right to make room for the row number, so the
        ' original sixth field is overwritten. Example: fields a;b;c;d;e;f with counter 7 give CH
        ' = 7,a,b,c,d,e.
        For i = 5 To 1 Step -1
            CH(i) = CH(i - 1)
        Next

        CH(0) = counter.ToString

        ' This block runs before the header checks below, so the info line that sets info_ok to 1
        ' is not itself treated as a measurement.
        If info_ok = 1 Then


            If RadioButton_Real_Time.Checked = True Then
                Try
                    ' Logged before scaling, so the file keeps the values as received, not the
                    ' converted ones.
                    sw.WriteLine(CH(1) + ";" + CH(2) + ";" + CH(3) + ";" + CH(4) + ";" + CH(5) + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If

            ' Coefficients are reread from the text boxes for every line, so a user's edits apply
            ' from the next line on; CDbl throws if a box is empty or not a number.
            coefa = CDbl(TextBox_CoefA.Text)
            coefb = CDbl(TextBox_CoefB.Text)
            coefc = CDbl(TextBox_CoefC.Text)
            coeft = CDbl(TextBox_CoefT.Text)

            ' Channels A to C are multiplied by their coefficient and the fixed factor 0.00980665,
            ' and channel T is divided by its coefficient; each result is rounded to two decimals.
            ' Example: CH(2)=1000 with coefa 1 gives 9.80665, stored as 9.81, and CH(5)=250 with
            ' coeft 10 gives 25. A zero coeft yields Infinity, not an exception.
            temp = Double.Parse(CH(2)) * coefa * 0.00980665
            CH(2) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(3)) * coefb * 0.00980665
            CH(3) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(4)) * coefc * 0.00980665
            CH(4) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(5)) / coeft
            CH(5) = Math.Round(temp, 2).ToString

            ' The row just added to dt is read back to build the semicolon-separated text in
            ' TextBox_Output.
            dt.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))
            TextBox_Output.AppendText(dt.Rows(dt.Rows.Count - 1)(0).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(1).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(2).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(3).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(4).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(5).ToString + Environment.NewLine)

        End If


        ' First data line of a session. Its four value fields are taken as coefficients but fill
        ' only the text boxes that are empty, so values the user typed win and are what the log
        ' records.
        If counter = 0 And info_ok = 0 Then
            coefa = Double.Parse(CH(2))
            coefb = Double.Parse(CH(3))
            coefc = Double.Parse(CH(4))
            coeft = Double.Parse(CH(5))

            If TextBox_CoefA.Text = "" Then TextBox_CoefA.Text = coefa.ToString
            If TextBox_CoefB.Text = "" Then TextBox_CoefB.Text = coefb.ToString
            If TextBox_CoefC.Text = "" Then TextBox_CoefC.Text = coefc.ToString
            If TextBox_CoefT.Text = "" Then TextBox_CoefT.Text = coeft.ToString

            If RadioButton_Real_Time.Checked = True Then
                Try
                    sw.WriteLine("CH_Coef;" + TextBox_CoefA.Text + ";" + TextBox_CoefB.Text + ";" + TextBox_CoefC.Text + ";" + TextBox_CoefT.Text + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If
        End If

        ' Second data line. It supplies name, test number, Mgr and triggering port under the same
        ' only-if-empty rule, then ends the header phase.
        If counter = 1 And info_ok = 0 Then
            If TextBox_Name.Text = "" Then TextBox_Name.Text = CH(2)
            If TextBox_Test_Number.Text = "" Then TextBox_Test_Number.Text = CH(3)
            If TextBox_Mgr.Text = "" Then TextBox_Mgr.Text = CH(4)
            If TextBox_Tiggering_port.Text = "" Then TextBox_Tiggering_port.Text = CH(5)
            ' Reset to 0 here and incremented below, so measurement rows are numbered from 1.
            counter = 0
            info_ok = 1
            If RadioButton_Real_Time.Checked = True Then
                Try
                    sw.WriteLine("Info;" + TextBox_Name.Text + ";" + TextBox_Test_Number.Text + ";" + TextBox_Mgr.Text + ";" + TextBox_Tiggering_port.Text + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If

        End If

        counter = counter + 1
        DataReceived = 1


        ' One 0xFF reply per processed line in DL_Data mode; it is not sent if parsing above
        ' throws.
        If RadioButton_DL_Data.Checked = True Then
            BufferOut(0) = &H0      ' First byte of the report ID not used
            BufferOut(1) = &HFF
            HIDDLLInterface.hidWriteEx(VendorID1, ProductID1, BufferOut(0))
        End If

    End Sub


    ''' <summary>
    ''' Serial-port counterpart of PortDataReceived. It neither reads TempBuffer nor echoes input,
    ''' so line must already hold the received text, and replies go through PrintByte instead of
    ''' hidWriteEx.
    ''' </summary>
    Public Sub PortDataReceivedSP()

        If Strings.Left(line, 1) = "'" Then
            PrintByte(&HFF)
            Exit Sub
        End If

        If line.Contains("@") = True Then
            PrintByte(&HFF)
            Exit Sub
        End If


        If line.Contains("END") = True Then
            PrintByte(&HFF)
            Exit Sub
        End If


        CH = line.Split(StringSeparators, StringSplitOptions.None)

        For i = 5 To 1 Step -1
            CH(i) = CH(i - 1)
        Next

        CH(0) = counter.ToString

        If info_ok = 1 Then


            ' Unlike the HID handler, this logs measurement lines only when apply_button is also
            ' 1; the coefficient and info lines are logged regardless.
            If RadioButton_Real_Time.Checked = True And apply_button = 1 Then
                Try
                    sw.WriteLine(CH(1) + ";" + CH(2) + ";" + CH(3) + ";" + CH(4) + ";" + CH(5) + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If

            ' Same per-line coefficient read and scaling as in PortDataReceived, with the same
            ' failure on an empty box and Infinity on a zero T coefficient.
            coefa = CDbl(TextBox_CoefA.Text)
            coefb = CDbl(TextBox_CoefB.Text)
            coefc = CDbl(TextBox_CoefC.Text)
            coeft = CDbl(TextBox_CoefT.Text)

            temp = Double.Parse(CH(2)) * coefa * 0.00980665
            CH(2) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(3)) * coefb * 0.00980665
            CH(3) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(4)) * coefc * 0.00980665
            CH(4) = Math.Round(temp, 2).ToString
            temp = Double.Parse(CH(5)) / coeft
            CH(5) = Math.Round(temp, 2).ToString

            dt.Rows.Add(CH(0), CH(1), CH(2), CH(3), CH(4), CH(5))
            TextBox_Output.AppendText(dt.Rows(dt.Rows.Count - 1)(0).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(1).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(2).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(3).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(4).ToString + ";" + dt.Rows(dt.Rows.Count - 1)(5).ToString + Environment.NewLine)

        End If


        ' Header handling matches PortDataReceived: the coefficient line at counter 0, the info
        ' line at counter 1.
        If counter = 0 And info_ok = 0 Then
            coefa = Double.Parse(CH(2))
            coefb = Double.Parse(CH(3))
            coefc = Double.Parse(CH(4))
            coeft = Double.Parse(CH(5))

            If TextBox_CoefA.Text = "" Then TextBox_CoefA.Text = coefa.ToString
            If TextBox_CoefB.Text = "" Then TextBox_CoefB.Text = coefb.ToString
            If TextBox_CoefC.Text = "" Then TextBox_CoefC.Text = coefc.ToString
            If TextBox_CoefT.Text = "" Then TextBox_CoefT.Text = coeft.ToString

            If RadioButton_Real_Time.Checked = True Then
                Try
                    sw.WriteLine("CH_Coef;" + TextBox_CoefA.Text + ";" + TextBox_CoefB.Text + ";" + TextBox_CoefC.Text + ";" + TextBox_CoefT.Text + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If

        End If

        If counter = 1 And info_ok = 0 Then
            If TextBox_Name.Text = "" Then TextBox_Name.Text = CH(2)
            If TextBox_Test_Number.Text = "" Then TextBox_Test_Number.Text = CH(3)
            If TextBox_Mgr.Text = "" Then TextBox_Mgr.Text = CH(4)
            If TextBox_Tiggering_port.Text = "" Then TextBox_Tiggering_port.Text = CH(5)
            counter = 0
            info_ok = 1
            If RadioButton_Real_Time.Checked = True Then
                Try
                    sw.WriteLine("Info;" + TextBox_Name.Text + ";" + TextBox_Test_Number.Text + ";" + TextBox_Mgr.Text + ";" + TextBox_Tiggering_port.Text + ";")
                Catch ex As Exception
                    MsgBox("THE temp.log FILE CAN NOT BE OPENED.", , "TEMP.LOG")
                End Try
            End If
        End If

        counter = counter + 1
        DataReceived = 1


        ' PrintByte sends the same 0xFF reply for each processed line in DL_Data mode.
        If RadioButton_DL_Data.Checked = True Then
            PrintByte(&HFF)
        End If

    End Sub


    ''' <summary>
    ''' Shows a single chart area for the checked channel box and turns on grids, labels, cursor
    ''' selection and scroll buttons for it. The checks run in the order A, B, C, T and each hides
    ''' the other three areas, so if several boxes are checked only the last one stays visible; for
    ''' example, A and C checked leaves CHC shown. With none checked, visibility is left as it was.
    ''' </summary>
    Public Sub PlotRealTime()

        If CheckBox_CHA.Checked = True Then
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHC").Visible = False
            Chart1.ChartAreas("CHT").Visible = False
            Chart1.ChartAreas("CHA").Visible = True
            ' The same axis setup is repeated in each of the four blocks, so a change to one
            ' area's setup has to be made in the others to keep them alike.
            Chart1.ChartAreas("CHA").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHA").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHA").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHA").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHA").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHA").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHA").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHA").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All

        End If

        If CheckBox_CHB.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHC").Visible = False
            Chart1.ChartAreas("CHT").Visible = False
            Chart1.ChartAreas("CHB").Visible = True
            Chart1.ChartAreas("CHB").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHB").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHB").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHB").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHB").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHB").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHB").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHB").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        End If

        If CheckBox_CHC.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHT").Visible = False
            Chart1.ChartAreas("CHC").Visible = True
            Chart1.ChartAreas("CHC").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHC").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHC").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHC").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHC").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHC").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHC").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHC").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        End If

        If CheckBox_CHT.Checked = True Then
            Chart1.ChartAreas("CHA").Visible = False
            Chart1.ChartAreas("CHB").Visible = False
            Chart1.ChartAreas("CHC").Visible = False
            Chart1.ChartAreas("CHT").Visible = True
            Chart1.ChartAreas("CHT").AxisX.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHT").AxisX.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisX.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.IntervalAutoMode = CType(-1, DataVisualization.Charting.IntervalAutoMode)
            Chart1.ChartAreas("CHT").AxisY.MajorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.MinorGrid.Enabled = True
            Chart1.ChartAreas("CHT").AxisY.LabelStyle.Enabled = True
            Chart1.ChartAreas("CHT").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("CHT").CursorX.IsUserSelectionEnabled = True
            Chart1.ChartAreas("CHT").AxisY.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
            Chart1.ChartAreas("CHT").AxisX.ScrollBar.ButtonStyle = DataVisualization.Charting.ScrollBarButtonStyles.All
        End If

    End Sub

End Class
