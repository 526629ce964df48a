' Holds program-wide shared state: enumerations for mapped commands and SpeechMike button states,
' plus module-level globals for configuration, dictation data, the service object, paths and
' recording formats.
Option Strict Off
Option Explicit On
Module Definitions

    ''' <summary>
    ''' Members are numbered implicitly from 0, so mpcHome is 11 and mpcNext is 14.
    ''' </summary>
    Public Enum MapConstants
        mpcPause        '// 0
        mpcPlay         '// 1    
        mpcRecord       '// 2
        mpcRewind       '// 3
        mpcFF           '// 4
        mpcToggle       '// 5
        mpcInsertTemplate  '// 6
        mpcInsertNote   '// 7
        mpcNoOp         '// 8
        mpcDefRoute     '// 9
        mpcSave         '// 10
        mpcHome
        mpcEnd          '// 12
        mpcPriority     '// 13
        mpcNext
    End Enum

    Public WMBCStart As Integer
    Public WMBCEnd As Integer
    Public WMGotChar As Integer

    Public Const dAcceleration As Double = 0.5

    ' config stuff
    Public CConfig As New SystemConfig  ' global config class
    Public CCurrent As New UserConfig ' global config class
    ''' <summary>
    ''' Starts as Nothing, like GDService, so code must assign it before use.
    ''' </summary>
    Public CData As DictationData = Nothing ' global dictation data
    Public GDService As GDftServer.cFDService = Nothing
    Public AppPath As String = String.Empty
    Public ResourcePath As String = String.Empty
    Public Boundry As Integer = 0
    Public CurrentFile As String = String.Empty

    ' SpeechMike Key State to monitor button state changes
    Public Enum SMKeyState
        ''' <summary>
        ''' As the 0 member, smksNone is the default of an unassigned SMKeyState variable.
        ''' </summary>
        smksNone
        smksStop
        smksPlay
        smksRew
        smksFF
        smksRec
        smksCC
    End Enum

    ''' <summary>
    ''' Created when the module initializes and starts empty.
    ''' </summary>
    Public RecordingFormats As New List(Of RecordingFormat)
End Module
