' Stand-in for the WMPLib interfaces of the Windows Media Player control, which needs COM and is not on
' this machine. Only the members that WinScribe calls are here. Player does the work: NAudio reads the
' duration from the file, and the position runs on a real clock times the rate. It makes no sound: the
' audio device is not rebuilt.
Namespace WMPLib

    Public Interface IWMPMedia
        ReadOnly Property duration As Double
    End Interface

    Public Interface IWMPControls
        Sub play()
        Sub pause()
        Sub [stop]()
        Property currentPosition As Double
        ReadOnly Property currentItem As IWMPMedia
        ReadOnly Property currentPositionString As String
    End Interface

    Public Interface IWMPSettings
        Property rate As Double
        Property volume As Integer
    End Interface

    Friend Class Player
        Implements IWMPControls, IWMPSettings, IWMPMedia

        Private ReadOnly clock As New Stopwatch
        Private dblStartPosition, dblDuration As Double
        Private dblRate As Double = 1
        Private strUrl As String = ""

        Sub Open(url As String)
            clock.Reset()
            dblStartPosition = 0
            strUrl = url
            dblDuration = ReadDuration(url)
        End Sub

        ''' <summary>The length in seconds, or 0 for a file that can't be read.</summary>
        Private Shared Function ReadDuration(url As String) As Double
            Try
                Select Case IO.Path.GetExtension(url).ToLowerInvariant()
                    Case ".wav"
                        Using reader As New WaveFileReader(url)
                            Return reader.TotalTime.TotalSeconds
                        End Using
                    Case ".mp3"
                        Dim dblSeconds As Double
                        Using stream = IO.File.OpenRead(url)
                            Dim frame = Mp3Frame.LoadFromStream(stream)
                            While frame IsNot Nothing
                                dblSeconds += frame.SampleCount / frame.SampleRate
                                frame = Mp3Frame.LoadFromStream(stream)
                            End While
                        End Using
                        Return dblSeconds
                End Select
            Catch ex As Exception
            End Try
            Return 0
        End Function

        Public Sub play() Implements IWMPControls.play
            If strUrl <> "" Then clock.Start()
        End Sub

        Public Sub pause() Implements IWMPControls.pause
            dblStartPosition = currentPosition
            clock.Reset()
        End Sub

        Public Sub [stop]() Implements IWMPControls.stop
            clock.Reset()
            dblStartPosition = 0
        End Sub

        ''' <summary>Seconds from the start; playing stops at the end of the item.</summary>
        Public Property currentPosition As Double Implements IWMPControls.currentPosition
            Get
                Dim dblPosition = dblStartPosition + clock.Elapsed.TotalSeconds * dblRate
                If dblPosition >= dblDuration Then
                    clock.Reset()
                    dblStartPosition = dblDuration
                    Return dblDuration
                End If
                Return dblPosition
            End Get
            Set(value As Double)
                dblStartPosition = value
                If clock.IsRunning Then clock.Restart()
            End Set
        End Property

        Public ReadOnly Property currentItem As IWMPMedia Implements IWMPControls.currentItem
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property duration As Double Implements IWMPMedia.duration
            Get
                Return dblDuration
            End Get
        End Property

        ''' <summary>"mm:ss" of the position once a file is open, empty before.</summary>
        Public ReadOnly Property currentPositionString As String Implements IWMPControls.currentPositionString
            Get
                If strUrl = "" Then Return ""
                Dim intSeconds = CInt(Math.Floor(currentPosition))
                Return String.Format("{0:00}:{1:00}", intSeconds \ 60, intSeconds Mod 60)
            End Get
        End Property

        ''' <summary>Playback speed; a change while playing goes on from the current position.</summary>
        Public Property rate As Double Implements IWMPSettings.rate
            Get
                Return dblRate
            End Get
            Set(value As Double)
                currentPosition = currentPosition
                dblRate = value
            End Set
        End Property

        Public Property volume As Integer Implements IWMPSettings.volume

    End Class

End Namespace
