' Starts the main form of a test-stand program and runs the handlers that share its state. On load
' it allows only one running copy, sets the culture, connects to the USB HID device and fills the
' serial-port and baud lists. It also builds the six-channel tables for the live view and tests T1
' to T8, plus each test's X/Y summary table, and appends a time stamp to temp.log. The HID
' callbacks track the connection in HID_Connected, stop a recording on unplug and send each
' successful read to PassBuffer, then to PortDataReceived while apply_button is 1. The ENG tab
' saves typed engine data as a text file, and the SUMMARY tab plots any checked test's summary
' table and can save a screenshot of the window.
Imports System.IO
Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_Reset_ENG As System.Windows.Forms.Button
    Friend WithEvents Button_Create_ENG As System.Windows.Forms.Button
    Friend WithEvents TextBox_ENG_DATA As System.Windows.Forms.TextBox
    Friend WithEvents ShapeContainer11 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape21 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape20 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Button_ENG_T8 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T7 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T6 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T5 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T4 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T3 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T2 As System.Windows.Forms.Button
    Friend WithEvents Button_ENG_T1 As System.Windows.Forms.Button
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ' Prevent Multiple instances
    Private Sub GARVEVEL_APP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Allow only one instance
        objMutex = New System.Threading.Mutex(False, "MyApplicationName")
        ' WaitOne with a zero timeout returns at once; False means another process already owns
        ' the mutex with this fixed name, so the handle is closed, a message is shown and End ends
        ' the program before any setup below runs.
        If Not objMutex.WaitOne(0, False) Then
            objMutex.Close()
            objMutex = Nothing
            MessageBox.Show("Another instance is already running!")
            End
        End If

        ' With the en-US culture, CDbl and ToString use "." as the decimal separator, so ENG
        ' masses such as "12.5" parse the same on any machine and are written as "0.0125".
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        Call ConnectToHID(Me)

        '*************************************************************************
        myPort = IO.Ports.SerialPort.GetPortNames()

        ' The first entry, 9600, becomes the default baud rate.
        cmbBaud.Items.Add(9600)
        cmbBaud.Items.Add(19200)
        cmbBaud.Items.Add(38400)
        cmbBaud.Items.Add(57600)
        cmbBaud.Items.Add(115200)

        ' If no serial port exists, GetPortNames gives an empty array, so UBound is -1 and the
        ' loop adds nothing. Items.Item(0) then throws, and the Catch swallows it, which leaves
        ' cmbPort empty while loading goes on.
        Try
            For i = 0 To UBound(myPort, 1)
                cmbPort.Items.Add(myPort(i))
            Next
            cmbPort.Text = cmbPort.Items.Item(0)
        Catch ex As Exception
        End Try
        cmbBaud.Text = cmbBaud.Items.Item(0)
        ' Disconnect starts disabled because no port is open yet.
        btnDisconnect.Enabled = False
        '*************************************************************************


        '***************************************************************
        dt.Columns.Add("CH0")
        ' Together with CH0 just above, the live table gets six columns, CH0 to CH5. Columns.Add
        ' with only a name makes String columns. Each test table below gets the same six.
        dt.Columns.Add("CH1")
        dt.Columns.Add("CH2")
        dt.Columns.Add("CH3")
        dt.Columns.Add("CH4")
        dt.Columns.Add("CH5")


        '***************************************************************************

        counter = 0
        ' Every flag starts at 0. OnPlugged sets HID_Connected to 1, and OnRead checks
        ' apply_button before it calls PortDataReceived.
        info_ok = 0
        HID_Connected = 0
        apply_button = 0
        realtime = 0
        Label_Status.Text = ""

        HideLabels()
        ' Each minimum starts at 1e10 and each maximum at -1e10, far outside normal readings, so
        ' the first comparison against a real reading replaces both of them.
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

        '''''''''''TAB 1'''''''''''''''''''''
        dt_T1.Columns.Add("CH0")
        dt_T1.Columns.Add("CH1")
        dt_T1.Columns.Add("CH2")
        dt_T1.Columns.Add("CH3")
        dt_T1.Columns.Add("CH4")
        dt_T1.Columns.Add("CH5")

        HideLabels_T1()

        ' Each test tab hides its six summary labels, so no result is shown until that test has
        ' data.
        Label_Fmax_T1_SUMMARY.Visible = False
        Label_Favg_T1_SUMMARY.Visible = False
        Label_Ito_T1_SUMMARY.Visible = False
        Label_Isp_T1_SUMMARY.Visible = False
        Label_Tburn_T1_SUMMARY.Visible = False
        Label_Mgr_T1_SUMMARY.Visible = False

        '''''''''''TAB 2'''''''''''''''''''''
        dt_T2.Columns.Add("CH0")
        dt_T2.Columns.Add("CH1")
        dt_T2.Columns.Add("CH2")
        dt_T2.Columns.Add("CH3")
        dt_T2.Columns.Add("CH4")
        dt_T2.Columns.Add("CH5")

        HideLabels_T2()

        Label_Fmax_T2_SUMMARY.Visible = False
        Label_Favg_T2_SUMMARY.Visible = False
        Label_Ito_T2_SUMMARY.Visible = False
        Label_Isp_T2_SUMMARY.Visible = False
        Label_Tburn_T2_SUMMARY.Visible = False
        Label_Mgr_T2_SUMMARY.Visible = False

        '''''''''''TAB 3'''''''''''''''''''''
        dt_T3.Columns.Add("CH0")
        dt_T3.Columns.Add("CH1")
        dt_T3.Columns.Add("CH2")
        dt_T3.Columns.Add("CH3")
        dt_T3.Columns.Add("CH4")
        dt_T3.Columns.Add("CH5")

        HideLabels_T3()

        Label_Fmax_T3_SUMMARY.Visible = False
        Label_Favg_T3_SUMMARY.Visible = False
        Label_Ito_T3_SUMMARY.Visible = False
        Label_Isp_T3_SUMMARY.Visible = False
        Label_Tburn_T3_SUMMARY.Visible = False
        Label_Mgr_T3_SUMMARY.Visible = False

        '''''''''''TAB 4'''''''''''''''''''''
        dt_T4.Columns.Add("CH0")
        dt_T4.Columns.Add("CH1")
        dt_T4.Columns.Add("CH2")
        dt_T4.Columns.Add("CH3")
        dt_T4.Columns.Add("CH4")
        dt_T4.Columns.Add("CH5")

        HideLabels_T4()

        Label_Fmax_T4_SUMMARY.Visible = False
        Label_Favg_T4_SUMMARY.Visible = False
        Label_Ito_T4_SUMMARY.Visible = False
        Label_Isp_T4_SUMMARY.Visible = False
        Label_Tburn_T4_SUMMARY.Visible = False
        Label_Mgr_T4_SUMMARY.Visible = False

        '''''''''''TAB 5'''''''''''''''''''''
        dt_T5.Columns.Add("CH0")
        dt_T5.Columns.Add("CH1")
        dt_T5.Columns.Add("CH2")
        dt_T5.Columns.Add("CH3")
        dt_T5.Columns.Add("CH4")
        dt_T5.Columns.Add("CH5")

        HideLabels_T5()

        Label_Fmax_T5_SUMMARY.Visible = False
        Label_Favg_T5_SUMMARY.Visible = False
        Label_Ito_T5_SUMMARY.Visible = False
        Label_Isp_T5_SUMMARY.Visible = False
        Label_Tburn_T5_SUMMARY.Visible = False
        Label_Mgr_T5_SUMMARY.Visible = False

        '''''''''''TAB 6'''''''''''''''''''''
        dt_T6.Columns.Add("CH0")
        dt_T6.Columns.Add("CH1")
        dt_T6.Columns.Add("CH2")
        dt_T6.Columns.Add("CH3")
        dt_T6.Columns.Add("CH4")
        dt_T6.Columns.Add("CH5")

        HideLabels_T6()

        Label_Fmax_T6_SUMMARY.Visible = False
        Label_Favg_T6_SUMMARY.Visible = False
        Label_Ito_T6_SUMMARY.Visible = False
        Label_Isp_T6_SUMMARY.Visible = False
        Label_Tburn_T6_SUMMARY.Visible = False
        Label_Mgr_T6_SUMMARY.Visible = False

        '''''''''''TAB 7'''''''''''''''''''''
        dt_T7.Columns.Add("CH0")
        dt_T7.Columns.Add("CH1")
        dt_T7.Columns.Add("CH2")
        dt_T7.Columns.Add("CH3")
        dt_T7.Columns.Add("CH4")
        dt_T7.Columns.Add("CH5")

        HideLabels_T7()

        Label_Fmax_T7_SUMMARY.Visible = False
        Label_Favg_T7_SUMMARY.Visible = False
        Label_Ito_T7_SUMMARY.Visible = False
        Label_Isp_T7_SUMMARY.Visible = False
        Label_Tburn_T7_SUMMARY.Visible = False
        Label_Mgr_T7_SUMMARY.Visible = False

        '''''''''''TAB 8'''''''''''''''''''''
        dt_T8.Columns.Add("CH0")
        dt_T8.Columns.Add("CH1")
        dt_T8.Columns.Add("CH2")
        dt_T8.Columns.Add("CH3")
        dt_T8.Columns.Add("CH4")
        dt_T8.Columns.Add("CH5")

        HideLabels_T8()

        Label_Fmax_T8_SUMMARY.Visible = False
        Label_Favg_T8_SUMMARY.Visible = False
        Label_Ito_T8_SUMMARY.Visible = False
        Label_Isp_T8_SUMMARY.Visible = False
        Label_Tburn_T8_SUMMARY.Visible = False
        Label_Mgr_T8_SUMMARY.Visible = False

        '''''''SUMMARY TABLE FOR TABS'''''''''''''

        dt_T1_SUMMARY.Columns.Add("X")
        ' ShowSummary reads the columns named "X" and "Y", so renaming them here breaks the
        ' SUMMARY plot for every test.
        dt_T1_SUMMARY.Columns.Add("Y")
        dt_T2_SUMMARY.Columns.Add("X")
        dt_T2_SUMMARY.Columns.Add("Y")
        dt_T3_SUMMARY.Columns.Add("X")
        dt_T3_SUMMARY.Columns.Add("Y")
        dt_T4_SUMMARY.Columns.Add("X")
        dt_T4_SUMMARY.Columns.Add("Y")
        dt_T5_SUMMARY.Columns.Add("X")
        dt_T5_SUMMARY.Columns.Add("Y")
        dt_T6_SUMMARY.Columns.Add("X")
        dt_T6_SUMMARY.Columns.Add("Y")
        dt_T7_SUMMARY.Columns.Add("X")
        dt_T7_SUMMARY.Columns.Add("Y")
        dt_T8_SUMMARY.Columns.Add("X")
        dt_T8_SUMMARY.Columns.Add("Y")

        '''''''''
        ' Write information to the temp.log file
        Try
            ' The True argument appends rather than overwrites. The line holds an apostrophe, then
            ' the date and time in en-US "General Date" form. If the file cannot be opened, a
            ' message is shown and loading still completes.
            sw = My.Computer.FileSystem.OpenTextFileWriter(Directory.GetCurrentDirectory() + "\temp.log", True)
            sw.WriteLine("'" & Format(Now, "General Date"))
            sw.Close()
        Catch ex As Exception
            MsgBox("THE temp.log FILE CAN NOT BE OPENED." + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "TEMP.LOG")
        End Try


    End Sub
    Private Sub GARVEVEL_APP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the form releases the HID connection made in the Load handler.
        Call DisconnectFromHID()
    End Sub

    Public Sub OnPlugged(ByVal pHandle1 As Integer)

        'Deal with the the device just having been plugged in

        BufferIn(0) = 0

        ' BufferIn(0) is zeroed for any plugged device. Only a device whose vendor and product IDs
        ' both match turns the button green and marks the device connected, so other HID devices
        ' are ignored.
        If hidGetVendorID(pHandle1) = VendorID1 And hidGetProductID(pHandle1) = ProductID1 Then
            Button_GLCD_THRUST_STAND.BackColor = Color.Green
            HID_Connected = 1
        End If

    End Sub

    Public Sub OnUnplugged(ByVal pHandle1 As Integer)

        ' For the matching device, read notification is turned off and the connection marks are
        ' reset. A running recording is recognized only by the Apply button's caption being
        ' exactly "STOP"; it is then ended and the shared writer sw is closed.
        If hidGetVendorID(pHandle1) = VendorID1 And hidGetProductID(pHandle1) = ProductID1 Then
            hidSetReadNotify(hidGetHandle(VendorID1, ProductID1), False)
            Button_GLCD_THRUST_STAND.BackColor = Color.Brown
            Label_Status.Text = ""
            HID_Connected = 0
            If (Button_Apply.Text = "STOP") Then
                apply_button = 0
                Button_Apply.Text = "APPLY"
                sw.Close()
            End If
        End If


    End Sub
    Public Sub OnChanged()

        ' Here pHandle1 is the class field, not a parameter as in the other callbacks. The handle
        ' is looked up again by vendor and product ID, and read notification is switched on for
        ' it.
        pHandle1 = hidGetHandle(VendorID1, ProductID1)
        hidSetReadNotify(hidGetHandle(VendorID1, ProductID1), True)

    End Sub

    Public Sub OnRead(ByVal pHandle1 As Integer)

        ' PassBuffer runs only when hidRead returns True. The apply_button check is separate, so
        ' PortDataReceived is called on every read event while apply_button is 1, even one whose
        ' read failed.
        If hidRead(pHandle1, BufferIn(0)) = True Then PassBuffer()

        If apply_button = 1 Then
            PortDataReceived()
        End If

    End Sub


    ''' <summary>
    ''' Hides the live result labels named in the list, so they appear only once results are set.
    ''' </summary>
    Public Sub HideLabels()
        Label_R1.Visible = False
        Label_R2.Visible = False
        Label_R3.Visible = False
        Label_R5.Visible = False
        Label_R6.Visible = False
        Label_R7.Visible = False
        Label_R9.Visible = False
        Label_R10.Visible = False
        Label_R11.Visible = False

    End Sub

    ''' <summary>
    ''' Empties the ENG tab's boxes and its curve; every ENG button calls it before filling the tab.
    ''' </summary>
    Public Sub ResetEng()
        TextBox_ENG_CODE.Clear()
        TextBox_ENG_DIAMETER.Clear()
        TextBox_ENG_LENGTH.Clear()
        TextBox_ENG_DELAYS.Clear()
        TextBox_ENG_MGR.Clear()
        TextBox_ENG_MMO.Clear()
        TextBox_ENG_MAN.Clear()
        TextBox_ENG_NOTES.Clear()
        TextBox_ENG_DATA.Clear()
        ' The curve is cleared along with the text boxes, so a new fill never draws over old
        ' points.
        Chart_ENG.Series("ENG").Points.Clear()
    End Sub

    Private Sub Button_Reset_ENG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reset_ENG.Click
        ResetEng()
    End Sub

    ''' <summary>
    ''' Saves the ENG tab as a RASP .eng engine file: the notes as ";" comment lines, the header
    ''' "code diameter length delays propellant-mass total-mass maker" (masses typed in grams, written
    ''' in kilograms), the time-thrust pairs and a closing ";".
    ''' </summary>
    Private Sub Button_Create_ENG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Create_ENG.Click
        ' Each notes line, including blank ones, becomes a ";" line. Mass text is converted with
        ' CDbl and divided by 1000, so "12.5" becomes "0.0125". Empty or non-numeric mass text
        ' makes CDbl throw, and the Catch shows the error and saves no file.
        Try
            SaveString = ""
            For Each note As String In TextBox_ENG_NOTES.Lines
                SaveString = SaveString + ";" + note + vbCrLf
            Next
            SaveString = SaveString + TextBox_ENG_CODE.Text + " " + TextBox_ENG_DIAMETER.Text + " " + TextBox_ENG_LENGTH.Text + " " + TextBox_ENG_DELAYS.Text + " " _
                       + (CDbl(TextBox_ENG_MGR.Text) / 1000).ToString + " " + (CDbl(TextBox_ENG_MMO.Text) / 1000).ToString + " " + TextBox_ENG_MAN.Text + vbCrLf
            ' Blank data lines are skipped; every other line is copied exactly as typed, with no
            ' check of its format.
            For Each pair As String In TextBox_ENG_DATA.Lines
                If pair <> "" Then SaveString = SaveString + pair + vbCrLf
            Next
            SaveString = SaveString + ";" + vbCrLf

            ' WriteAllText with False overwrites an existing file. ASCII encoding turns any
            ' non-ASCII character, such as one in the notes, into "?". Cancelling the dialog
            ' writes nothing.
            saveFileDialog1.InitialDirectory = Directory.GetCurrentDirectory()
            saveFileDialog1.Filter = "ENG Files (*.eng*)|*.eng"
            If (saveFileDialog1.ShowDialog() = DialogResult.OK) Then
                My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, SaveString, False, System.Text.Encoding.ASCII)
            End If
        Catch ex As Exception
            MsgBox("THE ENG FILE COULD NOT BE CREATED" + vbCrLf + "Error message:" + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

#Region "SUMMARY"
    ''' <summary>
    ''' A checked test box shows that test's curve (the X and Y columns of its summary table) on the
    ''' SUMMARY chart; an unchecked one clears it.
    ''' </summary>
    Private Sub ShowSummary(ByVal box As CheckBox, ByVal table As DataTable, ByVal seriesName As String)
        ' The series is always cleared first, so checking a box again redraws the curve without
        ' doubled points, and unchecking leaves the series empty.
        Chart_SUMMARY.Series(seriesName).Points.Clear()
        If box.Checked = True Then
            For Each row As DataRow In table.Rows
                ' Points are added in table row order, so the curve follows the order in which
                ' rows were stored.
                Chart_SUMMARY.Series(seriesName).Points.AddXY(row("X"), row("Y"))
            Next
        End If
    End Sub

    Private Sub CheckBox_T1_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T1_SUMMARY.CheckedChanged
        ' Each test's box is tied to its own table and to the series of the same test name; those
        ' series names must exist on Chart_SUMMARY.
        ShowSummary(CheckBox_T1_SUMMARY, dt_T1_SUMMARY, "T1_SUMMARY")
    End Sub

    Private Sub CheckBox_T2_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T2_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T2_SUMMARY, dt_T2_SUMMARY, "T2_SUMMARY")
    End Sub

    Private Sub CheckBox_T3_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T3_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T3_SUMMARY, dt_T3_SUMMARY, "T3_SUMMARY")
    End Sub

    Private Sub CheckBox_T4_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T4_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T4_SUMMARY, dt_T4_SUMMARY, "T4_SUMMARY")
    End Sub

    Private Sub CheckBox_T5_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T5_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T5_SUMMARY, dt_T5_SUMMARY, "T5_SUMMARY")
    End Sub

    Private Sub CheckBox_T6_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T6_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T6_SUMMARY, dt_T6_SUMMARY, "T6_SUMMARY")
    End Sub

    Private Sub CheckBox_T7_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T7_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T7_SUMMARY, dt_T7_SUMMARY, "T7_SUMMARY")
    End Sub

    Private Sub CheckBox_T8_SUMMARY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_T8_SUMMARY.CheckedChanged
        ShowSummary(CheckBox_T8_SUMMARY, dt_T8_SUMMARY, "T8_SUMMARY")
    End Sub

    Private Sub Button_IMG_SUMMARY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IMG_SUMMARY.Click
        ' The bitmap has the form's size and is copied from the screen at the form's position. Any
        ' window covering the form is captured too.
        Dim bm As Bitmap = New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)
        gr.CopyFromScreen(Location.X, Location.Y, 0, 0, Size, CopyPixelOperation.SourceCopy)
        ' Date parts are not zero-padded, so month 3 gives "_3_" rather than "_03_". The file goes
        ' to the current directory, which Explorer then opens.
        bm.Save(Directory.GetCurrentDirectory() + IO.Path.DirectorySeparatorChar + "GLCD_THRUST_STAND_SUMMARY_" + CStr(Date.Now.Year) + "_" + CStr(Date.Now.Month) + "_" + CStr(Date.Now.Day) + "_" + CStr(Date.Now.Hour) + "_" + CStr(Date.Now.Minute) + "_" + CStr(Date.Now.Second) + ".png", System.Drawing.Imaging.ImageFormat.Png)
        ' The Graphics and Bitmap are disposed after saving to free their GDI resources.
        gr.Dispose()
        bm.Dispose()
        Process.Start("explorer.exe", Directory.GetCurrentDirectory())
    End Sub
#End Region

    Public Sub PassBuffer()

        ' ReDim without Preserve makes a new TempBuffer with the same upper bound as BufferIn.
        ' BufferIn(1..n) is copied to TempBuffer(0..n-1), which drops element 0. With an upper
        ' bound of 64, TempBuffer(0..63) receives the data and TempBuffer(64) keeps its default
        ' value.
        ReDim TempBuffer(UBound(BufferIn))

        For i = 1 To UBound(BufferIn)
            TempBuffer(i - 1) = BufferIn(i)
        Next i

    End Sub

End Class
