Partial Class KaraokeForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Player = New AxWMPLib.AxWindowsMediaPlayer()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupB = New System.Windows.Forms.GroupBox()
        Me.FirstRadioButton = New System.Windows.Forms.RadioButton()
        Me.SecondRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.DemoNoticeLabel = New System.Windows.Forms.Label()
        Me.ProgressLabel = New System.Windows.Forms.Label()
        Me.Progress1 = New System.Windows.Forms.ProgressBar()
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser()
        Me.AxWebBrowser2 = New AxSHDocVw.AxWebBrowser()
        Me.Timer1 = New System.Timers.Timer()
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.btnOpen)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(776, 55)
        Me.GroupBox1.Text = "GroupBox1"
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Text = "Backing track"
        Me.TextBox1.Location = New System.Drawing.Point(110, 19)
        Me.TextBox1.Size = New System.Drawing.Size(550, 20)
        Me.btnOpen.Location = New System.Drawing.Point(670, 17)
        Me.btnOpen.Text = "Open"
        Me.GroupBox2.Controls.Add(Me.Player)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 75)
        Me.GroupBox2.Size = New System.Drawing.Size(776, 270)
        Me.GroupBox2.Text = "GroupBox2"
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 365)
        Me.GroupBox3.Size = New System.Drawing.Size(340, 90)
        Me.GroupBox3.Text = "GroupBox3"
        Me.Button1.Location = New System.Drawing.Point(10, 30)
        Me.Button1.Text = "Record"
        Me.Button3.Location = New System.Drawing.Point(90, 30)
        Me.Button3.Text = "Stop"
        Me.Button2.Location = New System.Drawing.Point(170, 30)
        Me.Button2.Text = "Playback"
        Me.Button5.Location = New System.Drawing.Point(250, 30)
        Me.Button5.Size = New System.Drawing.Size(85, 23)
        Me.Button5.Text = "Submit work"
        Me.GroupB.Controls.Add(Me.FirstRadioButton)
        Me.GroupB.Controls.Add(Me.SecondRadioButton)
        Me.GroupB.Controls.Add(Me.Label2)
        Me.GroupB.Location = New System.Drawing.Point(360, 395)
        Me.GroupB.Size = New System.Drawing.Size(428, 60)
        Me.GroupB.Text = "GroupB"
        Me.FirstRadioButton.Location = New System.Drawing.Point(10, 22)
        Me.FirstRadioButton.Size = New System.Drawing.Size(125, 24)
        Me.FirstRadioButton.Text = "FirstRadioButton"
        Me.SecondRadioButton.Location = New System.Drawing.Point(140, 22)
        Me.SecondRadioButton.Size = New System.Drawing.Size(140, 24)
        Me.SecondRadioButton.Text = "SecondRadioButton"
        Me.Label2.Location = New System.Drawing.Point(300, 26)
        Me.Label2.Text = "Label2"
        Me.StatusLabel.Location = New System.Drawing.Point(12, 470)
        Me.StatusLabel.Size = New System.Drawing.Size(776, 20)
        Me.DemoNoticeLabel.Location = New System.Drawing.Point(12, 505)
        Me.DemoNoticeLabel.Size = New System.Drawing.Size(776, 20)
        Me.ProgressLabel.Location = New System.Drawing.Point(12, 525)
        Me.ProgressLabel.Size = New System.Drawing.Size(120, 20)
        Me.ProgressLabel.Text = "Recorded amount"
        Me.Progress1.Location = New System.Drawing.Point(140, 525)
        Me.Progress1.Size = New System.Drawing.Size(648, 20)
        Me.Timer1.SynchronizingObject = Me
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Text = "KaraokeForm"
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupB)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.DemoNoticeLabel)
        Me.Controls.Add(Me.ProgressLabel)
        Me.Controls.Add(Me.Progress1)
        Me.Controls.Add(Me.AxWebBrowser1)
        Me.Controls.Add(Me.AxWebBrowser2)

    End Sub

    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DemoNoticeLabel As System.Windows.Forms.Label
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Progress1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents FirstRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SecondRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupB As System.Windows.Forms.GroupBox
    Friend WithEvents Player As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents AxWebBrowser2 As AxSHDocVw.AxWebBrowser
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
