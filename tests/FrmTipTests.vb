''' <summary>
''' Each job of frmTip, driven through its own controls as a user would, with the settings that the
''' program keeps under My.Application.Info.Title. Dialogs are answered by AnswerNextDialog.
''' </summary>
Public Class FrmTipTests

    Private ReadOnly Title As String = My.Application.Info.Title
    Private ReadOnly TipsFile As String = Path.Combine(Path.GetTempPath(), "ponder_tips.txt")

    Public Sub New()
        ' Every test starts from no settings, with the beep off (the test host has no invite.wav).
        SaveSetting(Title, "Options", "Beep", "0")
        DeleteSetting(Title)
        SaveSetting(Title, "Options", "Beep", "0")
        ' Three lines, so the counter reads "n of 3" in the tests that use this file.
        File.WriteAllLines(TipsFile, {"First thought", "Second thought", "Third thought"})
        SaveSetting(Title, "Options", "Ponder_File", TipsFile)
    End Sub

    Private Function Setting(ByVal key As String) As String
        ' An absent key reads as "", so a test can tell "never stored" apart from a stored "0".
        Return GetSetting(Title, "Options", key, "")
    End Function

    Private Function Open() As frmTip
        Dim f As New frmTip
        f.Show()
        ' Pumps the queued messages so that Load and the first layout have run before anything is
        ' asserted.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Raise(ByVal target As Object, ByVal method As String)
        ' The On* raisers are protected, so they are found by reflection; the parameter-type array
        ' picks the overload that takes EventArgs.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    Private Shared Property NextReminder(ByVal f As frmTip) As Date
        Get
            ' The field is read as stored and parsed with CDate, so values come back at
            ' whole-second precision; that is why the reminder ranges below allow two seconds of
            ' slack.
            Return CDate(GetType(frmTip).GetField("strtTime", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
        End Get
        Set(ByVal value As Date)
            ' Writes the time as text, the same form the getter parses.
            GetType(frmTip).GetField("strtTime", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' The window manager minimizes and restores a window a moment after it is asked to.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal f As Form, ByVal state As FormWindowState)
        Dim until = Now.AddSeconds(5)
        ' Polls every 50 ms for up to five seconds, pumping messages so the state change can land;
        ' the assertion after the loop reports a timeout as a failure.
        Do Until f.WindowState = state OrElse Now > until
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        Loop
        Assert.Equal(state, f.WindowState)
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog from a timer that runs inside its loop: notes its title, its
    ''' controls' texts and a message box's text, types fileName where a file dialog asks for one,
    ''' and presses the dialog's accept button.
    ''' </summary>
    Private Shared Function AnswerNextDialog(Optional ByVal fileName As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' A WinForms timer ticks on the UI thread, and a modal dialog's loop keeps pumping
        ' messages, so the handler runs while the caller is still blocked in the click that opened
        ' the dialog.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If Not d.Modal Then Continue For
                                   ' Stops only once a modal form is found, so the timer keeps
                                   ' polling until the dialog appears.
                                   t.Stop()
                                   seen.Add(d.Text)
                                   ' The message text is read from a private field when the dialog
                                   ' has one; other dialogs add only their title and control
                                   ' texts.
                                   Dim message As FieldInfo = d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   If message IsNot Nothing Then seen.Add(message.GetValue(d))
                                   For Each c As Control In d.Controls
                                       seen.Add(c.Text)
                                       ' Every ComboBox whose text is still empty gets fileName;
                                       ' combo boxes that already hold text are left as they are.
                                       If fileName IsNot Nothing AndAlso c.GetType() Is GetType(ComboBox) AndAlso c.Text = "" Then c.Text = fileName
                                   Next
                                   ' Falls back to Close when there is no accept button, so the
                                   ' blocked click still returns.
                                   If d.AcceptButton IsNot Nothing Then d.AcceptButton.PerformClick() Else d.Close()
                                   Exit For
                               Next
                           End Sub
        t.Start()
        ' The list is returned empty and is filled later, so it must be armed before the click and
        ' read only after the click returns.
        Return seen
    End Function

    <Fact>
    Public Sub StartShowsTheCurrentLineAndStoresTheDefaults()
        Dim f = Open()
        ' 240 is the collapsed height; the options test expands it to 345.
        Assert.Equal(240, f.Height)
        Assert.Equal("Your Daily Pondering for " & Format(Now, "long date"), f.Label1.Text)
        Assert.Equal("First thought", f.lblTipText.Text)
        Assert.Equal("1 of 3", f.Label2.Text)
        Assert.Equal(New Point(70, 70), f.Location)
        Assert.Equal(My.Application.Info.DirectoryPath & "\stop_soft.wav", Setting("Stop_File"))
        Assert.Equal(My.Application.Info.DirectoryPath & "\invite.wav", Setting("Beep_File"))
        For Each key In {"StartRun", "Stop", "TimerOn", "TrayIcon", "CurrentTip"}
            Assert.Equal("1", Setting(key))
        Next
        Assert.Equal(CStr(Today), Setting("CurrentDay"))
        f.Close()
        ' These two settings are checked after Close, so they are written on closing, not on load.
        Assert.Equal("1", Setting("HourTimerInterval"))
        Assert.Equal("15", Setting("MinuteTimerInterval"))
    End Sub

    <Fact>
    Public Sub NewDayMovesThePointerOnByOneAndWraps()
        ' Worked case: CurrentDay is yesterday and CurrentTip is 2, so opening moves to tip 3 and
        ' shows "3 of 3".
        SaveSetting(Title, "Options", "CurrentDay", CStr(Today.AddDays(-1)))
        SaveSetting(Title, "Options", "CurrentTip", "2")
        Dim f = Open()
        Assert.Equal("3 of 3", f.Label2.Text)
        Assert.Equal(CStr(Today), Setting("CurrentDay"))
        ' Same day, so a tick leaves the pointer where it is.
        Raise(f.Timer1, "OnTick")
        Assert.Equal("3 of 3", f.Label2.Text)
        SaveSetting(Title, "Options", "CurrentDay", CStr(Today.AddDays(-1)))
        ' Another day change from tip 3 of 3 wraps to 1, and the new pointer is stored.
        Raise(f.Timer1, "OnTick")
        Assert.Equal("First thought", f.lblTipText.Text)
        Assert.Equal("1 of 3", f.Label2.Text)
        Assert.Equal("1", Setting("CurrentTip"))
        f.Close()
    End Sub

    <Fact>
    Public Sub MissingTipsFileShowsNotFound()
        ' With no stored file name, the default under the program folder is stored and reported as
        ' not found, including the trailing space.
        DeleteSetting(Title, "Options", "Ponder_File")
        Dim f = Open()
        Dim expected = My.Application.Info.DirectoryPath & "\ponderdaily.enc"
        Assert.Equal(expected, Setting("Ponder_File"))
        Assert.Equal("The " & expected & " file was not found! ", f.lblTipText.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FolderButtonLoadsTheChosenEncodedFileAtOnce()
        Dim chosen = Path.Combine(Path.GetTempPath(), "ponder_other.enc")
        File.WriteAllLines(chosen, {"Encoded one", "Encoded two"})
        ' Pointer 2 against a two-line file gives "2 of 2" as soon as the file is chosen.
        SaveSetting(Title, "Options", "CurrentTip", "2")
        Dim f = Open()
        AnswerNextDialog(chosen)
        f.Button_File.PerformClick()
        Assert.Equal(chosen, Setting("Ponder_File"))
        Assert.Equal("Encoded two", f.lblTipText.Text)
        Assert.Equal("2 of 2", f.Label2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub OptionsLengthensAndShortensTheWindow()
        Dim f = Open()
        f.CmdOpt.PerformClick()
        Assert.Equal(345, f.Height)
        f.CmdOpt.PerformClick()
        Assert.Equal(240, f.Height)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExitStoresIntervalsPointerAndPositionUnlessMinimized()
        Dim f = Open()
        f.scrHInterval.Value = 3
        f.scrMInterval.Value = 20
        f.chkBeep.CheckState = CheckState.Unchecked
        f.Location = New Point(150, 160)
        f.cmdOK.PerformClick()
        ' cmdOK closes and disposes the form, so a fresh one is opened to read back what was
        ' stored.
        Assert.True(f.IsDisposed)
        f = Open()
        Assert.Equal(3D, f.scrHInterval.Value)
        Assert.Equal(20D, f.scrMInterval.Value)
        Assert.Equal(New Point(150, 160), f.Location)
        f.Location = New Point(200, 210)
        f.cmdMinimize.PerformClick()
        WaitFor(f, FormWindowState.Minimized)
        ' Closing while minimized keeps the earlier stored position of 150, 160 rather than 200,
        ' 210.
        f.Close()
        Assert.Equal("150", Setting("MainLeft"))
        Assert.Equal("160", Setting("MainTop"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramTitleAndCloses()
        Dim f = Open()
        Dim seen = AnswerNextDialog()
        f.CmdAbout.PerformClick()
        Assert.Contains(My.Application.Info.Title, seen)
        ' Confirms the auto-answer actually closed the About box.
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(d) TypeOf d Is frmAbout AndAlso d.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub WhatIsPonderingUnderlinesAndShowsTheUtf32File()
        Dim help = My.Application.Info.DirectoryPath & "/whatispondering.enc"
        ' UTF-32 without a byte-order mark; the Finally removes the file so no other test finds it
        ' in the program folder.
        File.WriteAllText(help, "To ponder is to weigh a thought.", New Text.UTF32Encoding(False, False))
        Try
            Dim f = Open()
            Raise(f.Label6, "OnMouseEnter")
            Assert.True(f.Label6.Font.Underline)
            Raise(f.Label6, "OnMouseLeave")
            Assert.False(f.Label6.Font.Underline)
            Dim seen = AnswerNextDialog()
            Raise(f.Label6, "OnClick")
            Assert.Contains("To ponder is to weigh a thought.", seen)
            f.Close()
        Finally
            File.Delete(help)
        End Try
    End Sub

    <Fact>
    Public Sub ReminderDrawsANewTimeAndShowsTheWindowWhenDue()
        Dim f = Open()
        f.scrHInterval.Value = 2
        Dim drawn = NextReminder(f)
        ' With the hour at 2 and the default minute value of 15, the drawn time must fall between
        ' now + 2 h 8 m and now + 2 h 22 m.
        Assert.InRange(drawn, Now.AddHours(2).AddMinutes(8).AddSeconds(-2), Now.AddHours(2).AddMinutes(22))
        f.scrMInterval.Value = 1
        ' With the minute value at 1, the window narrows to the two seconds before now + 2 h 2 m.
        Assert.InRange(NextReminder(f), Now.AddHours(2).AddMinutes(2).AddSeconds(-2), Now.AddHours(2).AddMinutes(2))
        ' Silences the stop voice so that showing the window plays nothing.
        f.chkStopVoice.CheckState = CheckState.Unchecked
        f.Hide()

        f.chkTimeron.CheckState = CheckState.Unchecked
        Assert.Equal("Stop! &Timer Off", f.chkTimeron.Text)
        Assert.Equal("0", Setting("TimerOn"))
        ' An overdue time with the timer off must leave the window hidden.
        NextReminder(f) = Now.AddMinutes(-1)
        Raise(f.Timer1, "OnTick")
        Assert.False(f.Visible)

        f.chkTimeron.CheckState = CheckState.Checked
        Assert.Equal("Stop! &Timer On", f.chkTimeron.Text)
        ' Turning the timer back on draws a fresh future time.
        Assert.True(NextReminder(f) > Now)
        NextReminder(f) = Now.AddMinutes(-1)
        ' When overdue, the tick shows the window and draws the next time.
        Raise(f.Timer1, "OnTick")
        Assert.True(f.Visible)
        Assert.True(NextReminder(f) > Now)
        f.WindowState = FormWindowState.Minimized
        WaitFor(f, FormWindowState.Minimized)
        NextReminder(f) = Now.AddMinutes(-1)
        ' An overdue tick also restores a minimized window.
        Raise(f.Timer1, "OnTick")
        WaitFor(f, FormWindowState.Normal)
        f.Close()
    End Sub

    <Fact>
    Public Sub SoundChoicesAreStored()
        Dim f = Open()
        f.chkStopVoice.CheckState = CheckState.Unchecked
        Assert.Equal("Stop! &Voice Off", f.chkStopVoice.Text)
        Assert.Equal("0", Setting("Stop"))
        f.chkStopVoice.CheckState = CheckState.Checked
        Assert.Equal("Stop! &Voice On", f.chkStopVoice.Text)
        Assert.Equal("1", Setting("Stop"))
        f.chkBeep.CheckState = CheckState.Checked
        Assert.Equal("1", Setting("Beep"))

        ' Both wave files are looked up next to the test assembly.
        Dim wave = Path.Combine(Path.GetDirectoryName(GetType(FrmTipTests).Assembly.Location), "stop_soft.wav")
        Dim seen = AnswerNextDialog(wave)
        f.Button_Voice.PerformClick()
        Assert.Contains("Daily Ponder - Select New Stop! Sound", seen)
        Assert.Equal(wave, Setting("Stop_File"))
        wave = Path.Combine(Path.GetDirectoryName(GetType(FrmTipTests).Assembly.Location), "invite.wav")
        seen = AnswerNextDialog(wave)
        f.Button_Beep.PerformClick()
        Assert.Contains("Daily Ponder - Select New Beep Sound", seen)
        Assert.Equal(wave, Setting("Beep_File"))
        ' Turns the beep back off so later tests stay silent.
        f.chkBeep.CheckState = CheckState.Unchecked
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadAtStartupAddsAndRemovesTheRunValue()
        Dim f = Open()
        Dim entry = Reflection.Assembly.GetEntryAssembly()
        ' Opened read-only; each GetValue reads the current data, so the later checks see the
        ' changes the checkbox makes.
        Dim run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        f.chkLoadTipsAtStartup.CheckState = CheckState.Unchecked
        ' The value is named by the entry assembly's full name and holds its location.
        Assert.Null(run.GetValue(entry.FullName))
        Assert.Equal("0", Setting("StartRun"))
        f.chkLoadTipsAtStartup.CheckState = CheckState.Checked
        Assert.Equal(entry.Location, run.GetValue(entry.FullName))
        f.Close()
    End Sub

    <Fact>
    Public Sub TrayIconAndItsMenu()
        Dim f = Open()
        Assert.True(f.NotifyIcon1.Visible)
        f.chkTrayIcon.CheckState = CheckState.Unchecked
        Assert.False(f.NotifyIcon1.Visible)
        Assert.Equal("0", Setting("TrayIcon"))
        f.chkTrayIcon.CheckState = CheckState.Checked
        Assert.True(f.NotifyIcon1.Visible)

        ' Items are keyed by their text, mnemonic ampersands included; ToDictionary throws if two
        ' items share a text.
        Dim menu = f.NotifyIcon1.ContextMenu.MenuItems.Cast(Of MenuItem)().ToDictionary(Function(m) m.Text)
        menu("H&ide").PerformClick()
        WaitFor(f, FormWindowState.Minimized)
        menu("S&how").PerformClick()
        WaitFor(f, FormWindowState.Normal)
        f.WindowState = FormWindowState.Minimized
        WaitFor(f, FormWindowState.Minimized)
        Raise(f.NotifyIcon1, "OnDoubleClick")
        WaitFor(f, FormWindowState.Normal)
        menu("E&xit").PerformClick()
        ' The menu's exit disposes the form, so no Close follows.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub BackgroundIsADiagonalGradient()
        Dim f = Open()
        Using shot As New Bitmap(f.Width, f.Height)
            f.DrawToBitmap(shot, New Rectangle(Point.Empty, f.Size))
            ' Staying 5 px in from the edges keeps the border out of the sample; a top-left pixel
            ' that differs from both the top-right and the bottom-right pixel points to a gradient
            ' across the form.
            Assert.NotEqual(shot.GetPixel(5, 5), shot.GetPixel(f.Width - 5, 5))
            Assert.NotEqual(shot.GetPixel(5, 5), shot.GetPixel(f.Width - 5, f.Height - 5))
        End Using
        f.Close()
    End Sub

End Class
