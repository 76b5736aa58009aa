<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTip
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents chkBeep As System.Windows.Forms.CheckBox
    Public WithEvents chkLoadTipsAtStartup As System.Windows.Forms.CheckBox
    Public WithEvents CmdAbout As System.Windows.Forms.Button
    Public WithEvents cmdMinimize As System.Windows.Forms.Button
    Public WithEvents CmdOpt As System.Windows.Forms.Button
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblTipText As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents chkStopVoice As System.Windows.Forms.CheckBox
    Public WithEvents chkTimeron As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTip))
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Button_File = New System.Windows.Forms.Button()
        Me.chkTrayIcon = New System.Windows.Forms.CheckBox()
        Me.Button_Beep = New System.Windows.Forms.Button()
        Me.chkBeep = New System.Windows.Forms.CheckBox()
        Me.chkLoadTipsAtStartup = New System.Windows.Forms.CheckBox()
        Me.CmdAbout = New System.Windows.Forms.Button()
        Me.cmdMinimize = New System.Windows.Forms.Button()
        Me.CmdOpt = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTipText = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Button_Voice = New System.Windows.Forms.Button()
        Me.scrHInterval = New System.Windows.Forms.NumericUpDown()
        Me.scrMInterval = New System.Windows.Forms.NumericUpDown()
        Me.chkStopVoice = New System.Windows.Forms.CheckBox()
        Me.chkTimeron = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.scrHInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scrMInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Button_File)
        Me.Frame2.Controls.Add(Me.chkTrayIcon)
        Me.Frame2.Controls.Add(Me.Button_Beep)
        Me.Frame2.Controls.Add(Me.chkBeep)
        Me.Frame2.Controls.Add(Me.chkLoadTipsAtStartup)
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'Button_File
        '
        Me.Button_File.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_File.Image = My.Resources.Resources.folder_page
        resources.ApplyResources(Me.Button_File, "Button_File")
        Me.Button_File.Name = "Button_File"
        Me.Button_File.UseVisualStyleBackColor = True
        '
        'chkTrayIcon
        '
        Me.chkTrayIcon.CausesValidation = False
        Me.chkTrayIcon.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkTrayIcon, "chkTrayIcon")
        Me.chkTrayIcon.Name = "chkTrayIcon"
        Me.chkTrayIcon.UseVisualStyleBackColor = True
        '
        'Button_Beep
        '
        Me.Button_Beep.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button_Beep, "Button_Beep")
        Me.Button_Beep.CausesValidation = False
        Me.Button_Beep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Beep.Image = My.Resources.Resources.music
        Me.Button_Beep.Name = "Button_Beep"
        Me.ToolTip1.SetToolTip(Me.Button_Beep, resources.GetString("Button_Beep.ToolTip"))
        Me.Button_Beep.UseVisualStyleBackColor = False
        '
        'chkBeep
        '
        Me.chkBeep.BackColor = System.Drawing.Color.Transparent
        Me.chkBeep.CausesValidation = False
        Me.chkBeep.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBeep.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkBeep, "chkBeep")
        Me.chkBeep.Name = "chkBeep"
        Me.chkBeep.UseVisualStyleBackColor = False
        '
        'chkLoadTipsAtStartup
        '
        Me.chkLoadTipsAtStartup.BackColor = System.Drawing.Color.Transparent
        Me.chkLoadTipsAtStartup.CausesValidation = False
        Me.chkLoadTipsAtStartup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLoadTipsAtStartup.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkLoadTipsAtStartup, "chkLoadTipsAtStartup")
        Me.chkLoadTipsAtStartup.Name = "chkLoadTipsAtStartup"
        Me.chkLoadTipsAtStartup.UseVisualStyleBackColor = False
        '
        'CmdAbout
        '
        Me.CmdAbout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CmdAbout, "CmdAbout")
        Me.CmdAbout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAbout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAbout.Name = "CmdAbout"
        Me.CmdAbout.UseVisualStyleBackColor = False
        '
        'cmdMinimize
        '
        Me.cmdMinimize.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cmdMinimize, "cmdMinimize")
        Me.cmdMinimize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMinimize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMinimize.Name = "cmdMinimize"
        Me.cmdMinimize.UseVisualStyleBackColor = False
        '
        'CmdOpt
        '
        Me.CmdOpt.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.CmdOpt, "CmdOpt")
        Me.CmdOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOpt.Name = "CmdOpt"
        Me.CmdOpt.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30000
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Help
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = ""
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'lblTipText
        '
        Me.lblTipText.BackColor = System.Drawing.Color.Transparent
        Me.lblTipText.CausesValidation = False
        Me.lblTipText.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblTipText, "lblTipText")
        Me.lblTipText.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipText.Name = "lblTipText"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.Button_Voice)
        Me.Frame1.Controls.Add(Me.scrHInterval)
        Me.Frame1.Controls.Add(Me.scrMInterval)
        Me.Frame1.Controls.Add(Me.chkStopVoice)
        Me.Frame1.Controls.Add(Me.chkTimeron)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'Button_Voice
        '
        Me.Button_Voice.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button_Voice, "Button_Voice")
        Me.Button_Voice.CausesValidation = False
        Me.Button_Voice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Voice.Image = My.Resources.Resources.music
        Me.Button_Voice.Name = "Button_Voice"
        Me.ToolTip1.SetToolTip(Me.Button_Voice, resources.GetString("Button_Voice.ToolTip"))
        Me.Button_Voice.UseVisualStyleBackColor = False
        '
        'scrHInterval
        '
        resources.ApplyResources(Me.scrHInterval, "scrHInterval")
        Me.scrHInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scrHInterval.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.scrHInterval.Name = "scrHInterval"
        Me.ToolTip1.SetToolTip(Me.scrHInterval, resources.GetString("scrHInterval.ToolTip"))
        Me.scrHInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'scrMInterval
        '
        resources.ApplyResources(Me.scrMInterval, "scrMInterval")
        Me.scrMInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scrMInterval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.scrMInterval.Name = "scrMInterval"
        Me.ToolTip1.SetToolTip(Me.scrMInterval, resources.GetString("scrMInterval.ToolTip"))
        Me.scrMInterval.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'chkStopVoice
        '
        Me.chkStopVoice.BackColor = System.Drawing.Color.Transparent
        Me.chkStopVoice.CausesValidation = False
        Me.chkStopVoice.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkStopVoice.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkStopVoice, "chkStopVoice")
        Me.chkStopVoice.Name = "chkStopVoice"
        Me.chkStopVoice.UseVisualStyleBackColor = False
        '
        'chkTimeron
        '
        Me.chkTimeron.BackColor = System.Drawing.Color.Transparent
        Me.chkTimeron.CausesValidation = False
        Me.chkTimeron.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTimeron.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkTimeron, "chkTimeron")
        Me.chkTimeron.Name = "chkTimeron"
        Me.chkTimeron.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        resources.ApplyResources(Me.NotifyIcon1, "NotifyIcon1")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmTip
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.cmdOK
        Me.CausesValidation = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.lblTipText)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmdAbout)
        Me.Controls.Add(Me.cmdMinimize)
        Me.Controls.Add(Me.CmdOpt)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmTip"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.scrHInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.scrMInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents scrHInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents scrMInterval As System.Windows.Forms.NumericUpDown
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Beep As System.Windows.Forms.Button
    Friend WithEvents Button_Voice As System.Windows.Forms.Button
    Public WithEvents chkTrayIcon As System.Windows.Forms.CheckBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Button_File As System.Windows.Forms.Button
End Class
