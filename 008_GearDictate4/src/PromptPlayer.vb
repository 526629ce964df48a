' Plays prompt sound files through a single reusable SoundPlayer, and builds PCM recording format
' entries from text labels. PromptPlayer remembers the last file it loaded, so playing the same
' prompt again skips reloading it.
Imports System.Media
Imports System.IO

Public Class PromptPlayer
    Private _Player As New SoundPlayer
    Private _Prompt As String = ""

    Public Enum AlertConstants
        AtStart = 0
        AtEnd = 1
        Confirm = 2
        [Error] = 3
        Pause = 4
        Priority = 5
        Ready = 6
        Record = 7
        Seek = 8
    End Enum

    ''' <summary>
    ''' A path that does not exist is ignored without any error. Any prompt already playing is
    ''' stopped first, so prompts never overlap.
    ''' </summary>
    Public Sub PlayPrompt(ByVal PromptFile As String, Optional ByVal Async As Boolean = False)
        If File.Exists(PromptFile) Then
            _Player.Stop()

            ' The sound is reloaded only when the path changes; repeating the same path reuses the
            ' sound already loaded.
            If PromptFile <> _Prompt Then
                _Player.SoundLocation = PromptFile
                _Player.Load()
                _Prompt = PromptFile
            End If

            If Async Then
                _Player.Play()
            Else
                ' PlaySync blocks the caller until the sound finishes playing.
                _Player.PlaySync()
            End If
        End If
    End Sub

    Public Sub StopPrompt()
        _Player.Stop()
    End Sub

End Class

Public Class RecordingFormat
    Public RecordEnum As Short
    Public RecordString As String
    Public RecordWave As WaveFormat
    Public Sub New(ByVal iRecord As Short, ByVal sRecord As String)
        ' The label must have at least four space-separated fields: field 0 is the sample
        ' rate and field 3 the bit depth. Otherwise the conversions throw.
        Dim Arr As String() = sRecord.Split(" "c)
        Dim SampleRate As Integer = CInt(Arr(0))
        Dim BitsPerSample As Short = CShort(Arr(3))

        RecordEnum = iRecord
        ' ToString returns this prefixed label, so lists show "PCM, " followed by the original
        ' text.
        RecordString = "PCM, " & sRecord
        RecordWave = New WaveFormat(SampleRate, BitsPerSample)
    End Sub

    Public Overrides Function ToString() As String
        Return RecordString
    End Function
End Class
