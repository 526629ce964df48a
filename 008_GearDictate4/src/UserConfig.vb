' Holds one user's settings in public fields and properties laid out for XML serialization,
' together with lists of demographic and alert settings. The password stays readable in memory
' through UserPass and reaches XML only through EncryptedUserPass, which passes it through
' Registration.Encode and Registration.Decode. Equals compares UserGuid, while CompareTo orders by
' UserID. Clone returns a copy whose lists hold cloned items. The parameterless constructor leaves
' both lists empty, while New(True) fills them with nine alerts and ten demographic entries.
Imports System.Xml.Serialization
Public Class UserConfig
	Implements IComparable(Of UserConfig)
	Implements ICloneable

	Public Enum enumStartupMode
		FullSize
		SlimMode
		SystemTray
	End Enum
	Public Enum enumCueType
		SingleRewind
		ContinuousRewind
		ProportionalRewind
	End Enum

	Public UserID As Long = 1 '1 is the default user id
	Public UserName As String = "[Not Defined]"
	''' <summary>
	''' Written under the element name UserPass; each read encodes the current password and each
	''' write decodes into _UserPass, so only the plain form is kept in the object.
	''' </summary>
	<XmlElement(ElementName:="UserPass")> _
	Public Property EncryptedUserPass As String
		Get
			Return Registration.Encode(_UserPass)
		End Get
		Set(value As String)
			_UserPass = Registration.Decode(value)
		End Set
	End Property
	'UserPass stored in memory
	<XmlIgnore()> _
	Friend Property UserPass As String
		Get
			Return _UserPass
		End Get
		Set(value As String)
			_UserPass = value
		End Set
	End Property
	Public AppendMode As Boolean = False
	Public AudioCueType As enumCueType = enumCueType.ContinuousRewind
	Public AudioSeekInt As Integer = 3 'the seek int is in seconds
	<XmlElement(Type:=GetType(DemographicConfig))> _
	Public DemographicSetup As List(Of DemographicConfig)
	Public DisplayWithHours As Boolean = False
	Public EnableSilenceDetection As Boolean = False
	Public EnableVAR As Boolean = False
	Public EnforceMaxSize As Boolean = False
	Public InsertMode As Boolean = False
	Public MaxDictationSize As Integer = 0
	Public MicrophoneVolume As Short = 50
	Public MinDictationSize As Integer = 0
	Public PlayNotification As Boolean = False
	Public ProtectedMode As Boolean = False
	Public SilenceMinLength As Integer = 1000 '1000 milliseconds
	Public SilenceThreshold As Short = 3277
	''' <summary>
	''' Nothing on a structure gives its default value, so both locations start at (0,0) and
	''' StartSize at 0 by 0.
	''' </summary>
	Public SlimLocation As Point = Nothing
	Public SpeakerVolume As Short = 50
	Public StartLocation As Point = Nothing
	Public StartMode As enumStartupMode = enumStartupMode.FullSize
	Public StartSeqNum As Integer = 0
	Public StartSize As Size = Nothing
	Public StatUserTotalSec As Integer = 0
	Public StatUserTotalJob As Integer = 0
	Public StatUserWaitJob As Integer = 0
	Public Updated As Boolean = False
	''' <summary>
	''' Each new instance gets a fresh GUID; deserialization overwrites it with the stored one,
	''' which keeps Equals consistent across save and load.
	''' </summary>
	Public UserGuid As String = Guid.NewGuid.ToString
	Private _UserPass As String = String.Empty
	Public Property UserTemplatePath As String
		Get
			Return _UserTemplatePath
		End Get
		Set(value As String)
			' Reading Length means the value must not be Nothing. An empty value falls back to a
			' folder under AppPath\Templates named after UserName, or [Not Defined] when UserName
			' is empty; IIf returns Object, hence the ToString.
			If value.Length = 0 Then
				_UserTemplatePath = AppPath & "\Templates\" & IIf(UserName.Length = 0, "[Not Defined]", UserName).ToString
			Else
				_UserTemplatePath = value
			End If
			' try to create the dir
			Try
				' The Templates parent is created before the user folder; any error is swallowed,
				' so the path is still stored when the folder cannot be made.
				If Not My.Computer.FileSystem.DirectoryExists(AppPath & "\Templates") Then
					My.Computer.FileSystem.CreateDirectory(AppPath & "\Templates")
				End If
				If Not My.Computer.FileSystem.DirectoryExists(_UserTemplatePath) Then My.Computer.FileSystem.CreateDirectory(_UserTemplatePath)
			Catch
			End Try
		End Set
	End Property
	''' <summary>
	''' Default that applies until the UserTemplatePath setter runs.
	''' </summary>
	Private _UserTemplatePath As String = AppPath & "\Templates\" & "[Not Defined]"
	<XmlElement(Type:=GetType(AlertConfig))> _
	Public Alerts As List(Of AlertConfig)

	''' <summary>
	''' Use this to check if the guid is the same
	''' </summary>
	''' <param name="obj"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Overrides Function Equals(obj As Object) As Boolean
		' Anything that is not a UserConfig, including Nothing, is unequal; two objects with the
		' same UserGuid are equal even when every other setting differs, so a Clone equals its
		' source.
		Dim other = TryCast(obj, UserConfig)
		If other Is Nothing Then Return False
		Return Me.UserGuid = (other.UserGuid)
	End Function


	Public Overrides Function ToString() As String
		' A default user shows as "1 - [Not Defined]".
		Return UserID.ToString & " - " & UserName
	End Function
	''' <summary>
	''' XML deserialization needs this parameterless constructor; the lists start empty and are
	''' filled from the file.
	''' </summary>
	Public Sub New()
		DemographicSetup = New List(Of DemographicConfig)(10)
		Alerts = New List(Of AlertConfig)(9)
	End Sub

	Public Sub New(AddDefaults As Boolean)

		DemographicSetup = New List(Of DemographicConfig)(10)
		Alerts = New List(Of AlertConfig)(9)       '9 -- start, end, ready, confirm, error, seek, record, priority, pause --

		' With AddDefaults False the result matches the parameterless constructor.
		If AddDefaults Then
			With Alerts
				' Nine alerts, matching the initial capacity of 9 given above.
				.Add(New AlertConfig("At Start"))
				.Add(New AlertConfig("At End"))
				.Add(New AlertConfig("Confirm"))
				.Add(New AlertConfig("Error"))
				.Add(New AlertConfig("Pause"))
				.Add(New AlertConfig("Priority"))
				.Add(New AlertConfig("Ready"))
				.Add(New AlertConfig("Record"))
				.Add(New AlertConfig("Seek"))
			End With

			ResetDemographicConfig()
		End If

	End Sub

	Sub ResetDemographicConfig()
		' Clearing first means repeated calls leave the same ten entries, numbered 1 to 10,
		' instead of appending duplicates.
		With DemographicSetup
			.Clear()
			.Add(New DemographicConfig(1, "SUB", "Report ID"))
			.Add(New DemographicConfig(2, "WK", "Work Type"))
			.Add(New DemographicConfig(3, "LOC", "Location"))
			.Add(New DemographicConfig(4, "ACC", "Account"))
			.Add(New DemographicConfig(5, "DEPT", "Department"))
			.Add(New DemographicConfig(6, "UD0", "User Defined 0"))
			.Add(New DemographicConfig(7, "UD1", "User Defined 1"))
			.Add(New DemographicConfig(8, "UD2", "User Defined 2"))
			.Add(New DemographicConfig(9, "UD3", "User Defined 3"))
			.Add(New DemographicConfig(10, "UD4", "User Defined 4"))
		End With
	End Sub
	''' <summary>
	''' This makes sure the object references are not just pointing to the old reference.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function Clone() As Object Implements System.ICloneable.Clone
		' MemberwiseClone copies every field, so value types and immutable strings are already
		' independent, but both lists would stay shared with the original until they are replaced
		' below.
		Dim newobj = DirectCast(Me.MemberwiseClone, UserConfig)

		'Notice the collections have not yet been created in the new object!
		newobj.DemographicSetup = New List(Of DemographicConfig)
		Dim item As DemographicConfig
		Dim alert As AlertConfig
		'we must clone the DemographicConfig objects instead of just passing the reference
		For Each item In Me.DemographicSetup
			' Each item is cloned so that editing an entry in the copy leaves the original's entry
			' untouched.
			newobj.DemographicSetup.Add(DirectCast(item.Clone, DemographicConfig))
		Next

		' do the same with the AlertConfig object
		newobj.Alerts = New List(Of AlertConfig)
		For Each alert In Me.Alerts
			newobj.Alerts.Add(DirectCast(alert.Clone, AlertConfig))
		Next

		Return newobj
	End Function

	Public Function CompareTo(other As UserConfig) As Integer Implements System.IComparable(Of UserConfig).CompareTo
		' Orders by UserID only, so sorting a list puts users in ID order; other must not be
		' Nothing because its UserID is read.
		Return UserID.CompareTo(other.UserID)
	End Function
End Class
