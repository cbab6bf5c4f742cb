' Test helper: runs the form on one thread with its own message loop, as the program does, and
' answers the message boxes and file dialogs that the form's handlers open.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Threading

Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly worker As Thread = StartWorker()
    Private ReadOnly answers As New List(Of System.Windows.Forms.Timer)

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each job In work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs a test body on the form thread, in a fresh current folder.</summary>
    Public Sub Run(body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Dim folder = Path.Combine(Path.GetTempPath(), "garvevel-" & Guid.NewGuid().ToString("N"))
                     Directory.CreateDirectory(folder)
                     Directory.SetCurrentDirectory(folder)
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         Stand(Nothing)
                         answers.ForEach(Sub(t) t.Dispose())
                         answers.Clear()
                         For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                             f.Close()
                             f.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Plugs the stand stand-in in with a data file (Nothing unplugs it) for the next form.</summary>
    Public Sub Stand(file As String, Optional live As Boolean = False, Optional delayMs As Integer = 0)
        Environment.SetEnvironmentVariable("GARVEVEL_STAND_FILE", file)
        Environment.SetEnvironmentVariable("GARVEVEL_STAND_LIVE", If(live, "1", Nothing))
        Environment.SetEnvironmentVariable("GARVEVEL_STAND_DELAY_MS", delayMs.ToString())
    End Sub

    ''' <summary>The sample file's samples converted as the stand's coefficients say:
    ''' row;time;A;B;C;T.</summary>
    Public Function Converted(file As String) As String()
        Dim lines = IO.File.ReadAllLines(file).Where(Function(l) l <> "" AndAlso Not l.StartsWith("'")).ToArray()
        Dim coef = lines(0).Split(";"c)
        Return lines.Skip(2).TakeWhile(Function(l) l <> "END").Select(
            Function(l, k)
                Dim f = l.Split(";"c)
                Dim force = Function(c As Integer) Math.Round(CDbl(f(c)) * CDbl(coef(c)) * 0.00980665, 2).ToString()
                Return String.Join(";", (k + 1).ToString(), f(0), force(1), force(2), force(3), Math.Round(CDbl(f(4)) / CDbl(coef(4)), 2).ToString())
            End Function).ToArray()
    End Function

    Public Function Rows(box As TextBox) As String()
        Return box.Lines.Where(Function(l) l <> "").ToArray()
    End Function

    ''' <summary>Creates and shows the form as the program starts it: New, then Load.</summary>
    Public Function OpenForm() As GARVEVEL_APP
        Dim form As New GARVEVEL_APP()
        form.Show()
        Pump(100)
        Return form
    End Function

    Public Sub Pump(milliseconds As Integer)
        Pump(Function() False, milliseconds)
    End Sub

    ''' <summary>Lets the message loop run until the condition holds or the time is up.</summary>
    Public Function Pump(condition As Func(Of Boolean), milliseconds As Integer) As Boolean
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(5)
        Loop While DateTime.Now < until
        Return condition()
    End Function

    ''' <summary>Answers the next dialog that opens over the form: a message box by the button
    ''' named reply, or a file dialog by typing path into it. Returns what the dialog said.</summary>
    Public Function Answer(reply As String, Optional path As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        answers.Add(timer)
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not TypeOf f Is GARVEVEL_APP AndAlso f.Visible)
                If dialog Is Nothing Then Return
                timer.Stop()
                seen.Add(dialog.Text)
                Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If message IsNot Nothing Then seen.Add(message.GetValue(dialog))
                Try
                    Dim controls = All(dialog)
                    If path IsNot Nothing Then
                        Dim caption = controls.First(Function(c) TypeOf c Is Label AndAlso c.Text = "File name:")
                        Dim box = controls.Where(Function(c) c.GetType() Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - caption.Top)).First()
                        box.Text = path
                    End If
                    DirectCast(controls.First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = reply), Button).PerformClick()
                Catch ex As Exception
                    seen.Add("not answered: " & ex.Message)
                    dialog.Close()
                End Try
            End Sub
        timer.Start()
        Return seen
    End Function

    Private Function All(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(All(c))
        Next
        Return found
    End Function

    Public Function Data(name As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", name)
    End Function

    Public Function Sample() As String
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "sample_test.txt"))
    End Function
End Module
