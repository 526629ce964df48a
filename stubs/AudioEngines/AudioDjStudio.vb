' STAND-IN for the playback engine "AudioDjStudio" (outside code) over the sound card's output (a
' device): it plays PCM WAV files by taking their samples in real time (a clock advancing the
' position; there is no sound output here), reports the position and feeds its spectrum display.
Imports System.Threading

Namespace AudioEnginesStandIn

    Public Class AudioDjStudio
        Implements IDisposable

        Public ReadOnly Property DisplaySpectrum As New PlayerSpectrumDisplay

        ''' <summary>Output volume 0-100 (kept; nothing is heard here).</summary>
        Public Property Volume As Short = 50

        Private _path As String = ""
        Private _dataOffset As Long
        Private _dataLength As Long
        Private _bytesPerSec As Integer
        Private _align As Short
        Private _bits As Short
        Private _channels As Short
        Private _base As Integer
        Private _playing As Boolean
        Private ReadOnly _clock As New Stopwatch
        Private _timer As Timer

        ''' <summary>True when the playback device is ready; the stand-in's output always is.</summary>
        Public Function InitPlayer() As Boolean
            Return True
        End Function

        ''' <summary>Loads a PCM WAV file; False when it is not one.</summary>
        Public Function LoadSound(ByVal path As String) As Boolean
            CloseSound()
            Try
                Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete), br As New BinaryReader(fs)
                    If fs.Length < 12 OrElse Text.Encoding.ASCII.GetString(br.ReadBytes(4)) <> "RIFF" Then Return False
                    fs.Seek(12, SeekOrigin.Begin)
                    Do While fs.Position + 8 <= fs.Length
                        Dim id As String = Text.Encoding.ASCII.GetString(br.ReadBytes(4))
                        Dim size As Long = br.ReadUInt32()
                        Dim start As Long = fs.Position
                        If id = "fmt " Then
                            If br.ReadInt16() <> 1 Then Return False
                            _channels = br.ReadInt16()
                            br.ReadInt32()
                            _bytesPerSec = br.ReadInt32()
                            _align = br.ReadInt16()
                            _bits = br.ReadInt16()
                        ElseIf id = "data" AndAlso _bytesPerSec > 0 Then
                            _dataOffset = start
                            _dataLength = Math.Min(size, fs.Length - start)
                            _path = path
                            Return True
                        End If
                        fs.Seek(start + size + (size And 1), SeekOrigin.Begin)
                    Loop
                End Using
            Catch ex As IOException
            End Try
            _bytesPerSec = 0
            Return False
        End Function

        Public Sub CloseSound()
            PauseSound()
            _path = ""
            _base = 0
            _dataLength = 0
        End Sub

        Public Function PlaySound() As Boolean
            If _path.Length = 0 Then Return False
            _playing = True
            _clock.Restart()
            If _timer Is Nothing Then _timer = New Timer(AddressOf Tick, Nothing, 50, 50)
            Return True
        End Function

        Public Sub PauseSound()
            _base = Position
            _playing = False
            _clock.Reset()
            If _timer IsNot Nothing Then _timer.Dispose()
            _timer = Nothing
            DisplaySpectrum.View.Clear()
        End Sub

        Public Sub SeekSound(ByVal ms As Integer)
            _base = Math.Max(0, Math.Min(Duration, ms))
            If _playing Then _clock.Restart()
        End Sub

        ''' <summary>Length of the loaded sound in ms.</summary>
        Public ReadOnly Property Duration As Integer
            Get
                If _bytesPerSec = 0 Then Return 0
                Return CInt(_dataLength * 1000 \ _bytesPerSec)
            End Get
        End Property

        ''' <summary>Playing position in ms.</summary>
        Public ReadOnly Property Position As Integer
            Get
                If Not _playing Then Return _base
                Return CInt(Math.Min(Duration, _base + _clock.ElapsedMilliseconds))
            End Get
        End Property

        ''' <summary>False once the end has been reached.</summary>
        Public ReadOnly Property IsPlaying As Boolean
            Get
                Return _playing AndAlso Position < Duration
            End Get
        End Property

        ''' <summary>Takes the samples now due and hands them to the spectrum display.</summary>
        Private Sub Tick(ByVal state As Object)
            Dim path As String = _path
            If Not IsPlaying OrElse path.Length = 0 Then Return
            Try
                Dim buffer(128 * _align - 1) As Byte
                Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
                    Dim at As Long = (CLng(Position) * _bytesPerSec \ 1000 \ _align) * _align
                    fs.Seek(_dataOffset + at, SeekOrigin.Begin)
                    Dim n As Integer = fs.Read(buffer, 0, CInt(Math.Max(0, Math.Min(buffer.Length, _dataLength - at))))
                    DisplaySpectrum.View.Draw(SpectrumDisplay.ToSamples(buffer, n, _bits, _channels))
                End Using
            Catch ex As IOException
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseSound()
        End Sub

    End Class

End Namespace
