''' <summary>
''' Starts the program with a winscribe.ini that sets Backspace 7, Expert Mode on and Zoom Factor 2,
''' and checks that each setting reaches the form while no audio file is loaded.
''' </summary>
Public Class StartTests

    <Fact>
    Sub StartLoadsSettingsAndShowsNoAudioFile()
        Ui.Run(Sub(ui)
                   Assert.Equal("No audio file loaded", ui.Form.ToolStripStatusLabel1.Text)
                   Assert.Equal(7D, ui.Form.NumUDbackspaceTime.Value)
                   Assert.Equal(2.0F, ui.Form.RtfEditor.ZoomFactor)
                   ui.JumpTo("1") 'refused: with Expert Mode on, a beep and no message
                   Assert.Empty(ui.Messages)
               End Sub, "WinScribe.INI=True" & vbCrLf & "Backspace=7" & vbCrLf & "Expert Mode=True" & vbCrLf & "Zoom Factor=2" & vbCrLf & "EOF=True")
    End Sub

End Class
