' Stands in for System.Speech.Synthesis (SpeechSynthesizer, SynthesizerState): speaks through espeak-ng,
' or, where the machine has no sound device, has it write the speech to a .wav in the temp folder.
Imports System.IO
Namespace System.Speech.Synthesis
    ''' <summary>
    ''' Has no Paused member, unlike System.Speech's SynthesizerState.
    ''' </summary>
    Public Enum SynthesizerState
        Ready
        Speaking
    End Enum
    Public Class SpeechSynthesizer
        Private ReadOnly _queue As New Queue(Of String)
        Private _current As Process
        ''' <summary>
        ''' Accepts any value and clamps it to 0–100 only when speech starts, whereas System.Speech
        ''' throws ArgumentOutOfRangeException when it is set outside that range.
        ''' </summary>
        Public Property Volume As Integer = 100

        ' Speaking while espeak-ng runs or texts wait in the queue.
        Public ReadOnly Property State As SynthesizerState
            Get
                SyncLock _queue
                    Return If(_current Is Nothing, SynthesizerState.Ready, SynthesizerState.Speaking)
                End SyncLock
            End Get
        End Property

        Public Sub SpeakAsync(textToSpeak As String)
            SyncLock _queue
                _queue.Enqueue(textToSpeak)
                If _current Is Nothing Then SpeakNext()
            End SyncLock
        End Sub

        Public Sub SpeakAsyncCancelAll()
            SyncLock _queue
                _queue.Clear()
                If _current IsNot Nothing Then
                    RemoveHandler _current.Exited, AddressOf Spoken
                    Try
                        _current.Kill()
                    Catch ex As InvalidOperationException
                    End Try
                    _current = Nothing
                End If
            End SyncLock
        End Sub

        ' Called with _queue locked.
        Private Sub SpeakNext()
            If _queue.Count = 0 Then
                _current = Nothing
                Return
            End If
            Dim args As String = "-a " & Math.Max(0, Math.Min(100, Volume)) & " --stdin"
            If Not Directory.Exists("/dev/snd") Then args &= " -w """ & Path.Combine(Path.GetTempPath(), "SpeechSynthesizer.wav") & """"
            _current = New Process With {.EnableRaisingEvents = True,
                .StartInfo = New ProcessStartInfo("espeak-ng", args) With {.UseShellExecute = False, .RedirectStandardInput = True}}
            AddHandler _current.Exited, AddressOf Spoken
            _current.Start()
            _current.StandardInput.Write(_queue.Dequeue())
            _current.StandardInput.Close()
        End Sub

        Private Sub Spoken(sender As Object, e As EventArgs)
            SyncLock _queue
                If sender Is _current Then SpeakNext()
            End SyncLock
        End Sub
    End Class
End Namespace
