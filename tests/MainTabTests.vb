Imports System.IO

Public Class MainTabTests

    ''' <summary>
    ''' Pre-answers the Open dialog with the path and returns the list of messages shown during the
    ''' click.
    ''' </summary>
    Private Shared Function OpenFile(form As GARVEVEL_APP, file As String) As List(Of String)
        Dim said = Ui.Answer("Open", file)
        form.Button_Open.PerformClick()
        Return said
    End Function

    ''' <summary>
    ''' Plots channel A; the OK answer is queued so that a refusal message (as for flat.txt) is
    ''' recorded instead of blocking the test.
    ''' </summary>
    Private Shared Function Plot(form As GARVEVEL_APP, file As String) As List(Of String)
        OpenFile(form, file)
        form.CheckBox_CHA.Checked = True
        Dim said = Ui.Answer("OK")
        form.Button_Plot.PerformClick()
        Return said
    End Function

    ''' <summary>
    ''' The labels are read column by column, so the array comes out as Fmax, Tfmax, Favg, Tburn,
    ''' Isp, Ito, Mgr, class, power.
    ''' </summary>
    Private Shared Function Results(form As GARVEVEL_APP) As String()
        Return {form.Label_R1, form.Label_R5, form.Label_R9, form.Label_R2, form.Label_R6, form.Label_R10, form.Label_R3, form.Label_R7, form.Label_R11}.Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Public Sub OpenFillsRowsAndBoxes()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   OpenFile(form, Ui.Sample())
                   ' Ui.Converted gives the rows the sample should turn into, so the output box
                   ' must equal the conversion of the file just opened.
                   Assert.Equal(Ui.Converted(Ui.Sample()), Ui.Rows(form.TextBox_Output))
                   Assert.Equal({"0.5", "0.5", "0.5", "10"}, {form.TextBox_CoefA.Text, form.TextBox_CoefB.Text, form.TextBox_CoefC.Text, form.TextBox_CoefT.Text})
                   Assert.Equal({"SAMPLE", "1", "120", "1"}, {form.TextBox_Name.Text, form.TextBox_Test_Number.Text, form.TextBox_Mgr.Text, form.TextBox_Tiggering_port.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenIsRefusedWhileOutputHoldsText()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   ' Any text in the output box must make Open refuse, keep that text, and leave
                   ' the coefficient boxes unset.
                   form.TextBox_Output.Text = "kept"
                   Dim said = Ui.Answer("OK")
                   form.Button_Open.PerformClick()
                   Assert.Contains("INPUT AND/OR OUTPUT NOT EMPTY", said)
                   Assert.Equal("kept", form.TextBox_Output.Text)
                   Assert.Equal("", form.TextBox_CoefA.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PlotFindsTheBurnByIncrementsAndWorksOutItsFigures()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   Plot(form, Ui.Data("burn.txt"))
                   ' start row 2 (baseline 1 N), end row 8; Favg 90 N over the 7 samples;
                   ' impulse 0.5+1.5+2.5+2.5+1.5+0.5 N·s; mass (1 - 0.5) N / 9.80665 m/s² = 51 g;
                   ' Isp 9 / 0.5
                   Assert.Equal({"Fmax=30 N", "Tfmax=0.3 sec", "Favg=12.86 N", "Tburn=0.6 sec", "Isp=18 sec", "Ito=9 N/sec", "Mgr=51 gr", "CLASS C", "Low Power"}, Results(form))
                   Assert.Equal("2", form.TextBox_Xmin.Text)
                   Assert.Equal("8", form.TextBox_Xmax.Text)
                   ' The plot also shows the channel area and adds vertical start and end markers,
                   ' each made of two points sharing one X: 0 s at the start row and 0.6 s, the
                   ' burn time, at the end row.
                   Assert.True(form.Chart1.ChartAreas("CHA").Visible)
                   Assert.Equal({0.0, 0.0}, form.Chart1.Series("START_CHA").Points.Select(Function(p) p.XValue))
                   Assert.Equal({0.6, 0.6}, form.Chart1.Series("END_CHA").Points.Select(Function(p) p.XValue))
                   Assert.Equal(32.55, form.Chart1.Series("END_CHA").Points(1).YValues(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub WaiverSearchFindsAStepThatTheIncrementsMiss()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   OpenFile(form, Ui.Data("step.txt"))
                   form.CheckBox_waiver.Checked = True
                   ' Ticking the waiver box must leave the incremental search unticked, so only
                   ' the waiver search runs on step.txt.
                   Assert.False(form.CheckBox_incremental.Checked)
                   form.CheckBox_CHA.Checked = True
                   form.Button_Plot.PerformClick()
                   Assert.Equal({"3", "6"}, {form.TextBox_Xmin.Text, form.TextBox_Xmax.Text})
                   ' Isp 15 = Ito 7.5 / 0.5, the same divisor that gives burn.txt its 9 / 0.5 =
                   ' 18.
                   Assert.Equal({"Fmax=30 N", "Tfmax=0 sec", "Favg=22.5 N", "Tburn=0.3 sec", "Isp=15 sec", "Ito=7.5 N/sec"}, Results(form).Take(6))
               End Sub)
    End Sub

    <Fact>
    Public Sub TypedStartAndEndRowsOverrideTheSearch()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   OpenFile(form, Ui.Data("burn.txt"))
                   form.TextBox_Xmin.Text = "3"
                   form.TextBox_Xmax.Text = "7"
                   form.CheckBox_CHA.Checked = True
                   form.Button_Plot.PerformClick()
                   ' With rows 3 to 7 typed, the same 90 N now spreads over 5 samples (90 / 5 =
                   ' 18), the span is 4 × 0.1 s = 0.4 s, and the peak lies 0.2 s after the new
                   ' start instead of 0.3 s.
                   Assert.Equal({"Fmax=30 N", "Tfmax=0.2 sec", "Favg=18 N", "Tburn=0.4 sec"}, Results(form).Take(4))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlotWithoutABurnSaysItCannotDetectIt()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   Dim said = Plot(form, Ui.Data("flat.txt"))
                   ' When no start or end is found, the form must say so, hide the result labels
                   ' and hide the channel area rather than plot anything.
                   Assert.Contains("UNABLE TO DETECT START AND/OR END POSITION", said)
                   Assert.False(form.Label_R1.Visible)
                   Assert.False(form.Chart1.ChartAreas("CHA").Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SavedInputOpensBackToTheSameRows()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   OpenFile(form, Ui.Sample())
                   Dim rows = Ui.Rows(form.TextBox_Output)
                   form.TextBox_Notes.Text = "first note" & vbCrLf & "last note"
                   Dim saved = Path.Combine(Directory.GetCurrentDirectory(), "saved.txt")
                   Ui.Answer("Save", saved)
                   form.Button_Save.PerformClick()
                   ' Notes are saved with a leading apostrophe, one line each, so the last note
                   ' must appear as its own line.
                   Assert.Contains("'last note", File.ReadAllLines(saved))
                   ' A fresh form has an empty output box; otherwise Open would refuse, as
                   ' OpenIsRefusedWhileOutputHoldsText shows.
                   Dim again = Ui.OpenForm()
                   OpenFile(again, saved)
                   Assert.Equal(rows, Ui.Rows(again.TextBox_Output))
                   Assert.Equal("SAMPLE", again.TextBox_Name.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClearAndResetActOnlyAfterYes()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   OpenFile(form, Ui.Sample())
                   Ui.Answer("No")
                   ' Each button must change nothing on No. On Yes, Clear empties only the input
                   ' and output, while Reset also clears the header and coefficient boxes.
                   form.Button_Clear_Input_output.PerformClick()
                   Assert.NotEqual("", form.TextBox_Output.Text)
                   Ui.Answer("Yes")
                   form.Button_Clear_Input_output.PerformClick()
                   Assert.Equal("", form.TextBox_Output.Text & form.TextBox_Input.Text)
                   Assert.Equal("SAMPLE", form.TextBox_Name.Text)
                   Ui.Answer("No")
                   form.Button_Reset.PerformClick()
                   Assert.Equal("SAMPLE", form.TextBox_Name.Text)
                   Ui.Answer("Yes")
                   form.Button_Reset.PerformClick()
                   Assert.Equal("", form.TextBox_Name.Text & form.TextBox_CoefA.Text)
                   ' After Reset the output is empty again, so the same file must open and convert
                   ' as it did the first time.
                   OpenFile(form, Ui.Sample())
                   Assert.Equal(Ui.Converted(Ui.Sample()), Ui.Rows(form.TextBox_Output))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChannelGridAndLimitBoxesDriveTheChart()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   form.CheckBox_CHB.Checked = True
                   form.CheckBox_CHA.Checked = True
                   ' The channel boxes exclude one another: ticking CHA clears CHB.
                   Assert.False(form.CheckBox_CHB.Checked)
                   ' CheckBox has no PerformClick, so the test sets Checked and then raises the
                   ' protected OnMouseClick through reflection; any MouseClick handler then sees
                   ' the new state.
                   Dim click = GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   For Each box In {form.CheckBox_X_MajorGrid, form.CheckBox_Y_MinorGrid}
                       box.Checked = True
                       click.Invoke(box, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
                   Next
                   form.CheckBox_X_MajorGrid.Checked = False
                   click.Invoke(form.CheckBox_X_MajorGrid, {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
                   ' The grid choice must reach every channel area, not only the one shown.
                   For Each area In {"CHA", "CHB", "CHC", "CHT"}
                       Assert.False(form.Chart1.ChartAreas(area).AxisX.MajorGrid.Enabled)
                       Assert.True(form.Chart1.ChartAreas(area).AxisY.MinorGrid.Enabled)
                   Next
                   form.TextBox_Ymin.Text = "-5"
                   form.TextBox_Ymax.Text = "50"
                   Plot(form, Ui.Data("burn.txt"))
                   ' The Y limits typed before plotting must end up as the channel area's fixed
                   ' axis range.
                   Assert.Equal(-5.0, form.Chart1.ChartAreas("CHA").AxisY.Minimum)
                   Assert.Equal(50.0, form.Chart1.ChartAreas("CHA").AxisY.Maximum)
               End Sub)
    End Sub

    <Fact>
    Public Sub ImageSavesAPngOfTheWindow()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   form.Location = New Point(0, 0)
                   form.Button_Image.PerformClick()
                   ' Single fails if no screenshot or more than one matches the pattern, so the
                   ' working folder must hold no image left from an earlier run.
                   Dim png = Directory.GetFiles(Directory.GetCurrentDirectory(), "GLCD_THRUST_STAND_*.png").Single()
                   Using image = Drawing.Image.FromFile(png)
                       Assert.Equal(form.Width, image.Width)
                   End Using
               End Sub)
    End Sub

End Class
