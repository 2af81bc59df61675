''' <summary>
''' Drives a real frmMain through the stand-ins of stubs/: the gamepad file that JOYSTICK names
''' and the Arduino on /dev/ttyACM0, which logs what it receives to the file that ARDUINO_LOG names.
''' </summary>
Public Class FrmMainTests
    Implements IDisposable

    Private Shared ReadOnly JoystickPath As String = Environment.GetEnvironmentVariable("JOYSTICK")
    Private Shared ReadOnly LogPath As String = Environment.GetEnvironmentVariable("ARDUINO_LOG")

    Private ReadOnly form As frmMain
    Private ReadOnly logStart As Long

    Public Sub New()
        SetGamepad(32767, 32767)
        logStart = New FileInfo(LogPath).Length
        form = New frmMain()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Shared Sub SetGamepad(y As Integer, t As Integer, Optional buttons As Integer = 0)
        File.WriteAllText(JoystickPath, $"32767 {y} 32767 {t} 32767 32767 {buttons} 0 65535")
    End Sub

    ''' <summary>What the Arduino has received since the test began.</summary>
    Private Function Received() As String
        Using stream As New FileStream(LogPath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), reader As New StreamReader(stream)
            stream.Position = logStart
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>Pumps the form's messages, so that Timer1 ticks, until the condition holds or the time is up.</summary>
    Private Shared Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim deadline = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    <Fact>
    Public Sub StartListsTheStandInPortAndSetsTheTitle()
        Assert.Equal("/dev/ttyACM0", form.tscboPorts.Text)
        Assert.Equal("Working JoyGetPosEx", form.Text)
    End Sub

    <Fact>
    Public Sub InitializeOpensThePortAtTheDefaultBaudAndStartsPolling()
        form.tsbInit.PerformClick()

        Assert.Equal("115200", form.tscboBaud.Text)
        Assert.Equal("115200", form.rtbMonitor.Text)
        Assert.True(form.SerialPort1.IsOpen)
        Assert.Equal(115200, form.SerialPort1.BaudRate)
        Assert.Equal("Connected", form.tstbStatus.Text)
        Assert.Equal("250", form.txtTimerInt.Text)
        Assert.True(form.Timer1.Enabled)
        Assert.False(form.tsbInit.Enabled)
    End Sub

    ' Raw Y and T fall in three bands, 0-20000, 20001-40000 and above 40000; the last two rows
    ' sit on the bands' edges.
    <Theory>
    <InlineData(10000, 10000, 0, "F", "forward")>
    <InlineData(50000, 50000, 0, "B", "backward")>
    <InlineData(10000, 50000, 0, "R", "Spin Right")>
    <InlineData(50000, 10000, 0, "L", "Spin Left")>
    <InlineData(30000, 10000, 0, "l", "Slow left")>
    <InlineData(10000, 30000, 0, "r", "Slow right")>
    <InlineData(30000, 30000, 0, "S", "Stop")>
    <InlineData(50000, 30000, 0, "a", "back right")>
    <InlineData(30000, 50000, 0, "z", "back left")>
    <InlineData(10000, 10000, 16, "I", "Speed up")>
    <InlineData(10000, 10000, 32, "D", "Slow")>
    <InlineData(20000, 40000, 0, "r", "Slow right")>
    <InlineData(20001, 40001, 0, "z", "back left")>
    Public Sub DriveSendsTheSticksCommandToTheArduino(y As Integer, t As Integer, buttons As Integer, command As String, direction As String)
        SetGamepad(y, t, buttons)
        form.tsbInit.PerformClick()

        Assert.True(WaitFor(Function() Received() <> ""))
        Assert.Equal(command, Received())
        Assert.Equal("To Arduino;  " & direction, form.rtbConvert.Lines(0))
    End Sub

    <Fact>
    Public Sub DriveSendsAnUnchangedCommandOnlyOnce()
        form.tsbInit.PerformClick()
        Assert.True(WaitFor(Function() form.rtbMonitor.Lines.Count(Function(line) line = "No Changes") >= 2))
        Assert.Equal("S", Received())

        SetGamepad(10000, 10000)

        Assert.True(WaitFor(Function() Received() = "SF"))
    End Sub

    <Fact>
    Public Sub DriveSendsNothingWithoutAGamepad()
        File.Delete(JoystickPath)
        form.tsbInit.PerformClick()

        WaitFor(Function() False, 1)
        Assert.Equal("", Received())
    End Sub

    <Fact>
    Public Sub AFailedWriteIsShownOnceAndStopsPolling()
        form.tsbInit.PerformClick()
        form.SerialPort1.Close() ' as when the Arduino is unplugged
        Dim boxes = 0
        ' Closes the message box that a failed write shows, from within its modal loop.
        Dim closer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(open) open IsNot form).ToList()
                                        boxes += 1
                                        box.Close()
                                    Next
                                End Sub
        closer.Start()

        WaitFor(Function() False, 1)
        closer.Dispose()
        Assert.Equal(1, boxes)
        Assert.False(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub TheReadoutShowsTheAxesButtonsAndHat()
        File.WriteAllText(JoystickPath, "1 10000 3 50000 5 6 16 1 9000")
        form.tsbInit.PerformClick()

        Assert.True(WaitFor(Function() form.lblHat.Text = "Hat = 90"))
        Assert.Equal("Y =   -22767", form.lblYaxis.Text)
        Assert.Equal("T = 17233", form.lblTaxis.Text)
        Assert.Equal(10000, form.ProgressBar1.Value)
        Assert.Equal(50000, form.ProgressBar2.Value)
        Assert.Equal("Z = 3", form.lblXaxis.Text)
        Assert.Equal("T = 50000", form.lblZaxis.Text)
        Assert.Equal("U = 5", form.lblUaxis.Text)
        Assert.Equal("V = 6", form.lblVaxis.Text)
        Assert.Equal("Button Number = 16", form.lblBtnNumber.Text)
        Assert.Equal("Number Of Buttons" & vbCrLf & "Pressed = 1", form.lblNumBtns.Text)

        SetGamepad(10000, 50000) ' and the hat centered

        Assert.True(WaitFor(Function() form.lblHat.Text = "Hat = Centered"))
    End Sub

    <Fact>
    Public Sub ReceiveShowsWhatTheArduinoSendsBack()
        SetGamepad(10000, 10000)
        form.tsbInit.PerformClick()
        ' What the stand-in echoed while the port was closed is dropped, as a real port's driver does.
        form.SerialPort1.DiscardInBuffer()
        Assert.True(WaitFor(Function() Received() = "F" AndAlso form.SerialPort1.BytesToRead > 0))

        ' Mono's SerialPort never raises DataReceived: it is raised here as the .NET Framework
        ' does, from a thread that isn't the UI's, which may touch the form only through Invoke.
        Dim args = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Object() {SerialData.Chars}, Nothing)
        Dim onDataReceived = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Control.CheckForIllegalCrossThreadCalls = True
        Dim raiser As New Thread(Sub() onDataReceived.Invoke(form.SerialPort1, {args}))
        raiser.Start()
        ' The .NET Framework's Close waits on the UI thread for this thread to end, so it must end
        ' without the UI thread's help.
        Assert.True(raiser.Join(5000))

        ' The first line is the command sent; the Arduino's echo of it follows.
        Assert.True(WaitFor(Function() form.rtbMonitor.Lines.Count(Function(line) line.StartsWith("F")) = 2))
    End Sub

    <Fact>
    Public Sub ClosePortStopsSendingAndEnablesInitialize()
        form.tsbInit.PerformClick()
        Assert.True(WaitFor(Function() Received() = "S"))

        form.tsbtnClosePort.PerformClick()

        Assert.False(form.Timer1.Enabled)
        Assert.False(form.SerialPort1.IsOpen)
        Assert.Equal("Closed", form.tstbStatus.Text)
        Assert.True(form.tsbInit.Enabled)
        SetGamepad(10000, 10000)
        WaitFor(Function() False, 1)
        Assert.Equal("S", Received())
    End Sub

    <Fact>
    Public Sub DelaySetsThePollIntervalAndAnEmptyOrBadBoxBecomes100()
        form.txtTimerInt.Text = "500"
        Assert.Equal(500, form.Timer1.Interval)

        For Each typed In {"", "x", "0"}
            form.txtTimerInt.Text = typed

            Assert.Equal("100", form.txtTimerInt.Text)
            Assert.Equal(100, form.Timer1.Interval)
            form.txtTimerInt.Text = "500"
        Next
    End Sub
End Class
