<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    ''' <summary>Pumps the message loop, so Timer1 ticks on this thread.</summary>
    Friend Shared Sub Pump(ByVal ms As Integer)
        ' The stop time is taken from the wall clock, so the loop always runs at least once and
        ' then keeps pumping in 5 ms steps until ms milliseconds have passed.
        Dim stopAt As Date = Date.Now.AddMilliseconds(ms)
        Do
            Threading.Thread.Sleep(5)
            ' DoEvents delivers the queued messages, timer ticks among them, on this test thread;
            ' without it nothing on the form would change while the test waits.
            Application.DoEvents()
        Loop While Date.Now < stopAt
    End Sub

    ''' <summary>Clicks in turn with the ticks already queued, as a click from the user comes.</summary>
    Friend Shared Sub Click(ByVal btn As Button)
        ' BeginInvoke posts the click to the message queue behind any ticks already waiting, where
        ' PerformClick would run it at once; the 20 ms pump then delivers it.
        btn.BeginInvoke(New MethodInvoker(AddressOf btn.PerformClick))
        Pump(20)
    End Sub

    ''' <summary>Form1 as Main starts it, with no saved settings.</summary>
    Friend Shared Function Started() As Form1
        If GetAllSettings("Chrono.Net", "App") IsNot Nothing Then DeleteSetting("Chrono.Net")
        Dim frm As New Form1()
        frm.Show()
        ' The 100 ms pump lets Load and the first messages run before a test reads the form.
        Pump(100)
        Return frm
    End Function

    ''' <summary>
    ''' Joins the four fields in the same order and with the same colons that Form2 writes after a
    ''' rank number, so a rank line can be compared with it.
    ''' </summary>
    Friend Shared Function Display(ByVal frm As Form1) As String
        Return frm.txtHours.Text & ":" & frm.txtMinutes.Text & ":" & frm.txtSeconds.Text & ":" & frm.txtMilliSeconds.Text
    End Function

    Friend Shared Function Shown(ByVal frm As Form1) As TimeSpan
        ' The escaped colons match the separators of Display, so for example 00:01:00:250 reads as
        ' 60.25 seconds.
        Return TimeSpan.ParseExact(Display(frm), "hh\:mm\:ss\:fff", Nothing)
    End Function

    <Fact>
    Public Sub StartsTitledAndCentred()
        Dim frm As Form1 = Started()
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Assert.Equal("Chrono.Net 3.03", frm.Text)
        ' The expected position is half the working area less half the form, rounded by CInt; for
        ' a 1024 wide area and a 300 wide form that is 512 - 150 = 362.
        Assert.Equal(CInt(area.Width / 2 - frm.Width / 2), frm.Left)
        Assert.Equal(CInt(area.Height / 2 - frm.Height / 2), frm.Top)
    End Sub

    <Fact>
    Public Sub StopwatchCountsUpFromEnteredTime()
        Dim frm As Form1 = Started()
        frm.txtMinutes.Text = "01"
        Click(frm.btnStart)
        Pump(300)
        ' Entering 01 minutes makes the count start at 60 s, so after about 300 ms the shown time
        ' must lie between 60.1 and 61 s.
        Assert.InRange(Shown(frm), TimeSpan.FromSeconds(60.1), TimeSpan.FromSeconds(61))
        Assert.True(frm.PictureBox1.Visible)
        Assert.Equal("Pause", frm.btnStart.Text)
        Assert.False(frm.MenuItem4.Enabled)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub PauseFreezesAndContinueSkipsPausedTime(ByVal countDown As Boolean)
        Dim frm As Form1 = Started()
        ' In the count-down case MenuItem4 is clicked before the time is entered, as the
        ' count-down test does.
        If countDown Then frm.MenuItem4.PerformClick()
        frm.txtSeconds.Text = "10"
        Click(frm.btnStart)
        Pump(300)
        Click(frm.btnStart)
        Assert.Equal("Continue", frm.btnStart.Text)
        Dim paused As TimeSpan = Shown(frm)
        Pump(600)
        Assert.Equal(paused, Shown(frm))
        Click(frm.btnStart)
        Assert.Equal("Pause", frm.btnStart.Text)
        Pump(200)
        ' Counted from the pause on, up or down, without the 600 ms paused.
        Dim counted As TimeSpan = Shown(frm) - paused
        ' Counting down makes the difference negative, so it is negated; 200 ms of pumping must
        ' give 150 to 550 ms, and keeping the 600 paused ms would give about 800 ms, above the
        ' bound.
        If countDown Then counted = counted.Negate()
        Assert.InRange(counted, TimeSpan.FromMilliseconds(150), TimeSpan.FromMilliseconds(550))
    End Sub

    <Fact>
    Public Sub CountDownReachesZeroThenCountsOverrun()
        Dim frm As Form1 = Started()
        frm.MenuItem4.PerformClick()
        Assert.True(frm.MenuItem4.Checked)
        frm.txtMilliSeconds.Text = "800"
        Click(frm.btnStart)
        Pump(200)
        ' From 800 ms down, 200 ms of pumping leaves about 600 ms, and the range allows for late
        ' ticks.
        Assert.InRange(Shown(frm), TimeSpan.FromMilliseconds(300), TimeSpan.FromMilliseconds(700))
        ' Another 800 ms carries the count past zero, after which the label, the red digits and a
        ' growing shown time are expected.
        Pump(800)
        Assert.Equal("Exceed", frm.Label4.Text)
        Assert.Equal(Color.Red, frm.txtSeconds.ForeColor)
        Dim overrun As TimeSpan = Shown(frm)
        Pump(300)
        Assert.True(Shown(frm) > overrun)
    End Sub

    <Fact>
    Public Sub StopResetsDisplay()
        Dim frm As Form1 = Started()
        frm.MenuItem4.PerformClick()
        frm.txtMilliSeconds.Text = "100"
        Click(frm.btnStart)
        Pump(400)
        ' Stop is clicked directly and checked with no pump, so the reset must be done by the time
        ' the click returns.
        frm.btnStop.PerformClick()
        Assert.Equal("00:00:00:000", Display(frm))
        Assert.Equal(Color.Black, frm.txtMilliSeconds.ForeColor)
        Assert.Equal("", frm.Label4.Text)
        Assert.Equal("Start", frm.btnStart.Text)
        Assert.False(frm.PictureBox1.Visible)
        Assert.True(frm.MenuItem4.Enabled)
    End Sub

    <Fact>
    Public Sub FieldsPadAndNormalise()
        Dim frm As Form1 = Started()
        ' Setting Text is expected to reformat the field at once: 7 becomes 07, and 123 keeps its
        ' last two digits, 23.
        frm.txtHours.Text = "7"
        Assert.Equal("07", frm.txtHours.Text)
        frm.txtMinutes.Text = "123"
        Assert.Equal("23", frm.txtMinutes.Text)
        ' Milliseconds are set while that field has focus, and 005 is expected only after focus
        ' moves on and the messages are pumped.
        frm.txtMilliSeconds.Focus()
        frm.txtMilliSeconds.Text = "5"
        frm.txtSeconds.Focus()
        Pump(100)
        Assert.Equal("005", frm.txtMilliSeconds.Text)
    End Sub

    <Fact>
    Public Sub OnTopAndTransparentToggle()
        Dim frm As Form1 = Started()
        frm.mnuOnTop.PerformClick()
        frm.mnuTransparent.PerformClick()
        ' And and Or on Booleans evaluate both sides, so one assertion checks all three flags
        ' together.
        Assert.True(frm.TopMost And frm.mnuOnTop.Checked And frm.mnuTransparent.Checked)
        Assert.Equal(0.5, frm.Opacity)
        frm.mnuOnTop.PerformClick()
        frm.mnuTransparent.PerformClick()
        Assert.False(frm.TopMost Or frm.mnuOnTop.Checked Or frm.mnuTransparent.Checked)
        Assert.Equal(1.0, frm.Opacity)
    End Sub

    <Fact>
    Public Sub SettingsRememberedBetweenRuns()
        ' Clearing first means the values read below can only come from the child run.
        If GetAllSettings("Chrono.Net", "App") IsNot Nothing Then DeleteSetting("Chrono.Net")
        ' The first run is a process of its own (Child.Main), since Form1_Closed ends the process.
        Using run As Process = Process.Start("mono", """" & New Uri(GetType(Child).Assembly.CodeBase).LocalPath & """")
            ' The child is this test assembly run as a program, whose entry point is Child.Main;
            ' it has up to 60 s to exit.
            Assert.True(run.WaitForExit(60000))
        End Using
        ' Form1 is made directly, since Started would delete the settings the child just saved.
        Dim frm As New Form1()
        frm.Show()
        Pump(100)
        Assert.Equal(New Point(100, 120), frm.Location)
        Assert.True(frm.TopMost And frm.mnuOnTop.Checked And frm.mnuTransparent.Checked)
        Assert.Equal(0.5, frm.Opacity)
    End Sub

    <Fact>
    Public Sub MinimisedShowsTimeOnTitleBar()
        Dim frm As Form1 = Started()
        Dim titles As New List(Of String)
        ' Every title is recorded, as the time shows on the title bar only while minimised and is
        ' replaced on restore.
        AddHandler frm.TextChanged, Sub() titles.Add(frm.Text)
        Click(frm.btnStart)
        frm.WindowState = FormWindowState.Minimized
        Pump(300)
        ' Started from zero, the stopwatch must show under one second in the display format within
        ' 300 ms.
        Assert.Contains(titles, Function(title) Text.RegularExpressions.Regex.IsMatch(title, "^00:00:00:\d\d\d$"))
        frm.WindowState = FormWindowState.Normal
        Pump(100)
        Assert.Equal("Chrono.Net 3.03", frm.Text)
    End Sub
End Class

Module Child
    ''' <summary>A first run for SettingsRememberedBetweenRuns: moves, sets On Top and
    ''' Transparent, and closes, which saves the settings and ends the process.</summary>
    Sub Main()
        Dim frm As New Form1()
        frm.Show()
        ' The form is loaded before it is moved, so the location saved on close is the one set
        ' here.
        Form1Tests.Pump(100)
        frm.Location = New Point(100, 120)
        frm.mnuOnTop.PerformClick()
        frm.mnuTransparent.PerformClick()
        ' Closing saves the settings and ends the process, which is what lets WaitForExit in the
        ' test return.
        frm.Close()
    End Sub
End Module
