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
End Class
