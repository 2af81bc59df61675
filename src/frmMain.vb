Imports System.IO.Ports

Public Class frmMain

    Dim IntBaudRt As Integer

    Dim myPort As Array

    Dim readBuffer As String

    Public Delegate Sub SetTextCallback(ByVal [text] As String)

    Dim Info As Integer

    Public Declare Function joyGetPosEx Lib "winmm.dll" (ByVal uJoyID As Integer, ByRef pji As JOYINFOEX) As Integer

    Public Structure JOYINFOEX
        Dim dwSize As Integer
        Dim dwFlags As Integer
        Dim dwXpos As Integer
        Dim dwYpos As Integer
        Dim dwZpos As Integer
        Dim dwTpos As Integer
        Dim dwUpos As Integer
        Dim dwVpos As Integer
        Dim dwButtons As Integer
        Dim dwButtonNumber As Integer
        Dim dwPOV As Integer
        Dim dwReserved1 As Integer
        Dim dwReserved2 As Integer
    End Structure

    Public Joypos1 As JOYINFOEX

    Dim HatInfo As Integer

    Dim charCmd As Char
    Dim charCmdT As Char

    ''' <summary>
    ''' Nothing is Chr(0) for a Char, so the first command worked out always differs and is sent.
    ''' </summary>
    Dim charOldCmd As Char = Nothing
    Dim charOldCmdT As Char

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'populate comport listbox
        myPort = IO.Ports.SerialPort.GetPortNames()
        If myPort.Length = 0 Then
            MsgBox("There are no Com Ports detected!")
            ' The form closes when no ports are found, so the rest of Load runs against a closing
            ' form.
            Me.Close()
        Else
            tscboPorts.Items.AddRange(myPort)
            tscboPorts.Text = myPort(0)
        End If

        'set up progressbar Y
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 65536
        ProgressBar1.BackColor = Color.White
        ProgressBar1.ForeColor = Color.LimeGreen

        ProgressBar1.Style = ProgressBarStyle.Continuous
        ProgressBar1.Increment(1)

        ProgressBar2.Minimum = 0
        ProgressBar2.Maximum = 65536
        ProgressBar2.BackColor = Color.White
        ProgressBar2.ForeColor = Color.LimeGreen
        ProgressBar2.Style = ProgressBarStyle.Continuous
        ProgressBar2.Increment(1)

        'set up JoyGetPosEx
        Me.Text = "Working JoyGetPosEx"
        Joypos1.dwSize = 52 'size of structure
        ' &HFF is JOY_RETURNALL, which asks for every field.
        Joypos1.dwFlags = &HFF  'select information to return

        Timer1.Enabled = False

    End Sub

    Private Sub tsbInit_Click(sender As Object, e As EventArgs) Handles tsbInit.Click

        If tscboPorts.Text = "" Then
            MsgBox("There Are No Listed Comm Ports")
            Exit Sub
        End If

        If Not IsNumeric(tscboBaud.Text) Then
            tscboBaud.Text = "115200"
        End If

        IntBaudRt = CInt(tscboBaud.Text)
        rtbMonitor.Text = CStr(IntBaudRt)

        With SerialPort1
            ' Mono's SerialPort does not implement these two setters.
            Try
                .ParityReplace = 59
                .ReceivedBytesThreshold = 1
            Catch ex As NotImplementedException
            End Try

            .PortName = tscboPorts.Text
            .BaudRate = IntBaudRt
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
            .Handshake = Handshake.None
            .RtsEnable = False
            .NewLine = vbCr

            'ReadTimeout = baudrate on Arduino Nano being used
            .ReadTimeout = IntBaudRt

        End With

        Try
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
                tstbStatus.Text = "Connected"
                ' Setting this text also raises TextChanged, which sets the interval too.
                txtTimerInt.Text = "250"
                Timer1.Interval = CInt(txtTimerInt.Text)

                Timer1.Enabled = True
                Timer1.Start()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message + " Close Port Before Proceeding")
        End Try

        tsbInit.Enabled = False

    End Sub

    Private Sub tsbtnClosePort_Click(sender As Object, e As EventArgs) Handles tsbtnClosePort.Click

        ' The timer is stopped first so a tick cannot write to a port that is closing.
        Timer1.Enabled = False

        SerialPort1.Close()
        tstbStatus.Text = "Closed"

        tsbInit.Enabled = True

    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ReceivedText(SerialPort1.ReadExisting())

    End Sub


    Private Sub ReceivedText(ByVal [text] As String)

        ' DataReceived runs off the UI thread. The text is marshalled back with BeginInvoke before
        ' rtbMonitor is touched; Close waits for that thread, so it must not wait for the UI thread.
        If Me.rtbMonitor.InvokeRequired Then

            BeginInvoke(New SetTextCallback(AddressOf ReceivedText), [text])

        Else

            Me.rtbMonitor.Text &= [text]

        End If

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Joystick 0 is read. On failure (no gamepad) the tick ends here, so no command is worked
        ' out from zero or stale values.
        If joyGetPosEx(0, Joypos1) <> 0 Then
            Exit Sub
        End If

        lblYaxis.Text = "Y =   " & (Joypos1.dwYpos - 32767)
        lblTaxis.Text = "T = " & (Joypos1.dwTpos - 32767)
        ' The value must stay within the 0 to 65536 range set in Load.
        ProgressBar1.Value = Joypos1.dwYpos

        ProgressBar2.Value = Joypos1.dwTpos

        lblXaxis.Text = "Z = " & Joypos1.dwZpos.ToString
        lblZaxis.Text = "T = " & Joypos1.dwTpos.ToString
        lblUaxis.Text = "U = " & Joypos1.dwUpos.ToString
        lblVaxis.Text = "V = " & Joypos1.dwVpos.ToString

        lblBtnNumber.Text = "Button Number = " & Joypos1.dwButtons.ToString
        lblNumBtns.Text = "Number Of Buttons" & vbCrLf & "Pressed = " & Joypos1.dwButtonNumber.ToString

        lblHat.Text = "Hat = " & (Joypos1.dwPOV / 100).ToString

        ' dwPOV is in hundredths of a degree, so 9000 shows as 90. A centered hat reads 65535
        ' (JOY_POVCENTERED).
        If Joypos1.dwPOV = 65535 Then
            lblHat.Text = "Hat = Centered"
        End If

        '---break joystick signals into forward/back L R and stop

        '----calibrate joystick for left and right

        Dim intX As Integer

        'dwYpos between 0 and 65,536; 32767 mid point
        'convert to - # to the left and + number to the right
        intX = Joypos1.dwYpos

        'shorten +/- 32
        If intX > -1 Then
            ' Any reading from 0 to 20000 becomes -32. The later checks skip -32, so they only see
            ' readings above 20000. For example, raw 10000 gives -32, 30000 gives 0 and 50000
            ' gives 32.
            If intX > 20000 Then
            Else
                intX = -32
            End If
        End If

        'middle range on x axis
        If intX > 20000 Then
            If intX > 40000 Then
            Else
                intX = 0
            End If
        End If

        If intX > 40000 Then
            intX = 32
        End If

        Dim intY As Integer

        'dwTpos between 0 and 65,536; 32767 mid point
        intY = Joypos1.dwTpos

        'shorten +/- 32
        If intY > -1 Then
            ' Same three bands as the X axis: 0-20000 gives -32, 20001-40000 gives 0, above 40000
            ' gives 32.
            If intY > 20000 Then
            Else
                intY = -32
            End If
        End If

        'middle range on y axis
        If intY > 20000 Then
            If intY > 40000 Then
            Else
                intY = 0
            End If
        End If

        If intY > 40000 Then
            intY = 32
        End If


        'reverse scaling
        Dim intStickX As Integer
        Dim intStickY As Integer

        Dim strDirection As String = ""

        ' Negating flips the sign, so a low raw reading becomes +32 here.
        intStickX = intX * -1
        intStickY = intY * -1

        ' The nine checks cover every pairing of -32, 0 and 32, so charCmd is always set on each
        ' tick.
        If intStickX = 32 And intStickY = 32 Then
            charCmd = "F"
            strDirection = "forward"
        End If
        If intStickX = -32 And intStickY = -32 Then
            charCmd = "B"
            strDirection = "backward"
        End If
        If intStickX = 32 And intStickY = -32 Then
            charCmd = "R"
            strDirection = "Spin Right"
        End If
        If intStickX = -32 And intStickY = 32 Then
            charCmd = "L"
            strDirection = "Spin Left"
        End If

        If intStickX = 0 And intStickY = 32 Then
            charCmd = "l"
            strDirection = "Slow left"
        End If
        If intStickX = 32 And intStickY = 0 Then
            charCmd = "r"
            strDirection = "Slow right"
        End If
        If intStickX = 0 And intStickY = 0 Then
            charCmd = "S"
            strDirection = "Stop"
        End If

        If intStickX = -32 And intStickY = 0 Then
            charCmd = "a"
            strDirection = "back right"
        End If
        If intStickX = 0 And intStickY = -32 Then
            charCmd = "z"
            strDirection = "back left"
        End If

        '**--- now look at buttons. If a button is pressed change speeds
        If Joypos1.dwButtons = 16 Then

            charCmd = "I"
            strDirection = "Speed up"

        End If

        If Joypos1.dwButtons = 32 Then

            charCmd = "D"
            strDirection = "Slow"

        End If

        rtbConvert.Text = "To Arduino;  " & strDirection & vbCrLf & intStickX & " and " & intStickY

        ' charOldCmd changes only after Write succeeds. If the write fails, polling stops, so the
        ' box is shown once, and the same command is tried again when Initialize starts it.
        Try

            'only send out data if it changed
            If charCmd <> charOldCmd Then

                'clear the monitor
                rtbMonitor.Text = ""

                SerialPort1.Write(charCmd)

                rtbMonitor.Text = charCmd & vbCrLf


                'check for changes
                charOldCmd = charCmd


            Else
                rtbMonitor.Text = rtbMonitor.Text & "No Changes" & vbCrLf
            End If

        Catch ex As Exception

            Timer1.Enabled = False
            MessageBox.Show(ex.Message + " Open Port Before Proceeding")

        End Try

    End Sub

    Private Sub txtTimerInt_TextChanged(sender As Object, e As EventArgs) Handles txtTimerInt.TextChanged

        If Not IsNumeric(txtTimerInt.Text) OrElse CInt(txtTimerInt.Text) < 1 Then
            ' Assigning the text raises TextChanged again, and that second pass takes the Else
            ' branch. An empty box, text that is no number, or a number below 1 becomes 100 ms.
            txtTimerInt.Text = 100
            Timer1.Interval = CInt(txtTimerInt.Text)
        Else
            Timer1.Interval = CInt(txtTimerInt.Text)
        End If


    End Sub
End Class
