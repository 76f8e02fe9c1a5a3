''' <summary>
''' Turns the form into a transcription workbench: a media player control plays an audio file while
''' a rich text box holds the transcript, which is kept beside the audio as a .transcript.rtf file.
''' Shared fields carry state between handlers: the audio and transcript paths, the latest timecode
''' captured by the timer, the playing and loop flags, and expert mode, which replaces warning boxes
''' with beeps. Most keyboard shortcuts go through PerformClick on buttons and menu items, so a key
''' and a click run the same handler. Opening audio resets the playback state, then loads or creates
''' the transcript, and Play with nothing loaded opens the file dialog. Preferences are read from an
''' ini file in the user's application data folder at load and written on exit.
''' </summary>
Public Class Form1

    'Opening file details - https://docs.microsoft.com/en-us/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-open-and-read-text-in-an-existing-file

    Const EOF As Integer = -1
    Private Shared strAppPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
    ''' <summary>
    ''' Roaming application data folder for preferences; LoadPreferences creates it so that
    ''' SavePreferences has somewhere to write.
    ''' </summary>
    Private Shared strAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\WinScribe"
    ''' <summary>
    ''' Plain Name=Value lines, written by SavePreferences and parsed by LoadPreferences.
    ''' </summary>
    Private Shared strIniFile As String = strAppDataPath & "\winscribe.ini"
    ''' <summary>
    ''' Empty or Nothing means no audio is loaded, because Len of either is 0; OpenAudioFile shows
    ''' its dialog only in that state.
    ''' </summary>
    Private Shared strAudioFileName As String
    ''' <summary>
    ''' Derived from the audio path in OpenTranscriptFile; QuerySaveTranscriptFile asks about saving
    ''' only when this is non-empty.
    ''' </summary>
    Private Shared strTranscriptFileName As String
    ''' <summary>
    ''' Player position text, refreshed on every Timer1 tick and set to "00:00" when a file opens;
    ''' Ctrl+M inserts this text into the transcript.
    ''' </summary>
    Private Shared strTimecode As String
    ''' <summary>
    ''' blnPlaying follows the BtnPlayPause toggle rather than querying the player; blnLoopOn keeps
    ''' the BtnLoop handler's loop running until it is flipped off.
    ''' </summary>
    Private Shared blnPlaying, blnLoopOn As Boolean
    Private Shared dblPlayBackLocation As Double
    ''' <summary>
    ''' When True, warnings become a Beep instead of a message box.
    ''' </summary>
    Private Shared blnExpertMode As Boolean
    ''' <summary>
    ''' intTemp carries the zoom factor across the reload in OpenTranscriptFile; strTemp is scratch
    ''' text for message boxes.
    ''' </summary>
    Private Shared intTemp As Integer
    Private Shared strTemp As String

    '----------------------------------------------------------------------------
    ' File menu commands

    'Form Load - startup
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripStatusLabel1.Text = "No audio file loaded"
        ' May set the backspace time, expert mode and zoom factor from the ini file.
        LoadPreferences()
    End Sub

    'Form Closing
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is always cancelled here; the form only goes away through the Dispose call in
        ' the Exit handler, so answering No to its prompt leaves the window open.
        ExitToolStripMenuItem.PerformClick()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Whether the form sees these keys before its controls depends on its KeyPreview setting. Each
    ''' modifier test uses equality, so for example Ctrl+Shift+B matches nothing.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            BtnPlayPause.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            BtnBack.PerformClick()
        ElseIf e.KeyCode = Keys.F2 Then
            BtnForward.PerformClick()
        ElseIf e.KeyCode = Keys.F3 Then
            BtnLoop.PerformClick()
        ElseIf e.KeyCode = Keys.F9 Then
            BtnReset.PerformClick()
        ElseIf e.KeyCode = Keys.Multiply And e.Modifiers = Keys.Control Then
            ' Zoom codes for RtfEditorSetZoomFactor: 0 resets, 1 zooms in, 2 zooms out.
            RtfEditorSetZoomFactor(0)
        ElseIf e.KeyCode = Keys.Add And e.Modifiers = Keys.Control Then
            RtfEditorSetZoomFactor(1)
        ElseIf e.KeyCode = Keys.Subtract And e.Modifiers = Keys.Control Then
            RtfEditorSetZoomFactor(2)
        ElseIf e.KeyCode = Keys.B And e.Modifiers = Keys.Control Then
            RtfEditorSetFontBold()
        ElseIf e.KeyCode = Keys.F And e.Modifiers = Keys.Control Then
            FontToolStripMenuItem.PerformClick()
        ElseIf e.KeyCode = Keys.H And e.Modifiers = Keys.Control Then
            ShortcutsToolStripMenuItem.PerformClick()
        ElseIf e.KeyCode = Keys.M And e.Modifiers = Keys.Control Then
            RtfEditorInsertTimecode()
        ElseIf e.KeyCode = Keys.O And e.Modifiers = Keys.Control Then
            OpenAudioFileToolStripMenuItem.PerformClick()
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ' Saves straight to the current transcript path without asking first.
            SaveTranscriptFile()
        ElseIf e.KeyCode = Keys.T And e.Modifiers = Keys.Control Then
            RtfEditorSetFontItalic()
        ElseIf e.KeyCode = Keys.U And e.Modifiers = Keys.Control Then
            RtfEditorSetFontUnderline()
        ElseIf e.KeyCode = Keys.X And e.Modifiers = Keys.Alt Then
            ExitToolStripMenuItem.PerformClick()
        End If
    End Sub

    'Open file
    Private Sub OpenAudioFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenAudioFileToolStripMenuItem.Click
        ' Runs before the names are cleared, because once strTranscriptFileName is empty
        ' QuerySaveTranscriptFile has nothing to offer.
        QuerySaveTranscriptFile()

        'Make sure we reset the file names
        strAudioFileName = ""
        ' The empty audio name is what makes OpenAudioFile show its dialog; if that dialog is
        ' cancelled, no file is loaded afterwards.
        strTranscriptFileName = ""

        OpenAudioFile()
    End Sub

    'Save
    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        SaveTranscriptFile()
    End Sub

    'Exit
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' PerformClick toggles, so it is called only while playing; this pauses the audio while
        ' the confirmation box is open.
        If blnPlaying Then
            BtnPlayPause.PerformClick()
        End If

        If MsgBox("Are you sure you want to exit?", vbQuestion & vbYesNo) = vbYes Then
            ' Preferences are saved before Dispose because SavePreferences reads values from the
            ' form's controls.
            QuerySaveTranscriptFile()
            SavePreferences()
            Me.Dispose()
        End If
    End Sub

    'Expert Mode - on
    Private Sub OnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnToolStripMenuItem.Click
        ExpertModeToggle(True)
    End Sub

    'Expert Mode - off
    Private Sub OffToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OffToolStripMenuItem.Click
        ExpertModeToggle(False)
    End Sub

    'Font
    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        ' Any result other than Cancel applies both the editor's ForeColor and its Font property.
        If FontDialog1.ShowDialog() <> DialogResult.Cancel Then
            RtfEditor.ForeColor = FontDialog1.Color
            RtfEditor.Font = FontDialog1.Font
        End If
    End Sub

    'Zoom In
    Private Sub InToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InToolStripMenuItem.Click
        RtfEditorSetZoomFactor(1)
    End Sub

    'Zoom Out
    Private Sub OutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutToolStripMenuItem.Click
        RtfEditorSetZoomFactor(2)
    End Sub

    'Zoom Reset
    Private Sub ResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToolStripMenuItem.Click
        RtfEditorSetZoomFactor(0)
    End Sub

    'About
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' A network-deployed ClickOnce install reports its deployment version; otherwise the
        ' assembly's product version is shown.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            strTemp = System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
        Else
            strTemp = Application.ProductVersion
        End If

        MsgBox("WinScribe " & strTemp & vbCrLf & "Copyright " & Chr(169) & " 2020 Jane Doe" & vbCrLf & "jdoe@jdoe.example" & vbCrLf & "All Rights Reserved" & vbCrLf & vbCrLf & "For support, see Help | Support", vbInformation + vbOKOnly)
    End Sub

    'Check for Update
    Private Sub CheckForUpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        MsgBox("WinScribe checks for updates automatically at startup.", vbInformation + vbOKOnly)
    End Sub

    'Help->Shortcuts
    Private Sub ShortcutsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortcutsToolStripMenuItem.Click
        ' Entries that Form1_KeyDown does not handle, such as copy, paste, undo and the alignment
        ' keys, depend on the editor control's own key handling.
        MsgBox("Ctrl+Numpad+= Zoom in" & vbCrLf &
                "Ctrl+Numpad-= Zoom out" & vbCrLf &
                "Ctrl+Numpad*= Zoom reset" & vbCrLf &
                "Ctrl+B = Boldface" & vbCrLf &
                "Ctrl+C = Copy" & vbCrLf &
                "Ctrl+E = Center" & vbCrLf &
                "Ctrl+F = Font" & vbCrLf &
                "Ctrl+H = Help" & vbCrLf &
                "Ctrl+I = Indent (tab)" & vbCrLf &
                "Ctrl+L = Left justify" & vbCrLf &
                "Ctrl+M = Insert timcode" & vbCrLf &
                "Ctrl+O = Open New file" & vbCrLf &
                "Ctrl+R = Right justify" & vbCrLf &
                "Ctrl+S = Save transcript" & vbCrLf &
                "Ctrl+T = Italic" & vbCrLf &
                "Ctrl+U = Underline" & vbCrLf &
                "Ctrl+V = Paste" & vbCrLf &
                "Alt+X = Exit" & vbCrLf &
                "Ctrl+X = Cut" & vbCrLf &
                "Ctrl+Y = Redo" & vbCrLf &
                "Ctrl+Z = Undo" & vbCrLf, vbInformation + vbOKOnly)
    End Sub

    'Help->Documentation
    Private Sub DocumentationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentationToolStripMenuItem.Click
        ' Process.Start with a URL hands it to the system's default handler.
        System.Diagnostics.Process.Start("https://www.jdoe.example/files/software/updates/winscribe/winscribe.pdf")
    End Sub

    'Help->Getting started video
    Private Sub GettingStartedVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GettingStartedVideoToolStripMenuItem.Click
        MsgBox("Feature Not yet implemented.", vbInformation + vbOKOnly)

    End Sub

    'Help->Send Email
    Private Sub SendEmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendEmailToolStripMenuItem.Click
        System.Diagnostics.Process.Start("mailto:jdoe@jdoe.example?subject=WinScribe%20Support%20Request")
    End Sub

    'Help->Visit the website
    Private Sub VisitWebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisitWebsiteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.jdoe.example")
    End Sub


    '----------------------------------------------------------------------------
    ' Button commands


    Private Sub BtnPlayPause_Click(sender As Object, e As EventArgs) Handles BtnPlayPause.Click
        ' Prompts only when no file is loaded; if the dialog is cancelled the name stays empty and
        ' the Len test below does nothing.
        OpenAudioFile() 'check to see if a file is open

        ' A nonzero length converts to True.
        If Len(strAudioFileName) Then 'there is an audio file to play
            If Not blnPlaying Then
                blnPlaying = True
                ' Each resume first steps back by the backspace time so the last words are heard
                ' again: paused at 40 s with a time of 3 resumes at 37 s.
                BtnBack.PerformClick()
                AxWindowsMediaPlayer1.Ctlcontrols.play()
                Timer1.Start()
            Else
                blnPlaying = False
                AxWindowsMediaPlayer1.Ctlcontrols.pause()
                ' With the timer stopped, strTimecode keeps the pause position, which is what
                ' Ctrl+M inserts.
                Timer1.Stop()
            End If
        End If
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click

        ' With no file loaded, Back acts as Play, which opens the file dialog; Play calls Back
        ' only once a file is loaded, so the two cannot call each other endlessly.
        If Len(strAudioFileName) Then
            dblPlayBackLocation = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
            ' Positions at or before the backspace time are left alone: at 2.5 s with a time of 3
            ' nothing moves.
            If dblPlayBackLocation > NumUDbackspaceTime.Value Then
                dblPlayBackLocation = dblPlayBackLocation - NumUDbackspaceTime.Value
                AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = dblPlayBackLocation
            End If
        Else
            BtnPlayPause.PerformClick()
        End If

    End Sub

    Private Sub BtnForward_Click(sender As Object, e As EventArgs) Handles BtnForward.Click
        If Len(strAudioFileName) Then
            dblPlayBackLocation = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
            ' Skips forward only if at least one step remains: in a 120 s item with a step of 3, a
            ' jump is allowed below 117 s, so from 118 s nothing happens.
            If dblPlayBackLocation < AxWindowsMediaPlayer1.Ctlcontrols.currentItem.duration - NumUDbackspaceTime.Value Then
                dblPlayBackLocation = dblPlayBackLocation + NumUDbackspaceTime.Value
                AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = dblPlayBackLocation
            End If
        Else
            BtnPlayPause.PerformClick()
        End If
    End Sub


    Private Sub BtnLoop_Click(sender As Object, e As EventArgs) Handles BtnLoop.Click
        ' The loop start is read before OpenAudioFile can show any dialog.
        Dim dblLoopStart As Double = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition

        OpenAudioFile() 'check to see if a file is open

        Select Case blnPlaying
            Case True
                ' Looping needs at least one backspace step before the start; at 2 s with a step
                ' of 3 the player is stopped, the user is warned, and play resumes at the same
                ' spot.
                If dblLoopStart < NumUDbackspaceTime.Value Then
                    AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    If blnExpertMode Then
                        Beep()
                    Else
                        MsgBox("Cannot loop here. The Loop time must be less than the current playback time.", vbExclamation + vbOKOnly)
                    End If
                    AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = dblLoopStart
                    AxWindowsMediaPlayer1.Ctlcontrols.play()
                    Exit Sub
                End If

                ' A second click while looping runs nested inside the first click's DoEvents; it
                ' flips the flag to False, skips its own While, and the outer loop then ends.
                blnLoopOn = Not blnLoopOn
                ' The Info color marks the button while the loop is active.
                BtnLoop.BackColor = SystemColors.Info

                ' Each pass steps back, then waits until the player is one second past the start.
                ' With a start of 40 and a step of 3, the first pass plays 37 to 41, and later
                ' passes play 38 to 41.
                While blnLoopOn
                    Try
                        BtnBack.PerformClick()
                        While AxWindowsMediaPlayer1.Ctlcontrols.currentPosition < dblLoopStart + 1
                            ' DoEvents keeps the form responsive, so other buttons and keys run
                            ' nested inside this handler, which does not return until the loop is
                            ' off. While playback is paused the position does not advance, and the
                            ' wait continues until Loop is clicked again.
                            Application.DoEvents()
                        End While

                    Catch ex As Exception 'the player failed, or is gone after Exit: the loop ends
                        blnLoopOn = False
                    End Try
                End While
                ' Reached only after the loop ends, which restores the normal button color.
                BtnLoop.BackColor = SystemColors.ControlLight

            Case Else
                If blnExpertMode Then
                    Beep()
                Else
                    MsgBox("Loop only works when an audio file is playing.", vbExclamation + vbOKOnly)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Restores the defaults. Setting TrkPlaybackSpeed.Value in code does not raise its Scroll
    ''' event, so the matching rate of 1 is set directly.
    ''' </summary>
    Private Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        blnExpertMode = False
        NumUDbackspaceTime.Value = 3
        TrkPlaybackSpeed.Value = 5
        AxWindowsMediaPlayer1.settings.rate = 1
        RtfEditorSetZoomFactor(0)
    End Sub


    Private Sub TxtJumpTo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtJumpTo.KeyPress

        ' Enter commits the jump, and Handled keeps the carriage return out of the box.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True

            If blnPlaying And Not blnLoopOn Then 'there is an audio file to play and it's not looping
                Dim intStart As Integer
                Dim dblTimeInMinutes As Double
                Dim strJumpText As String
                strJumpText = TxtJumpTo.Text
                ' InStr is 1-based and returns 0 when there is no colon, which CBool reads as
                ' False.
                intStart = InStr(strJumpText, ":")

                Try
                    If CBool(intStart) Then 'a timecode was entered
                        ' Only the text before the first colon counts, as whole minutes: "2:30"
                        ' gives 2, which jumps to 120 s. Non-numeric text fails the implicit
                        ' conversion to Double.
                        dblTimeInMinutes = Trim(Microsoft.VisualBasic.Left(strJumpText, intStart - 1))

                    Else 'minutes was entered
                        ' Fractional minutes work here: "1.5" jumps to 90 s.
                        dblTimeInMinutes = Trim(strJumpText)
                    End If
                Catch ex As Exception 'not a number: it beeps below, as a time out of range does
                    dblTimeInMinutes = -1
                End Try

                ' The -1 set by the Catch falls into the first Case. With a 300 s item the limit
                ' is 5 minutes, so "6" beeps.
                Select Case dblTimeInMinutes
                    Case < 0
                        Beep()
                    Case > (AxWindowsMediaPlayer1.Ctlcontrols.currentItem.duration / 60)
                        Beep()
                    Case Else
                        AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = (dblTimeInMinutes * 60)
                End Select

                TxtJumpTo.Text = ""
            ElseIf blnLoopOn Then
                If blnExpertMode Then
                    Beep()
                Else
                    MsgBox("Jump only works when loop mode is off.", vbExclamation + vbOKOnly)
                End If
                TxtJumpTo.Text = ""
            Else
                If blnExpertMode Then
                    Beep()
                Else
                    MsgBox("Jump only works when an audio file is playing.", vbExclamation + vbOKOnly)
                End If
                TxtJumpTo.Text = ""
            End If
        End If
    End Sub


    '----------------------------------------------------------------------------
    ' Player
    Private Sub TrkPlaybackSpeed_Scroll(sender As Object, e As EventArgs) Handles TrkPlaybackSpeed.Scroll
        ' Slider positions 1 to 9 map to rates 0.6 to 1.4 in steps of 0.1, with 5 as normal speed;
        ' any other value gives 1.
        Select Case TrkPlaybackSpeed.Value
            Case 1
                AxWindowsMediaPlayer1.settings.rate = 0.6
            Case 2
                AxWindowsMediaPlayer1.settings.rate = 0.7
            Case 3
                AxWindowsMediaPlayer1.settings.rate = 0.8
            Case 4
                AxWindowsMediaPlayer1.settings.rate = 0.9
            Case 5
                AxWindowsMediaPlayer1.settings.rate = 1
            Case 6
                AxWindowsMediaPlayer1.settings.rate = 1.1
            Case 7
                AxWindowsMediaPlayer1.settings.rate = 1.2
            Case 8
                AxWindowsMediaPlayer1.settings.rate = 1.3
            Case 9
                AxWindowsMediaPlayer1.settings.rate = 1.4
            Case Else
                AxWindowsMediaPlayer1.settings.rate = 1
        End Select

    End Sub
    '----------------------------------------------------------------------------
    ' Rich Text Editor (RTF)

    Private Sub RtfEditor_TextChanged(sender As Object, e As EventArgs) Handles RtfEditor.TextChanged
    End Sub

    Private Sub RtfEditorInsertTimecode()
        Try 'insert the current timecode
            ' Before any file is opened the timecode is empty or Nothing, and nothing is inserted.
            If Len(strTimecode) Then
                ' Deletes any selected text first, so the timecode replaces it at the caret.
                RtfEditor.SelectedText = ""
                RtfEditor.SelectedText = strTimecode
            End If

        Catch ex As Exception 'handle any problems
            If blnExpertMode Then
                Beep()
            Else
                MsgBox("Cannot insert timecode.", vbExclamation + vbOKOnly)
            End If
        End Try
    End Sub

    Private Sub RtfEditorSetFontBold()
        Try 'toggle the Bold setting for the selected text or next entries

            ' SelectionFont is Nothing when the selection mixes fonts, and then nothing changes.
            If Not RtfEditor.SelectionFont Is Nothing Then
                If Not RtfEditor.SelectionFont.Bold Then
                    ' Xor flips only the Bold bit and keeps the other styles: Bold plus Italic (1
                    ' + 2 = 3) Xor Bold (1) leaves Italic (2).
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Bold)
                Else
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Bold)
                End If
            End If

        Catch ex As Exception 'handle any problems
            If blnExpertMode Then
                Beep()
            Else
                MsgBox("Bold formatting is not possible", vbExclamation + vbOKOnly)
            End If
        End Try

    End Sub

    Private Sub RtfEditorSetFontItalic()
        Try 'toggle the Italic setting for the selected text or next entries

            If Not RtfEditor.SelectionFont Is Nothing Then
                If Not RtfEditor.SelectionFont.Italic Then
                    ' Italic is bit 2, so Regular (0) Xor Italic gives 2 and Italic Xor Italic
                    ' gives 0.
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Italic)
                Else
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Italic)
                End If
            End If

        Catch ex As Exception 'handle any problems
            If blnExpertMode Then
                Beep()
            Else
                MsgBox("Italic formatting is not possible", vbExclamation + vbOKOnly)
            End If
        End Try
    End Sub

    Private Sub RtfEditorSetFontUnderline()
        Try 'toggle the Underline setting for the selected text or next entries

            If Not RtfEditor.SelectionFont Is Nothing Then
                If Not RtfEditor.SelectionFont.Underline Then
                    ' Underline is bit 4: Bold (1) Xor Underline gives 5.
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Underline)
                Else
                    RtfEditor.SelectionFont = New Font(RtfEditor.SelectionFont, RtfEditor.SelectionFont.Style Xor FontStyle.Underline)
                End If
            End If

        Catch ex As Exception 'handle any problems
            If blnExpertMode Then
                Beep()
            Else
                MsgBox("Underline formatting is not possible", vbExclamation + vbOKOnly)
            End If
        End Try

    End Sub


    Private Sub RtfEditorSetZoomFactor(intFactor As Integer)
        ' While the placeholder text from OpenTranscriptFile is shown, zooming only beeps.
        If RtfEditor.Text = "Click here to transcribe" Then
            Beep()
        Else
            Try 'change the zoom factor
                Select Case intFactor
                    Case 1 'zoom in
                        ' RichTextBox throws when ZoomFactor leaves its allowed range; zooming out
                        ' from 1 asks for 0, which lands in the Catch below.
                        RtfEditor.ZoomFactor = RtfEditor.ZoomFactor + 1
                    Case 2 'zoom out
                        RtfEditor.ZoomFactor = RtfEditor.ZoomFactor - 1
                    Case Else 'zoom reset
                        RtfEditor.ZoomFactor = 1
                End Select

            Catch ex As Exception 'handle any problems
                If blnExpertMode Then
                    Beep()
                Else
                    MsgBox("Cannot change zoom factor any further.", vbExclamation + vbOKOnly)
                End If
            End Try
        End If
    End Sub
    Private Sub AxWindowsMediaPlayer1_Enter(sender As Object, e As EventArgs) Handles AxWindowsMediaPlayer1.Enter
        ' Reassigns the player's URL from strAudioFileName whenever the player control is entered.
        AxWindowsMediaPlayer1.URL = strAudioFileName
        AxWindowsMediaPlayer1.settings.volume = 100
    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        'Update status
        ' This value feeds both the status bar and Ctrl+M.
        strTimecode = AxWindowsMediaPlayer1.Ctlcontrols.currentPositionString

        ' The status bar and progress bar update only while the player reports a position string.
        If Len(AxWindowsMediaPlayer1.Ctlcontrols.currentPositionString) Then
            ToolStripStatusLabel1.Text = strTimecode & " - " & strAudioFileName
            ' The duration in seconds, a Double, is rounded to an Integer for the progress bar:
            ' 125.6 s becomes 126.
            PrgAudioFileIndex.Maximum = AxWindowsMediaPlayer1.Ctlcontrols.currentItem.duration
            PrgAudioFileIndex.Value = AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
        End If
    End Sub

    '----------------------------------------------------------------------------
    'functions
    Private Sub ExpertModeToggle(blnState As Boolean)
        ' Answering No keeps the current mode, but the mode message below is shown either way.
        If MsgBox("Expert Mode enables or disables warning and error messages. Experienced users prefer not to be slowed down by these messages. New users prefer to see these messages." & vbCrLf & vbCrLf &
                  "Are you sure you want to change the mode?", vbQuestion & vbYesNo) = vbYes Then
            blnExpertMode = blnState
        End If
        If blnExpertMode Then
            strTemp = "ON"
        Else
            strTemp = "OFF"
        End If
        MsgBox("Expert Mode is " & strTemp & ".", vbInformation + vbOKOnly)
    End Sub

    Sub LoadPreferences()

        Try 'create AppData\WinScribe folder
            ' Creating a folder that already exists does nothing, and any failure is ignored here;
            ' a later read failure is handled below.
            My.Computer.FileSystem.CreateDirectory(strAppDataPath)
        Catch ex As Exception
        End Try

        Try 'load .ini settings, if there are any
            ' On first run the ini file is missing; the resulting exception is caught, and the
            ' message is shown only when the file exists.
            Dim reader As New System.IO.StreamReader(strIniFile)
            Dim strLine, strLineName, strLineValue As String
            ' Peek returns -1 at the end of the stream, which is what the EOF constant holds.
            While reader.Peek <> EOF
                strLine = reader.ReadLine
                ' The name is the text before the first "="; a line with no "=" makes Left get a
                ' length of -1, which throws and stops the whole load.
                strLineName = Microsoft.VisualBasic.Left(strLine, InStr(strLine, "=") - 1)
                ' The value is everything after the first "=", with trailing spaces removed:
                ' "Backspace=5" has length 11 and its "=" at 10, so Right takes 1 character, "5".
                strLineValue = RTrim(Microsoft.VisualBasic.Right(strLine, Len(strLine) - InStr(strLine, "=")))
                ' Names that match no Case, such as the header and "EOF" lines that
                ' SavePreferences writes, are skipped.
                Select Case strLineName
                    Case "Audio file"
                        'Do Nothing right now.
                    Case "Backspace"
                        NumUDbackspaceTime.Value = CInt(strLineValue)
                    Case "Expert Mode"
                        ' "True" and "False" as written by SavePreferences convert to Boolean;
                        ' other text throws.
                        blnExpertMode = strLineValue
                    Case "Font"
                        'Do Nothing right now.
                    Case "Speed"
                        'Do Nothing right now.
                    Case "Timecode"
                        'Do Nothing right now.
                    Case "Transcript file"
                        'Do Nothing right now.
                    Case "Zoom Factor"
                        ' CInt rounds a saved fractional zoom such as "1.5" to 2.
                        RtfEditor.ZoomFactor = CInt(strLineValue)
                End Select
            End While
            reader.Close()
        Catch ex As Exception
            If System.IO.File.Exists(strIniFile) Then
                MsgBox(String.Format("Error: {0}", ex.Message), vbCritical + vbOKOnly)
            End If
        End Try

    End Sub


    Private Sub OpenAudioFile()
        If Len(strAudioFileName) = 0 Then 'if there is no file loaded, open an audio file
            ' Cancel leaves every field and the player as they were.
            Dim result As DialogResult = OpenFileDialog1.ShowDialog()    'Open the dialog box for the user to open a file

            Try 'to open the file
                If result = DialogResult.OK Then
                    ' Clearing blnPlaying makes the next Play click start playback.
                    blnPlaying = False
                    blnLoopOn = False
                    BtnLoop.BackColor = SystemColors.ControlLight
                    strAudioFileName = OpenFileDialog1.FileName

                    strTimecode = "00:00"
                    AxWindowsMediaPlayer1.URL = strAudioFileName
                    ' Stopping right after setting the URL keeps the newly loaded file from
                    ' playing until Play is pressed.
                    AxWindowsMediaPlayer1.Ctlcontrols.stop()
                    ToolStripStatusLabel1.Text = strTimecode & " - " & strAudioFileName

                    ' Runs only after strAudioFileName is set, because the transcript path is
                    ' built from it.
                    OpenTranscriptFile()
                End If

            Catch ex As Exception
                MsgBox(String.Format("Error: {0}", ex.Message), vbCritical + vbOKOnly)

            End Try
        End If
    End Sub

    Private Sub OpenTranscriptFile()
        ' Drops the last four characters and appends ".transcript.rtf": "talk.mp3" becomes
        ' "talk.transcript.rtf", while "talk.flac" becomes "talk..transcript.rtf".
        strTranscriptFileName = Microsoft.VisualBasic.Left(strAudioFileName, Len(strAudioFileName) - 4) & ".transcript.rtf"
        ' The zoom is saved before the text is replaced.
        intTemp = RtfEditor.ZoomFactor

        ' The same placeholder text that RtfEditorSetZoomFactor checks for.
        RtfEditor.Text = "Click here to transcribe"
        RtfEditor.Visible = True

        Try 'to load the file
            ' LoadFile with only a path expects RTF content and throws when it cannot read the
            ' file.
            RtfEditor.LoadFile(strTranscriptFileName)

        Catch ex As Exception 'otherwise save an empty file
            Try
                ' A transcript that is there but can't be loaded is reported, not saved over.
                If System.IO.File.Exists(strTranscriptFileName) Then Throw ex
                ' A missing transcript is created from the editor's current content, so the new
                ' file holds the placeholder text.
                RtfEditor.SaveFile(strTranscriptFileName)

            Catch ex2 As Exception
                MsgBox(String.Format("Error: {0}", ex2.Message), vbCritical + vbOKOnly)

            End Try
        End Try

        ' Adds the earlier zoom's excess over 1 back onto the current zoom: an earlier 3 on a
        ' current 1 gives 1 + 2 = 3. Earlier zooms of 1 or less are not carried over.
        If intTemp > 1 Then
            RtfEditor.ZoomFactor = RtfEditor.ZoomFactor + (intTemp - 1)
        End If
    End Sub

    Private Sub QuerySaveTranscriptFile()
        If Len(strTranscriptFileName) Then
            'ask to save the current transcript file 
            If MsgBox("Save the transcript file?", vbQuestion & vbYesNo) = vbYes Then
                SaveTranscriptFile()
            End If
        End If
    End Sub

    'This code is for writing the preferences file
    Public Sub SavePreferences()
        Try 'to save the .ini file
            ' The writer replaces any existing ini file.
            Dim writer = New System.IO.StreamWriter(strIniFile)

            ' LoadPreferences ignores this header and the final EOF line.
            writer.WriteLine("WinScribe.INI=True")
            writer.WriteLine("Audio file=" & strAudioFileName)
            writer.WriteLine("Backspace=" & NumUDbackspaceTime.Value)
            ' A Boolean concatenates as "True" or "False", the form that the load converts back.
            writer.WriteLine("Expert Mode=" & blnExpertMode)
            writer.WriteLine("Font=")
            writer.WriteLine("Speed=" & TrkPlaybackSpeed.Value)
            writer.WriteLine("Timecode=" & strTimecode)
            writer.WriteLine("Transcript file=" & strTranscriptFileName)
            ' ZoomFactor is a Single, so a fractional zoom is written as-is and rounded by CInt on
            ' the next load.
            writer.WriteLine("Zoom Factor=" & RtfEditor.ZoomFactor)
            writer.WriteLine("EOF=True")
            writer.Close()

        Catch ex As Exception 'handle any problems
            MsgBox(String.Format("Error: {0}", ex.Message), vbCritical + vbOKOnly)
        End Try
    End Sub

    Private Sub SaveTranscriptFile()
        Try 'to save the file
            ' Writes RTF to the current transcript path. If no transcript is open the path is
            ' empty, SaveFile throws, and the message box below reports it.
            RtfEditor.SaveFile(strTranscriptFileName)
            ToolStripStatusLabel1.Text = "Transcript saved"
            ' The beep and the status text confirm the save.
            Beep()

        Catch ex As Exception
            MsgBox(String.Format("Error: {0}", ex.Message), vbCritical + vbOKOnly)

        End Try
    End Sub

End Class
