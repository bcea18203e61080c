''' <summary>
''' A stopwatch and countdown timer form driven by a Timers.Timer. The start button cycles through
''' Start, Pause and Continue, using its own caption as the state; each state sets StartTime so that
''' the tick handler can turn the gap between now and StartTime into tsCount and show it. When
''' MenuItem4 is checked the count runs down, and otherwise it runs up. Window position,
''' transparency and always-on-top are read from application settings on load and written back on
''' close.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Reference instant for every tick: elapsed time is now minus StartTime when counting up, and
    ''' remaining time is StartTime minus now when counting down.
    ''' </summary>
    Public StartTime As Date 'When to start count
    Public dblOpacity As Double

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnStart.Click


        If btnStart.Text = "Start" Then
            ' The direction is locked while a count runs and is unlocked only by the stop button.
            MenuItem4.Enabled = False

            If Not MenuItem4.Checked Then
                'Get current time
                StartTime = Date.Now

                'Subtract count time from current time
                StartTime = New Date(StartTime.Ticks - TimeSerial(CInt(txtHours.Text), _
                         CInt(txtMinutes.Text), CInt(txtSeconds.Text)).Ticks)

            Else
                StartTime = Date.Now
                ' Counting down places StartTime in the future: entering 00:01:30 and 500 ms sets
                ' it 90.5 s ahead, so ten seconds later the tick shows 00:01:20:500.
                StartTime = StartTime.AddTicks(TimeSerial(CInt(txtHours.Text), CInt(txtMinutes.Text), _
                        CInt(txtSeconds.Text)).Ticks)
                StartTime = StartTime.AddMilliseconds(CInt(txtMilliSeconds.Text))
            End If

            Timer1.Enabled = True
            Timer1.Start()
            PictureBox1.Visible = True
            btnStart.Text = "Pause"

        ElseIf btnStart.Text = "Pause" Then
            ' While paused, tsCount keeps the span from the last tick.
            Timer1.Stop()
            btnStart.Text = "Continue"
            PictureBox1.Visible = False

        ElseIf btnStart.Text = "Continue" Then

            ' StartTime is rebuilt from tsCount so the paused interval is not counted. Elapsed time
            ' is subtracted from now, and remaining time is added to it.
            If Not MenuItem4.Checked Then

                StartTime = New Date(Date.Now.Ticks - tsCount.Ticks)

            Else
                StartTime = New Date(Date.Now.Ticks + tsCount.Ticks)
            End If

            Timer1.Start()
            PictureBox1.Visible = True
            btnStart.Text = "Pause"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every timer interval and recomputes tsCount from the clock instead of adding up
    ''' intervals, so ticks that are late or missed leave no error behind.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        If Not MenuItem4.Checked Then

            t = Date.Now
            tsCount = TimeSpan.FromTicks(t.Ticks - StartTime.Ticks)

        Else
            t = Date.Now

            tsCount = TimeSpan.FromTicks(StartTime.Ticks - t.Ticks)

            ' When the countdown is within 10 ms of zero, the fields turn red, StartTime is reset
            ' to now and the mode switches to counting up, so later ticks show how far the time
            ' has been exceeded.
            If tsCount.Hours = 0 And tsCount.Minutes = 0 And tsCount.Seconds = 0 And tsCount.Milliseconds < 10 Then
                Me.txtHours.ForeColor = Color.Red
                Me.txtMinutes.ForeColor = Color.Red
                Me.txtSeconds.ForeColor = Color.Red
                Me.txtMilliSeconds.ForeColor = Color.Red
                Me.Label4.Text = "Exceed"
                StartTime = Date.Now
                MenuItem4.Checked = False
            End If

        End If

        ' Right() keeps the last digits after zero-padding: 7 hours gives "07", 12 gives "012" and
        ' then "12", and 45 ms gives "0045" and then "045".
        Dim h As String = Microsoft.VisualBasic.Right("0" + tsCount.Hours.ToString(), 2)
        Dim m As String = Microsoft.VisualBasic.Right("0" + tsCount.Minutes.ToString(), 2)
        Dim s As String = Microsoft.VisualBasic.Right("0" + tsCount.Seconds.ToString(), 2)
        Dim ms As String = Microsoft.VisualBasic.Right("00" + tsCount.Milliseconds.ToString(), 3)
        ' A minimized window shows the count in its title bar, which Form1_Resize switches on.
        If DisplayOnTitleBar = False Then
            Me.txtHours.Text = h
            Me.txtMinutes.Text = m
            Me.txtSeconds.Text = s
            Me.txtMilliSeconds.Text = ms
        Else
            Me.Text = String.Concat(h, ":", m, ":", s, ":", ms)

        End If


    End Sub

    ''' <summary>
    ''' Restores the idle state: zeroed fields, black text, empty label and a direction menu that
    ''' can be changed again, so the next Start reads fresh entries.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnStop.Click
        Timer1.Stop()
        Timer1.Enabled = False
        Me.btnStart.Text = "Start"
        Me.txtHours.Text = "00"
        Me.txtMinutes.Text = "00"
        Me.txtSeconds.Text = "00"
        Me.txtMilliSeconds.Text = "000"
        Me.txtHours.ForeColor = Color.Black
        Me.txtMinutes.ForeColor = Color.Black
        Me.txtSeconds.ForeColor = Color.Black
        Me.txtMilliSeconds.ForeColor = Color.Black
        Me.Label4.Text = ""
        Me.MenuItem4.Enabled = True
        PictureBox1.Visible = False
    End Sub


    Private bTransparent As Boolean
    Private bOnTop As Boolean


    ''' <summary>
    ''' bOnTop is set to the opposite of the current check mark, and DisplayOnTop then applies it
    ''' and moves the check mark to match.
    ''' </summary>
    Private Sub mnuOnTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOnTop.Click

        If mnuOnTop.Checked = True Then
            bOnTop = False
        Else
            bOnTop = True
        End If

        Call DisplayOnTop()

    End Sub

    ''' <summary>
    ''' Toggles transparency in the same way, with DisplayTransparent applying it and updating the
    ''' check mark.
    ''' </summary>
    Private Sub mnuTransparent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransparent.Click

        If mnuTransparent.Checked = True Then
            bTransparent = False
        Else
            bTransparent = True
        End If

        Call DisplayTransparent()

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dblOpacity = 1.0
        Me.Text = "Chrono.Net " & sVersion

        Dim sSavedLeft, sSavedTop As String
        ' Position, transparency and on-top are saved together on close, so an empty Left is taken
        ' to mean nothing was ever saved.
        sSavedLeft = GetSetting("Chrono.Net", "App", "Left", "")
        sSavedTop = GetSetting("Chrono.Net", "App", "Top", "")
        If sSavedLeft = "" Then

            ' Centers the form in the primary working area: a width of 1920 and a form width of
            ' 300 give a Left of 810.
            Me.Left = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2)
            Me.Top = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2)
        Else
            Me.Left = CInt(sSavedLeft)
            Me.Top = CInt(sSavedTop)
            If mnuOnTop.Checked = True Then
                Me.TopMost = True
            Else
                Me.TopMost = False
            End If

            ' The value was written with CStr of a Boolean, so CBool reads "True" or "False" back.
            Me.bTransparent = CBool(GetSetting("Chrono.Net", "App", "Transparent", ""))
            Call DisplayTransparent()

            Me.bOnTop = CBool(GetSetting("Chrono.Net", "App", "OnTop", ""))
            Call DisplayOnTop()

        End If
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' A minimized window stands off-screen, so its place in the normal state is saved.
        Dim rcWindow As Rectangle = Me.Bounds
        ' RestoreBounds gives the normal-state rectangle.
        If WindowState = FormWindowState.Minimized Then rcWindow = Me.RestoreBounds
        Call SaveSetting("Chrono.Net", "App", "Top", rcWindow.Top.ToString())
        Call SaveSetting("Chrono.Net", "App", "Left", rcWindow.Left.ToString())
        Call SaveSetting("Chrono.Net", "App", "Transparent", CStr(Me.mnuTransparent.Checked))
        Call SaveSetting("Chrono.Net", "App", "OnTop", CStr(Me.mnuOnTop.Checked))

        tsCount = Nothing
        t = Nothing
        StartTime = Nothing
        Timer1 = Nothing
        Menu1 = Nothing

        End

    End Sub
    Private DisplayOnTitleBar As Boolean


    ''' <summary>
    ''' The flag is read by the tick handler, and restoring the window puts the normal title back
    ''' over the last count shown.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowState = FormWindowState.Minimized Then

            DisplayOnTitleBar = True

        Else
            DisplayOnTitleBar = False

            Me.Text = "Chrono.Net " & sVersion

        End If
    End Sub

    ''' <summary>
    ''' Shows the about form modally, owned by this form.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim frmAbout As New Form3
        frmAbout.ShowDialog(Me)
    End Sub
    Public t, t2 As Date
    Dim tsCount As TimeSpan
    Public Sub DisplayTransparent()
        ' On systems with a major version below 5 the menu is disabled and Opacity is left
        ' unchanged.
        If Environment.OSVersion.Version.Major < 5 Then ' Not Win2K or higher
            mnuTransparent.Enabled = False
        Else
            mnuTransparent.Enabled = True

            If bTransparent = False Then
                dblOpacity = 1.0
                Me.Opacity = dblOpacity
                mnuTransparent.Checked = False
            Else
                If bTransparent = True Then
                    ' A half-opaque window; dblOpacity keeps the value in step with Opacity.
                    dblOpacity = 0.5
                    Me.Opacity = dblOpacity
                    mnuTransparent.Checked = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies bOnTop to TopMost and keeps the menu check mark in step with it.
    ''' </summary>
    Public Sub DisplayOnTop()

        If bOnTop = False Then
            Me.TopMost = False
            mnuOnTop.Checked = False
        Else
            If bOnTop = True Then
                Me.TopMost = True
                mnuOnTop.Checked = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Entry point: turns on visual styles and then runs the message loop on this form.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New Form1())
    End Sub

    ''' <summary>
    ''' Each time field has three handlers: TextChanged keeps a fixed width through CheckControl,
    ''' Click selects everything so typing replaces it, and LostFocus normalizes the text through
    ''' CInt.
    ''' </summary>
    Private Sub txtMilliSeconds_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMilliSeconds.TextChanged
        Call CheckControl(txtMilliSeconds, 3)

    End Sub

    Private Sub txtMilliSeconds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMilliSeconds.Click
        txtMilliSeconds.SelectAll()
    End Sub

    Private Sub txtMilliSeconds_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
     txtMilliSeconds.LostFocus
        ' CInt removes any extra leading zeros before repadding, so "7" becomes "007".
        Me.txtMilliSeconds.Text = Microsoft.VisualBasic.Right("0" + CInt(txtMilliSeconds.Text).ToString(), 3)

    End Sub

    Private Sub txtSeconds_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeconds.TextChanged
        Call CheckControl(txtSeconds, 2)
    End Sub

    Private Sub txtSeconds_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeconds.Click
        txtSeconds.SelectAll()
    End Sub

    Private Sub txtSeconds_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSeconds.LostFocus
        Me.txtSeconds.Text = Microsoft.VisualBasic.Right("0" + CInt(txtSeconds.Text).ToString(), 2)
    End Sub

    Private Sub txtMinutes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutes.TextChanged
        Call CheckControl(txtMinutes, 2)
    End Sub

    Private Sub txtMinutes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutes.Click
        txtMinutes.SelectAll()
    End Sub

    Private Sub txtMinutes_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinutes.LostFocus
        Me.txtMinutes.Text = Microsoft.VisualBasic.Right("0" + CInt(txtMinutes.Text).ToString(), 2)
    End Sub

    Private Sub txtHours_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHours.TextChanged
        Call CheckControl(txtHours, 2)
    End Sub

    Private Sub txtHours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHours.Click
        txtHours.SelectAll()
    End Sub

    Private Sub txtHours_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHours.LostFocus
        Me.txtHours.Text = Microsoft.VisualBasic.Right("0" + CInt(txtHours.Text).ToString(), 2)
    End Sub

    Private TimeOnTextBox As Date

    ''' <summary>
    ''' Flips the count direction; the click handler on btnStart and the tick handler read it to
    ''' choose whether to count down or up.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        If MenuItem4.Checked Then
            MenuItem4.Checked = False
        Else
            MenuItem4.Checked = True
        End If

    End Sub
    Public frmRank As Form
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        ' The new form receives this form, and it is placed to the right of this form with its top
        ' edge aligned to this form's top.
        frmRank = New Form2(Me)
        frmRank.Show()
        frmRank.Top = Me.Top
        frmRank.Left = Me.Left + Me.Width
    End Sub
End Class
