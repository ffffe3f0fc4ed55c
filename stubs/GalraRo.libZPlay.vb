' Stand-in for libZPlay, the player library (a Windows DLL) that cannot be had here. It does the
' player's work on the file it is given: NLayer decodes the MP3 and a clock plays the stream in
' place of the sound device. For each change of what would be heard it writes one line to
' standard output.
Imports System.Threading

Namespace GalraRo.libZPlay

    Public Enum TTimeFormat
        tfMillisecond = 1
        tfSecond = 2
    End Enum

    Public Enum TStreamFormat
        sfAutodetect = 0
    End Enum

    Public Enum TSeekMethod
        smFromBeginning = 1
        smFromCurrentForward = 2
        smFromCurrentBackward = 4
    End Enum

    <Flags()> _
    Public Enum TCallbackMessage
        MsgStreamBufferDoneAsync = 1
        MsgNextSongAsync = 2
        MsgEnterVolumeSlideAsync = 4
        MsgExitVolumeSlideAsync = 8
    End Enum

    Public Structure TStreamTime
        Public sec As UInteger
        Public ms As UInteger
    End Structure

    Public Structure TStreamInfo
        Public Length As TStreamTime
    End Structure

    Public Structure TStreamStatus
        ' Cycles of the running loop still to play; 0 when no loop runs.
        Public nLoop As UInteger
    End Structure

    ' The program only creates it; the stand-in reads nothing from it.
    Public Class TStreamLoadInfo
    End Class

    Public Delegate Function TCallbackFunc(ByVal user_data As Integer, ByVal msg As TCallbackMessage, ByVal param1 As UInteger, ByVal param2 As UInteger) As Integer

    Public Class ZPlay

        Private ReadOnly gate As New Object
        Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()
        Private ReadOnly ticker As Timer

        ' Decoded sound, channels interleaved.
        Private samples As Single()
        Private sampleRate As Integer
        Private channels As Integer
        Private lengthMs As Double
        Private lastError As String = ""

        Private positionMs As Double
        Private lastTickMs As Double
        Private playing As Boolean
        Private paused As Boolean
        Private loopStartMs As Double
        Private loopEndMs As Double
        Private loopsLeft As UInteger
        Private continueAfterLoop As Boolean
        Private ranOut As Boolean

        Private tempo As Integer = 100
        Private pitch As Integer = 100
        Private preampGain As Integer
        Private playerLeft As Integer = 100
        Private playerRight As Integer = 100
        Private masterLeft As Integer = 100
        Private masterRight As Integer = 100

        Private callback As TCallbackFunc
        Private callbackMessages As TCallbackMessage
        Private callbackUserData As Integer

        Public Sub New()
            ticker = New Timer(AddressOf Tick, Nothing, Timeout.Infinite, Timeout.Infinite)
        End Sub

        ''' <summary>
        ''' Only MPEG audio is decoded, through NLayer, and the format argument is ignored; libZPlay
        ''' itself also opens other formats such as WAV, OGG and FLAC, and can autodetect them.
        ''' </summary>
        Public Function OpenFile(ByVal fileName As String, ByVal format As TStreamFormat) As Boolean
            Dim decoded As New List(Of Single)
            Dim rate As Integer
            Dim channelCount As Integer
            Try
                Using mpeg As New NLayer.MpegFile(fileName)
                    rate = mpeg.SampleRate
                    channelCount = mpeg.Channels
                    Dim buffer(8191) As Single
                    Dim count As Integer = mpeg.ReadSamples(buffer, 0, buffer.Length)
                    While count > 0
                        Dim chunk(count - 1) As Single
                        Array.Copy(buffer, chunk, count)
                        decoded.AddRange(chunk)
                        count = mpeg.ReadSamples(buffer, 0, buffer.Length)
                    End While
                End Using
            Catch ex As Exception
                lastError = "Can't open " & fileName & ": " & ex.Message
                Return False
            End Try
            If decoded.Count = 0 OrElse rate = 0 Then
                lastError = "Can't open " & fileName & ": no MPEG audio found"
                Return False
            End If
            SyncLock gate
                samples = decoded.ToArray()
                sampleRate = rate
                channels = channelCount
                lengthMs = 1000.0 * samples.Length / channels / sampleRate
                positionMs = 0
                playing = False
                paused = False
                loopsLeft = 0
            End SyncLock
            Say("open " & fileName & " (" & CLng(lengthMs) & " ms)")
            Return True
        End Function

        Public Function GetError() As String
            Return lastError
        End Function

        Public Function Close() As Boolean
            Dim wasOpen As Boolean
            SyncLock gate
                wasOpen = samples IsNot Nothing
                samples = Nothing
                lengthMs = 0
                positionMs = 0
                playing = False
                paused = False
                loopsLeft = 0
                ticker.Change(Timeout.Infinite, Timeout.Infinite)
            End SyncLock
            If wasOpen Then Say("close")
            Return True
        End Function

        Public Function StartPlayback() As Boolean
            SyncLock gate
                If samples Is Nothing Then
                    lastError = "No stream is open"
                    Return False
                End If
                If positionMs >= lengthMs Then positionMs = 0
                loopsLeft = 0
                Run()
            End SyncLock
            Say("play from " & CLng(positionMs) & " ms")
            Return True
        End Function

        Public Function StopPlayback() As Boolean
            Dim wasPlaying As Boolean
            SyncLock gate
                Advance()
                wasPlaying = playing
                playing = False
                paused = False
                loopsLeft = 0
                positionMs = 0
            End SyncLock
            If wasPlaying Then Say("stop")
            Return True
        End Function

        Public Function PausePlayback() As Boolean
            SyncLock gate
                Advance()
                If Not playing Or paused Then Return False
                paused = True
            End SyncLock
            Say("pause at " & CLng(positionMs) & " ms")
            Return True
        End Function

        Public Function ResumePlayback() As Boolean
            SyncLock gate
                If Not paused Then Return False
                paused = False
                lastTickMs = clock.Elapsed.TotalMilliseconds
            End SyncLock
            Say("resume at " & CLng(positionMs) & " ms")
            Return True
        End Function

        ''' <summary>
        ''' Plays from StartTime to EndTime, then jumps back to StartTime, NumberOfCycles times in
        ''' all. An end past the stream is taken as the stream's end.
        ''' </summary>
        Public Function PlayLoop(ByVal fFormatStartTime As TTimeFormat, ByRef StartTime As TStreamTime, ByVal fFormatEndTime As TTimeFormat, ByRef EndTime As TStreamTime, ByVal NumberOfCycles As UInteger, ByVal ContinuePlaying As Boolean) As Boolean
            SyncLock gate
                If samples Is Nothing Then
                    lastError = "No stream is open"
                    Return False
                End If
                Dim startMs As Double = ToMs(fFormatStartTime, StartTime)
                Dim endMs As Double = Math.Min(ToMs(fFormatEndTime, EndTime), lengthMs)
                If startMs >= endMs Then
                    lastError = "Loop start is not before its end"
                    Return False
                End If
                loopStartMs = startMs
                loopEndMs = endMs
                loopsLeft = NumberOfCycles
                continueAfterLoop = ContinuePlaying
                positionMs = startMs
                Run()
            End SyncLock
            Say("loop " & CLng(loopStartMs) & "-" & CLng(loopEndMs) & " ms, " & NumberOfCycles & " cycles")
            Return True
        End Function

        Public Function Seek(ByVal fFormat As TTimeFormat, ByRef Position As TStreamTime, ByVal MoveMethod As TSeekMethod) As Boolean
            SyncLock gate
                If samples Is Nothing Then
                    lastError = "No stream is open"
                    Return False
                End If
                Advance()
                Dim amount As Double = ToMs(fFormat, Position)
                If MoveMethod = TSeekMethod.smFromCurrentForward Then
                    amount = positionMs + amount
                ElseIf MoveMethod = TSeekMethod.smFromCurrentBackward Then
                    amount = positionMs - amount
                End If
                positionMs = Math.Max(0, Math.Min(amount, lengthMs))
            End SyncLock
            Say("seek to " & CLng(positionMs) & " ms")
            Return True
        End Function

        Public Sub GetPosition(ByRef Position As TStreamTime)
            SyncLock gate
                Advance()
                Position.ms = CUInt(Math.Floor(positionMs))
                Position.sec = CUInt(Math.Floor(positionMs / 1000))
            End SyncLock
        End Sub

        Public Sub GetStreamInfo(ByRef Info As TStreamInfo)
            SyncLock gate
                Info.Length.ms = CUInt(Math.Floor(lengthMs))
                Info.Length.sec = CUInt(Math.Floor(lengthMs / 1000))
            End SyncLock
        End Sub

        Public Sub GetStatus(ByRef Status As TStreamStatus)
            SyncLock gate
                Advance()
                Status.nLoop = loopsLeft
            End SyncLock
        End Sub

        Public Function SetTempo(ByVal nTempo As Integer) As Boolean
            SyncLock gate
                Advance()
                tempo = nTempo
            End SyncLock
            Say("tempo " & nTempo)
            Return True
        End Function

        ''' <summary>
        ''' The value is only stored and never alters the samples or the VU levels, unlike libZPlay,
        ''' which shifts the pitch of playback.
        ''' </summary>
        Public Function SetPitch(ByVal nPitch As Integer) As Boolean
            pitch = nPitch
            Say("pitch " & nPitch)
            Return True
        End Function

        ''' <summary>
        ''' The volumes are only stored and used to scale the VU levels; libZPlay applies the player
        ''' volume to the sound it outputs.
        ''' </summary>
        Public Function SetPlayerVolume(ByVal nLeftVolume As Integer, ByVal nRightVolume As Integer) As Boolean
            playerLeft = nLeftVolume
            playerRight = nRightVolume
            Say("player volume " & nLeftVolume & " " & nRightVolume)
            Return True
        End Function

        Public Sub GetPlayerVolume(ByRef nLeftVolume As Integer, ByRef nRightVolume As Integer)
            nLeftVolume = playerLeft
            nRightVolume = playerRight
        End Sub

        ''' <summary>
        ''' The values are only kept for GetMasterVolume, whereas libZPlay sets the volume of the
        ''' output device.
        ''' </summary>
        Public Function SetMasterVolume(ByVal nLeftVolume As Integer, ByVal nRightVolume As Integer) As Boolean
            masterLeft = nLeftVolume
            masterRight = nRightVolume
            Say("master volume " & nLeftVolume & " " & nRightVolume)
            Return True
        End Function

        Public Sub GetMasterVolume(ByRef nLeftVolume As Integer, ByRef nRightVolume As Integer)
            nLeftVolume = masterLeft
            nRightVolume = masterRight
        End Sub

        ''' <summary>
        ''' Only the gain is stored and no equalizer is applied, unlike libZPlay, which applies the
        ''' preamp gain to its output.
        ''' </summary>
        Public Function SetEqualizerPreampGain(ByVal nGain As Integer) As Boolean
            preampGain = nGain
            Return True
        End Function

        ''' <summary>
        ''' Peak level, 0 to 100, of each channel over the next 50 ms of the stream, scaled by the
        ''' player volume; 0 while nothing plays.
        ''' </summary>
        Public Sub GetVUData(ByRef nLeftChannel As Integer, ByRef nRightChannel As Integer)
            Dim left As Single = 0
            Dim right As Single = 0
            SyncLock gate
                Advance()
                If playing And Not paused Then
                    Dim first As Integer = CInt(Math.Floor(positionMs * sampleRate / 1000)) * channels
                    Dim last As Integer = Math.Min(samples.Length, first + sampleRate \ 20 * channels)
                    For i As Integer = first To last - channels Step channels
                        left = Math.Max(left, Math.Abs(samples(i)))
                        right = Math.Max(right, Math.Abs(samples(i + channels - 1)))
                    Next
                End If
                nLeftChannel = Level(left, playerLeft)
                nRightChannel = Level(right, playerRight)
            End SyncLock
        End Sub

        Public Function SetCallbackFunc(ByVal CallbackFunc As TCallbackFunc, ByVal Messages As TCallbackMessage, ByVal UserData As Integer) As Boolean
            callback = CallbackFunc
            callbackMessages = Messages
            callbackUserData = UserData
            Return True
        End Function

        Private Shared Function Level(ByVal peak As Single, ByVal volume As Integer) As Integer
            Return Math.Max(0, Math.Min(100, CInt(peak * volume)))
        End Function

        Private Shared Function ToMs(ByVal fFormat As TTimeFormat, ByVal time As TStreamTime) As Double
            If fFormat = TTimeFormat.tfSecond Then Return time.sec * 1000.0
            Return time.ms
        End Function

        ' Callers hold the gate.
        Private Sub Run()
            playing = True
            paused = False
            lastTickMs = clock.Elapsed.TotalMilliseconds
            ticker.Change(20, 20)
        End Sub

        ''' <summary>
        ''' Moves the position on by the time since the last call, times tempo / 100, through the
        ''' loop's cycles and up to the end of the stream. When playing runs out of data it notes
        ''' it for the ticker, which sends the message. Callers hold the gate.
        ''' </summary>
        Private Sub Advance()
            Dim now As Double = clock.Elapsed.TotalMilliseconds
            Dim elapsed As Double = now - lastTickMs
            lastTickMs = now
            If Not playing Or paused Then Return
            positionMs += elapsed * tempo / 100
            While loopsLeft > 0 AndAlso positionMs >= loopEndMs
                loopsLeft -= 1UI
                If loopsLeft > 0 Then
                    positionMs = loopStartMs + (positionMs - loopEndMs)
                ElseIf Not continueAfterLoop Then
                    positionMs = loopEndMs
                    playing = False
                    ranOut = True
                    Return
                End If
            End While
            If positionMs >= lengthMs Then
                positionMs = lengthMs
                playing = False
                ranOut = True
            End If
        End Sub

        Private Sub Tick(ByVal state As Object)
            Dim done As Boolean
            SyncLock gate
                Advance()
                done = ranOut
                ranOut = False
                If Not playing Then ticker.Change(Timeout.Infinite, Timeout.Infinite)
            End SyncLock
            If done Then
                Say("end of data at " & CLng(positionMs) & " ms")
                If callback IsNot Nothing AndAlso (callbackMessages And TCallbackMessage.MsgStreamBufferDoneAsync) <> 0 Then
                    callback(callbackUserData, TCallbackMessage.MsgStreamBufferDoneAsync, 0, 0)
                End If
            End If
        End Sub

        Private Shared Sub Say(ByVal line As String)
            Console.WriteLine("libZPlay: " & line)
        End Sub

    End Class

End Namespace
