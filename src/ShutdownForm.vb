''' <summary>
''' A Windows Forms countdown that runs shutdown.exe to power off or restart the computer when it
''' reaches zero. The start button turns the chosen hours and minutes into SecondsLeft and enables
''' the CountDown timer. Each tick then lowers and redraws the remaining time until Shutdown runs.
''' The time and language are loaded from My.Settings on Load and saved on FormClosing. The language
''' handler swaps every caption, including the button texts that the start handler reads. Minimizing
''' hides the form behind the tray icon, and double-clicking the icon restores it.
''' </summary>
Public Class ShutdownForm

    Dim SecondsLeft As Long
    ''' <summary>
    ''' Seconds shown in the display, kept as a string apart from SecondsLeft and reset to "60"
    ''' whenever the start button is clicked.
    ''' </summary>
    Dim ss As String = "60"
    ''' <summary>
    ''' Captions for the start button in the current language; the language handler overwrites them
    ''' and the start handler reads them.
    ''' </summary>
    Dim ButtonStartText As String = "Countdown starten"
    Dim ButtonStopText As String = "Countdown abbrechen"

    ' Settings (Save, Load...)
    Private Sub ShutdownForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TimeHours.Value = My.Settings.CountHours
        TimeMinutes.Value = My.Settings.CountMinutes
        ' German is the default caption set, so only English needs applying; the direct call
        ' applies the captions even if setting Checked raised no CheckedChanged event.
        If My.Settings.Language = 1 Then RadioButtonLangEnglish.Checked = True : RadioButtonLangEnglish_CheckedChanged()
    End Sub
    Private Sub ShutdownForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If CountDown.Enabled Then
            Dim Answer As MsgBoxResult
            If RadioButtonLangEnglish.Checked Then
                Answer = MsgBox("Do you really want to close the program?" & vbLf & "(the countdown will be canceled and your pc will not shutdown)", vbYesNo)
            Else
                Answer = MsgBox("Möchten Sie das Programm wirklich schliessen?" & vbLf & "(Der Countdown wird abgebrochen und der PC nicht heruntergefahren)", vbYesNo)
            End If
            If Answer = vbNo Then
                ' Cancelling keeps the form open and the timer running; the settings below are
                ' saved whether or not the close goes ahead.
                e.Cancel = True
            End If
        End If
        ' The NumericUpDown values are Decimal, hence the conversion to the integer settings.
        My.Settings.CountHours = Convert.ToInt32(TimeHours.Value)
        My.Settings.CountMinutes = Convert.ToInt32(TimeMinutes.Value)
        If RadioButtonLangGerman.Checked = True Then
            My.Settings.Language = 0
        Else
            My.Settings.Language = 1
        End If
    End Sub

    Private Sub CountDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CountDown.Tick
        ' Once SecondsLeft is already 0, the next tick shuts down; with one minute set, 60 ticks
        ' reach 00:00:00 and the 61st calls Shutdown.
        If SecondsLeft > 0 Then
            SecondsLeft -= 1
            ' Hours is a String, and the next line uses it in arithmetic through implicit
            ' conversion.
            Dim Hours As String = Int(SecondsLeft / 60 / 60)
            ' Worked example: SecondsLeft = 5399 gives 1 hour and Int(89.98 - 60) = 29 minutes.
            Dim Minutes As String = Int(((SecondsLeft / 60) - (Hours * 60)))
            ' Seconds count down apart from SecondsLeft. They start at "60" so the first tick shows 59, and
            ' wrap from -1 back to 59.
            ss = Int(ss - 1)
            If ss = "-1" Then ss = "59"
            ' Padding gives "09"; the next tick still computes "09" - 1 as 8.
            If ss.Length = 1 Then ss = "0" & ss
            If Hours.Length = 1 Then Hours = "0" & Hours
            If Minutes.Length = 1 Then Minutes = "0" & Minutes
            LabelSeconds.Text = Hours & ":" & Minutes & ":" & ss
        Else
            Shutdown()
        End If
    End Sub

    Sub Shutdown()
        ' Disabling the timer first stops further ticks and means Me.Close below raises no
        ' confirmation prompt in FormClosing, while the settings are still saved.
        CountDown.Enabled = False
        Dim F As String
        If CheckBoxClosePrograms.Checked = True Then F = " -f" Else F = ""
        Dim R As String
        ' -r restarts, -s powers off, and -f forces running programs to close.
        If CheckBoxRestart.Checked = True Then R = " -r" Else R = " -s"
        Shell("shutdown.exe" & R & F)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The same button starts or cancels, depending on whether the timer is running.
    ''' </summary>
    Private Sub ButtonStartCountdown_Click() Handles ButtonStartCountdown.Click
        ss = "60"
        If CountDown.Enabled = False Then
            GroupBoxConfig.Enabled = False
            ButtonStartCountdown.Text = ButtonStopText
            ' For example, 1 hour and 30 minutes gives 5400 seconds.
            SecondsLeft = TimeHours.Value * 60 * 60 + TimeMinutes.Value * 60
            CountDown.Enabled = True
            GroupBoxInfo.Enabled = True
        Else
            CountDown.Enabled = False
            GroupBoxInfo.Enabled = False
            LabelSeconds.Text = ""
            ButtonStartCountdown.Text = ButtonStartText
            GroupBoxConfig.Enabled = True
        End If
    End Sub

    ' Minimize Form to Traybar
    Private Sub ShutdownForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim Fenster As Form
        Fenster = CType(sender, Form)
        ' Checking NotifyIcon.Visible makes the form hide only once per minimize.
        If Fenster.WindowState = FormWindowState.Minimized AndAlso Not NotifyIcon.Visible Then
            NotifyIcon.Visible = True
            Me.Hide()
        End If
    End Sub
    Private Sub NotifyIcon_DoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.DoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        ' Hiding the icon again lets the next minimize trigger the tray logic.
        NotifyIcon.Visible = False
    End Sub

    ' Change shutdown time (Hour, Minute)
    Private Sub TimeMinutes_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeMinutes.ValueChanged
        ' The minutes control can briefly reach 60 or -1, which carry into or borrow from hours;
        ' for example, 1h 0m stepped down becomes 0h 59m.
        If TimeMinutes.Value = 60 Then
            TimeHours.Value += 1
            TimeMinutes.Value = 0
        ElseIf TimeMinutes.Value = -1 Then
            TimeHours.Value -= 1
            TimeMinutes.Value = 59
        End If
    End Sub
    Private Sub TimeHours_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeHours.ValueChanged
        ' With zero hours the minimum is 1 minute, so a zero countdown cannot be chosen and no
        ' borrow happens below zero hours.
        If TimeHours.Value = 0 Then
            TimeMinutes.Minimum = 1
        Else
            TimeMinutes.Minimum = -1
        End If
        ' At 20 hours the minutes are capped at 0, making 20:00 the longest countdown.
        If TimeHours.Value = 20 Then
            TimeMinutes.Maximum = 0
        Else
            TimeMinutes.Maximum = 60
        End If
    End Sub

    ' Change Language
    Private Sub RadioButtonLangEnglish_CheckedChanged() Handles RadioButtonLangEnglish.CheckedChanged
        If RadioButtonLangEnglish.Checked Then
            LabelConfigPC.Text = "Shutdown computer in:"
            LabelConfigTimeAndMin.Text = "hours     and     minutes"
            CheckBoxClosePrograms.Text = "Close all programs at shutdown"
            CheckBoxRestart.Text = "Restart computer after shutdown"
            ButtonStartCountdown.Text = "start countdown"
            LabelInfoTimeShutdown.Text = "Time is left:"
            ButtonStartText = "start countdown"
            ButtonStopText = "cancel countdown"
            ' The line above set the start caption, so a running countdown gets its cancel caption
            ' back here.
            If CountDown.Enabled = True Then ButtonStartCountdown.Text = "cancel countdown"
        Else
            LabelConfigPC.Text = "Computer herunterfahren in:"
            LabelConfigTimeAndMin.Text = "Stunden     und     Minuten"
            CheckBoxClosePrograms.Text = "Alle Programme beim herunterfahren schliessen"
            CheckBoxRestart.Text = "Nach herunterfahren PC neu starten"
            ButtonStartCountdown.Text = "Countdown starten"
            LabelInfoTimeShutdown.Text = "Zeit bis zum Shutdown:"
            ButtonStartText = "Countdown starten"
            ButtonStopText = "Countdown abbrechen"
            If CountDown.Enabled = True Then ButtonStartCountdown.Text = "Countdown abbrechen"
        End If
    End Sub
End Class
