''' <summary>
''' Tests of Form1's saving, text style, font, zoom, Expert Mode and exit commands, each run by
''' Ui.Run on a fresh start of the program: they click menu items or press keys, queue replies for
''' the boxes the form opens, and check the editor, status bar, recorded box texts and files
''' written.
''' </summary>
Public Class EditorTests

    <Fact>
    Sub SaveWritesTheTranscriptBesideTheAudio()
        Dim wav = Ui.MakeWav("save.wav", 2)
        Ui.Run(Sub(ui)
                   ' Save with nothing open shows a box beginning "Error: ", which Single also
                   ' proves is the only box so far.
                   ui.Form.SaveToolStripMenuItem.PerformClick() 'no transcript open yet
                   Assert.StartsWith("Error: ", ui.Messages.Single())
                   ui.Open(wav)
                   ui.Form.RtfEditor.Text = "Spoken words"
                   ' Ctrl+S writes the transcript beside the audio, which for save.wav is the file
                   ' save.transcript.rtf.
                   ui.Press(Keys.Control Or Keys.S)
                   Assert.Equal("Transcript saved", ui.Form.ToolStripStatusLabel1.Text)
                   Assert.Equal("Spoken words", Ui.TranscriptText(wav))
               End Sub)
    End Sub

    <Fact>
    Sub BoldItalicAndUnderlineFlipOnlyTheirOwnStyle()
        Ui.Run(Sub(ui)
                   Dim editor = ui.Form.RtfEditor
                   editor.SelectAll()
                   ' Starting from Bold and Italic makes each key show that it flips only its own
                   ' bit: Ctrl+B clears Bold, Ctrl+U adds Underline, and Ctrl+T, the italic key
                   ' here, clears Italic.
                   editor.SelectionFont = New Font(editor.Font, FontStyle.Bold Or FontStyle.Italic)
                   ui.Press(Keys.Control Or Keys.B)
                   Assert.Equal(FontStyle.Italic, editor.SelectionFont.Style)
                   ui.Press(Keys.Control Or Keys.U)
                   Assert.Equal(FontStyle.Italic Or FontStyle.Underline, editor.SelectionFont.Style)
                   ui.Press(Keys.Control Or Keys.T)
                   Assert.Equal(FontStyle.Underline, editor.SelectionFont.Style)
               End Sub)
    End Sub

    <Fact>
    Sub FontAppliesTheChosenFontAndColourToTheWholeEditor()
        Ui.Run(Sub(ui)
                   Dim editor = ui.Form.RtfEditor
                   Dim before = editor.Font
                   ui.Form.FontDialog1.Font = New Font(FontFamily.GenericSerif, 14)
                   ui.Form.FontDialog1.Color = Color.Red
                   ' Cancel must leave the font as it was; OK on the second Ctrl+F applies the
                   ' 14-point serif font and the red colour that were set on FontDialog1 before it
                   ' shows.
                   ui.Answer(DialogResult.Cancel)
                   ui.Press(Keys.Control Or Keys.F)
                   Assert.Equal(before, editor.Font)
                   ui.Answer(DialogResult.OK)
                   ui.Press(Keys.Control Or Keys.F)
                   Assert.Equal(14.0F, editor.Font.Size)
                   Assert.Equal(Color.Red, editor.ForeColor)
               End Sub)
    End Sub

    <Fact>
    Sub ZoomStepsAndResetsButNotOverThePlaceholder()
        Ui.Run(Sub(ui)
                   Dim editor = ui.Form.RtfEditor
                   ' While the editor still holds its starting text, Zoom In leaves the factor at
                   ' 1.
                   ui.Form.InToolStripMenuItem.PerformClick()
                   Assert.Equal(1.0F, editor.ZoomFactor)
                   editor.Text = "Spoken words"
                   ' Each step moves the factor by 1, and Reset or Ctrl+Multiply sets it back to
                   ' 1, giving 2, 3, 2, 1, 2, 1, 2, 1 as checked below.
                   Dim steps = New Action() {
                       AddressOf ui.Form.InToolStripMenuItem.PerformClick, Sub() ui.Press(Keys.Control Or Keys.Add),
                       AddressOf ui.Form.OutToolStripMenuItem.PerformClick, Sub() ui.Press(Keys.Control Or Keys.Subtract),
                       Sub() ui.Press(Keys.Control Or Keys.Add), AddressOf ui.Form.ResetToolStripMenuItem.PerformClick,
                       Sub() ui.Press(Keys.Control Or Keys.Add), Sub() ui.Press(Keys.Control Or Keys.Multiply)}
                   Dim zooms As New List(Of Single)
                   For Each [step] In steps
                       [step]()
                       zooms.Add(editor.ZoomFactor)
                   Next
                   Assert.Equal({2.0F, 3.0F, 2.0F, 1.0F, 2.0F, 1.0F, 2.0F, 1.0F}, zooms)
               End Sub)
    End Sub

    <Fact>
    Sub ExpertModeAsksAndSaysWhichItIs()
        Ui.Run(Sub(ui)
                   ' Each click shows the question and then a result box, which takes the empty
                   ' queue's No, so the results sit at odd indexes: OFF after No, ON after Yes to
                   ' On, and OFF after Yes to Off.
                   ui.Answer(DialogResult.No)
                   ui.Form.OnToolStripMenuItem.PerformClick()
                   ui.Answer(DialogResult.Yes)
                   ui.Form.OnToolStripMenuItem.PerformClick()
                   ui.Answer(DialogResult.Yes)
                   ui.Form.OffToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Expert Mode enables or disables warning and error messages.", ui.Messages(0))
                   Assert.Equal({"Expert Mode is OFF.", "Expert Mode is ON.", "Expert Mode is OFF."}, {ui.Messages(1), ui.Messages(3), ui.Messages(5)})
               End Sub)
    End Sub

    <Fact>
    Sub ExitPausesAsksThenSavesTheTranscriptAndEverySetting()
        Dim wav = Ui.MakeWav("exit.wav", 20)
        Ui.Run(Sub(ui)
                   ui.Open(wav)
                   ' Escape starts playing, so the unchanged position after the No shows that Exit
                   ' paused it.
                   ui.Press(Keys.Escape)
                   ui.Wait(300)
                   ui.Press(Keys.Alt Or Keys.X) 'answered No: the window stays, paused
                   Assert.Equal("Are you sure you want to exit?", ui.Messages.Last())
                   Dim paused = ui.Position()
                   ui.Wait(200)
                   Assert.Equal(paused, ui.Position())
                   Assert.False(ui.Form.IsDisposed)

                   ui.Form.RtfEditor.Text = "Last words"
                   ' The status bar reads "mm:ss - path", so its first five characters are the
                   ' timecode that the ini must hold.
                   Dim timecode = ui.Form.ToolStripStatusLabel1.Text.Substring(0, 5)
                   ui.Answer(DialogResult.Yes, DialogResult.Yes)
                   ui.Form.Close() 'closing the window goes the way of Exit
                   Assert.Equal("Save the transcript file?", ui.Messages.Last())
                   Assert.True(ui.Form.IsDisposed)
                   ' Settings are written in this order between WinScribe.INI=True and EOF=True;
                   ' with no ini at start, Font is empty and Backspace 3, Speed 5 and Zoom Factor
                   ' 1 are the values in use.
                   Assert.Equal({"WinScribe.INI=True", "Audio file=" & wav, "Backspace=3", "Expert Mode=False", "Font=", "Speed=5",
                                 "Timecode=" & timecode, "Transcript file=" & Ui.Transcript(wav), "Zoom Factor=1", "EOF=True"},
                                File.ReadAllLines(Ui.IniFile))
                   Assert.Equal("Last words", Ui.TranscriptText(wav))
               End Sub)
    End Sub

End Class
