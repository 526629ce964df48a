' STAND-IN for the recording engine "AudioSoundRecorder" (outside code) over the sound card's input
' (a device): it records from the shared microphone stand-in (SoundCardStandIn.MicrophoneStandIn:
' the GD_STUB_MIC file in real time, then silence) in the format asked for, at the input volume set.
Imports SoundCardStandIn

Namespace AudioEnginesStandIn

    Public Class AudioSoundRecorder
        Implements IDisposable

        Private Shared ReadOnly Rates As Integer() = {8000, 11025, 16000, 22050, 44100}

        ''' <summary>Raised on a worker thread with each block of recorded samples.</summary>
        Public Event RecordedData(ByVal buffer As Byte(), ByVal count As Integer)

        Public ReadOnly Property DisplaySpectrum As New SpectrumDisplay

        ''' <summary>Input volume 0-100; 50 leaves the samples as the microphone gives them.</summary>
        Public Property Volume As Short = 50

        Private WithEvents _mic As MicrophoneStandIn
        Private _rate As Integer
        Private _bits As Short
        Private _channels As Short

        ''' <summary>True when the recording device is ready; the stand-in's input always is.</summary>
        Public Function InitRecordingDevice() As Boolean
            Return True
        End Function

        ''' <summary>The PCM formats the input supports.</summary>
        Public Function GetFormatsCount() As Integer
            Return Rates.Length * 2
        End Function

        ''' <summary>A format's label, like "11025 Hz, Mono, 16 Bit".</summary>
        Public Function GetFormatDescription(ByVal index As Integer) As String
            Return String.Format("{0} Hz, Mono, {1} Bit", Rates(index \ 2), If(index Mod 2 = 0, 8, 16))
        End Function

        ''' <summary>Starts delivering RecordedData in the given PCM format; the input goes on where it
        ''' stopped last time while the format stays the same.</summary>
        Public Function StartRecording(ByVal sampleRate As Integer, ByVal bitsPerSample As Short, ByVal channels As Short) As Boolean
            If _mic Is Nothing OrElse sampleRate <> _rate OrElse bitsPerSample <> _bits OrElse channels <> _channels Then
                If _mic IsNot Nothing Then _mic.Dispose()
                _rate = sampleRate : _bits = bitsPerSample : _channels = channels
                _mic = New MicrophoneStandIn(sampleRate, bitsPerSample, channels)
            End If
            _mic.Start()
            Return True
        End Function

        Public Sub StopRecording()
            If _mic IsNot Nothing Then _mic.Stop()
            DisplaySpectrum.Clear()
        End Sub

        Private Sub _mic_DataAvailable(ByVal buffer As Byte(), ByVal count As Integer) Handles _mic.DataAvailable
            If Volume <> 50 Then
                Dim gain As Double = Math.Max(0, CInt(Volume)) / 50
                For i As Integer = 0 To count - 1 Step _bits \ 8
                    If _bits = 8 Then
                        buffer(i) = CByte(Math.Max(0, Math.Min(255, (CInt(buffer(i)) - 128) * gain + 128)))
                    Else
                        Dim v As Short = CShort(Math.Max(-32768, Math.Min(32767, BitConverter.ToInt16(buffer, i) * gain)))
                        buffer(i) = CByte(v And &HFF) : buffer(i + 1) = CByte((v >> 8) And &HFF)
                    End If
                Next
            End If
            RaiseEvent RecordedData(buffer, count)
            DisplaySpectrum.Draw(SpectrumDisplay.ToSamples(buffer, count, _bits, _channels))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _mic IsNot Nothing Then _mic.Dispose()
        End Sub

    End Class

End Namespace
