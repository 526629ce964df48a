''' <summary>
''' Declares the contract an audio component exposes: opening and closing a file, transport controls
''' for playing, pausing, recording, seeking, rewinding and fast-forwarding, reading position and
''' length by time and by byte, and a record mode choosing insert, overwrite or append.
''' </summary>
Public Interface IAudioComponent

    ReadOnly Property FileName() As String
    ReadOnly Property Position() As Integer
    ReadOnly Property Length() As Integer

    Sub Home()
    Sub ToEnd()
    Sub Rewind(Optional ByVal value As Integer = 0)
    Sub FF(Optional ByVal value As Integer = 0)

    Sub Pause()
    Sub Record()
    Sub RecordModeToggle()
    Sub CloseAudio()
    Sub ToggleRecordPause()
    Sub Play()
    Sub SeekTo(ByVal value As Integer)
    Sub SeekToBytePosition(ByVal value As Integer)

    ReadOnly Property CurrentBytePosition() As Integer

    ReadOnly Property CurrentRecordMode() As recordTargetMode

    Function OpenAudio(ByVal audioFile As String) As Boolean

    Function SafeCloseAudio() As String
    Function GetBytePosByTime(ByVal Position As Integer) As Long

    ''' <summary>
    ''' Record mode values, reported through CurrentRecordMode.
    ''' </summary>
    Enum recordTargetMode
        RecordInsert
        RecordOverwrite
        RecordAppend
    End Enum

End Interface
