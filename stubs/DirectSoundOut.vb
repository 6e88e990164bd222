' Stands in for NAudio.Wave.DirectSoundOut (NAudio's DirectSound output device, which needs dsound.dll).
' Nothing is played: a thread of its own takes the samples from the provider at real-time pace, keeping
' between half and all of the latency read ahead as the device's buffer does, and stops by itself once
' the provider gives no more and what was read has had its time.
Imports System.Threading

Namespace Global.NAudio.Wave

    Public Class DirectSoundOut
        Implements IWavePlayer

        Private ReadOnly latency As Integer
        Private waveProvider As IWaveProvider
        Private state As PlaybackState = PlaybackState.Stopped
        Private playbackThread As Thread
        Private volumeLevel As Single = 1

        Public Event PlaybackStopped As EventHandler(Of StoppedEventArgs) Implements IWavePlayer.PlaybackStopped

        Public Sub New(latency As Integer)
            Me.latency = latency
        End Sub

        Public Sub Init(waveProvider As IWaveProvider) Implements IWavePlayer.Init
            Me.waveProvider = waveProvider
        End Sub

        Public Sub Play() Implements IWavePlayer.Play
            If state = PlaybackState.Stopped Then
                state = PlaybackState.Playing
                playbackThread = New Thread(AddressOf PlaybackThreadFunc) With {.IsBackground = True}
                playbackThread.Start()
            Else
                state = PlaybackState.Playing
            End If
        End Sub

        Public Sub Pause() Implements IWavePlayer.Pause
            If state = PlaybackState.Playing Then state = PlaybackState.Paused
        End Sub

        ''' <summary>Waits for the thread, so the provider is no longer read once Stop returns.</summary>
        Public Sub [Stop]() Implements IWavePlayer.Stop
            state = PlaybackState.Stopped
            If playbackThread IsNot Nothing AndAlso playbackThread IsNot Thread.CurrentThread Then playbackThread.Join()
        End Sub

        Public ReadOnly Property PlaybackState As PlaybackState Implements IWavePlayer.PlaybackState
            Get
                Return state
            End Get
        End Property

        Public ReadOnly Property OutputWaveFormat As WaveFormat Implements IWavePlayer.OutputWaveFormat
            Get
                Return waveProvider.WaveFormat
            End Get
        End Property

        Public Property Volume As Single Implements IWavePlayer.Volume
            Get
                Return volumeLevel
            End Get
            Set(value As Single)
                ' The level is only stored and read back, never applied to any samples; NAudio's
                ' DirectSoundOut instead throws for any volume other than 1.
                volumeLevel = value
            End Set
        End Property

        Private Sub PlaybackThreadFunc()
            Dim format As WaveFormat = waveProvider.WaveFormat
            Dim buffer(format.ConvertLatencyToByteSize(latency \ 2) - 1) As Byte
            Dim clock As New Stopwatch()
            Dim taken As Long = 0
            Dim ended As Boolean = False
            Dim problem As Exception = Nothing
            Try
                Do While state <> PlaybackState.Stopped
                    If state = PlaybackState.Paused Then
                        clock.Stop()
                        Thread.Sleep(10)
                        Continue Do
                    End If
                    clock.Start()
                    Dim played As Long = clock.ElapsedMilliseconds * format.AverageBytesPerSecond \ 1000
                    If ended Then
                        If played >= taken Then Exit Do
                        Thread.Sleep(10)
                    ElseIf taken - played <= buffer.Length Then
                        Dim n As Integer = waveProvider.Read(buffer, 0, buffer.Length)
                        taken += n
                        ended = (n = 0)
                    Else
                        Thread.Sleep(10)
                    End If
                Loop
            Catch ex As Exception
                problem = ex
            End Try
            state = PlaybackState.Stopped
            RaiseEvent PlaybackStopped(Me, New StoppedEventArgs(problem))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub
    End Class

End Namespace
