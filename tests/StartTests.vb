Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub WindowOpensWithEveryTabAndLogsTheStart()
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   Dim tabs = form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text).ToArray()
                   ' The tab captions are checked in display order. The TabPage field numbers do
                   ' not follow position: TabPage6 is at index 4 and TabPage7 at index 5, which
                   ' the next two asserts pin down.
                   Assert.Equal({"DATA ACQUISITION", "TEST 1", "TEST 2", "TEST 3", "TEST 4", "TEST 5", "TEST 6", "TEST 7", "TEST 8", "SUMMARY", "ENG"}, tabs)
                   Assert.Same(form.TabPage6, form.TabControl1.TabPages(4))
                   Assert.Same(form.TabPage7, form.TabControl1.TabPages(5))
                   Assert.Same(form.TabPage1, form.Button_Apply.Parent)
                   Assert.Equal("APPLY", form.Button_Apply.Text)
                   Assert.Same(form.TabPage8, form.Chart_T6.Parent)
                   Assert.Same(form.TabPage7, form.Button_PLOT_T5.Parent)
                   Assert.Same(form.TabPage12, form.Button_Create_ENG.Parent)
                   ' Chart1 must keep four chart areas, and the START_CHB series must be drawn in
                   ' the CHB area.
                   Assert.Equal(4, form.Chart1.ChartAreas.Count)
                   Assert.Equal("CHB", form.Chart1.Series("START_CHB").ChartArea)
                   Assert.Equal("ChartArea_T8", form.Chart_T8.Series("T8_CHT").ChartArea)
                   Assert.Equal(8, form.Chart_SUMMARY.Series.Count)
                   ' The baud list must hold exactly these five rates, in rising order.
                   Assert.Equal({"9600", "19200", "38400", "57600", "115200"}, form.cmbBaud.Items.Cast(Of Object)().Select(Function(b) b.ToString()).ToArray())
                   ' Ui.Run set the current folder to a new empty temp folder, so exactly one line
                   ' means only the form's start wrote to temp.log. That line begins with an
                   ' apostrophe, the same mark Ui.Converted skips as a comment line.
                   Dim log = File.ReadAllLines(Path.Combine(Directory.GetCurrentDirectory(), "temp.log"))
                   Assert.Single(log)
                   Assert.StartsWith("'", log(0))
               End Sub)
    End Sub

End Class
