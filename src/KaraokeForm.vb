' Records a singer over a backing track and plays the take back. The Windows Media Encoder
' captures the default audio device into a fixed .wma file while a media player control plays the
' chosen track. Record builds a new encoder and starts a timer; each tick turns the encoder's
' audio byte count into a progress value and forces a stop once that value would pass the bar's
' maximum. Stop ends both the player and the encoder, after which playback loads the recorded
' file. The shared flag blnPlaying tells Stop whether an encoder is running, and the layout is
' recomputed from the form size on load and on resize.
Imports WMEncoderLib

Partial Public Class KaraokeForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' True from Encoder.Start until Stop runs; Stop calls Encoder.Stop only while it is set, so
    ''' pressing Stop without a running take touches no encoder.
    ''' </summary>
    Public blnPlaying As Boolean
    ''' <summary>
    ''' Replaced by a new instance on every record press, and read by the timer handler for its
    ''' statistics.
    ''' </summary>
    Public Encoder As WMEncoder
    Public blnFirsttime As Boolean
    Public blnValidated As Boolean
    ''' <summary>
    ''' Offset added to each take's scaled byte count before it is shown on the bar; load sets it to
    ''' 0.
    ''' </summary>
    Public intStored As Integer
    Public strUser As String
    ''' <summary>
    ''' Windows Forms dialogs and ActiveX controls such as the player need a single-threaded
    ''' apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New KaraokeForm)
    End Sub
    ''' <summary>
    ''' Disables record, playback and submit so that only Stop can end the take, and starts the
    ''' track just before the encoder so both run together.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StatusLabel.Text = "Recording. Pressing the stop button will end it."
        StatusLabel.Refresh()
        Button1.Enabled = False ' button record off
        Button2.Enabled = False ' playback off
        Button3.Enabled = True ' stop on
        Button5.Enabled = False ' submit work off
        ' Starts the backing track, then records from the default audio device into the file
        ' that playback plays.
        Player.URL = TextBox1.Text
        Player.controls.play()
        Encoder = New WMEncoder
        Dim SrcGrp As IWMEncSourceGroup = Encoder.SourceGroupCollection.Add("SG_1")
        Dim SrcAud As IWMEncSource = SrcGrp.AddSource(WMENC_SOURCE_TYPE.WMENC_AUDIO)
        SrcAud.SetInput("Default_Audio_Device", "Device", "")
        Dim i As Integer
        ' If more than one profile has this exact name the last one wins; if none matches, the
        ' loop assigns no profile.
        For i = 0 To Encoder.ProfileCollection.Count - 1
            If Encoder.ProfileCollection.Item(i).Name = "Windows Media Audio 8 for Dial-up Modem (CD quality, 64 Kbps)" Then
                SrcGrp.Profile = Encoder.ProfileCollection.Item(i)
            End If
        Next
        ' Playback reads this same path, so each take overwrites the previous one.
        Encoder.File.LocalFileName = "c:\temp\OutputFile.wma"
        Encoder.Start()
        blnPlaying = True
        ' Enabled only after Encoder.Start, since each tick reads the encoder's statistics.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Plays the last take from the fixed output path, keeps record disabled and enables submit.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StatusLabel.Text = "Pressing the record button will start the backing track."
        StatusLabel.Refresh()
        Button1.Enabled = False ' button record off
        Button5.Enabled = True ' submit work on
        Player.URL = "c:\temp\OutputFile.wma"
        Player.controls.play()
    End Sub

    ''' <summary>
    ''' Reached both from the button and from the timer once the limit is hit; it re-enables record,
    ''' playback and submit.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button1.Enabled = True
        Button2.Enabled = True
        Button5.Enabled = True
        Timer1.Enabled = False
        StatusLabel.Text = "Pressing the playback button will reply what you've just recorded"
        StatusLabel.Refresh()
        Player.controls.stop()
        ' Clearing Player.URL after the encoder stops leaves the player with no source, so
        ' playback must set the URL again.
        If blnPlaying = True Then
            Encoder.Stop()
            blnPlaying = False
            Player.URL = ""
            Player.Refresh()
        End If

    End Sub

    Private Sub KaraokeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFirsttime = True
        ProgressLabel.Visible = False
        DemoNoticeLabel.Visible = False
        Progress1.Visible = False
        GroupB.Visible = False
        ' Example: a 700 by 600 form gives group boxes 650 wide and GroupBox2 250 high, with
        ' GroupBox3 starting 270 below GroupBox2's top.
        GroupBox1.Width = Me.Width - 50
        GroupBox2.Width = Me.Width - 50
        GroupBox2.Height = Me.Height - 350
        GroupBox3.Top = GroupBox2.Top + GroupBox2.Height + 20
        Player.Height = GroupBox2.Height
        Player.Width = GroupBox2.Width
        GroupB.Top = GroupBox3.Top + 30
        StatusLabel.Top = GroupBox3.Top + GroupBox3.Height + 15
        DemoNoticeLabel.Top = StatusLabel.Top + StatusLabel.Height + 15
        ProgressLabel.Top = DemoNoticeLabel.Top + 20
        Progress1.Top = ProgressLabel.Top

        Dim strWork, strvar As String

        strWork = "5000"
        strvar = "0"
        strUser = "Demo"

        Progress1.Minimum = 0
        ' The bar runs from 0 to 5000, and that maximum is the limit the timer checks each take
        ' against.
        Progress1.Maximum = CInt(strWork)
        intStored = CInt(strvar)
        Progress1.Value = CInt(strvar)
        Progress1.Refresh()

        DemoNoticeLabel.Text = "Demo version of this software allows you to record 5MB only "

        DemoNoticeLabel.Refresh()
        ProgressLabel.Visible = True
        Progress1.Visible = True
        DemoNoticeLabel.Visible = True
        GroupB.Visible = True


    End Sub

    ''' <summary>
    ''' Repeats the load layout on every resize and also sizes the browser control to the form less
    ''' 10.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        AxWebBrowser1.Width = Me.Width - 10
        AxWebBrowser1.Height = Me.Height - 10

        ' These guards keep the subtractions positive: below the thresholds, the group box sizes
        ' stay as they were.
        If Me.Width > 50 Then
            GroupBox1.Width = Me.Width - 50
            GroupBox2.Width = Me.Width - 50

        End If
        If Me.Height > 500 Then
            GroupBox2.Height = Me.Height - 350
            GroupBox3.Top = GroupBox2.Top + GroupBox2.Height + 20
        End If
        Player.Height = GroupBox2.Height
        Player.Width = GroupBox2.Width
        GroupB.Top = GroupBox3.Top + 30
        StatusLabel.Top = GroupBox3.Top + GroupBox3.Height + 15
        DemoNoticeLabel.Top = StatusLabel.Top + StatusLabel.Height + 15
        ProgressLabel.Top = DemoNoticeLabel.Top + 20
        Progress1.Top = ProgressLabel.Top

    End Sub

    ''' <summary>
    ''' Shows the demo notice and resets the buttons so that only record is enabled, ready for a new
    ''' take.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("This Demo version of the tool does not support sending work to the Internet.")
        MsgBox("To submit work to ixnerix " & vbNewLine & " please register at www.ixnerix.com  " & vbNewLine & "and download the latest version of this tool from there")
        Button1.Enabled = True
        Button2.Enabled = False
        Button3.Enabled = False
        Button5.Enabled = False
    End Sub

    ''' <summary>
    ''' Each tick reads only the audio output statistics of the running encoder and moves the
    ''' bar.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Dim STS As IWMEncStatistics
        Dim OutStats As IWMEncOutputStats
        Dim ByteCount As Decimal

        STS = Encoder.Statistics
        OutStats = STS.StreamOutputStats(WMENC_SOURCE_TYPE.WMENC_AUDIO, 0, 0)

        ' Example: with intStored at 0, a count of 400 bytes gives 4096 and the bar moves to 4096;
        ' a count of 500 gives 5120, which is over 5000, so the take is stopped.
        ByteCount = OutStats.ByteCount * 10.24
        ' Progress1.Value must stay within 0 to 5000, because a ProgressBar throws
        ' ArgumentOutOfRangeException for a value outside Minimum to Maximum. CInt rounds half
        ' to even.
        ' A take that would pass the demo's 5MB stops as Stop stops it.
        If intStored + CInt(ByteCount) > Progress1.Maximum Then
            ' The stop handler uses neither argument, so passing the timer's event arguments is
            ' harmless.
            Button3_Click(sender, e)
            Exit Sub
        End If
        Progress1.Value = intStored + CInt(ByteCount)
        Progress1.Refresh()

    End Sub


    ''' <summary>
    ''' The chosen path goes into TextBox1, which record hands to the player as the backing track;
    ''' cancelling the dialog leaves the text unchanged.
    ''' </summary>
    Private Sub btnOpen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "Windows Media Audio (*.wma)|*.wma|Video (*.avi)|*.avi|MP3 (*.mp3)|*.mp3|Microsoft Movie(*.wmv)|*.wmv|All files (*.*)|*.*"
        dlg.RestoreDirectory = True
        If dlg.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = dlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' These wrappers carry the Handles clauses, so the handlers they call can also be invoked
    ''' directly.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Button1_Click(sender, e)
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2_Click(sender, e)
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Button5_Click(sender, e)
    End Sub
End Class
