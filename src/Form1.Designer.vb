<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.ButtonStart = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ButtonStop = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.TimerWeekTime = New System.Windows.Forms.Timer(Me.components)
        Me.Label10Volume = New System.Windows.Forms.Label
        Me.TextBox2Volume = New System.Windows.Forms.TextBox
        Me.Label10Percent = New System.Windows.Forms.Label
        Me.ButtonVolume = New System.Windows.Forms.Button
        Me.ButtonMuteOn = New System.Windows.Forms.Button
        Me.ButtonMuteOff = New System.Windows.Forms.Button
        Me.GroupBoxCountdownTimer = New System.Windows.Forms.GroupBox
        Me.GroupBoxVolume = New System.Windows.Forms.GroupBox
        Me.Label10RunAtLogin = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4RunAtLogin = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TimerError = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabelHomePage = New System.Windows.Forms.LinkLabel
        Me.LabelReceiptNumber = New System.Windows.Forms.Label
        Me.TextBoxReceiptNumber = New System.Windows.Forms.TextBox
        Me.ButtonRecNum = New System.Windows.Forms.Button
        Me.TimerMinimized = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxCountdownTimer.SuspendLayout()
        Me.GroupBoxVolume.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(104, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "To get the latest upgrade:- click"
        Me.Label1.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(257, 173)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "here"
        Me.LinkLabel1.Visible = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(93, 147)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ShowWeekNumbers = True
        Me.MonthCalendar1.TabIndex = 2
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(281, 16)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStart.TabIndex = 7
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Countdown timer:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(118, 17)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(30, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(281, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Running"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(151, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "minutes"
        '
        'ButtonStop
        '
        Me.ButtonStop.ForeColor = System.Drawing.Color.Red
        Me.ButtonStop.Location = New System.Drawing.Point(281, 16)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStop.TabIndex = 9
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        Me.ButtonStop.Visible = False
        '
        'Timer1
        '
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(196, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Chimes:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(242, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "on"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(242, 38)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "off"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(149, 320)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(90, 23)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "Movable Feasts"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(98, 320)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Mother's Day (UK) is on 02 March 2008"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label2.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 333)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Good Friday is on 21 March 2008"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label9.Visible = False
        '
        'Timer2
        '
        '
        'ButtonCancel
        '
        Me.ButtonCancel.ForeColor = System.Drawing.Color.Orange
        Me.ButtonCancel.Location = New System.Drawing.Point(281, 16)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Visible = False
        '
        'TimerWeekTime
        '
        '
        'Label10Volume
        '
        Me.Label10Volume.AutoSize = True
        Me.Label10Volume.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10Volume.Location = New System.Drawing.Point(8, 22)
        Me.Label10Volume.Name = "Label10Volume"
        Me.Label10Volume.Size = New System.Drawing.Size(52, 13)
        Me.Label10Volume.TabIndex = 10
        Me.Label10Volume.Text = "Volume:"
        '
        'TextBox2Volume
        '
        Me.TextBox2Volume.Location = New System.Drawing.Point(66, 19)
        Me.TextBox2Volume.Name = "TextBox2Volume"
        Me.TextBox2Volume.Size = New System.Drawing.Size(27, 20)
        Me.TextBox2Volume.TabIndex = 11
        Me.TextBox2Volume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10Percent
        '
        Me.Label10Percent.AutoSize = True
        Me.Label10Percent.Location = New System.Drawing.Point(99, 22)
        Me.Label10Percent.Name = "Label10Percent"
        Me.Label10Percent.Size = New System.Drawing.Size(15, 13)
        Me.Label10Percent.TabIndex = 12
        Me.Label10Percent.Text = "%"
        '
        'ButtonVolume
        '
        Me.ButtonVolume.Location = New System.Drawing.Point(120, 17)
        Me.ButtonVolume.Name = "ButtonVolume"
        Me.ButtonVolume.Size = New System.Drawing.Size(32, 23)
        Me.ButtonVolume.TabIndex = 13
        Me.ButtonVolume.Text = "Set"
        Me.ButtonVolume.UseVisualStyleBackColor = True
        '
        'ButtonMuteOn
        '
        Me.ButtonMuteOn.Location = New System.Drawing.Point(184, 17)
        Me.ButtonMuteOn.Name = "ButtonMuteOn"
        Me.ButtonMuteOn.Size = New System.Drawing.Size(57, 23)
        Me.ButtonMuteOn.TabIndex = 14
        Me.ButtonMuteOn.Text = "Mute on"
        Me.ButtonMuteOn.UseVisualStyleBackColor = True
        '
        'ButtonMuteOff
        '
        Me.ButtonMuteOff.Location = New System.Drawing.Point(247, 17)
        Me.ButtonMuteOff.Name = "ButtonMuteOff"
        Me.ButtonMuteOff.Size = New System.Drawing.Size(57, 23)
        Me.ButtonMuteOff.TabIndex = 15
        Me.ButtonMuteOff.Text = "Mute off"
        Me.ButtonMuteOff.UseVisualStyleBackColor = True
        '
        'GroupBoxCountdownTimer
        '
        Me.GroupBoxCountdownTimer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxCountdownTimer.Controls.Add(Me.Label8)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.ButtonStart)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.Label5)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.TextBox1)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.Label6)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.Label7)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.ButtonStop)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.RadioButton1)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.RadioButton2)
        Me.GroupBoxCountdownTimer.Controls.Add(Me.ButtonCancel)
        Me.GroupBoxCountdownTimer.Location = New System.Drawing.Point(13, 7)
        Me.GroupBoxCountdownTimer.Name = "GroupBoxCountdownTimer"
        Me.GroupBoxCountdownTimer.Size = New System.Drawing.Size(362, 73)
        Me.GroupBoxCountdownTimer.TabIndex = 0
        Me.GroupBoxCountdownTimer.TabStop = False
        '
        'GroupBoxVolume
        '
        Me.GroupBoxVolume.AutoSize = True
        Me.GroupBoxVolume.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxVolume.Controls.Add(Me.ButtonMuteOn)
        Me.GroupBoxVolume.Controls.Add(Me.Label10Volume)
        Me.GroupBoxVolume.Controls.Add(Me.ButtonMuteOff)
        Me.GroupBoxVolume.Controls.Add(Me.TextBox2Volume)
        Me.GroupBoxVolume.Controls.Add(Me.Label10Percent)
        Me.GroupBoxVolume.Controls.Add(Me.ButtonVolume)
        Me.GroupBoxVolume.Location = New System.Drawing.Point(39, 84)
        Me.GroupBoxVolume.Name = "GroupBoxVolume"
        Me.GroupBoxVolume.Size = New System.Drawing.Size(310, 59)
        Me.GroupBoxVolume.TabIndex = 1
        Me.GroupBoxVolume.TabStop = False
        '
        'Label10RunAtLogin
        '
        Me.Label10RunAtLogin.AutoSize = True
        Me.Label10RunAtLogin.Location = New System.Drawing.Point(45, 386)
        Me.Label10RunAtLogin.Name = "Label10RunAtLogin"
        Me.Label10RunAtLogin.Size = New System.Drawing.Size(261, 13)
        Me.Label10RunAtLogin.TabIndex = 15
        Me.Label10RunAtLogin.Text = "To have this program run automatically at Login:- click"
        Me.Label10RunAtLogin.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(328, 361)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel3.TabIndex = 12
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "here"
        '
        'LinkLabel4RunAtLogin
        '
        Me.LinkLabel4RunAtLogin.AutoSize = True
        Me.LinkLabel4RunAtLogin.Location = New System.Drawing.Point(303, 386)
        Me.LinkLabel4RunAtLogin.Name = "LinkLabel4RunAtLogin"
        Me.LinkLabel4RunAtLogin.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel4RunAtLogin.TabIndex = 16
        Me.LinkLabel4RunAtLogin.TabStop = True
        Me.LinkLabel4RunAtLogin.Text = "here"
        Me.LinkLabel4RunAtLogin.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(329, 386)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabel2.TabIndex = 14
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "here"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 386)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "To stop this program from automatically running at Login:- click"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 361)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(297, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "To contribute to the maintenance costs of this software:- click"
        '
        'TimerError
        '
        Me.TimerError.Interval = 5000
        '
        'LinkLabelHomePage
        '
        Me.LinkLabelHomePage.AutoSize = True
        Me.LinkLabelHomePage.Location = New System.Drawing.Point(171, 415)
        Me.LinkLabelHomePage.Name = "LinkLabelHomePage"
        Me.LinkLabelHomePage.Size = New System.Drawing.Size(46, 13)
        Me.LinkLabelHomePage.TabIndex = 17
        Me.LinkLabelHomePage.TabStop = True
        Me.LinkLabelHomePage.Text = "Website"
        '
        'LabelReceiptNumber
        '
        Me.LabelReceiptNumber.AutoSize = True
        Me.LabelReceiptNumber.Location = New System.Drawing.Point(42, 173)
        Me.LabelReceiptNumber.Name = "LabelReceiptNumber"
        Me.LabelReceiptNumber.Size = New System.Drawing.Size(68, 13)
        Me.LabelReceiptNumber.TabIndex = 8
        Me.LabelReceiptNumber.Text = "Product Key:"
        Me.LabelReceiptNumber.Visible = False
        '
        'TextBoxReceiptNumber
        '
        Me.TextBoxReceiptNumber.Location = New System.Drawing.Point(110, 170)
        Me.TextBoxReceiptNumber.Name = "TextBoxReceiptNumber"
        Me.TextBoxReceiptNumber.Size = New System.Drawing.Size(195, 20)
        Me.TextBoxReceiptNumber.TabIndex = 9
        Me.TextBoxReceiptNumber.Visible = False
        '
        'ButtonRecNum
        '
        Me.ButtonRecNum.AutoSize = True
        Me.ButtonRecNum.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonRecNum.Location = New System.Drawing.Point(305, 168)
        Me.ButtonRecNum.Name = "ButtonRecNum"
        Me.ButtonRecNum.Size = New System.Drawing.Size(42, 23)
        Me.ButtonRecNum.TabIndex = 10
        Me.ButtonRecNum.Text = "Enter"
        Me.ButtonRecNum.UseVisualStyleBackColor = True
        Me.ButtonRecNum.Visible = False
        '
        'TimerMinimized
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 449)
        Me.Controls.Add(Me.ButtonRecNum)
        Me.Controls.Add(Me.TextBoxReceiptNumber)
        Me.Controls.Add(Me.LabelReceiptNumber)
        Me.Controls.Add(Me.LinkLabelHomePage)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.GroupBoxVolume)
        Me.Controls.Add(Me.LinkLabel4RunAtLogin)
        Me.Controls.Add(Me.GroupBoxCountdownTimer)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10RunAtLogin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.GroupBoxCountdownTimer.ResumeLayout(False)
        Me.GroupBoxCountdownTimer.PerformLayout()
        Me.GroupBoxVolume.ResumeLayout(False)
        Me.GroupBoxVolume.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TimerWeekTime As System.Windows.Forms.Timer
    Friend WithEvents Label10Volume As System.Windows.Forms.Label
    Friend WithEvents TextBox2Volume As System.Windows.Forms.TextBox
    Friend WithEvents Label10Percent As System.Windows.Forms.Label
    Friend WithEvents ButtonVolume As System.Windows.Forms.Button
    Friend WithEvents ButtonMuteOn As System.Windows.Forms.Button
    Friend WithEvents ButtonMuteOff As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCountdownTimer As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxVolume As System.Windows.Forms.GroupBox
    Friend WithEvents Label10RunAtLogin As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4RunAtLogin As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TimerError As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelHomePage As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelReceiptNumber As System.Windows.Forms.Label
    Friend WithEvents TextBoxReceiptNumber As System.Windows.Forms.TextBox
    Friend WithEvents ButtonRecNum As System.Windows.Forms.Button
    Friend WithEvents TimerMinimized As System.Windows.Forms.Timer

End Class
