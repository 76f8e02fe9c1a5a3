''' <summary>
''' Tests of playback and of moving through audio. Each test builds a silent WAV or MP3 of known
''' length, opens it through the open dialog with ui.Open, and checks the player position, the
''' status bar and the recorded messages. The position runs on a real clock while playing, so timed
''' checks use ranges, while positions set directly or moved by keys while stopped are exact.
''' </summary>
Public Class PlayerTests

    <Fact>
    Sub OpenShowsTheFileAndCreatesOrLoadsItsTranscript()
        Dim wav = Ui.MakeWav("open.wav", 2)
        Dim mp3 = Ui.MakeMp3("earlier.mp3", 40)
        ' The WAV must have no transcript so that opening it creates one, while the MP3 gets a
        ' saved one so that opening it loads that one.
        File.Delete(Ui.Transcript(wav))
        Using box As New RichTextBox With {.Text = "Earlier words"}
            box.SaveFile(Ui.Transcript(mp3))
        End Using
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   Assert.Equal("00:00 - " & wav, ui.Form.ToolStripStatusLabel1.Text)
                   ' A new transcript starts with this text, both in the editor and in the file
                   ' written beside the audio.
                   Assert.Equal("Click here to transcribe", ui.Form.RtfEditor.Text)
                   Assert.True(ui.Form.RtfEditor.Visible)
                   Assert.Equal("Click here to transcribe", Ui.TranscriptText(wav))

                   ui.Form.RtfEditor.Text = "First words"
                   ui.Answer(DialogResult.Yes) 'the save question for the open transcript comes first
                   ui.Open(mp3)
                   ' Three boxes: the first open dialog, the save question, and the second open
                   ' dialog.
                   Assert.Equal(3, ui.Messages.Count)
                   Assert.Equal("Save the transcript file?", ui.Messages(1))
                   Assert.Equal("First words", Ui.TranscriptText(wav))
                   Assert.Equal("00:00 - " & mp3, ui.Form.ToolStripStatusLabel1.Text)
                   Assert.Equal("Earlier words", ui.Form.RtfEditor.Text.TrimEnd())
                   ' 40 frames of 1152 samples at 44100 Hz, summed frame by frame, give 46080 /
                   ' 44100 ≈ 1.0449 s, which rounds to 1.04 at two places.
                   Assert.Equal(1.04, ui.Form.AxWindowsMediaPlayer1.Ctlcontrols.currentItem.duration, 2)
               End Sub)
    End Sub

    <Fact>
    Sub PlayMovesThePositionAndPauseFreezesIt()
        Dim wav = Ui.MakeWav("play.wav", 20)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   ui.Form.NumUDbackspaceTime.Value = 1
                   ui.Press(Keys.Escape)
                   ui.Wait(1500)
                   Dim playing = ui.Position()
                   ' The range allows for a slow message loop; the progress bar counts whole
                   ' seconds up to the file length, which is 20 here.
                   Assert.InRange(playing, 1.0, 10.0)
                   Assert.Matches("^00:0\d - " & Regex.Escape(wav) & "$", ui.Form.ToolStripStatusLabel1.Text)
                   Assert.Equal(20, ui.Form.PrgAudioFileIndex.Maximum)
                   Assert.InRange(ui.Form.PrgAudioFileIndex.Value, 1, 10)

                   ui.Press(Keys.Escape)
                   Dim paused = ui.Position()
                   Dim status = ui.Form.ToolStripStatusLabel1.Text
                   ui.Wait(300)
                   Assert.Equal(paused, ui.Position())
                   Assert.Equal(status, ui.Form.ToolStripStatusLabel1.Text)

                   ui.Press(Keys.Escape) 'resumes one jump time back
                   ' The range allows up to half a second of play between the resume and the
                   ' check.
                   Assert.InRange(ui.Position(), paused - 1, paused - 0.5)
                   ' Only the open dialog, at index 0, may have shown a box.
                   Assert.Empty(ui.Messages.Skip(1))
               End Sub)
    End Sub

    <Fact>
    Sub BackAndForwardMoveByTheJumpTimeAndStayPutNearTheEnds()
        Dim wav = Ui.MakeWav("jumps.wav", 120)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   Dim player = ui.Form.AxWindowsMediaPlayer1.Ctlcontrols
                   ' The file is not playing, so each position is exact; the jump time is its
                   ' start value of 3 s.
                   player.currentPosition = 10
                   ui.Press(Keys.F1)
                   Assert.Equal(7.0, ui.Position())
                   ui.Press(Keys.F2)
                   Assert.Equal(10.0, ui.Position())
                   player.currentPosition = 2.5
                   ' From 2.5 a jump back would pass 0, and from 118 a jump forward would reach
                   ' 121, past the 120 s end, so neither one moves.
                   ui.Press(Keys.F1)
                   Assert.Equal(2.5, ui.Position())
                   player.currentPosition = 118
                   ui.Press(Keys.F2)
                   Assert.Equal(118.0, ui.Position())
               End Sub)
    End Sub

    <Fact>
    Sub LoopReplaysTheLastJumpTimeOnlyWhilePlaying()
        Dim wav = Ui.MakeWav("loop.wav", 20)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   ui.Press(Keys.F3)
                   Assert.Equal("Loop only works when an audio file is playing.", ui.Messages.Last())

                   ui.Press(Keys.Escape)
                   ui.Press(Keys.F3)
                   ' Just after starting, the position is below the 3 s jump time, so the loop is
                   ' refused and playing goes on.
                   Assert.Equal("Cannot loop here. The Loop time must be less than the current playback time.", ui.Messages.Last())
                   ui.Wait(200)
                   Assert.InRange(ui.Position(), 0.1, 3.0) 'still playing

                   ui.Form.NumUDbackspaceTime.Value = 1
                   ui.Form.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = 10
                   Dim looping As Color, looped As Double
                   ' F3 does not return while looping, so the next press is scheduled through the
                   ' message loop; it reads the loop state, then presses F3 again to end the loop.
                   ui.After(2500, Sub() 'past the first pass: plain playing would be at 12.5 s
                                     looping = ui.Form.BtnLoop.BackColor
                                     looped = ui.Position()
                                     ui.Press(Keys.F3)
                                 End Sub)
                   ui.Press(Keys.F3) 'returns when the press above ends the loop
                   Assert.Equal(SystemColors.Info, looping)
                   Assert.InRange(looped, 9.0, 11.5) 'within the loop, with room for the moment before the jump back
                   Assert.Equal(SystemColors.ControlLight, ui.Form.BtnLoop.BackColor)
                   ' The open dialog and the two refusals; running and ending the loop show no
                   ' box.
                   Assert.Equal(3, ui.Messages.Count)

                   ui.After(1000, Sub()
                                      ui.Answer(DialogResult.Yes, DialogResult.No)
                                      ui.Press(Keys.Alt Or Keys.X)
                                  End Sub)
                   ui.Press(Keys.F3) 'Exit while looping ends the loop, and the program
                   Assert.True(ui.Form.IsDisposed)
               End Sub)
    End Sub

    <Fact>
    Sub SpeedSetsTheRateAndResetRestoresTheDefaults()
        Ui.Run(Sub(ui)
                   Dim settings = ui.Form.AxWindowsMediaPlayer1.settings
                   Dim slide = Sub(position As Integer) 'as a user drags the slider
                                   ui.Form.TrkPlaybackSpeed.Value = position
                                   Ui.Raise(ui.Form.TrkPlaybackSpeed, "OnScroll", EventArgs.Empty)
                               End Sub
                   slide(3)
                   Assert.Equal(0.8, settings.rate)
                   slide(5)
                   Assert.Equal(1.0, settings.rate)

                   slide(9)
                   ui.Form.NumUDbackspaceTime.Value = 10
                   ui.Answer(DialogResult.Yes)
                   ui.Form.OnToolStripMenuItem.PerformClick()
                   ' F9 puts back the start values: jump time 3, speed 5 with rate 1.0, and Expert
                   ' Mode off, which the message from the refused jump then shows.
                   ui.Press(Keys.F9)
                   Assert.Equal(3D, ui.Form.NumUDbackspaceTime.Value)
                   Assert.Equal(5, ui.Form.TrkPlaybackSpeed.Value)
                   Assert.Equal(1.0, settings.rate)
                   ui.JumpTo("1") 'Expert Mode is off again: the refusal asks
                   Assert.Equal("Jump only works when an audio file is playing.", ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Sub CtrlMInsertsTheLastTickedTimecode()
        Dim wav = Ui.MakeWav("timecode.wav", 20)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   ui.Press(Keys.Escape)
                   ui.Wait(1300)
                   ui.Press(Keys.Escape)
                   Dim timecode = ui.Form.ToolStripStatusLabel1.Text.Substring(0, 5)
                   Assert.Matches("^00:0[1-9]$", timecode)
                   ' An empty selection at 0 puts the timecode in front of the new transcript's
                   ' text.
                   ui.Form.RtfEditor.Select(0, 0)
                   ui.Press(Keys.Control Or Keys.M)
                   Assert.Equal(timecode & "Click here to transcribe", ui.Form.RtfEditor.Text)
               End Sub)
    End Sub

    <Fact>
    Sub JumpToGoesToTheMinuteEnteredWhilePlaying()
        Dim wav = Ui.MakeWav("jumpto.wav", 180)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   ui.Press(Keys.Escape)
                   ' A plain number is minutes, so 1 gives 60 s; 2:30 lands at 120 s, so only the
                   ' minutes are used, and the box is cleared after each jump.
                   ui.JumpTo("1")
                   Assert.InRange(ui.Position(), 60.0, 61.0)
                   Assert.Equal("", ui.Form.TxtJumpTo.Text)
                   ui.JumpTo("2:30")
                   Assert.InRange(ui.Position(), 120.0, 121.0)
                   ' After a negative value, 4 minutes past the 180 s end, and text that is not a
                   ' number, the position is still about 120 s.
                   ui.JumpTo("-1")
                   ui.JumpTo("4")
                   ui.JumpTo("one")
                   Assert.InRange(ui.Position(), 120.0, 121.0)

                   ui.Press(Keys.Escape)
                   ui.JumpTo("1")
                   Assert.Equal("Jump only works when an audio file is playing.", ui.Messages.Last())
                   ui.Answer(DialogResult.Yes)
                   ui.Form.OnToolStripMenuItem.PerformClick()
                   Dim count = ui.Messages.Count
                   ' With Expert Mode on, the refusal shows no box and the paused position stays
                   ' where it was.
                   ui.JumpTo("1")
                   Assert.Equal(count, ui.Messages.Count)
                   Assert.InRange(ui.Position(), 120.0, 121.0)
               End Sub)
    End Sub

End Class
