' The eight test tabs are copies of one another; each test takes every tab in turn.
Public Class TestTabTests

    ''' <summary>
    ''' The search covers the whole control tree. Single throws if the name is missing or appears
    ''' twice, so a misnamed control in any copied tab fails at once.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        Return DirectCast(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Clicks a button as a user does: on its own tab, brought to the front first.</summary>
    Private Shared Sub Click(form As GARVEVEL_APP, name As String)
        Dim button = Find(Of Button)(form, name)
        ' The tab holding the button is selected first, as a user would do. The cast throws if the
        ' button does not sit directly on a TabPage.
        form.TabControl1.SelectedTab = DirectCast(button.Parent, TabPage)
        button.PerformClick()
    End Sub

    Private Shared Sub OpenTab(form As GARVEVEL_APP, n As Integer, file As String)
        ' The answer is armed before the click. When the open dialog appears, its timer types the
        ' path into the box beside the "File name:" label and presses Open.
        Ui.Answer("Open", file)
        Click(form, "Button_OPEN_T" & n)
    End Sub

    Private Shared Sub PlotTab(form As GARVEVEL_APP, n As Integer)
        OpenTab(form, n, Ui.Data("burn.txt"))
        ' Only channel A is ticked before Plot; the figures asserted afterwards come from that
        ' curve.
        Find(Of CheckBox)(form, "CheckBox_CHA_T" & n).Checked = True
        Click(form, "Button_PLOT_T" & n)
    End Sub

    Private Shared Function Texts(form As GARVEVEL_APP, ParamArray names As String()) As String()
        ' Texts are returned in the order the names are given, so the array asserts compare
        ' position by position.
        Return names.Select(Function(name) Find(Of Control)(form, name).Text).ToArray()
    End Function

    <Fact>
    Public Sub OpenFillsTheTabsBoxes()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   ' All eight tabs are filled on the same form, so a tab must not disturb the
                   ' ones already filled.
                   For n = 1 To 8
                       OpenTab(form, n, Ui.Data("burn.txt"))
                       ' The Output box must match Ui.Converted of the same file:
                       ' row;time;A;B;C;T. With coefficient 101.97162, a raw reading of 100 gives
                       ' round(100*101.97162*0.00980665, 2) = 100. The T column is the raw value
                       ' divided by 10.
                       Assert.Equal(Ui.Converted(Ui.Data("burn.txt")), Ui.Rows(Find(Of TextBox)(form, "TextBox_OUTPUT_T" & n)))
                       Assert.Contains("CH_Coef;101.97162;101.97162;101.97162;10;", Find(Of TextBox)(form, "TextBox_INPUT_T" & n).Lines)
                       ' The boxes are filled from the file's header. The Mgr box stays empty
                       ' while the trigger port reads 2.
                       Assert.Equal({"101.97162", "101.97162", "101.97162", "10", "BURN", "7", "", "2"},
                                    Texts(form, "TextBox_COEF_A_T" & n, "TextBox_COEF_B_T" & n, "TextBox_COEF_C_T" & n, "TextBox_COEF_T_T" & n,
                                          "TextBox_TEST_NAME_T" & n, "TextBox_TEST_N_T" & n, "TextBox_MGR_T" & n, "TextBox_TRIG_PORT_T" & n))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub PlotWorksOutTheFiguresAndFeedsTheSummary()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   For n = 1 To 8
                       PlotTab(form, n)
                       Dim T = "_T" & n
                       ' The labels carry their own units and rounding; for example, Favg is shown
                       ' to two decimals.
                       Assert.Equal({"Fmax=30 N", "Tfmax=0.3 sec", "Favg=12.86 N", "Tburn=0.6 sec", "Isp=18 sec", "Ito=9 N/sec", "Mgr=51 gr", "CLASS C", "Low Power"},
                                    Texts(form, "Label_Fmax" & T, "Label_TFmax" & T, "Label_Favg" & T, "Label_Tburn" & T, "Label_Isp" & T, "Label_Ito" & T, "Label_Mgr" & T, "Label_CLASS" & T, "Label_M_LEVEL" & T))
                       ' The summary tab repeats the same figures, but its labels are listed in a
                       ' different order.
                       Assert.Equal({"Fmax=30 N", "Favg=12.86 N", "Ito=9 N/sec", "Isp=18 sec", "Tburn=0.6 sec", "Mgr=51 gr"},
                                    Texts(form, "Label_Fmax" & T & "_SUMMARY", "Label_Favg" & T & "_SUMMARY", "Label_Ito" & T & "_SUMMARY", "Label_Isp" & T & "_SUMMARY", "Label_Tburn" & T & "_SUMMARY", "Label_Mgr" & T & "_SUMMARY"))
                       Dim chart = Find(Of DataVisualization.Charting.Chart)(form, "Chart" & T)
                       Assert.True(chart.ChartAreas("ChartArea" & T).Visible)
                       ' The START marker is a vertical pair of points at x=0, and END is another
                       ' pair at x=0.6, the same value as Tburn.
                       Assert.Equal({0.0, 0.0}, chart.Series("START").Points.Select(Function(p) p.XValue))
                       Assert.Equal({0.6, 0.6}, chart.Series("END").Points.Select(Function(p) p.XValue))
                       Assert.Equal(30.0, chart.Series("T" & n & "_CHA").Points.Max(Function(p) p.YValues(0)))
                       ' Plotting ticks the tab's summary checkbox without any click.
                       Assert.True(Find(Of CheckBox)(form, "CheckBox" & T & "_SUMMARY").Checked)
                       Dim curve = form.Chart_SUMMARY.Series("T" & n & "_SUMMARY").Points
                       Assert.Equal(30.0, curve.Max(Function(p) p.YValues(0)))
                       ' The summary curve holds the peak point (0.3, 30), which matches Tfmax and
                       ' Fmax.
                       Assert.Contains(curve, Function(p) p.XValue = 0.3 AndAlso p.YValues(0) = 30.0)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub SummaryBoxesShowAndHideEachCurve()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   For n = 1 To 8
                       PlotTab(form, n)
                       Dim box = Find(Of CheckBox)(form, "CheckBox_T" & n & "_SUMMARY")
                       Dim curve = form.Chart_SUMMARY.Series("T" & n & "_SUMMARY").Points
                       Dim count = curve.Count
                       ' Unticking removes the series' points rather than hiding them. Ticking
                       ' again must rebuild exactly as many points as before.
                       box.Checked = False
                       Assert.Empty(curve)
                       box.Checked = True
                       Assert.Equal(count, curve.Count)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub DisplayBoxesDriveTheChartAndResetRestoresTheDefaults()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   For n = 1 To 8
                       Dim T = "_T" & n
                       ' These defaults must already be in place before anything is opened or
                       ' plotted.
                       Assert.Equal({"0.5", "3", "0.25"}, Texts(form, "TextBox_WAIVER" & T, "TextBox_INCREMENTS" & T, "TextBox_STEADY_STATE" & T))
                       PlotTab(form, n)
                       Dim area = Find(Of DataVisualization.Charting.Chart)(form, "Chart" & T).ChartAreas("ChartArea" & T)
                       For Each grid In {"X_MajorGrid", "X_MinorGrid", "Y_MajorGrid", "Y_MinorGrid"}
                           Find(Of CheckBox)(form, "CheckBox_" & grid & T).Checked = True
                       Next
                       ' Each of the four grid boxes drives one grid flag on the tab's chart area.
                       Assert.True(area.AxisX.MajorGrid.Enabled AndAlso area.AxisX.MinorGrid.Enabled AndAlso area.AxisY.MajorGrid.Enabled AndAlso area.AxisY.MinorGrid.Enabled)
                       Find(Of CheckBox)(form, "CheckBox_X_MajorGrid" & T).Checked = False
                       Assert.False(area.AxisX.MajorGrid.Enabled)
                       Find(Of TextBox)(form, "TextBox_Ymin" & T).Text = "-4"
                       Find(Of TextBox)(form, "TextBox_Ymax" & T).Text = "44"
                       ' Typing in Ymin and Ymax sets the axis limits at once, without another
                       ' Plot click.
                       Assert.Equal({-4.0, 44.0}, {area.AxisY.Minimum, area.AxisY.Maximum})
                       Find(Of CheckBox)(form, "CheckBox_CHB" & T).Checked = True
                       ' The CHA and CHB boxes exclude each other, so ticking B unticks A. WAIVER
                       ' and INCREMENTAL behave the same way below.
                       Assert.False(Find(Of CheckBox)(form, "CheckBox_CHA" & T).Checked)
                       Find(Of CheckBox)(form, "CheckBox_WAIVER" & T).Checked = True
                       Assert.False(Find(Of CheckBox)(form, "CheckBox_INCREMENTAL" & T).Checked)
                       Find(Of TextBox)(form, "TextBox_STEADY_STATE" & T).Text = "1"
                       ' Reset must bring steady state back from 1 to 0.25 and keep the other
                       ' defaults. It also clears input, coefficients and Ymin, ticks INCREMENTAL
                       ' again and hides the chart area.
                       Click(form, "Button_RESET" & T)
                       Assert.Equal({"0.5", "3", "0.25", "", "", ""}, Texts(form, "TextBox_WAIVER" & T, "TextBox_INCREMENTS" & T, "TextBox_STEADY_STATE" & T, "TextBox_INPUT" & T, "TextBox_COEF_A" & T, "TextBox_Ymin" & T))
                       Assert.True(Find(Of CheckBox)(form, "CheckBox_INCREMENTAL" & T).Checked)
                       Assert.False(Find(Of CheckBox)(form, "CheckBox_WAIVER" & T).Checked)
                       Assert.False(area.Visible)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub EngButtonSendsTheCurveToTheEngTab()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   For n = 1 To 8
                       PlotTab(form, n)
                       Click(form, "Button_ENG_T" & n)
                       ' The ENG button must also switch the window to the ENG tab.
                       Assert.Same(form.TabPage12, form.TabControl1.SelectedTab)
                       Assert.Equal("C13", form.TextBox_ENG_CODE.Text)
                       ' The ENG data lists "time force" pairs separated by a space, running from
                       ' 0.1 to 0.7 s.
                       Assert.Equal({"0.1 10", "0.2 20", "0.3 30", "0.4 20", "0.5 10", "0.6 0", "0.7 0"}, Ui.Rows(form.TextBox_ENG_DATA))
                       Assert.Equal(6, form.Chart_ENG.Series("ENG").Points.Count)
                   Next
               End Sub)
    End Sub

End Class
