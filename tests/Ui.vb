<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test driver: starts WinScribe through its own entry point on a thread of its own, runs the test once
''' Form1 shows, and answers each message box and dialog that the form opens from a queue of replies
''' (No when the queue is empty), keeping the text of each one.
''' </summary>
Friend Class Ui

    Friend Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "winscribe-tests-" & Guid.NewGuid().ToString("N"))
    Friend Shared ReadOnly IniFile As String = Path.Combine(Folder, "WinScribe", "winscribe.ini")

    Friend Form As Form1
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly replies As New Queue(Of Object)
    Private ReadOnly answered As New HashSet(Of Form)
    Private WithEvents Answerer As New Timer With {.Interval = 50}
    Private WithEvents Starter As New Timer With {.Interval = 50}
    Private ReadOnly body As Action(Of Ui)
    Private failure As Exception

    Shared Sub New()
        ' Form1 reads its settings folder from the application-data folder, which Mono takes from here.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Folder)
        Directory.CreateDirectory(Path.GetDirectoryName(IniFile))
    End Sub

    Private Sub New(body As Action(Of Ui))
        Me.body = body
    End Sub

    ''' <summary>Runs body against a new start of the program with the given winscribe.ini, or none.</summary>
    Shared Sub Run(body As Action(Of Ui), Optional ini As String = Nothing)
        If ini Is Nothing Then File.Delete(IniFile) Else File.WriteAllText(IniFile, ini)
        ' Form1 keeps its state in Shared fields: clear it, as a new process would have it.
        For Each name In {"strAudioFileName", "strTranscriptFileName", "strTimecode", "blnPlaying", "blnLoopOn", "blnExpertMode"}
            Dim field = GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static)
            field.SetValue(Nothing, If(field.FieldType Is GetType(Boolean), CObj(False), Nothing))
        Next
        Dim ui As Ui = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                ui = New Ui(body)
                ui.Answerer.Start()
                ui.Starter.Start()
                GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
            End Sub) With {.IsBackground = True}
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(60000), "WinScribe did not end")
        If ui.failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ui.failure).Throw()
    End Sub

    Private Sub Starter_Tick(sender As Object, e As EventArgs) Handles Starter.Tick
        Form = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
        If Form Is Nothing OrElse Not Form.Visible Then Return
        Starter.Stop()
        Try
            body(Me)
        Catch ex As Exception
            failure = ex
        End Try
        Answerer.Stop()
        If Not Form.IsDisposed Then Form.Dispose()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        ' A box stays visible a moment after its answer: each is answered once.
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is Form1 AndAlso f.Visible).ToList()
            If Not answered.Add(box) Then Continue For
            Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Messages.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
            Dim reply = If(replies.Count > 0, replies.Dequeue(), DialogResult.No)
            If text IsNot Nothing Then
                box.DialogResult = reply
            ElseIf TypeOf reply Is String Then 'the open dialog: the name typed in, then Open
                FieldOf(Of ComboBox)(GetType(FileDialog), Form.OpenFileDialog1, "fileNameComboBox").Text = reply
                FieldOf(Of Button)(GetType(FileDialog), Form.OpenFileDialog1, "openSaveButton").PerformClick()
            Else 'the font dialog
                FieldOf(Of Button)(GetType(FontDialog), Form.FontDialog1, If(reply = DialogResult.OK, "okButton", "cancelButton")).PerformClick()
            End If
        Next
    End Sub

    Private Shared Function FieldOf(Of T)(type As Type, owner As Object, name As String) As T
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>Queues the replies to the next boxes: a DialogResult, or a file name for the open dialog.</summary>
    Sub Answer(ParamArray replies() As Object)
        answered.Clear() 'the boxes answered so far have closed, and a dialog may be shown again
        For Each reply In replies
            Me.replies.Enqueue(reply)
        Next
    End Sub

    ''' <summary>A key press, seen by Form1 first as its KeyPreview makes it.</summary>
    Sub Press(keys As Keys)
        Raise(Form, "OnKeyDown", New KeyEventArgs(keys))
    End Sub

    Sub JumpTo(text As String)
        Form.TxtJumpTo.Text = text
        Raise(Form.TxtJumpTo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    Shared Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    Sub Open(file As String)
        Answer(file)
        Press(Keys.Control Or Keys.O)
    End Sub

    Function Position() As Double
        Return Form.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition
    End Function

    Sub Wait(milliseconds As Integer)
        Dim clock = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Runs action after the given time, from the message loop, as a user's later click would.</summary>
    Sub After(milliseconds As Integer, action As Action)
        Dim timer As New Timer With {.Interval = milliseconds}
        AddHandler timer.Tick, Sub()
                                   timer.Dispose()
                                   action()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>A silent WAV file of the given length.</summary>
    Shared Function MakeWav(name As String, seconds As Integer) As String
        Dim file = Path.Combine(Folder, name)
        Using writer As New NAudio.Wave.WaveFileWriter(file, New NAudio.Wave.WaveFormat(8000, 8, 1))
            Dim second(7999) As Byte
            For i = 1 To seconds
                writer.Write(second, 0, second.Length)
            Next
        End Using
        Return file
    End Function

    ''' <summary>An MP3 file of silent frames: MPEG-1 Layer III, 128 kbit/s, 44.1 kHz, 417 bytes and
    ''' 1152 samples a frame.</summary>
    Shared Function MakeMp3(name As String, frames As Integer) As String
        Dim file = Path.Combine(Folder, name)
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90 : frame(3) = &H64
        Using stream = IO.File.Create(file)
            For i = 1 To frames
                stream.Write(frame, 0, frame.Length)
            Next
        End Using
        Return file
    End Function

    Shared Function Transcript(audioFile As String) As String
        Return Path.ChangeExtension(audioFile, ".transcript.rtf")
    End Function

    Shared Function TranscriptText(audioFile As String) As String
        Using box As New RichTextBox
            box.LoadFile(Transcript(audioFile))
            Return box.Text.TrimEnd()
        End Using
    End Function

End Class
