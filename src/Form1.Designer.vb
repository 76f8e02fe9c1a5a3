<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenAudioFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpertModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GettingStartedVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.PrgAudioFileIndex = New System.Windows.Forms.ProgressBar()
        Me.BtnPlayPause = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnForward = New System.Windows.Forms.Button()
        Me.RtfEditor = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBackspaceTime = New System.Windows.Forms.Label()
        Me.NumUDbackspaceTime = New System.Windows.Forms.NumericUpDown()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TrkPlaybackSpeed = New System.Windows.Forms.TrackBar()
        Me.lblPlaybackSpeed = New System.Windows.Forms.Label()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnLoop = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtJumpTo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUDbackspaceTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkPlaybackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 428)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.FormatToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAudioFileToolStripMenuItem, Me.SaveToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenAudioFileToolStripMenuItem
        '
        Me.OpenAudioFileToolStripMenuItem.Name = "OpenAudioFileToolStripMenuItem"
        Me.OpenAudioFileToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+O"
        Me.OpenAudioFileToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.OpenAudioFileToolStripMenuItem.Text = "&Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+S"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "Alt+X"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'FormatToolStripMenuItem
        '
        Me.FormatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpertModeToolStripMenuItem, Me.FontToolStripMenuItem, Me.ZoomToolStripMenuItem})
        Me.FormatToolStripMenuItem.Name = "FormatToolStripMenuItem"
        Me.FormatToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FormatToolStripMenuItem.Text = "F&ormat"
        '
        'ExpertModeToolStripMenuItem
        '
        Me.ExpertModeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnToolStripMenuItem, Me.OffToolStripMenuItem})
        Me.ExpertModeToolStripMenuItem.Name = "ExpertModeToolStripMenuItem"
        Me.ExpertModeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExpertModeToolStripMenuItem.Text = "&Expert Mode"
        '
        'OnToolStripMenuItem
        '
        Me.OnToolStripMenuItem.Name = "OnToolStripMenuItem"
        Me.OnToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.OnToolStripMenuItem.Text = "&On"
        '
        'OffToolStripMenuItem
        '
        Me.OffToolStripMenuItem.Name = "OffToolStripMenuItem"
        Me.OffToolStripMenuItem.Size = New System.Drawing.Size(91, 22)
        Me.OffToolStripMenuItem.Text = "O&ff"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+F"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FontToolStripMenuItem.Text = "&Font"
        '
        'ZoomToolStripMenuItem
        '
        Me.ZoomToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InToolStripMenuItem, Me.OutToolStripMenuItem, Me.ResetToolStripMenuItem})
        Me.ZoomToolStripMenuItem.Name = "ZoomToolStripMenuItem"
        Me.ZoomToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ZoomToolStripMenuItem.Text = "&Zoom"
        '
        'InToolStripMenuItem
        '
        Me.InToolStripMenuItem.Name = "InToolStripMenuItem"
        Me.InToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Numpad+"
        Me.InToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.InToolStripMenuItem.Text = "&In"
        '
        'OutToolStripMenuItem
        '
        Me.OutToolStripMenuItem.Name = "OutToolStripMenuItem"
        Me.OutToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Numpad-"
        Me.OutToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.OutToolStripMenuItem.Text = "&Out"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+Numpad*"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ResetToolStripMenuItem.Text = "&Reset"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.CheckForUpdateToolStripMenuItem, Me.ShortcutsToolStripMenuItem, Me.SupportToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "&Check for Update"
        '
        'ShortcutsToolStripMenuItem
        '
        Me.ShortcutsToolStripMenuItem.Name = "ShortcutsToolStripMenuItem"
        Me.ShortcutsToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+H"
        Me.ShortcutsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShortcutsToolStripMenuItem.Text = "&Shortcuts"
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentationToolStripMenuItem, Me.GettingStartedVideoToolStripMenuItem, Me.SendEmailToolStripMenuItem, Me.VisitWebsiteToolStripMenuItem})
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SupportToolStripMenuItem.Text = "S&upport"
        '
        'DocumentationToolStripMenuItem
        '
        Me.DocumentationToolStripMenuItem.Name = "DocumentationToolStripMenuItem"
        Me.DocumentationToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.DocumentationToolStripMenuItem.Text = "&Documentation"
        '
        'GettingStartedVideoToolStripMenuItem
        '
        Me.GettingStartedVideoToolStripMenuItem.Name = "GettingStartedVideoToolStripMenuItem"
        Me.GettingStartedVideoToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.GettingStartedVideoToolStripMenuItem.Text = "&Getting Started Video"
        '
        'SendEmailToolStripMenuItem
        '
        Me.SendEmailToolStripMenuItem.Name = "SendEmailToolStripMenuItem"
        Me.SendEmailToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SendEmailToolStripMenuItem.Text = "Send &Email"
        '
        'VisitWebsiteToolStripMenuItem
        '
        Me.VisitWebsiteToolStripMenuItem.Name = "VisitWebsiteToolStripMenuItem"
        Me.VisitWebsiteToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.VisitWebsiteToolStripMenuItem.Text = "Visit &Website"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "mp3"
        Me.OpenFileDialog1.FileName = "*.mp3"
        Me.OpenFileDialog1.Filter = "MP3 files (*.mp3)|*.mp3|WAV files (*.wav)|*.wav|MP4 files (*.mp4)|*.mp4"
        Me.OpenFileDialog1.ShowReadOnly = True
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(12, 353)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(75, 43)
        Me.AxWindowsMediaPlayer1.TabIndex = 2
        Me.AxWindowsMediaPlayer1.TabStop = False
        Me.AxWindowsMediaPlayer1.Visible = False
        '
        'PrgAudioFileIndex
        '
        Me.PrgAudioFileIndex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrgAudioFileIndex.Location = New System.Drawing.Point(93, 27)
        Me.PrgAudioFileIndex.Name = "PrgAudioFileIndex"
        Me.PrgAudioFileIndex.Size = New System.Drawing.Size(614, 23)
        Me.PrgAudioFileIndex.TabIndex = 3
        '
        'BtnPlayPause
        '
        Me.BtnPlayPause.Location = New System.Drawing.Point(6, 25)
        Me.BtnPlayPause.Name = "BtnPlayPause"
        Me.BtnPlayPause.Size = New System.Drawing.Size(75, 23)
        Me.BtnPlayPause.TabIndex = 1
        Me.BtnPlayPause.Text = "Play/Pause"
        Me.ToolTip1.SetToolTip(Me.BtnPlayPause, "Press Esc or click to play or pause the audio")
        Me.BtnPlayPause.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Location = New System.Drawing.Point(87, 25)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(75, 23)
        Me.BtnBack.TabIndex = 2
        Me.BtnBack.Text = "Back"
        Me.ToolTip1.SetToolTip(Me.BtnBack, "Press F1 or click to jump back")
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnForward
        '
        Me.BtnForward.Location = New System.Drawing.Point(168, 25)
        Me.BtnForward.Name = "BtnForward"
        Me.BtnForward.Size = New System.Drawing.Size(75, 23)
        Me.BtnForward.TabIndex = 3
        Me.BtnForward.Text = "Forward"
        Me.ToolTip1.SetToolTip(Me.BtnForward, "Press F2 or click to jump forward")
        Me.BtnForward.UseVisualStyleBackColor = True
        '
        'RtfEditor
        '
        Me.RtfEditor.AcceptsTab = True
        Me.RtfEditor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RtfEditor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RtfEditor.Location = New System.Drawing.Point(93, 140)
        Me.RtfEditor.Name = "RtfEditor"
        Me.RtfEditor.Size = New System.Drawing.Size(614, 256)
        Me.RtfEditor.TabIndex = 9
        Me.RtfEditor.Text = "Click here to transcribe"
        Me.ToolTip1.SetToolTip(Me.RtfEditor, "Click here to transcribe")
        Me.RtfEditor.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Esc"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label2, "Press Esc or click to play or pause the audio")
        '
        'lblBackspaceTime
        '
        Me.lblBackspaceTime.Location = New System.Drawing.Point(93, 9)
        Me.lblBackspaceTime.Name = "lblBackspaceTime"
        Me.lblBackspaceTime.Size = New System.Drawing.Size(80, 12)
        Me.lblBackspaceTime.TabIndex = 13
        Me.lblBackspaceTime.Text = "Jump time"
        Me.lblBackspaceTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblBackspaceTime, "Enter the number of seconds to use for jumps and loops")
        '
        'NumUDbackspaceTime
        '
        Me.NumUDbackspaceTime.Location = New System.Drawing.Point(93, 28)
        Me.NumUDbackspaceTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumUDbackspaceTime.Name = "NumUDbackspaceTime"
        Me.NumUDbackspaceTime.Size = New System.Drawing.Size(80, 20)
        Me.NumUDbackspaceTime.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.NumUDbackspaceTime, "Enter the number of seconds to use for jumps and loops")
        Me.NumUDbackspaceTime.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Timer1
        '
        '
        'TrkPlaybackSpeed
        '
        Me.TrkPlaybackSpeed.Location = New System.Drawing.Point(179, 28)
        Me.TrkPlaybackSpeed.Maximum = 9
        Me.TrkPlaybackSpeed.Minimum = 1
        Me.TrkPlaybackSpeed.Name = "TrkPlaybackSpeed"
        Me.TrkPlaybackSpeed.Size = New System.Drawing.Size(80, 45)
        Me.TrkPlaybackSpeed.TabIndex = 7
        Me.TrkPlaybackSpeed.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.TrkPlaybackSpeed, "Drag to set the playback speed")
        Me.TrkPlaybackSpeed.Value = 5
        '
        'lblPlaybackSpeed
        '
        Me.lblPlaybackSpeed.Location = New System.Drawing.Point(179, 9)
        Me.lblPlaybackSpeed.Name = "lblPlaybackSpeed"
        Me.lblPlaybackSpeed.Size = New System.Drawing.Size(83, 13)
        Me.lblPlaybackSpeed.TabIndex = 8
        Me.lblPlaybackSpeed.Text = "Speed"
        Me.lblPlaybackSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblPlaybackSpeed, "Drag to set the playback speed")
        '
        'BtnReset
        '
        Me.BtnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnReset.Location = New System.Drawing.Point(713, 82)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(75, 23)
        Me.BtnReset.TabIndex = 8
        Me.BtnReset.Text = "Reset"
        Me.ToolTip1.SetToolTip(Me.BtnReset, "Click to reset WinScribe to its default settings")
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'BtnLoop
        '
        Me.BtnLoop.Location = New System.Drawing.Point(249, 25)
        Me.BtnLoop.Name = "BtnLoop"
        Me.BtnLoop.Size = New System.Drawing.Size(75, 23)
        Me.BtnLoop.TabIndex = 4
        Me.BtnLoop.Text = "Loop"
        Me.ToolTip1.SetToolTip(Me.BtnLoop, "Press F3 or click to start/stop looping")
        Me.BtnLoop.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(84, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "F1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "Press F1 or click to jump back")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(165, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "F2"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label3, "Press F2 or click to jump forward")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(246, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "F3"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label4, "Press F3 or click to start/stop looping")
        '
        'TxtJumpTo
        '
        Me.TxtJumpTo.AcceptsReturn = True
        Me.TxtJumpTo.Location = New System.Drawing.Point(6, 27)
        Me.TxtJumpTo.Name = "TxtJumpTo"
        Me.TxtJumpTo.Size = New System.Drawing.Size(81, 20)
        Me.TxtJumpTo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TxtJumpTo, "Enter the time you would like to jump to")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 14)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Jump to"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label5, "Enter the time you would like to jump to")
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(713, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "F9"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label6, "Press F3 or click to start/stop looping")
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.BtnLoop)
        Me.Panel1.Controls.Add(Me.BtnPlayPause)
        Me.Panel1.Controls.Add(Me.BtnBack)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.BtnForward)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(93, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(329, 78)
        Me.Panel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoSize = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.TxtJumpTo)
        Me.Panel2.Controls.Add(Me.lblBackspaceTime)
        Me.Panel2.Controls.Add(Me.NumUDbackspaceTime)
        Me.Panel2.Controls.Add(Me.TrkPlaybackSpeed)
        Me.Panel2.Controls.Add(Me.lblPlaybackSpeed)
        Me.Panel2.Location = New System.Drawing.Point(440, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(267, 78)
        Me.Panel2.TabIndex = 2
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.RtfEditor)
        Me.Controls.Add(Me.PrgAudioFileIndex)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnReset)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(816, 489)
        Me.Name = "Form1"
        Me.Text = "WinScribe"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUDbackspaceTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkPlaybackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenAudioFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents PrgAudioFileIndex As ProgressBar
    Friend WithEvents BtnPlayPause As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnForward As Button
    Friend WithEvents RtfEditor As RichTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents lblBackspaceTime As Label
    Friend WithEvents NumUDbackspaceTime As NumericUpDown
    Friend WithEvents FormatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ShortcutsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TrkPlaybackSpeed As TrackBar
    Friend WithEvents lblPlaybackSpeed As Label
    Friend WithEvents BtnReset As Button
    Friend WithEvents BtnLoop As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtJumpTo As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents SupportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SendEmailToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VisitWebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZoomToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DocumentationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GettingStartedVideoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExpertModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OnToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OffToolStripMenuItem As ToolStripMenuItem
End Class
