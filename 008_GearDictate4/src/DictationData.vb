''' <summary>
''' The data kept with a dictation's audio: user, demographics, flags, times and text notes. The
''' file side is GearAudioData (gpdi, gpbt and GXML chunks, and the .xml beside a completed file
''' when CConfig.bOutputDemo is set).
''' </summary>
Public Class DictationData

    Public Format As New WaveFormat
    Public UserID As String = ""
    Public UserName As String = ""
    ''' <summary>
    ''' Demographics: "-1" means not yet entered, "0" or "" means none.
    ''' </summary>
    Public DefSubject As String = ""
    Public DefWorkType As String = ""
    Public DefAccount As String = ""
    Public DefLocation As String = ""
    Public DefDept As String = ""
    Public Defuser0 As String = ""
    Public Defuser1 As String = ""
    Public Defuser2 As String = ""
    Public Defuser3 As String = ""
    Public Defuser4 As String = ""
    Public bPriority As Boolean = False
    Public bConvert As Boolean = False
    Public bComplete As Boolean = False
    Public bArchive As Boolean = False
    Public StartDT As String = ""
    Public EditDT As String = ""
    Public EndDT As String = ""
    ''' <summary>Seconds the author spent on the dictation.</summary>
    Public InAuthor As Integer = 0
    ''' <summary>Length of the audio in seconds.</summary>
    Public DataSeconds As Integer = 0

    ' text notes by position in ms, in position order
    Private notes As New SortedList(Of Integer, String)

    Public Sub ResetData()
        Format = New WaveFormat
        UserID = "" : UserName = ""
        DefSubject = "" : DefWorkType = "" : DefAccount = "" : DefLocation = "" : DefDept = ""
        Defuser0 = "" : Defuser1 = "" : Defuser2 = "" : Defuser3 = "" : Defuser4 = ""
        bPriority = False : bConvert = False : bComplete = False : bArchive = False
        StartDT = "" : EditDT = "" : EndDT = ""
        InAuthor = 0 : DataSeconds = 0
        notes.Clear()
    End Sub

    ''' <summary>
    ''' Sets the note at iPosition (ms), replacing one already there. An empty text removes it.
    ''' </summary>
    Public Sub AddTextNote(ByVal sText As String, ByVal iPosition As Integer)
        If String.IsNullOrEmpty(sText) Then
            notes.Remove(iPosition)
        Else
            notes(iPosition) = sText
        End If
    End Sub

    ''' <summary>The position in ms of note iIndex (0-based, in position order).</summary>
    Default Public ReadOnly Property Item(ByVal iIndex As Integer) As Integer
        Get
            Return notes.Keys(iIndex)
        End Get
    End Property

    Public ReadOnly Property NoteText(ByVal iIndex As Integer) As String
        Get
            Return notes.Values(iIndex)
        End Get
    End Property

    ''' <summary>The number of text notes.</summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return notes.Count
        End Get
    End Property

    ''' <summary>True while any demographic is still "-1" (not yet entered).</summary>
    Public Function EntryRequired() As Boolean
        Return Array.IndexOf(New String() {DefSubject, DefWorkType, DefAccount, DefLocation, DefDept, _
                                           Defuser0, Defuser1, Defuser2, Defuser3, Defuser4}, "-1") >= 0
    End Function

    ''' <summary>
    ''' Demographics the entry dialog left at "-1" become "0", none.
    ''' </summary>
    Public Sub RemoveSkippedDialogData()
        If DefSubject = "-1" Then DefSubject = "0"
        If DefWorkType = "-1" Then DefWorkType = "0"
        If DefAccount = "-1" Then DefAccount = "0"
        If DefLocation = "-1" Then DefLocation = "0"
        If DefDept = "-1" Then DefDept = "0"
        If Defuser0 = "-1" Then Defuser0 = "0"
        If Defuser1 = "-1" Then Defuser1 = "0"
        If Defuser2 = "-1" Then Defuser2 = "0"
        If Defuser3 = "-1" Then Defuser3 = "0"
        If Defuser4 = "-1" Then Defuser4 = "0"
    End Sub

    ''' <summary>
    ''' Loads the data kept in the audio file. A demographic missing from the file reads as "-1",
    ''' so it is asked for. False when the file is not a readable wave file.
    ''' </summary>
    Public Function ReadFromFile(ByVal sFile As String) As Boolean
        Dim ds As New GearDataSet
        If Not New GearAudioData(sFile, ds).ReadGearData() Then Return False
        Dim wf As WaveFormat = Format
        ResetData()
        Format = wf
        If ds.GPDI.Count > 0 Then
            With ds.GPDI(0)
                StartDT = .szBeginDateTime
                EndDT = .szCreateDateTime
                EditDT = .szModifiedDateTime
                DataSeconds = .lLengthSeconds
                InAuthor = .lInAuthorSeconds
                UserID = .szAuthorID
                UserName = .szAuthorName
                DefSubject = .szIdentifier
                DefWorkType = .szWorkType
                DefAccount = .szAccount
                DefLocation = .szLocation
                DefDept = .szDepartment
                Defuser0 = .szUID1
                Defuser1 = .szUID2
                Defuser2 = .szUID3
                Defuser3 = .szUID4
                Defuser4 = .szUID5
                bPriority = .bPriority
                bComplete = .bCompleted
                bArchive = .bArchived
                bConvert = .bConverted
            End With
        End If
        If DefSubject = "" Then DefSubject = "-1"
        If DefWorkType = "" Then DefWorkType = "-1"
        If DefAccount = "" Then DefAccount = "-1"
        If DefLocation = "" Then DefLocation = "-1"
        If DefDept = "" Then DefDept = "-1"
        If Defuser0 = "" Then Defuser0 = "-1"
        If Defuser1 = "" Then Defuser1 = "-1"
        If Defuser2 = "" Then Defuser2 = "-1"
        If Defuser3 = "" Then Defuser3 = "-1"
        If Defuser4 = "" Then Defuser4 = "-1"
        For Each note As GearDataSet.GPBTRow In ds.GPBT
            notes(note.lOffset) = note.szNote
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes the data into the audio file; a template (bTemplate) keeps only the text notes.
    ''' </summary>
    Public Function WriteToFile(ByVal sFile As String, ByVal bTemplate As Boolean) As Boolean
        Dim ds As New GearDataSet
        ds.ResetData()
        With ds.GPDI(0)
            .szBeginDateTime = Fit(StartDT, 26)
            .szCreateDateTime = Fit(EndDT, 26)
            .szModifiedDateTime = Fit(EditDT, 26)
            .lLengthSeconds = DataSeconds
            .lInAuthorSeconds = InAuthor
            .szAuthorID = Fit(UserID, 15)
            .szAuthorName = Fit(UserName, 80)
            .szIdentifier = Fit(DefSubject, 15)
            .szWorkType = Fit(DefWorkType, 15)
            .szAccount = Fit(DefAccount, 15)
            .szLocation = Fit(DefLocation, 15)
            .szDepartment = Fit(DefDept, 15)
            .szUID1 = Fit(Defuser0, 15)
            .szUID2 = Fit(Defuser1, 15)
            .szUID3 = Fit(Defuser2, 15)
            .szUID4 = Fit(Defuser3, 15)
            .szUID5 = Fit(Defuser4, 15)
            .bPriority = bPriority
            .bCompleted = bComplete
            .bArchived = bArchive
            .bConverted = bConvert
        End With
        For Each note As KeyValuePair(Of Integer, String) In notes
            ds.GPBT.AddGPBTRow(Fit(note.Value, 512), note.Key)
        Next
        Return New GearAudioData(sFile, ds).WriteGearData(bTemplate)
    End Function

    ' the dataset's columns refuse longer text
    Private Shared Function Fit(ByVal s As String, ByVal iMax As Integer) As String
        If s Is Nothing Then Return ""
        Return If(s.Length > iMax, s.Substring(0, iMax), s)
    End Function
End Class
