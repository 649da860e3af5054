' Stand-in for NAudio.Wasapi's WasapiOut (see CoreAudio.vb). It reads the provider it was given
' at the real-time byte rate of the provider's WaveFormat on a background thread and sends the
' samples nowhere, so a stream's Position advances while Playing and stops while Paused or Stopped.
Imports System.Threading
Imports NAudio.CoreAudioApi

Namespace NAudio.Wave

    Public Class WasapiOut
        Implements IDisposable

        Private Const ChunkMilliseconds As Integer = 10
        Private ReadOnly stateLock As New Object
        Private provider As IWaveProvider
        Private reader As Thread
        Private state As PlaybackState = PlaybackState.Stopped

        ''' <summary>
        ''' shareMode, useEventSync and latency are ignored here; NAudio's WasapiOut uses them to
        ''' set up its audio client.
        ''' </summary>
        Public Sub New(device As MMDevice, shareMode As AudioClientShareMode, useEventSync As Boolean, latency As Integer)
            If device Is Nothing Then Throw New ArgumentNullException(NameOf(device))
        End Sub

        Public ReadOnly Property PlaybackState As PlaybackState
            Get
                Return state
            End Get
        End Property

        Public Sub Init(waveProvider As IWaveProvider)
            provider = waveProvider
        End Sub

        Public Sub Play()
            If provider Is Nothing Then Throw New InvalidOperationException("Must call Init first")
            SyncLock stateLock
                state = PlaybackState.Playing
                If reader Is Nothing Then
                    reader = New Thread(AddressOf ReadLoop) With {.IsBackground = True}
                    reader.Start()
                End If
            End SyncLock
        End Sub

        Public Sub Pause()
            SyncLock stateLock
                If state = PlaybackState.Playing Then state = PlaybackState.Paused
            End SyncLock
        End Sub

        ''' <summary>
        ''' This stub only sets the state and lets the reader thread exit on its next pass, while
        ''' NAudio's Stop also waits for its playback thread to end.
        ''' </summary>
        Public Sub [Stop]()
            SyncLock stateLock
                state = PlaybackState.Stopped
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub

        Private Sub ReadLoop()
            Dim format As WaveFormat = provider.WaveFormat
            Dim align As Integer = Math.Max(1, format.BlockAlign)
            Dim perChunk As Integer = format.AverageBytesPerSecond * ChunkMilliseconds \ 1000
            Dim chunk As Integer = Math.Max(align, (perChunk \ align) * align)
            Dim buffer(chunk - 1) As Byte
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Dim due As Long = 0
            Do
                SyncLock stateLock
                    If state = PlaybackState.Stopped Then
                        reader = Nothing
                        Exit Do
                    End If
                    If state = PlaybackState.Playing AndAlso clock.ElapsedMilliseconds >= due Then
                        If provider.Read(buffer, 0, chunk) = 0 Then
                            state = PlaybackState.Stopped
                            reader = Nothing
                            Exit Do
                        End If
                        due += ChunkMilliseconds
                    ElseIf state = PlaybackState.Paused Then
                        due = clock.ElapsedMilliseconds
                    End If
                End SyncLock
                Thread.Sleep(1)
            Loop
        End Sub

    End Class

End Namespace
