Imports System.IO

Public Class UsbStandTests

    <Fact>
    Public Sub PluggedStandTurnsTheButtonGreenAndConnects()
        Ui.Run(Sub()
                   ' The stand settings go into environment variables before the form is created,
                   ' so the new form sees a plugged stand. Ui.Run clears them again in its
                   ' Finally.
                   Ui.Stand(Ui.Sample())
                   Dim form = Ui.OpenForm()
                   ' A green button marks a detected stand. Pump returns false if the colour has
                   ' not turned green within 2 s, which fails the assert.
                   Assert.True(Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000))
                   form.Button_GLCD_THRUST_STAND.PerformClick()
                   ' Connecting needs only the click; the status reads CONNECTED straight after.
                   Assert.Equal("CONNECTED", form.Label_Status.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ConnectingIsRefusedWhileInputHoldsText()
        Ui.Run(Sub()
                   Ui.Stand(Ui.Sample())
                   Dim form = Ui.OpenForm()
                   Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000)
                   ' Leftover text in Input makes Connect refuse with a message box and leave the
                   ' status empty.
                   form.TextBox_Input.Text = "left over"
                   ' The answer timer must exist before the click, because the message box opens
                   ' inside the click handler.
                   Dim said = Ui.Answer("OK")
                   form.Button_GLCD_THRUST_STAND.PerformClick()
                   Assert.Contains("INPUT AND/OR OUTPUT NOT EMPTY", said)
                   Assert.Equal("", form.Label_Status.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutStandTheButtonStaysUnplugged()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   ' With no stand variables set, 300 ms of pumping must not turn the button
                   ' green.
                   Ui.Pump(300)
                   Assert.NotEqual(Color.Green, form.Button_GLCD_THRUST_STAND.BackColor)
                   form.Button_GLCD_THRUST_STAND.PerformClick()
                   Assert.Equal("", form.Label_Status.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadFillsInputOutputAndBoxesUntilStop()
        Ui.Run(Sub()
                   Ui.Stand(Ui.Sample())
                   Dim form = Ui.OpenForm()
                   Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000)
                   form.RadioButton_DL_Data.Checked = True
                   form.Button_Apply.PerformClick()
                   Dim expected = Ui.Converted(Ui.Sample())
                   ' The download is given up to 20 s to deliver every converted row and the END
                   ' marker in Input.
                   Assert.True(Ui.Pump(Function() Ui.Rows(form.TextBox_Output).Length = expected.Length AndAlso form.TextBox_Input.Text.Contains("END"), 20000))
                   Assert.Equal(expected, Ui.Rows(form.TextBox_Output))
                   ' The coefficient and header boxes are filled from the stand's file while the
                   ' download runs.
                   Assert.Equal({"0.5", "0.5", "0.5", "10"}, {form.TextBox_CoefA.Text, form.TextBox_CoefB.Text, form.TextBox_CoefC.Text, form.TextBox_CoefT.Text})
                   Assert.Equal({"SAMPLE", "1", "120", "1"}, {form.TextBox_Name.Text, form.TextBox_Test_Number.Text, form.TextBox_Mgr.Text, form.TextBox_Tiggering_port.Text})
                   ' Apply reads STOP during a capture, and clicking it again stops the capture
                   ' and puts APPLY back.
                   Assert.Equal("STOP", form.Button_Apply.Text)
                   form.Button_Apply.PerformClick()
                   Assert.Equal("APPLY", form.Button_Apply.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeCaptureLogsRawRowsAndDrawsTheLiveCurve()
        Ui.Run(Sub()
                   ' Live mode and an 800 ms delay setting reach the form through environment
                   ' variables.
                   Ui.Stand(Ui.Sample(), live:=True, delayMs:=800)
                   Dim form = Ui.OpenForm()
                   Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000)
                   form.RadioButton_Real_Time.Checked = True
                   form.CheckBox_CHA.Checked = True
                   ' a Ymin being typed ("-" before "-5") leaves the limit automatic
                   form.TextBox_Ymin.Text = "-"
                   form.Button_Apply.PerformClick()
                   form.Button_Plot.PerformClick()
                   Dim expected = Ui.Converted(Ui.Sample())
                   Assert.True(Ui.Pump(Function() Ui.Rows(form.TextBox_Output).Length = expected.Length, 30000))
                   form.Button_Apply.PerformClick()
                   Dim log = File.ReadAllLines("temp.log")
                   ' temp.log keeps the raw row and the coefficient line as sent. In Output the
                   ' same row is converted: A becomes round(5040*0.5*0.00980665, 2) = 24.71, and T
                   ' becomes 252/10 = 25.2.
                   Assert.Contains("0.56;5040;0;0;252;", log)
                   Assert.Contains("CH_Coef;0.5;0.5;0.5;10;", log)
                   Assert.True(form.Chart1.ChartAreas("CHA").Visible)
                   ' Only CHA was ticked, so only its chart area is shown.
                   Assert.False(form.Chart1.ChartAreas("CHB").Visible)
                   Assert.Equal(expected.Length, form.Chart1.Series("CHA").Points.Count)
                   Dim peak = expected.Max(Function(r) CDbl(r.Split(";"c)(2)))
                   ' Fmax is the largest A value among the converted rows, formatted with ToString
                   ' exactly as the label is built.
                   Assert.Equal("Fmax=" & peak.ToString() & " N", form.Label_R9.Text)
                   Assert.StartsWith("F=", form.Label_R1.Text)
                   Assert.True(form.Label_R5.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub UnpluggingMidCaptureEndsItKeepsTheLoggedRowsAndPluggingInReconnects()
        Ui.Run(Sub()
                   ' The sample is copied into the test folder so it can be moved away to act as
                   ' unplugging, without touching the shared sample file.
                   Dim standFile = Path.GetFullPath("stand.txt")
                   File.Copy(Ui.Sample(), standFile)
                   Ui.Stand(standFile, live:=True, delayMs:=800)
                   Dim form = Ui.OpenForm()
                   Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000)
                   form.RadioButton_Real_Time.Checked = True
                   form.CheckBox_CHA.Checked = True
                   form.Button_Apply.PerformClick()
                   ' At least 20 rows must arrive before unplugging, so the unplug falls in the
                   ' middle of the capture.
                   Assert.True(Ui.Pump(Function() Ui.Rows(form.TextBox_Output).Length >= 20, 10000))
                   File.Move(standFile, standFile & ".away")
                   ' When the file vanishes, the button turns brown, the status clears and Apply
                   ' returns to APPLY.
                   Assert.True(Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Brown, 2000))
                   Assert.Equal("", form.Label_Status.Text)
                   Assert.Equal("APPLY", form.Button_Apply.Text)
                   Dim received = Ui.Rows(form.TextBox_Output).Length
                   ' Rows that arrive during the extra 300 ms would show the capture was still
                   ' running.
                   Ui.Pump(300)
                   Assert.Equal(received, Ui.Rows(form.TextBox_Output).Length)
                   ' A line counts as a sample row when it starts with a digit. The log's sample
                   ' rows must equal the first received rows of the file: nothing dropped, nothing
                   ' extra.
                   Dim isSample = Function(l As String) l <> "" AndAlso Char.IsDigit(l(0))
                   Dim expected = File.ReadAllLines(Ui.Sample()).Where(isSample).Take(received)
                   ' Fewer rows than the file holds proves the capture ended early.
                   Assert.True(received < File.ReadAllLines(Ui.Sample()).Count(isSample))
                   Assert.Equal(expected, File.ReadAllLines("temp.log").Where(isSample))
                   ' Moving the file back acts as plugging in again, and the same form must turn
                   ' the button green without being reopened.
                   File.Move(standFile & ".away", standFile)
                   Assert.True(Ui.Pump(Function() form.Button_GLCD_THRUST_STAND.BackColor = Color.Green, 2000))
               End Sub)
    End Sub

End Class
