Imports System.Threading
Imports AxACMCNVLib

''' <summary>The ACM converter control as the program creates it.</summary>
Public Class ConverterTests

    ''' <summary>
    ''' Builds a 44-byte PCM wave header in front of data. The RIFF size is 36 plus the data length,
    ''' and the 16-byte fmt chunk has format tag 1. Byte rate and block align come from the
    ''' arguments, so 16000 Hz, 16 bits and 2 channels give 64000 bytes per second and a block align
    ''' of 4. The format tag sits at byte offsets 20 and 21.
    ''' </summary>
    Friend Shared Function WaveBytes(ByVal rate As Integer, ByVal bits As Short, ByVal channels As Short, ByVal data As Byte()) As Byte()
        Using ms As New MemoryStream(), w As New BinaryWriter(ms)
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + data.Length) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(channels) : w.Write(rate)
            w.Write(rate * channels * bits \ 8) : w.Write(CShort(channels * bits \ 8)) : w.Write(bits)
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(data.Length) : w.Write(data)
            Return ms.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Runs one conversion and waits up to ten seconds for either event. uid stays -1 unless an
    ''' event arrived, so a timeout fails the assert. reason is 0 unless the failure event supplied
    ''' one. The output is written beside the source as the source name plus ".out.wav".
    ''' </summary>
    Private Function Convert(ByVal source As String, ByVal tag As Short, ByVal rate As Integer, ByVal bits As Short, ByVal channels As Short, ByRef reason As Short) As Integer
        Using acm As New AxAcmcnv()
            Dim done As New ManualResetEvent(False), uid As Integer = -1, why As Short = 0
            AddHandler acm.ConvertSuccess, Sub(s, e)
                                               uid = e.nUID : done.Set()
                                           End Sub
            AddHandler acm.ConvertFailure, Sub(s, e)
                                               uid = e.nUID : why = e.reason : done.Set()
                                           End Sub
            acm.SourceFile = source
            acm.DestFile = source & ".out.wav"
            acm.wFormatTag = tag : acm.nSamplesPerSec = rate : acm.wBitsPerSample = bits : acm.nChannels = channels
            ' The number passed here comes back as the event's nUID, which the test expects to be
            ' 7.
            acm.Convert(7)
            Dim until As Date = Now.AddSeconds(10)
            While Not done.WaitOne(20) AndAlso Now < until
                Application.DoEvents() ' the result comes on this (UI) thread, as in the program
            End While
            Assert.NotEqual(-1, uid)
            reason = why
            Return uid
        End Using
    End Function

    <Fact>
    Public Sub ConvertsRateBitsAndChannels()
        Dim src As String = Path.GetTempFileName()
        ' one second of 16-bit stereo at 16 kHz: left +16384, right -16384 mixes to silence; then a loud half second
        Dim data((16000 * 4) - 1) As Byte
        ' Each frame is 4 bytes, left sample then right. Frames 0 to 7999 cancel when mixed to
        ' mono, and frames from 8000 on are full scale in both channels.
        For i As Integer = 0 To 16000 - 1
            Dim l As Short = If(i < 8000, 16384S, 32767S), r As Short = If(i < 8000, -16384S, 32767S)
            BitConverter.GetBytes(l).CopyTo(data, i * 4) : BitConverter.GetBytes(r).CopyTo(data, i * 4 + 2)
        Next
        File.WriteAllBytes(src, WaveBytes(16000, 16, 2, data))
        Using acm As New AxAcmcnv()
            acm.SourceFile = src
            ' Once SourceFile is set, the s-prefixed properties report the source file's format.
            Assert.Equal(New Object() {1S, 2S, 16000, 16S}, New Object() {acm.swFormatTag, acm.snChannels, acm.snSamplesPerSec, acm.swBitsPerSample})
            acm.wFormatTag = 1 : acm.nSamplesPerSec = 8000 : acm.wBitsPerSample = 8 : acm.nChannels = 1
            Assert.Equal("PCM, 8.000kHz, 8 Bit, Mono", acm.FormatText)
        End Using
        Dim reason As Short
        Assert.Equal(7, Convert(src, 1, 8000, 8, 1, reason))
        Assert.Equal(0S, reason)
        Using acm As New AxAcmcnv()
            acm.SourceFile = src & ".out.wav"
            Assert.Equal(New Object() {1S, 1S, 8000, 8S}, New Object() {acm.swFormatTag, acm.snChannels, acm.snSamplesPerSec, acm.swBitsPerSample})
        End Using
        Dim outBytes As Byte() = File.ReadAllBytes(src & ".out.wav")
        ' ASCII decoding gives one character per byte, so the index of "data" is its byte offset.
        ' Adding 8 skips the tag and its 4-byte size.
        Dim dataAt As Integer = Text.Encoding.ASCII.GetString(outBytes).IndexOf("data") + 8
        ' One second at 8000 Hz, 8 bits, mono is 8000 bytes.
        Assert.Equal(8000, BitConverter.ToInt32(outBytes, dataAt - 4))
        ' 8-bit PCM is unsigned with 128 as silence, and byte 100 lies in the cancelling first
        ' half.
        Assert.Equal(128, CInt(outBytes(dataAt + 100)))
        ' Byte 7000 is 0.875 s in, inside the full-scale second half, so it must be near 255.
        Assert.True(outBytes(dataAt + 7000) > 240)
    End Sub

End Class
