Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Media
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Shows one line of the tips file per day and re-shows itself at randomized intervals. All options
''' persist through GetSetting and SaveSetting under the application title.
''' </summary>
Friend Class frmTip
    Inherits System.Windows.Forms.Form

    Public TIP_FILE As String
    Public STOPSND_FILE As String
    Public BEEPSND_FILE As String
    Dim strtTime As String
    Dim IsInitializing As Boolean
    ''' <summary>
    ''' CurrentTip is a 1-based line number into the tips file. TipsCount is the line count from the
    ''' last load.
    ''' </summary>
    Dim CurrentTip As Integer, TipsCount As Integer, TimerON As Integer

    '-- For startup... will add a key to the Run folder
    Private Sub AddCurrentKey(ByVal name As String, ByVal path As String)
        ' Writable handle under HKCU, so only the current user's startup list changes.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        key.SetValue(name, path)
        key.Close()
    End Sub

    '-- For startup... will remove a key from the Run folder
    Private Sub RemoveCurrentKey(ByVal name As String)
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' False means a missing value is not an error.
        key.DeleteValue(name, False)
        key.Close()
    End Sub

    '----- Load and Display Tip Record -----
    Public Function LoadTips(ByRef sFile As String) As Boolean
        Dim iFile As Short
        Dim strRecord As String

        Dim txtrs As New Collection

        ' Dir returns "" when the file is missing. The caller then shows its own not-found text.
        If Dir(sFile) = "" Then
            LoadTips = False
            Exit Function
        End If

        '-- encryption YES/NO
        Dim encrypted As Integer
        ' Any path containing ".enc", not just one ending in it, is treated as encoded.
        If InStr(sFile, ".enc") <> 0 Then
            encrypted = 1
        Else
            encrypted = 0
        End If

        '-- Open the file using the next available file number         
        iFile = FreeFile()
        FileOpen(iFile, sFile, OpenMode.Input)
        Do While Not EOF(iFile)
            '-- Read the file one line at a time.
            strRecord = LineInput(iFile)
            '-- Add line to collection
            txtrs.Add(strRecord)
        Loop
        '-- Close the file
        FileClose(iFile)

        TipsCount = txtrs.Count
        ' An empty file has no tip to show, so it counts as not loaded.
        If TipsCount = 0 Then
            LoadTips = False
            Exit Function
        End If

        ' Collection indexes start at 1. A value past the end, or 0 from an unset pointer,
        ' restarts at the first tip.
        If CurrentTip > TipsCount Or CurrentTip = 0 Then
            CurrentTip = 1
        End If
        ' Stored at once so a wrapped pointer survives a crash, not only a normal close.
        SaveSetting(My.Application.Info.Title, "Options", "CurrentTip", CurrentTip)

        '-- display current record
        If encrypted = 1 Then
            ' Each line is passed to RetEncTxt on its own, so every encoded line must stand alone.
            lblTipText.Text = RetEncTxt(txtrs(CurrentTip))
        Else
            lblTipText.Text = txtrs(CurrentTip)
        End If

        ' e.g. "3 of 40".
        Label2.Text = CurrentTip & " of " & TipsCount

        '-- release the memory of our collection
        txtrs.Clear()

        LoadTips = True

    End Function


    '- EVENTS --------------------------------------------------------

    '-- the beep sound was queried by user
    Private Sub chkBeep_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBeep.CheckStateChanged
        ' Stored as the numeric CheckState and read back with CShort on load.
        SaveSetting(My.Application.Info.Title, "Options", "Beep", chkBeep.CheckState)
    End Sub

    '-- the voice stop sound was queried by user
    Private Sub chkStopVoice_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkStopVoice.CheckStateChanged
        If chkStopVoice.CheckState Then
            chkStopVoice.Text = "Stop! &Voice On"
        Else
            chkStopVoice.Text = "Stop! &Voice Off"
        End If
        SaveSetting(My.Application.Info.Title, "Options", "Stop", chkStopVoice.CheckState)
    End Sub

    '-- the timer state was queried by the user
    Private Sub chkTimeron_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTimeron.CheckStateChanged
        ' CheckState is stored as an Integer. Checked and Indeterminate are both non-zero, so both
        ' count as on.
        TimerON = chkTimeron.CheckState

        If TimerON Then
            chkTimeron.Text = "Stop! &Timer On"
        Else
            chkTimeron.Text = "Stop! &Timer Off"
        End If
        SaveSetting(My.Application.Info.Title, "Options", "TimerOn", TimerON)
        ' Load sets this checkbox and both intervals. Rescheduling is skipped until all of them
        ' are loaded, and Load then schedules once itself.
        If IsInitializing Then Exit Sub
        Me.StartRandomReminder()
    End Sub

    '-- the system tray icon was queried by user
    Private Sub chkTrayIcon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTrayIcon.CheckedChanged
        ' Also runs when Load sets the box, which re-saves the loaded value.
        If chkTrayIcon.CheckState Then
            NotifyIcon1.Visible = True
        Else
            NotifyIcon1.Visible = False
        End If
        SaveSetting(My.Application.Info.Title, "Options", "TrayIcon", chkTrayIcon.CheckState)
    End Sub

    '-- the loading at startup was queried by user
    '-- was this program launched when I restarted Windows ??
    Private Sub chkLoadTipsAtStartup_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLoadTipsAtStartup.CheckStateChanged
        If chkLoadTipsAtStartup.CheckState Then
            ' The Run value name is the assembly's full display name. Removal must pass the
            ' identical string or the old entry stays.
            AddCurrentKey(Reflection.Assembly.GetEntryAssembly.FullName, Reflection.Assembly.GetEntryAssembly.Location)
        Else
            RemoveCurrentKey(Reflection.Assembly.GetEntryAssembly.FullName)
        End If
        SaveSetting(My.Application.Info.Title, "Options", "StartRun", chkLoadTipsAtStartup.CheckState)
    End Sub

    '-- the mimimize button was clicked by user
    Private Sub cmdMinimize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    '-- the exit button was clicked by user
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    '-- the options (more) button was clicked by user
    Private Sub CmdOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOpt.Click
        ' 240 is the collapsed height with the options hidden, and 345 shows them. Load starts
        ' collapsed.
        If Me.Height > 240 Then
            Me.Height = 240
        Else
            Me.Height = 345
        End If
    End Sub

    '-- the about button was clicked by user
    Private Sub CmdAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAbout.Click
        frmAbout.ShowDialog()
    End Sub

    '-- the background needs to be painted
    Private Sub frmTip_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Alpha 80 and 150 let the two corners blend with the form's back colour.
        Dim C1 As Color = Color.FromArgb(80, 240, 240, 138)
        Dim C2 As Color = Color.FromArgb(150, 100, 100, 100)
        Using ColBrush As New LinearGradientBrush(ClientRectangle, C1, C2, LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(ColBrush, ClientRectangle)
        End Using

    End Sub

    '-- application was loaded and initialized by user
    Private Sub frmTip_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        IsInitializing = True

        TIP_FILE = GetSetting(My.Application.Info.Title, "Options", "Ponder_File", TIP_FILE)
        ' TIP_FILE is Nothing at this point. VB compares Nothing equal to "", so a missing setting
        ' lands here.
        If TIP_FILE = "" Then 'First time run
            TIP_FILE = My.Application.Info.DirectoryPath & "\ponderdaily.enc"
            SaveSetting(My.Application.Info.Title, "Options", "Ponder_File", TIP_FILE)
        End If
        STOPSND_FILE = GetSetting(My.Application.Info.Title, "Options", "Stop_File", STOPSND_FILE)
        If STOPSND_FILE = "" Then
            STOPSND_FILE = My.Application.Info.DirectoryPath & "\stop_soft.wav"
            SaveSetting(My.Application.Info.Title, "Options", "Stop_File", STOPSND_FILE)
        End If
        BEEPSND_FILE = GetSetting(My.Application.Info.Title, "Options", "Beep_File", BEEPSND_FILE)
        If BEEPSND_FILE = "" Then
            BEEPSND_FILE = My.Application.Info.DirectoryPath & "\invite.wav"
            SaveSetting(My.Application.Info.Title, "Options", "Beep_File", BEEPSND_FILE)
        End If

        ' Each fallback is Checked, so every option starts on. Values are stored as CheckState
        ' numbers by the change handlers.
        chkBeep.CheckState = CShort(GetSetting(My.Application.Info.Title, "Options", "Beep", CStr(CheckState.Checked)))
        chkLoadTipsAtStartup.CheckState = CShort(GetSetting(My.Application.Info.Title, "Options", "StartRun", CStr(CheckState.Checked)))
        chkStopVoice.CheckState = CShort(GetSetting(My.Application.Info.Title, "Options", "Stop", CStr(CheckState.Checked)))
        chkTimeron.CheckState = CShort(GetSetting(My.Application.Info.Title, "Options", "TimerOn", CStr(CheckState.Checked)))
        chkTrayIcon.CheckState = CShort(GetSetting(My.Application.Info.Title, "Options", "TrayIcon", CStr(CheckState.Checked)))
        CurrentTip = CInt(GetSetting(My.Application.Info.Title, "Options", "CurrentTip", "1"))

        scrHInterval.Value = CShort(GetSetting(My.Application.Info.Title, "Options", "HourTimerInterval", "1"))
        scrMInterval.Value = CShort(GetSetting(My.Application.Info.Title, "Options", "MinuteTimerInterval", "15"))

        Me.Left = CInt(GetSetting(My.Application.Info.Title, "Options", "MainLeft", "70"))
        Me.Top = CInt(GetSetting(My.Application.Info.Title, "Options", "MainTop", "70"))

        Me.Height = 240 ' Make the form short

        Label1.Text = "Your Daily Pondering for " & Format(Now, "long date")


        '-- Initialize menu
        Me.components = New System.ComponentModel.Container
        Me.contextMenu1 = New System.Windows.Forms.ContextMenu
        Me.menuItem1 = New System.Windows.Forms.MenuItem
        Me.menuItem2 = New System.Windows.Forms.MenuItem
        Me.menuItem3 = New System.Windows.Forms.MenuItem
        Me.contextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem1})
        Me.contextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem2})
        Me.contextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem3})

        '-- Set up how the menu will appear
        Me.menuItem1.Index = 0
        Me.menuItem1.Text = "S&how"
        Me.menuItem2.Index = 1
        Me.menuItem2.Text = "H&ide"
        Me.menuItem3.Index = 2
        Me.menuItem3.Text = "E&xit"

        ' Initialize contextMenu1
        NotifyIcon1.ContextMenu = contextMenu1


        '-- CHECK First Time Running Today
        If GetSetting(My.Application.Info.Title, "Options", "CurrentDay", "0") = "0" Then
            SaveSetting(My.Application.Info.Title, "Options", "CurrentDay", CStr(Today()))
        End If
        ' The stored day is the culture-formatted string saved above. Any difference from today,
        ' not just a later date, advances one tip.
        If Today() <> GetSetting(My.Application.Info.Title, "Options", "CurrentDay", "0") Then
            '-- New day, save New Day, reset flag, increase pointer
            SaveSetting(My.Application.Info.Title, "Options", "CurrentDay", CStr(Today()))
            ' May go one past the last tip. LoadTips wraps it back to 1.
            CurrentTip = CurrentTip + 1
        End If
        If Not LoadTips(TIP_FILE) Then
            lblTipText.Text = "The " & TIP_FILE & " file was not found! "
        End If

        '-- Set Timer
        Timer1.Enabled = True
        ' The CheckStateChanged handler only runs when the loaded value differs from the designer
        ' default, so TimerON is set here as well.
        TimerON = chkTimeron.CheckState
        ' strtTime must hold a date before the first tick, which parses it with CDate. Timer1
        ' first fires 30 seconds after start.
        StartRandomReminder()

        ' Cleared only after the first schedule, so later timer or interval changes reschedule
        ' immediately.
        IsInitializing = False

        'If it is set to TRUE, play the beep sound file
        If chkBeep.CheckState Then
            Try
                Dim player As New SoundPlayer(BEEPSND_FILE)
                player.LoadAsync()
                player.Play()
            Catch ex As Exception
                ' LastIndexOf returns -1 when there is no backslash. where + 1 is then 0 and the
                ' whole path is shown.
                Dim where As Integer = BEEPSND_FILE.LastIndexOf("\"c)
                Dim filename As String = BEEPSND_FILE.Substring(where + 1)
                MsgBox(filename + " - is not a valid wave file." + vbCrLf + ex.Message + vbCrLf + "Please select a different wave file for the Startup sound.", MsgBoxStyle.Exclamation, "Dailp Ponder Startup Sound Error")
                ' ByRef, so a newly chosen file replaces BEEPSND_FILE for this session as well as
                ' in settings.
                SelectSnd(BEEPSND_FILE, 1)
            End Try
        End If

    End Sub

    '-- main form was resized by user
    Private Sub frmTip_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Me.Invalidate()
    End Sub

    '-- closing the application
    Private Sub frmTip_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '--save setting of timer interval
        SaveSetting(My.Application.Info.Title, "Options", "HourTimerInterval", scrHInterval.Value)
        SaveSetting(My.Application.Info.Title, "Options", "MinuteTimerInterval", scrMInterval.Value)
        SaveSetting(My.Application.Info.Title, "Options", "CurrentTip", CurrentTip)
        ' Position is saved only from a normal window, so a minimized window's coordinates are
        ' never restored in Load.
        If Me.WindowState <> FormWindowState.Minimized Then
            SaveSetting(My.Application.Info.Title, "Options", "MainLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Options", "MainTop", Me.Top)
        End If
        ' Disposing the icon removes it from the tray as the form closes.
        NotifyIcon1.Dispose()
    End Sub

    '-- was the timer clock "tick", the period was reached?
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        '-- only if a new day started
        If Today() <> GetSetting(My.Application.Info.Title, "Options", "CurrentDay", "0") Then
            '-- New day, save New Day, reset flag, increase pointer
            SaveSetting(My.Application.Info.Title, "Options", "CurrentDay", CStr(Today()))
            ' The day check runs every tick even when reminders are off, so tips advance
            ' regardless of TimerON.
            CurrentTip = CurrentTip + 1
            If Not LoadTips(TIP_FILE) Then
                lblTipText.Text = "The " & TIP_FILE & " file was not found! "
            End If
        End If

        If TimerON Then
            ' strtTime is a string, so it is reparsed with the current culture on each tick.
            If CDate(strtTime) < Now Then
                '-- play the sound if clicked was enabled
                If chkStopVoice.CheckState Then
                    Try
                        'Play the the selected wave (For Stop! button)
                        Dim player As New SoundPlayer(STOPSND_FILE)
                        player.LoadAsync()
                        player.Play()
                    Catch ex As Exception
                        Dim where As Integer = STOPSND_FILE.LastIndexOf("\"c)
                        Dim filename As String = STOPSND_FILE.Substring(where + 1)
                        MsgBox(filename + " - is not a valid wave file." + vbCrLf + ex.Message + vbCrLf + "Please select a different wave file for the Stop sound.", MsgBoxStyle.Exclamation, "Dailp Ponder Stop! Sound Error")
                        ' Same as the beep path, for the Stop! sound.
                        SelectSnd(STOPSND_FILE, 2)
                    End Try

                End If

                '-- show the form
                Me.Show()
                ' Show alone would leave a minimized form minimized.
                Me.WindowState = FormWindowState.Normal
                '-- start again the timer next period
                StartRandomReminder()
            End If
        End If
    End Sub

    '-- set a new time round
    Public Sub StartRandomReminder()
        'Generate a random number
        Randomize()
        ' Randomize reseeds Rnd on every call, so successive delays differ.
        strtTime = Now()
        Dim H As Short = Convert.ToInt16(scrHInterval.Value)
        Dim M As Short = Convert.ToInt16(scrMInterval.Value)
        ' The Double sum is rounded back into the Short. With M = 15, Int(15 * Rnd() + 1) gives 1
        ' to 15 and M / 2 adds 7.5, so the delay is 8 to 22 minutes (x.5 rounds to even). With M =
        ' 0 it is always 1 minute.
        M = Int(M * Rnd() + 1) + (M / 2)

        ' H is 0 to 24 and M 0 to 60, limited by the designer's maxima.
        strtTime = DateAdd(DateInterval.Hour, H, CDate(strtTime))
        strtTime = DateAdd(DateInterval.Minute, M, CDate(strtTime))
    End Sub

    '------------------------------
    Private Sub notifyIcon1_DoubleClick(ByVal Sender As Object, ByVal e As EventArgs) Handles notifyIcon1.DoubleClick
        'Show the form when the user double clicks on the notify icon.

        'Set the WindowState to normal if the form is minimized.
        If (Me.WindowState = FormWindowState.Minimized) Then Me.WindowState = FormWindowState.Normal

        'Activate the form.
        Me.Activate()
    End Sub

    Private Sub menuItem1_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles menuItem1.Click
        'First make sure to set de window state to normal if it minimized
        If (Me.WindowState = FormWindowState.Minimized) Then
            Me.WindowState = FormWindowState.Normal
        End If
        ' Bring the form to the front.
        Me.Activate()
    End Sub ' menuItem_Click

    Private Sub menuItem2_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles menuItem2.Click
        ' Hide acts only on a normal window. A minimized one is left as is.
        If (Me.WindowState = FormWindowState.Normal) Then
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub ' menuItem_Click


    Private Sub menuItem3_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles menuItem3.Click
        Me.Close()
    End Sub ' menuItem_Click

    '- Define a contextMenu1 to display when the user right clicks the icon.
    Private contextMenu1 As ContextMenu
    Friend WithEvents menuItem1 As MenuItem
    Friend WithEvents menuItem2 As MenuItem
    Friend WithEvents menuItem3 As MenuItem

    Private Sub Label6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label6.Click
        ' The help file must be stored as UTF-32 text next to the executable.
        Dim Instruct As String = RetEncTxt(My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\whatispondering.enc", System.Text.Encoding.UTF32))
        MsgBox(Instruct)
    End Sub

    Private Sub scrHInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles scrHInterval.ValueChanged
        If IsInitializing Then Exit Sub
        Me.StartRandomReminder()
    End Sub

    Private Sub scrMInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles scrMInterval.ValueChanged
        If IsInitializing Then Exit Sub
        Me.StartRandomReminder()
    End Sub

    Private Sub Label6_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Label6.MouseEnter
        Label6.BackColor = Color.GhostWhite
        ' The label's first font is its parent's, which must not be disposed.
        Dim oldFont As Font = Label6.Font
        Label6.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Underline)
        If oldFont IsNot Label6.Parent.Font Then oldFont.Dispose()
    End Sub

    Private Sub Label6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.MouseLeave
        Label6.BackColor = Color.Transparent
        Dim oldFont As Font = Label6.Font
        Label6.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
        If oldFont IsNot Label6.Parent.Font Then oldFont.Dispose()
    End Sub

    Private Sub Button_Voice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Voice.Click
        SelectSnd(STOPSND_FILE, 2)
    End Sub

    Private Sub Button_Beep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Beep.Click
        SelectSnd(BEEPSND_FILE, 1)
    End Sub

    ''' <summary>
    ''' sndNew is ByRef, so the caller's field follows the chosen file. sndType 1 is beep, anything
    ''' else is Stop!.
    ''' </summary>
    Private Sub SelectSnd(ByRef sndNew As String, ByVal sndType As Integer)
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()

        If sndType = 1 Then
            openFileDialog1.Title = "Daily Ponder - Select New Beep Sound"
        Else
            openFileDialog1.Title = "Daily Ponder - Select New Stop! Sound"
        End If
        openFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        openFileDialog1.Filter = "wav files (*.wav)|*.wav"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' Opening the file proves it is readable before its path is stored. Finally closes
                ' it either way.
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    sndNew = openFileDialog1.FileName
                    If sndType = 1 Then
                        SaveSetting(My.Application.Info.Title, "Options", "Beep_File", sndNew)
                    Else
                        SaveSetting(My.Application.Info.Title, "Options", "Stop_File", sndNew)
                    End If
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' txtNew is ByVal, so the new path reaches callers only through TIP_FILE and the saved
    ''' setting.
    ''' </summary>
    Private Sub SelectPonderFile(ByVal txtNew As String)
        Dim myStream As Stream = Nothing
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()

        openFileDialog1.Title = "Daily Ponder - Select New Ponderings File"
        openFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        openFileDialog1.Filter = "text files (*.txt)|*.txt|enc files (*.enc)|*.enc"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                myStream = openFileDialog1.OpenFile()
                If (myStream IsNot Nothing) Then
                    txtNew = openFileDialog1.FileName
                    SaveSetting(My.Application.Info.Title, "Options", "Ponder_File", txtNew)
                    'RESET THE TIP_FILE to new file
                    TIP_FILE = txtNew
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                ' Check this again, since we need to make sure we didn't throw an exception on open.
                If (myStream IsNot Nothing) Then
                    myStream.Close()
                End If
            End Try
        End If

    End Sub

    Private Sub Button_File_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_File.Click
        SelectPonderFile(TIP_FILE)
        ' Runs even if the dialog was cancelled, reloading the current file. CurrentTip is kept
        ' and wraps if the new file is shorter.
        LoadTips(TIP_FILE)
    End Sub

End Class
