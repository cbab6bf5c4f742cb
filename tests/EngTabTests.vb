Imports System.IO

Public Class EngTabTests

    <Fact>
    Public Sub CreateEngWritesAPlainTextEngineFileRefusesAnEmptyMassAndResetEmptiesTheTab()
        ' Ui.Answer sets the reply for the dialog the next click raises; the list it returns
        ' gathers the message texts shown, which is what said is checked against further down.
        Ui.Run(Sub()
                   Dim form = Ui.OpenForm()
                   form.TabControl1.SelectedTab = form.TabPage3
                   Ui.Answer("Open", Ui.Data("burn.txt"))
                   form.Button_OPEN_T1.PerformClick()
                   form.CheckBox_CHA_T1.Checked = True
                   ' The ENG tab needs a plotted burn before Button_ENG_T1 can fill in its table.
                   form.Button_PLOT_T1.PerformClick()
                   form.Button_ENG_T1.PerformClick()
                   form.TextBox_ENG_DIAMETER.Text = "29"
                   form.TextBox_ENG_LENGTH.Text = "124"
                   form.TextBox_ENG_DELAYS.Text = "P"
                   form.TextBox_ENG_MGR.Text = "51"
                   form.TextBox_ENG_MMO.Text = "120"
                   form.TextBox_ENG_MAN.Text = "Test"
                   form.TextBox_ENG_NOTES.Text = "bench run" & vbCrLf & "burn.txt"
                   Dim file = Path.Combine(Directory.GetCurrentDirectory(), "C13.eng")
                   Ui.Answer("Save", file)
                   form.Button_Create_ENG.PerformClick()
                   ' The masses typed in grams come out in kilograms (51 → 0.051, 120 → 0.12), and
                   ' each note line gets a leading semicolon; C13 matches the CLASS C and Favg
                   ' 12.86 N that MainTabTests expects for the same burn.txt.
                   Assert.Equal({";bench run", ";burn.txt", "C13 29 124 P 0.051 0.12 Test", "0.1 10", "0.2 20", "0.3 30", "0.4 20", "0.5 10", "0.6 0", "0.7 0", ";"}, System.IO.File.ReadAllLines(file))
                   ' ReadAllLines would drop a byte-order mark, so the raw first byte is checked
                   ' to prove the file starts directly with the note.
                   Assert.Equal(AscW(";"c), System.IO.File.ReadAllBytes(file)(0))
                   System.IO.File.Delete(file)
                   form.TextBox_ENG_MGR.Text = ""
                   Dim said = Ui.Answer("OK")
                   ' With the mass cleared, creation must fail with a message, write no file and
                   ' leave the form open.
                   form.Button_Create_ENG.PerformClick()
                   Assert.Contains(said, Function(text) text.StartsWith("THE ENG FILE COULD NOT BE CREATED"))
                   Assert.False(System.IO.File.Exists(file))
                   Assert.True(form.Visible)
                   form.Button_Reset_ENG.PerformClick()
                   ' Joining the five boxes checks that all of them are empty in a single
                   ' assertion.
                   Assert.Equal("", form.TextBox_ENG_CODE.Text & form.TextBox_ENG_DIAMETER.Text & form.TextBox_ENG_MGR.Text & form.TextBox_ENG_NOTES.Text & form.TextBox_ENG_DATA.Text)
                   Assert.Empty(form.Chart_ENG.Series("ENG").Points)
               End Sub)
    End Sub

End Class
