' STAND-IN for the sound card's microphone input (a device; there is no sound card here).
' It delivers, in real time, the samples of the PCM WAV file named by the environment variable
' GD_STUB_MIC, converted to the format asked for, and then silence (silence alone when the
' variable is unset or the file cannot be read).
Imports System.Threading

Namespace SoundCardStandIn

    Public Class MicrophoneStandIn
        Implements IDisposable

        ''' <summary>Raised on a worker thread every Interval ms with the next block of samples.</summary>
        Public Event DataAvailable(ByVal buffer As Byte(), ByVal count As Integer)

        Public Property Interval As Integer = 50

        Private ReadOnly _rate As Integer
        Private ReadOnly _bits As Short
        Private ReadOnly _channels As Short
        Private _source As Byte()
        Private _offset As Integer
        Private _timer As Timer

        Public Sub New(ByVal sampleRate As Integer, ByVal bitsPerSample As Short, ByVal channels As Short)
            _rate = sampleRate : _bits = bitsPerSample : _channels = channels
            _source = LoadSource(Environment.GetEnvironmentVariable("GD_STUB_MIC"), sampleRate, bitsPerSample, channels)
        End Sub

        Public ReadOnly Property BlockAlign As Integer
            Get
                Return _channels * (_bits \ 8)
            End Get
        End Property

        Public Sub Start()
            If _timer Is Nothing Then _timer = New Timer(AddressOf Tick, Nothing, Interval, Interval)
        End Sub

        Public Sub [Stop]()
            If _timer IsNot Nothing Then _timer.Dispose()
            _timer = Nothing
        End Sub

        ''' <summary>Takes the next count bytes of input: the file's samples first, then silence.</summary>
        Public Function Take(ByVal count As Integer) As Byte()
            Dim b(count - 1) As Byte
            If _bits = 8 Then
                For i As Integer = 0 To count - 1 : b(i) = 128 : Next
            End If
            Dim n As Integer = Math.Max(0, Math.Min(count, _source.Length - _offset))
            Array.Copy(_source, _offset, b, 0, n)
            _offset += n
            Return b
        End Function

        Private Sub Tick(ByVal state As Object)
            Dim count As Integer = CInt(CLng(_rate) * Interval \ 1000) * BlockAlign
            Dim b As Byte() = Take(count)
            RaiseEvent DataAvailable(b, count)
        End Sub

        ''' <summary>Reads a PCM WAV file and converts it to the given rate, bits and channels.</summary>
        Public Shared Function LoadSource(ByVal path As String, ByVal rate As Integer, ByVal bits As Short, ByVal channels As Short) As Byte()
            If String.IsNullOrEmpty(path) OrElse Not File.Exists(path) Then Return New Byte() {}
            Try
                Dim tag As Integer, srcRate As Integer, srcBits As Short, srcCh As Short
                Dim audio As Byte() = ReadWave(path, tag, srcRate, srcBits, srcCh)
                If tag = 1 AndAlso srcRate > 0 AndAlso audio IsNot Nothing Then Return Convert(audio, 0, audio.Length, srcRate, srcBits, srcCh, rate, bits, channels)
            Catch ex As IOException
            End Try
            Return New Byte() {}
        End Function

        ''' <summary>The first data chunk of a WAV file, with the format of its fmt chunk; Nothing without one.</summary>
        Public Shared Function ReadWave(ByVal path As String, ByRef tag As Integer, ByRef rate As Integer, ByRef bits As Short, ByRef channels As Short) As Byte()
            Dim data As Byte() = File.ReadAllBytes(path)
            Dim pos As Integer = 12, audio As Byte() = Nothing
            While pos + 8 <= data.Length
                Dim id As String = System.Text.Encoding.ASCII.GetString(data, pos, 4)
                Dim size As Integer = Math.Min(BitConverter.ToInt32(data, pos + 4), data.Length - pos - 8)
                If id = "fmt " Then
                    tag = BitConverter.ToInt16(data, pos + 8)
                    channels = BitConverter.ToInt16(data, pos + 10)
                    rate = BitConverter.ToInt32(data, pos + 12)
                    bits = BitConverter.ToInt16(data, pos + 22)
                ElseIf id = "data" AndAlso audio Is Nothing Then
                    audio = New Byte(size - 1) {}
                    Array.Copy(data, pos + 8, audio, 0, size)
                End If
                pos += 8 + size + (size And 1)
            End While
            Return audio
        End Function

        ''' <summary>PCM to PCM: nearest-sample rate change, channels mixed or copied, 8 or 16 bits.</summary>
        Public Shared Function Convert(ByVal data As Byte(), ByVal start As Integer, ByVal size As Integer, ByVal srcRate As Integer, ByVal srcBits As Integer, ByVal srcCh As Integer, ByVal rate As Integer, ByVal bits As Integer, ByVal channels As Integer) As Byte()
            Dim srcAlign As Integer = srcCh * (srcBits \ 8)
            Dim frames As Integer = size \ srcAlign
            Dim outFrames As Integer = CInt(CLng(frames) * rate \ srcRate)
            Dim outAlign As Integer = channels * (bits \ 8)
            Dim result(outFrames * outAlign - 1) As Byte
            For f As Integer = 0 To outFrames - 1
                Dim sf As Integer = CInt(CLng(f) * srcRate \ rate)
                For c As Integer = 0 To channels - 1
                    Dim v As Integer
                    If srcCh = channels Then
                        v = Sample(data, start + sf * srcAlign, c, srcBits)
                    ElseIf channels = 1 Then
                        Dim sum As Integer = 0
                        For k As Integer = 0 To srcCh - 1 : sum += Sample(data, start + sf * srcAlign, k, srcBits) : Next
                        v = sum \ srcCh
                    Else
                        v = Sample(data, start + sf * srcAlign, 0, srcBits)
                    End If
                    Dim o As Integer = f * outAlign + c * (bits \ 8)
                    If bits = 8 Then
                        result(o) = CByte((v >> 8) + 128)
                    Else
                        result(o) = CByte(v And &HFF) : result(o + 1) = CByte((v >> 8) And &HFF)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>One sample as a signed 16-bit value.</summary>
        Private Shared Function Sample(ByVal data As Byte(), ByVal frame As Integer, ByVal channel As Integer, ByVal bits As Integer) As Integer
            If bits = 8 Then Return (CInt(data(frame + channel)) - 128) << 8
            Return BitConverter.ToInt16(data, frame + channel * 2)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub

    End Class

End Namespace
