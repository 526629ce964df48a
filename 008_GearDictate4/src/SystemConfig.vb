Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' The whole configuration, users included. It is kept as one XML file in AppPath, written with
''' XmlSerializer like UserConfig, ColorConfig, DemographicConfig and AlertConfig inside it.
''' </summary>
Public Class SystemConfig

    ''' <summary>
    ''' Begins with a backslash because both ReadConfiguration and SaveDefaultConfiguration append
    ''' it directly to AppPath, so an AppPath of "C:\Gear" gives "C:\Gear\GearConfig.xml".
    ''' </summary>
    Private Const szConfigFile As String = "\GearConfig.xml"

    ' system tab
    Public szArchive As String = AppPath & "\Archive"
    ''' <summary>
    ''' These initializers are the defaults. XmlSerializer builds the object with its parameterless
    ''' constructor before it assigns the elements it finds, so any setting missing from the file
    ''' keeps the value given here.
    ''' </summary>
    Public iArchiveDays As Integer = 30
    ''' <summary>
    ''' RecordFormat and ConvertFormat are each created by their own New, so they are separate
    ''' objects and changing one leaves the other alone.
    ''' </summary>
    Public RecordFormat As New WaveFormat
    Public bConvert As Boolean = False
    Public ConvertFormat As New WaveFormat
    Public bAutoUpdate As Boolean = False
    Public bLogin As Boolean = False
    Public bLargeFont As Boolean = False
    Public bTopMost As Boolean = False
    Public bRotateColor As Boolean = False
    Public ColorScheme As New ColorConfig
    ''' <summary>
    ''' With XmlElement on the list, each UserConfig is written as its own CUser element directly
    ''' under SystemConfig, with no wrapping list element around them.
    ''' </summary>
    <XmlElement(Type:=GetType(UserConfig))> _
    Public CUser As New List(Of UserConfig)
    ' microphone and foot pedal tabs
    Public iMicType As Integer = 0
    Public bCheapSC As Boolean = False
    Public bSpeechMikeBlinking As Boolean = False
    Public bHooked As Boolean = False
    Public SPMap As New SpeechMicMap
    Public iFootPedalType As Integer = 0
    Public iFootCom As Integer = 1
    Public FPMap As New FootPedalMap
    ' file handling tab
    Public szFileMapping As String = "<User Name>-<Report ID>"
    Public bOutputDemo As Boolean = False
    Public bSingleRouteNoDialog As Boolean = False
    Public bDefRoute As Boolean = False
    Public bDisplayDaemon As Boolean = False
    ' security tab
    Public bLockConfig As Boolean = False
    Public szConfigPass As String = ""
    Public iAutoLogOut As Integer = 0
    Public iLogDays As Integer = 30
    Public bEncrypt As Boolean = False
    Public szEncryptKey As String = ""
    Public ukData As New UserKeyData
    Public bAudit As Boolean = True

    ''' <summary>
    ''' Pedal press and release mappings; the values are MapConstants, -1 for none.
    ''' </summary>
    Public Class FootPedalMap
        Implements ICloneable

        ''' <summary>
        ''' Holding Left rewinds and releasing it runs the LeftUp action, which is mpcPause by
        ''' default. Each pedal pairs a press action with a release action in the same way.
        ''' </summary>
        Public Left As Integer = MapConstants.mpcRewind
        Public Center As Integer = MapConstants.mpcPlay
        Public Right As Integer = MapConstants.mpcFF
        Public Special As Integer = MapConstants.mpcRecord
        Public LeftUp As Integer = MapConstants.mpcPause
        Public CenterUp As Integer = MapConstants.mpcPause
        Public RightUp As Integer = MapConstants.mpcPause
        Public SpecialUp As Integer = MapConstants.mpcPause

        ''' <summary>
        ''' MemberwiseClone copies every field, and all of them are Integers, so the copy shares no
        ''' state with the original. An edited copy can be dropped without touching the live map.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return MyClass.MemberwiseClone
        End Function
    End Class

    ''' <summary>
    ''' SpeechMike button press and release mappings; the values are MapConstants, -1 for none.
    ''' </summary>
    Public Class SpeechMicMap
        Implements ICloneable

        ''' <summary>
        ''' By default Insert toggles on press and does nothing on release. Rewind, FF and PlayPause
        ''' instead pause when released.
        ''' </summary>
        Public InsertButton As Integer = MapConstants.mpcToggle
        Public InsertButtonUp As Integer = MapConstants.mpcNoOp
        Public InstructButtonDown As Integer = MapConstants.mpcNoOp
        Public InstructButtonUp As Integer = MapConstants.mpcNoOp
        Public EOLButton As Integer = MapConstants.mpcNext
        Public EOLButtonUp As Integer = MapConstants.mpcNoOp
        Public RewindButton As Integer = MapConstants.mpcRewind
        Public RewindButtonUp As Integer = MapConstants.mpcPause
        Public FFButton As Integer = MapConstants.mpcFF
        Public FFButtonUp As Integer = MapConstants.mpcPause
        Public RecButton As Integer = MapConstants.mpcRecord
        Public RecButtonUp As Integer = MapConstants.mpcNoOp
        Public PlayPauseButton As Integer = MapConstants.mpcPlay
        Public PlayPauseButtonUp As Integer = MapConstants.mpcPause
        Public SMFunc1ButtonDwn As Integer = MapConstants.mpcNoOp
        Public SMFunc1ButtonUp As Integer = MapConstants.mpcNoOp
        Public SMFunc2ButtonDwn As Integer = MapConstants.mpcNoOp
        Public SMFunc2ButtonUp As Integer = MapConstants.mpcNoOp
        Public SMFunc3ButtonDwn As Integer = MapConstants.mpcNoOp
        Public SMFunc3ButtonUp As Integer = MapConstants.mpcNoOp
        Public SMFunc4ButtonDwn As Integer = MapConstants.mpcNoOp
        Public SMFunc4ButtonUp As Integer = MapConstants.mpcNoOp
        Public MicHookUp As Integer = MapConstants.mpcNoOp
        Public MicHookUpRel As Integer = MapConstants.mpcNoOp

        ''' <summary>
        ''' As in FootPedalMap, every field is an Integer, so this shallow copy is fully independent
        ''' of the original.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return MyClass.MemberwiseClone
        End Function
    End Class

    ''' <summary>
    ''' The user's address for the encryption key request (frmCreateKey).
    ''' </summary>
    Public Class UserKeyData
        ''' <summary>
        ''' These start as empty strings rather than Nothing, so XmlSerializer writes an element for
        ''' each one instead of leaving it out.
        ''' </summary>
        Public UserAddress As String = ""
        Public UserCity As String = ""
        Public UserCountry As String = ""
        Public UserEmail As String = ""
        Public UserTelephone As String = ""
        Public UserState As String = ""
        Public UserZip As String = ""
    End Class

    ''' <summary>
    ''' Replaces config with the one stored in AppPath. Without a file, config is left as it is.
    ''' </summary>
    Public Shared Sub ReadConfiguration(ByRef config As SystemConfig)
        Dim sFile As String = AppPath & szConfigFile
        ' A missing file returns before the Try, so nothing is logged and the caller keeps the
        ' object it passed in.
        If Not File.Exists(sFile) Then Return
        Try
            ' FileShare.Read lets other readers open the file while it is being deserialized.
            Using fs As New FileStream(sFile, FileMode.Open, FileAccess.Read, FileShare.Read)
                ' The caller's reference is replaced only after Deserialize succeeds. Malformed
                ' XML or an I/O error jumps to Catch first, so config is left unchanged.
                config = CType(New XmlSerializer(GetType(SystemConfig)).Deserialize(fs), SystemConfig)
            End Using
        Catch ex As Exception
            ApplicationTrace.ToLogandDisplay("ReadConfiguration: " & sFile & " could not be read. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the global CConfig to the file in AppPath.
    ''' </summary>
    Public Shared Sub SaveDefaultConfiguration()
        Try
            ' FileMode.Create truncates an existing file or creates a new one, and FileShare.None
            ' blocks other opens until Using disposes the stream.
            Using fs As New FileStream(AppPath & szConfigFile, FileMode.Create, FileAccess.Write, FileShare.None)
                Dim xs As New XmlSerializer(GetType(SystemConfig))
                ' This writes the global Definitions.CConfig instead of taking a parameter, so
                ' edits must be made to that instance before the call.
                xs.Serialize(fs, Definitions.CConfig)
            End Using
        Catch ex As Exception
            ' The exception is logged and shown but not rethrown, so callers cannot tell whether
            ' the save succeeded.
            ApplicationTrace.ToLogandDisplay("SaveDefaultConfiguration: " & ex.Message)
        End Try
    End Sub
End Class
