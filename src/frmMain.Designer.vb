<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tscboPorts = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tscboBaud = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblInit = New System.Windows.Forms.ToolStripLabel()
        Me.tsbInit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblClosePort = New System.Windows.Forms.ToolStripLabel()
        Me.tsbtnClosePort = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.tstbStatus = New System.Windows.Forms.ToolStripTextBox()
        Me.txtTimerInt = New System.Windows.Forms.TextBox()
        Me.rtbMonitor = New System.Windows.Forms.RichTextBox()
        Me.rtbConvert = New System.Windows.Forms.RichTextBox()
        Me.lblYaxis = New System.Windows.Forms.Label()
        Me.lblTaxis = New System.Windows.Forms.Label()
        Me.lblXaxis = New System.Windows.Forms.Label()
        Me.lblZaxis = New System.Windows.Forms.Label()
        Me.lblUaxis = New System.Windows.Forms.Label()
        Me.lblVaxis = New System.Windows.Forms.Label()
        Me.lblBtnNumber = New System.Windows.Forms.Label()
        Me.lblNumBtns = New System.Windows.Forms.Label()
        Me.lblHat = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1004, 74)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(331, 28)
        Me.ProgressBar1.TabIndex = 0
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(1004, 133)
        Me.ProgressBar2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(331, 28)
        Me.ProgressBar2.TabIndex = 1
        '
        'Timer1
        '
        '
        'SerialPort1
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tscboPorts, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.tscboBaud, Me.ToolStripSeparator2, Me.lblInit, Me.tsbInit, Me.ToolStripSeparator3, Me.lblClosePort, Me.tsbtnClosePort, Me.ToolStripSeparator4, Me.ToolStripLabel5, Me.tstbStatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1371, 28)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(95, 25)
        Me.ToolStripLabel1.Text = "Comm Port:  "
        '
        'tscboPorts
        '
        Me.tscboPorts.Name = "tscboPorts"
        Me.tscboPorts.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(54, 25)
        Me.ToolStripLabel2.Text = "Baud:  "
        '
        'tscboBaud
        '
        Me.tscboBaud.Name = "tscboBaud"
        Me.tscboBaud.Size = New System.Drawing.Size(160, 28)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'lblInit
        '
        Me.lblInit.Name = "lblInit"
        Me.lblInit.Size = New System.Drawing.Size(65, 25)
        Me.lblInit.Text = "Initialize"
        '
        'tsbInit
        '
        Me.tsbInit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInit.Image = CType(resources.GetObject("tsbInit.Image"), System.Drawing.Image)
        Me.tsbInit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInit.Name = "tsbInit"
        Me.tsbInit.Size = New System.Drawing.Size(24, 25)
        Me.tsbInit.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'lblClosePort
        '
        Me.lblClosePort.Name = "lblClosePort"
        Me.lblClosePort.Size = New System.Drawing.Size(76, 25)
        Me.lblClosePort.Text = "Close Port"
        '
        'tsbtnClosePort
        '
        Me.tsbtnClosePort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbtnClosePort.Image = CType(resources.GetObject("tsbtnClosePort.Image"), System.Drawing.Image)
        Me.tsbtnClosePort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnClosePort.Name = "tsbtnClosePort"
        Me.tsbtnClosePort.Size = New System.Drawing.Size(24, 25)
        Me.tsbtnClosePort.Text = "ToolStripButton2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(60, 25)
        Me.ToolStripLabel5.Text = "Status:  "
        '
        'tstbStatus
        '
        Me.tstbStatus.Name = "tstbStatus"
        Me.tstbStatus.Size = New System.Drawing.Size(132, 28)
        '
        'txtTimerInt
        '
        Me.txtTimerInt.Location = New System.Drawing.Point(1183, 187)
        Me.txtTimerInt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTimerInt.Name = "txtTimerInt"
        Me.txtTimerInt.Size = New System.Drawing.Size(132, 22)
        Me.txtTimerInt.TabIndex = 3
        '
        'rtbMonitor
        '
        Me.rtbMonitor.Location = New System.Drawing.Point(43, 74)
        Me.rtbMonitor.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rtbMonitor.Name = "rtbMonitor"
        Me.rtbMonitor.Size = New System.Drawing.Size(399, 499)
        Me.rtbMonitor.TabIndex = 4
        Me.rtbMonitor.Text = ""
        '
        'rtbConvert
        '
        Me.rtbConvert.Location = New System.Drawing.Point(475, 78)
        Me.rtbConvert.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rtbConvert.Name = "rtbConvert"
        Me.rtbConvert.Size = New System.Drawing.Size(399, 495)
        Me.rtbConvert.TabIndex = 5
        Me.rtbConvert.Text = ""
        '
        'lblYaxis
        '
        Me.lblYaxis.AutoSize = True
        Me.lblYaxis.Location = New System.Drawing.Point(913, 82)
        Me.lblYaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblYaxis.Name = "lblYaxis"
        Me.lblYaxis.Size = New System.Drawing.Size(46, 17)
        Me.lblYaxis.TabIndex = 6
        Me.lblYaxis.Text = "Y Axis"
        '
        'lblTaxis
        '
        Me.lblTaxis.AutoSize = True
        Me.lblTaxis.Location = New System.Drawing.Point(913, 141)
        Me.lblTaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTaxis.Name = "lblTaxis"
        Me.lblTaxis.Size = New System.Drawing.Size(46, 17)
        Me.lblTaxis.TabIndex = 7
        Me.lblTaxis.Text = "T Axis"
        '
        'lblXaxis
        '
        Me.lblXaxis.AutoSize = True
        Me.lblXaxis.Location = New System.Drawing.Point(991, 303)
        Me.lblXaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblXaxis.Name = "lblXaxis"
        Me.lblXaxis.Size = New System.Drawing.Size(46, 17)
        Me.lblXaxis.TabIndex = 8
        Me.lblXaxis.Text = "X Axis"
        '
        'lblZaxis
        '
        Me.lblZaxis.AutoSize = True
        Me.lblZaxis.Location = New System.Drawing.Point(1163, 303)
        Me.lblZaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZaxis.Name = "lblZaxis"
        Me.lblZaxis.Size = New System.Drawing.Size(46, 17)
        Me.lblZaxis.TabIndex = 9
        Me.lblZaxis.Text = "Z Axis"
        '
        'lblUaxis
        '
        Me.lblUaxis.AutoSize = True
        Me.lblUaxis.Location = New System.Drawing.Point(991, 400)
        Me.lblUaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUaxis.Name = "lblUaxis"
        Me.lblUaxis.Size = New System.Drawing.Size(47, 17)
        Me.lblUaxis.TabIndex = 10
        Me.lblUaxis.Text = "U Axis"
        '
        'lblVaxis
        '
        Me.lblVaxis.AutoSize = True
        Me.lblVaxis.Location = New System.Drawing.Point(1163, 400)
        Me.lblVaxis.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVaxis.Name = "lblVaxis"
        Me.lblVaxis.Size = New System.Drawing.Size(46, 17)
        Me.lblVaxis.TabIndex = 11
        Me.lblVaxis.Text = "V Axis"
        '
        'lblBtnNumber
        '
        Me.lblBtnNumber.AutoSize = True
        Me.lblBtnNumber.Location = New System.Drawing.Point(991, 487)
        Me.lblBtnNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBtnNumber.Name = "lblBtnNumber"
        Me.lblBtnNumber.Size = New System.Drawing.Size(103, 17)
        Me.lblBtnNumber.TabIndex = 12
        Me.lblBtnNumber.Text = "Button Number"
        '
        'lblNumBtns
        '
        Me.lblNumBtns.AutoSize = True
        Me.lblNumBtns.Location = New System.Drawing.Point(1163, 487)
        Me.lblNumBtns.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumBtns.Name = "lblNumBtns"
        Me.lblNumBtns.Size = New System.Drawing.Size(51, 17)
        Me.lblNumBtns.TabIndex = 13
        Me.lblNumBtns.Text = "Label8"
        '
        'lblHat
        '
        Me.lblHat.AutoSize = True
        Me.lblHat.Location = New System.Drawing.Point(1163, 545)
        Me.lblHat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHat.Name = "lblHat"
        Me.lblHat.Size = New System.Drawing.Size(51, 17)
        Me.lblHat.TabIndex = 14
        Me.lblHat.Text = "Label9"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(197, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "To Arduino"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(631, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Return"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1114, 190)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Delay"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1371, 606)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblHat)
        Me.Controls.Add(Me.lblNumBtns)
        Me.Controls.Add(Me.lblBtnNumber)
        Me.Controls.Add(Me.lblVaxis)
        Me.Controls.Add(Me.lblUaxis)
        Me.Controls.Add(Me.lblZaxis)
        Me.Controls.Add(Me.lblXaxis)
        Me.Controls.Add(Me.lblTaxis)
        Me.Controls.Add(Me.lblYaxis)
        Me.Controls.Add(Me.rtbConvert)
        Me.Controls.Add(Me.rtbMonitor)
        Me.Controls.Add(Me.txtTimerInt)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmMain"
        Me.Text = "RX  Gamepad Control for Arduino Tractor"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents Timer1 As Timer
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents tscboPorts As ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents tscboBaud As ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents lblInit As ToolStripLabel
    Friend WithEvents tsbInit As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents lblClosePort As ToolStripLabel
    Friend WithEvents tsbtnClosePort As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents tstbStatus As ToolStripTextBox
    Friend WithEvents txtTimerInt As TextBox
    Friend WithEvents rtbMonitor As RichTextBox
    Friend WithEvents rtbConvert As RichTextBox
    Friend WithEvents lblYaxis As Label
    Friend WithEvents lblTaxis As Label
    Friend WithEvents lblXaxis As Label
    Friend WithEvents lblZaxis As Label
    Friend WithEvents lblUaxis As Label
    Friend WithEvents lblVaxis As Label
    Friend WithEvents lblBtnNumber As Label
    Friend WithEvents lblNumBtns As Label
    Friend WithEvents lblHat As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
End Class
