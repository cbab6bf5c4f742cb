Imports System.IO

Public Class SerialStandTests

    ''' <summary>Starts the serial stand stand-in on the sample file (its first line is the port),
    ''' opens the form, types the port in and clicks Connect, runs the body, then stops the stand.</summary>
    Private Shared Sub WithConnectedStand(live As Boolean, body As Action(Of Process, GARVEVEL_APP))
        ' SerialStand.exe is looked up next to the test assembly and started through mono, so mono
        ' must be on the path. The exe path and the sample path are each wrapped in quotes so that
        ' spaces in either survive. " --live" is appended only for the real-time test.
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SerialStand.exe")
        ' Both redirects are needed. Standard output brings the port name back to the test, and
        ' standard input lets the real-time test write to the stand after the form is set up.
        Using stand = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Ui.Sample() & """" & If(live, " --live", "")) With {
                  .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True})
            Try
                ' ReadLine blocks until the stand prints its first line, the port name. The form
                ' is therefore opened only after that port can be typed in.
                Dim port = stand.StandardOutput.ReadLine()
                ' In live mode the stand prints a second line before streaming, and it is read and
                ' discarded here.
                If live Then stand.StandardOutput.ReadLine()
                Ui.Run(Sub()
                           Dim form = Ui.OpenForm()
                           form.cmbPort.Text = port
                           form.btnConnect.PerformClick()
                           body(stand, form)
                       End Sub)
            Finally
                ' Kill sits in Finally so the stand process is stopped even when an assertion
                ' inside body throws. Ui.Run rethrows that failure only after the form thread has
                ' cleaned up.
                stand.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConnectRefusesPortChangesWhileOpenAndDisconnects()
        WithConnectedStand(False,
            Sub(stand, form)
                Assert.False(form.btnConnect.Enabled)
                Assert.True(form.btnDisconnect.Enabled)
                ' The answer timer is armed before the baud change, because the message box that
                ' change raises would otherwise block the form thread.
                Dim said = Ui.Answer("OK")
                form.cmbBaud.SelectedIndex = 2
                ' The timer fills said only when a dialog appears, so this waits up to 2 s for the
                ' refusal message.
                Ui.Pump(Function() said.Count > 0, 2000)
                Assert.Contains("THE COM PORT IS STILL OPEN", said)
                form.btnDisconnect.PerformClick()
                Assert.True(form.btnConnect.Enabled)
                Assert.False(form.btnDisconnect.Enabled)
                form.cmbPort.Text = "/dev/no-such-port"
                ' A fresh answer list is needed because each Answer timer stops after the first
                ' dialog it handles.
                said = Ui.Answer("OK")
                form.btnConnect.PerformClick()
                ' Opening a port that does not exist must show the failure message and leave
                ' Connect enabled for another try.
                Assert.Contains(said, Function(text) text.StartsWith("THE COM PORT COULD NOT BE OPENED"))
                Assert.True(form.btnConnect.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub DownloadOverSerialFillsOutputFromTheFile()
        WithConnectedStand(False,
            Sub(stand, form)
                form.RadioButton_DL_Data.Checked = True
                form.Button_Apply.PerformClick()
                Dim expected = Ui.Converted(Ui.Sample())
                ' Both conditions must hold: every converted row is in Output, and the raw Input
                ' has reached the END marker. The wait is capped at 30 s.
                Ui.Pump(Function() Ui.Rows(form.TextBox_Output).Length = expected.Length AndAlso form.TextBox_Input.Text.Contains("END"), 30000)
                Assert.Equal(expected, Ui.Rows(form.TextBox_Output))
                Assert.Equal("120", form.TextBox_Mgr.Text)
                ' A second Apply click stops the running download before the port is closed.
                form.Button_Apply.PerformClick()
                form.btnDisconnect.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub RealTimeOverSerialLogsRowsAndDrawsTheLiveCurve()
        WithConnectedStand(True,
            Sub(stand, form)
                form.RadioButton_Real_Time.Checked = True
                form.CheckBox_CHA.Checked = True
                form.Button_Apply.PerformClick()
                form.Button_Plot.PerformClick()
                ' The empty line goes to the stand's input only after Apply and Plot, so capture
                ' and chart are both set up before this point.
                stand.StandardInput.WriteLine()
                Dim expected = Ui.Converted(Ui.Sample())
                Ui.Pump(Function() Ui.Rows(form.TextBox_Output).Length = expected.Length, 60000)
                form.Button_Apply.PerformClick()
                form.btnDisconnect.PerformClick()
                Assert.Equal(expected, Ui.Rows(form.TextBox_Output))
                ' temp.log sits in the fresh folder Ui.Run made for this test, so the raw row
                ' found here came from this capture.
                Assert.Contains("0.56;5040;0;0;252;", File.ReadAllLines("temp.log"))
                ' The chart needs one point per converted row.
                Assert.Equal(expected.Length, form.Chart1.Series("CHA").Points.Count)
                Assert.True(form.Chart1.ChartAreas("CHA").Visible)
            End Sub)
    End Sub

End Class
