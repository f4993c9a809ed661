' Drives the real KaraokeForm, shown as Sub Main shows it, with the stand-ins in stubs/.
Public Class KaraokeFormTests
    Implements IDisposable

    ''' <summary>
    ''' Tests expect the form's encoder to write each take to this path and Playback to play it from
    ''' here.
    ''' </summary>
    Private Const Output = "c:\temp\OutputFile.wma"
    Private ReadOnly Form As New Karoake_machine.KaraokeForm

    Public Sub New()
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The UI timer is switched off first so no tick reads the encoder while the form is torn
        ' down. The encoder is stopped only when a take is running, since its Stop disposes a
        ' ticker that exists only after Start.
        Form.Timer1.Enabled = False
        If Form.blnPlaying Then Form.Encoder.Stop()
        Form.Dispose()
    End Sub

    ' Handle answers each dialog that the job opens.
    Private Sub Answer(Handle As Action(Of Form), Job As Action)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside the modal loop
        ' of any dialog the job opens. Each tick hands the last open form, the dialog, to Handle.
        Dim Ticker As New Timer With {.Interval = 200}
        AddHandler Ticker.Tick, Sub() Handle(Application.OpenForms.Cast(Of Form)().Last())
        Ticker.Start()
        Job()
        Ticker.Dispose()
    End Sub

    ' Lets the timer tick until Done, for five seconds at most.
    Private Sub Pump(Done As Func(Of Boolean))
        Dim Clock = Stopwatch.StartNew()
        ' DoEvents lets the form's timer ticks run here. The five-second cap makes a failing
        ' condition end the test instead of hanging it.
        While Not Done() AndAlso Clock.ElapsedMilliseconds < 5000
            Application.DoEvents()
        End While
    End Sub

    Private Sub Record(Track As String)
        Form.TextBox1.Text = Track
        Form.Button1.PerformClick()
    End Sub

    <Fact> Public Sub LoadShowsTheDemoNoticeAnEmptyBarAndTheLayoutChain()
        Assert.True(Form.DemoNoticeLabel.Visible)
        Assert.StartsWith("Demo version", Form.DemoNoticeLabel.Text)
        Assert.Equal(0, Form.Progress1.Value)
        Assert.Equal(5000, Form.Progress1.Maximum)
        ' At the loaded size these are the offsets Resize also keeps: GroupBox2 is 350 shorter
        ' than the form, and GroupBox3 sits 20 below it.
        Assert.Equal(Form.Height - 350, Form.GroupBox2.Height)
        Assert.Equal(Form.GroupBox2.Bottom + 20, Form.GroupBox3.Top)
        Assert.Equal(Form.DemoNoticeLabel.Top + 20, Form.Progress1.Top)
    End Sub

    <Fact> Public Sub OpenFillsTheBackingTrackWithTheChosenFile()
        Dim Track = IO.Path.GetTempFileName()
        Answer(Sub(Dialog)
                   ' The dialog's file name box is the combo box still empty when it opens.
                   Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.Text = "").Text = Track
                   Dialog.Controls.OfType(Of Button)().First(Function(Button) Button.Text = "Open").PerformClick()
               End Sub, AddressOf Form.btnOpen.PerformClick)
        Assert.Equal(Track, Form.TextBox1.Text)
    End Sub

    <Fact> Public Sub SubmitWorkShowsTwoNoticesThenLeavesOnlyRecord()
        Dim Notices = 0
        Answer(Sub(Notice)
                   Notices += 1
                   Notice.Close()
               End Sub, AddressOf Form.Button5.PerformClick)
        Assert.Equal(2, Notices)
        Assert.True(Form.Button1.Enabled)
        Assert.False(Form.Button2.Enabled Or Form.Button3.Enabled Or Form.Button5.Enabled)
    End Sub

    <Fact> Public Sub ResizeMovesTheLayoutButNotAt500HighOrLess()
        Form.Width = 900
        Form.Height = 700
        ' At 900 by 700 the browser is 10 narrower than the form, GroupBox2 is 50 narrower, and
        ' its height is 700 less 350.
        Assert.Equal(890, Form.AxWebBrowser1.Width)
        Assert.Equal(850, Form.GroupBox2.Width)
        Assert.Equal(350, Form.GroupBox2.Height)
        Assert.Equal(Form.GroupBox2.Bottom + 20, Form.GroupBox3.Top)
        Form.Height = 500
        Assert.Equal(490, Form.AxWebBrowser1.Height)
        Assert.Equal(350, Form.GroupBox2.Height)
    End Sub

    <Fact> Public Sub RecordPlaysTheBackingTrackAndRunsTheEncoder()
        Dim Track = IO.Path.GetTempFileName()
        ' The old output is deleted so that Exists below can only be true for this take.
        IO.File.Delete(Output)
        Record(Track)
        Assert.Equal("Playing " & Track, Form.Player.Text)
        Assert.True(Form.blnPlaying And Form.Timer1.Enabled And IO.File.Exists(Output))
        Assert.True(Form.Button3.Enabled)
        Assert.False(Form.Button1.Enabled Or Form.Button2.Enabled Or Form.Button5.Enabled)
    End Sub

    <Fact> Public Sub TickMovesTheBarToTheStoredOffsetPlusTheScaledTake()
        Form.intStored = 100
        Record("")
        Threading.Thread.Sleep(300)
        ' Stopping the encoder freezes the byte count, so the bar's final value can be checked
        ' against one fixed take.
        Form.Encoder.Stop()
        Pump(Function() Form.Progress1.Value > 100)
        Dim Take = Form.Encoder.Statistics.StreamOutputStats(WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO, 0, 0)
        ' ByteCount is bytes over 10,000. For 2400 bytes that is 0.24, scaled to 2.4576, which
        ' rounds to 2, so the bar shows 102.
        Assert.Equal(100 + CInt(Take.ByteCount * 10.24), Form.Progress1.Value)
    End Sub

    <Fact> Public Sub StopEndsTheTakeInItsFileAndClearsThePlayer()
        Record("backing.mp3")
        Threading.Thread.Sleep(300)
        Form.Button3.PerformClick()
        Assert.False(Form.Timer1.Enabled Or Form.blnPlaying)
        Assert.Equal("", Form.Player.URL)
        ' At 64 Kbps, 300 ms of silence is 0.3 × 64000 / 8 = 2400 bytes.
        Assert.True(New IO.FileInfo(Output).Length >= 2400) ' 300 ms at 64 Kbps
    End Sub

    <Fact> Public Sub StopWithNothingRecordingLeavesTheEncoderAlone()
        Form.Button3.PerformClick()
        Assert.Null(Form.Encoder)
        Assert.Equal("Stopped", Form.Player.Text)
    End Sub

    <Fact> Public Sub PlaybackPlaysTheRecordedFileWithRecordOff()
        Record("")
        Form.Button3.PerformClick()
        Form.Button2.PerformClick()
        Assert.Equal("Playing " & Output, Form.Player.Text)
        Assert.False(Form.Button1.Enabled)
    End Sub

    <Fact> Public Sub TakeThatReachesTheDemoLimitStopsByItself()
        ' With Maximum 5000, a take of 100 ms writes 800 bytes, which scales to 0.82 and rounds to
        ' 1. That reaches the limit, and the take must end without any click.
        Form.intStored = 4999
        Record("")
        Pump(Function() Not Form.blnPlaying)
        Assert.False(Form.Timer1.Enabled Or Form.blnPlaying)
        Assert.True(Form.Button1.Enabled)
    End Sub
End Class
