' Each test drives ShutdownForm as the program does: My.Settings first, then Show, which runs Load.
Public Class ShutdownFormTests

    Private Shared Function Start(hours As Integer, minutes As Integer, language As Integer) As ShutdownForm
        My.Settings.CountHours = hours
        My.Settings.CountMinutes = minutes
        My.Settings.Language = language
        Dim form As New ShutdownForm()
        form.Show()
        ' Show can return before the form is fully visible, so the message loop is pumped until it
        ' is. After ten seconds the form is returned anyway and the caller's assertions decide the
        ' outcome.
        Pump(Function() form.Visible)
        Return form
    End Function

    ' Runs the message loop until done is true, for at most ten seconds.
    Private Shared Sub Pump(done As Func(Of Boolean))
        Dim limit = Date.Now.AddSeconds(10)
        ' Pump never fails on timeout; it only stops waiting. The short sleep keeps the loop from
        ' spinning flat out.
        While Not done() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ' Clicks the question box's button with the given text once the box is open.
    Private Shared Sub Answer(text As String)
        ' A modal question box blocks the caller until it closes, so Answer must be called before
        ' the action that opens the box. This timer's Tick then runs inside the box's own message
        ' loop and presses the button from there.
        Dim answerer As New Timer With {.Interval = 50}
        AddHandler answerer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms
                    For Each c As Control In box.Controls
                        ' Button captions may carry "&" mnemonic markers, such as "&Yes", so these
                        ' are stripped before comparing with the plain text.
                        If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                            ' The timer stops before the click so it cannot press a button in a
                            ' later box. Return then leaves the whole handler after the first
                            ' match.
                            answerer.Stop()
                            CType(c, Button).PerformClick()
                            Return
                        End If
                    Next
                Next
            End Sub
        answerer.Start()
    End Sub

    <Fact>
    Public Sub J1_StartShowsSavedTimeAndLanguage()
        ' These assertions show that Language 1 selects English and Language 0 selects German. The
        ' values are Decimal because NumericUpDown.Value is Decimal.
        Dim form = Start(2, 15, 1)
        Assert.Equal(".NET Shutdown Manager 1.3", form.Text)
        Assert.Equal(2D, form.TimeHours.Value)
        Assert.Equal(15D, form.TimeMinutes.Value)
        Assert.True(form.RadioButtonLangEnglish.Checked)
        Assert.Equal("Shutdown computer in:", form.LabelConfigPC.Text)
        Assert.Equal("start countdown", form.ButtonStartCountdown.Text)
        form.Dispose()

        form = Start(0, 5, 0)
        Assert.Equal(0D, form.TimeHours.Value)
        Assert.Equal(5D, form.TimeMinutes.Value)
        Assert.True(form.RadioButtonLangGerman.Checked)
        Assert.Equal("Countdown starten", form.ButtonStartCountdown.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J2_MinutesRollIntoHoursWithinLimits()
        Dim form = Start(1, 59, 0)
        ' Stepping up from 59 minutes carries into the hours, so 1:59 becomes 2:00. Stepping down
        ' from 0 borrows back, so 2:00 returns to 1:59.
        form.TimeMinutes.UpButton()
        Assert.Equal({2D, 0D}, {form.TimeHours.Value, form.TimeMinutes.Value})
        form.TimeMinutes.DownButton()
        Assert.Equal({1D, 59D}, {form.TimeHours.Value, form.TimeMinutes.Value})

        form.TimeMinutes.Value = 0
        form.TimeMinutes.DownButton()
        Assert.Equal({0D, 59D}, {form.TimeHours.Value, form.TimeMinutes.Value})
        ' At 0:01 a step down leaves 0:01 unchanged. This is the lower bound the form keeps.
        form.TimeMinutes.Value = 1
        form.TimeMinutes.DownButton()
        Assert.Equal({0D, 1D}, {form.TimeHours.Value, form.TimeMinutes.Value})

        form.TimeHours.Value = 19
        form.TimeMinutes.Value = 59
        ' 19:59 steps up to 20:00, and a further step stays at 20:00, which is the upper bound.
        form.TimeMinutes.UpButton()
        Assert.Equal({20D, 0D}, {form.TimeHours.Value, form.TimeMinutes.Value})
        form.TimeMinutes.UpButton()
        Assert.Equal({20D, 0D}, {form.TimeHours.Value, form.TimeMinutes.Value})
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J3_StartCountsDownEachTick()
        Dim form = Start(1, 30, 0)
        ' The tick interval is cut to 100 ms so the test runs quickly. Each tick shows the
        ' remaining time as hh:mm:ss: a start of 1:30 shows 01:29:59 after the first tick and
        ' 01:29:58 after the second.
        form.CountDown.Interval = 100
        form.ButtonStartCountdown.PerformClick()
        Assert.Equal("Countdown abbrechen", form.ButtonStartCountdown.Text)
        Assert.False(form.GroupBoxConfig.Enabled)
        Assert.True(form.GroupBoxInfo.Enabled)
        ' The label stays empty until the first tick, so waiting for any text means waiting for
        ' that tick.
        Pump(Function() form.LabelSeconds.Text <> "")
        Assert.Equal("01:29:59", form.LabelSeconds.Text)
        Pump(Function() form.LabelSeconds.Text <> "01:29:59")
        Assert.Equal("01:29:58", form.LabelSeconds.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J4_CancelStopsAndRestoresSettings()
        Dim form = Start(1, 30, 0)
        form.CountDown.Interval = 100
        form.ButtonStartCountdown.PerformClick()
        Pump(Function() form.LabelSeconds.Text = "01:29:58")
        ' A second click on the same button cancels the countdown rather than starting it again.
        form.ButtonStartCountdown.PerformClick()
        Assert.False(form.CountDown.Enabled)
        Assert.Equal("", form.LabelSeconds.Text)
        Assert.Equal("Countdown starten", form.ButtonStartCountdown.Text)
        Assert.True(form.GroupBoxConfig.Enabled)
        Assert.False(form.GroupBoxInfo.Enabled)

        ' A new start counts from the full time again.
        form.ButtonStartCountdown.PerformClick()
        Pump(Function() form.LabelSeconds.Text <> "")
        Assert.Equal("01:29:59", form.LabelSeconds.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J5_CountdownEndRunsShutdownAndCloses()
        ' The stubs folder, four levels above the test output, is put first on PATH so a program
        ' started by name is looked up there first. SHUTDOWN_LOG names the file where the
        ' assertions below expect one line of arguments per run.
        Dim stubs = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Dim log = IO.Path.GetTempFileName()
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", log)

        ' With closing programs and no restart the expected arguments are "-s -f"; with restart
        ' alone they are "-r".
        For Each restart In {False, True}
            Dim form = Start(0, 1, 0)
            form.CheckBoxRestart.Checked = restart
            form.CheckBoxClosePrograms.Checked = Not restart
            ' A 1 ms interval lets the one-minute countdown finish almost at once. The form then
            ' disposes itself.
            form.CountDown.Interval = 1
            form.ButtonStartCountdown.PerformClick()
            Pump(Function() form.IsDisposed)
            Assert.True(form.IsDisposed)
        Next
        ' The log is read again until both lines appear, because writing may finish only after the
        ' form is gone.
        Pump(Function() IO.File.ReadAllLines(log).Length = 2)
        Assert.Equal({"-s -f", "-r"}, IO.File.ReadAllLines(log))
        IO.File.Delete(log)
    End Sub

    <Fact>
    Public Sub J6_LanguageSwitchChangesEveryText()
        Dim form = Start(1, 30, 0)
        form.RadioButtonLangEnglish.PerformClick()
        Assert.Equal("Shutdown computer in:", form.LabelConfigPC.Text)
        Assert.Equal("hours     and     minutes", form.LabelConfigTimeAndMin.Text)
        Assert.Equal("Close all programs at shutdown", form.CheckBoxClosePrograms.Text)
        Assert.Equal("Restart computer after shutdown", form.CheckBoxRestart.Text)
        Assert.Equal("start countdown", form.ButtonStartCountdown.Text)
        Assert.Equal("Time is left:", form.LabelInfoTimeShutdown.Text)

        ' During a countdown a language switch shows the cancel caption, so the button text
        ' depends on both the language and the countdown state.
        form.ButtonStartCountdown.PerformClick()
        form.RadioButtonLangGerman.PerformClick()
        Assert.Equal("Computer herunterfahren in:", form.LabelConfigPC.Text)
        Assert.Equal("Countdown abbrechen", form.ButtonStartCountdown.Text)
        form.ButtonStartCountdown.PerformClick()
        Assert.Equal("Countdown starten", form.ButtonStartCountdown.Text)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J7_MinimizeToTrayAndBack()
        Dim form = Start(1, 30, 0)
        For round = 1 To 2
            ' Minimizing hides the form and shows the tray icon instead. The loop runs twice to
            ' check that the round trip can be repeated.
            form.WindowState = FormWindowState.Minimized
            Pump(Function() Not form.Visible)
            Assert.False(form.Visible)
            Assert.True(form.NotifyIcon.Visible)

            ' OnDoubleClick is protected, so it is called through reflection to raise the tray
            ' icon's DoubleClick as a user's double-click would.
            GetType(NotifyIcon).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(form.NotifyIcon, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
            Pump(Function() form.Visible AndAlso form.WindowState = FormWindowState.Normal AndAlso Not form.NotifyIcon.Visible)
            Assert.True(form.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
            Assert.False(form.NotifyIcon.Visible)
        Next
        form.Dispose()
    End Sub

    <Fact>
    Public Sub J8_CloseDuringCountdownAsksAndSaves()
        Dim form = Start(1, 30, 0)
        form.TimeHours.Value = 3
        form.TimeMinutes.Value = 45
        form.RadioButtonLangEnglish.PerformClick()
        form.ButtonStartCountdown.PerformClick()
        ' During a countdown Close asks a question first. Answering "No" keeps the form open and
        ' the countdown running.
        Answer("No")
        form.Close()
        Assert.False(form.IsDisposed)
        Assert.True(form.CountDown.Enabled)

        ' Answering "Yes" closes the form and saves its current values: 3 hours, 45 minutes and
        ' English (1), not the values it started with.
        Answer("Yes")
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.Equal({3, 45, 1}, {My.Settings.CountHours, My.Settings.CountMinutes, My.Settings.Language})
    End Sub
End Class
