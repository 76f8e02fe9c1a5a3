''' <summary>
''' Checks that About, Ctrl+H, Check for update and Getting started video each open one box, in that
''' order, with the expected text; no replies are queued, so each box is answered No.
''' </summary>
Public Class HelpTests

    <Fact>
    Sub HelpItemsShowTheirMessages()
        Ui.Run(Sub(ui)
                   ui.Form.AboutToolStripMenuItem.PerformClick()
                   ui.Press(Keys.Control Or Keys.H)
                   ui.Form.CheckForUpdateToolStripMenuItem.PerformClick()
                   ui.Form.GettingStartedVideoToolStripMenuItem.PerformClick()
                   ' The About text contains the assembly's informational version, so the test
                   ' reads it the same way.
                   Dim version = GetType(Form1).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion
                   Assert.StartsWith("WinScribe " & version & vbCrLf & "Copyright " & ChrW(169) & " 2020 Jane Doe", ui.Messages(0))
                   Assert.StartsWith("Ctrl+Numpad+= Zoom in", ui.Messages(1))
                   Assert.Equal("WinScribe checks for updates automatically at startup.", ui.Messages(2))
                   Assert.Equal("Feature Not yet implemented.", ui.Messages(3))
               End Sub)
    End Sub

End Class
