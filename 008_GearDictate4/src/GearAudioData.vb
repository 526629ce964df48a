' Reads and rewrites the dictation metadata kept as extra chunks in a RIFF audio file.
' FindChunkData scans the file into chunkList, and while it does so GetNextChunk hands gpdi, gpbt
' and GXML payloads to readers that fill the shared fields gpdiData, gpbtData and gxmlData.
' ReadGearData then loads those fields into the GearDataSet, preferring the GXML text when the
' file has one. WriteGearData cuts the file back to its audio data, appends fresh chunks built
' from the dataset, fixes the RIFF size and rescans to validate the result. An empty chunkList is
' what makes the next validation or write rescan the file.
Option Explicit On

Imports System.IO
Imports System.Text

Friend Class GearAudioData

    ''' <summary>
    ''' One chunk found by the scan. mOffset is the file position of the 4-byte length field right
    ''' after the tag, so the tag starts at mOffset - 4. mLength is the stored payload length,
    ''' without any pad byte.
    ''' </summary>
    Private Class ChunkStruct
        Friend mTag As String
        Friend mOffset As Long
        Friend mLength As UInteger
    End Class

#Region "Private Members"
    ''' <summary>
    ''' Block size for copying the data chunk through a temporary file, so the chunk is never held
    ''' in memory all at once.
    ''' </summary>
    Private Const SAFEBYTESIZE As Integer = 32768
    ''' <summary>
    ''' Dataset that ReadGearData fills and the write methods serialize; WriteGPDIChunk reads its
    ''' first GPDI row.
    ''' </summary>
    Private dsGXML As GearDataSet
    Private formatData As New WaveFormat
    ''' <summary>
    ''' ChunkStruct entries in file order, with RIFF first; an empty list tells IsValidWaveFormat
    ''' and WriteGearData to rescan the file.
    ''' </summary>
    Private chunkList As New ArrayList
    ''' <summary>
    ''' Text of the GXML chunk from the last scan; empty means the file had none, and ReadGearData
    ''' then builds the dataset from the gpdi and gpbt chunks.
    ''' </summary>
    Private gxmlData As String = String.Empty
    ''' <summary>
    ''' Row from the last gpdi chunk scanned, or Nothing, in which case ReadGearData adds a blank
    ''' row instead.
    ''' </summary>
    Private gpdiData As GearDataSet.GPDIRow = Nothing
    ''' <summary>
    ''' Rows from every gpbt chunk met while scanning, created against dsGXML's table but not yet
    ''' added to it.
    ''' </summary>
    Private gpbtData As New List(Of GearDataSet.GPBTRow)
    ''' <summary>
    ''' File length at scan time, the upper bound IsValidWaveFormat puts on the data chunk length.
    ''' </summary>
    Private _originalStreamLength As Long
#End Region

#Region "Public Members"
    ''' <summary>
    ''' Leaves dsGXML unset; the other constructors supply the dataset that reading and writing work
    ''' on.
    ''' </summary>
    Public Sub New()
        imagename = String.Empty
    End Sub

    Public Sub New(ByRef Name As String)
        imagename = Name
        dsGXML = New GearDataSet
    End Sub

    ''' <summary>
    ''' Keeps the caller's dataset reference, so rows loaded by ReadGearData appear in it and
    ''' WriteGearData writes what the caller has edited.
    ''' </summary>
    Public Sub New(ByRef Name As String, ByRef Data As GearDataSet)
        imagename = Name
        dsGXML = Data
    End Sub
    Public imagename As String = String.Empty
    ''' <summary>
    ''' Set by the scan, validation and WriteGearData to describe the last failure; ReadGearData
    ''' leaves it untouched.
    ''' </summary>
    Public exceptionData As Exception = Nothing

#End Region

#Region " Friend Methods "
    ''' <summary>
    ''' Fills dsGXML from the file. IsValidWaveFormat triggers the chunk scan that loads gxmlData,
    ''' gpdiData and gpbtData, and the branch below chooses between them. Any exception returns
    ''' False without setting exceptionData.
    ''' </summary>
    Friend Function ReadGearData() As Boolean
        Try
            If Not File.Exists(imagename) Then Return False

            If Not IsValidWaveFormat() Then Return False

            ' No GXML chunk, so the dataset is rebuilt from the binary chunks, using a blank GPDI
            ' row when the file had no gpdi chunk.
            If gxmlData.Length = 0 Then
                If gpdiData Is Nothing Then
                    gpdiData = dsGXML.GPDI.NewGPDIRow
                End If

                dsGXML.GPDI.AddGPDIRow(gpdiData)

                ' When the table already held one row, removing index 0 drops it and leaves the
                ' row just added, which is the one WriteGPDIChunk later writes as GPDI(0).
                If dsGXML.GPDI.Rows.Count > 1 Then
                    dsGXML.GPDI.Rows.RemoveAt(0)
                End If

                If gpbtData.Count > 0 Then
                    For Each note As GearDataSet.GPBTRow In gpbtData
                        dsGXML.GPBT.AddGPBTRow(note)
                    Next
                End If
            Else
                ' The GXML text holds the whole dataset, so it replaces the current contents;
                ' IgnoreSchema loads it into the typed tables' existing schema.
                dsGXML.Clear()
                dsGXML.ReadXml(New System.IO.StringReader(gxmlData), XmlReadMode.IgnoreSchema)
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the file's gear chunks in place and returns whether the result still passes
    ''' IsValidWaveFormat; GPBTOnly writes only the note chunks. The file is truncated at a cut
    ''' point and the new chunks are appended, so nothing that lay after the cut is kept. On an
    ''' exception, exceptionData is set, the error is logged and False is returned.
    ''' </summary>
    Friend Function WriteGearData(ByVal GPBTOnly As Boolean) As Boolean
        Try
            If Not File.Exists(imagename) Then Return False

            'since the file is committed, refresh chunk Data
            If chunkList.Count <= 0 Then FindChunkData()
            'verify the processing chunk data succeeded
            If chunkList.Count <= 0 Then Return False

            Dim targetChunk As ChunkStruct = FindTargetChunk("data")
            ' Size of the data chunk including its 8-byte header and the pad byte after odd-length
            ' data. A data length above Integer.MaxValue - 9 throws here, and the write returns False.
            Dim originalBufferSize As Integer = CType(targetChunk.mLength + 8 + (targetChunk.mLength Mod 2), Integer)
            ' mOffset points at the length field, so the tag starts 4 bytes earlier. Example: a
            ' data tag at byte 36 gives mOffset 40; with mLength 1001 the size is 1001 + 8 + 1 =
            ' 1010, and the default cut below lands at 36 + 1010 = 1046.
            Dim dataChunkOffset As Long = targetChunk.mOffset - 4
            Dim writeStarted As Boolean = False
            ' By default the cut is right after the data chunk, which drops any gear chunks
            ' written there earlier.
            Dim targetOffset As Long = dataChunkOffset + originalBufferSize

            'search for new tags before expanding data chunks
            targetChunk = FindTargetChunk("gpdi")
            If targetChunk Is Nothing Then
                targetChunk = FindTargetChunk("gpbt")
            End If
            ' A gpdi chunk, or failing that a gpbt chunk, lying before the audio data moves the
            ' cut back to that chunk's tag. The data chunk then has to be saved first, because
            ' truncating there removes it too.
            If Not targetChunk Is Nothing AndAlso (targetChunk.mOffset - 4 < dataChunkOffset) Then
                writeStarted = True
                targetOffset = targetChunk.mOffset - 4
            End If

            If writeStarted Then
                Using fs As New FileStream(imagename, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                    Using br As New BinaryReader(fs)
                        br.BaseStream.Seek(dataChunkOffset, SeekOrigin.Begin)
                        ' GetTempFileName creates an empty file, which is why FileMode.Open
                        ' succeeds on it; the saved data chunk bytes go there.
                        Dim tempFileName As String = System.IO.Path.GetTempFileName()

                        Using tempWriter As New FileStream(tempFileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                            Dim chunkInfo As Byte()
                            ' Copies originalBufferSize bytes from the data chunk's tag onward in
                            ' blocks, with the last block reading the remainder originalBufferSize
                            ' - i + 1. Example: 70000 bytes gives i = 1, 32769 and 65537, with
                            ' blocks of 32768, 32768 and 4464.
                            For i As Integer = 1 To originalBufferSize Step SAFEBYTESIZE
                                If originalBufferSize - i < SAFEBYTESIZE Then
                                    chunkInfo = br.ReadBytes(originalBufferSize - i + 1)
                                Else
                                    chunkInfo = br.ReadBytes(SAFEBYTESIZE)
                                End If
                                tempWriter.Write(chunkInfo, 0, chunkInfo.Length)
                            Next

                            ' The writer wraps fs, the same stream br read from, so its position
                            ' is set explicitly before anything is written.
                            Using audioWriter As New BinaryWriter(fs)
                                'Seek to the target location
                                fs.SetLength(targetOffset)
                                ' After truncation the end of the stream is the cut point, where
                                ' the saved data chunk is appended.
                                fs.Seek(0, SeekOrigin.End)

                                ' Replays the saved bytes in the same block sizes, so the data
                                ' chunk now starts at the cut point with its header, audio and pad
                                ' byte intact.
                                Using tempReader As New BinaryReader(tempWriter)
                                    'Seek to begining of temp file
                                    tempReader.BaseStream.Seek(0, SeekOrigin.Begin)

                                    'rewrite the data chunk bytes with original data
                                    For i As Integer = 1 To originalBufferSize Step SAFEBYTESIZE
                                        If originalBufferSize - i < SAFEBYTESIZE Then
                                            chunkInfo = tempReader.ReadBytes(originalBufferSize - i + 1)
                                        Else
                                            chunkInfo = tempReader.ReadBytes(SAFEBYTESIZE)
                                        End If
                                        audioWriter.Write(chunkInfo)
                                    Next
                                End Using

                                ' force out any buffered data
                                audioWriter.Flush()

                                ' The new gear chunks follow the data chunk. The RIFF size is
                                ' fixed only after them, since it depends on the final file
                                ' length.
                                WriteGearChunks(audioWriter, GPBTOnly)


                                ''rewrite the RIFF chunk Length
                                targetChunk = Me.FindTargetChunk("RIFF")
                                ' RIFF mOffset is the position of its size field, so this
                                ' overwrites the declared size with the file length minus the 8
                                ' bytes of tag and size.
                                fs.Seek(targetChunk.mOffset, SeekOrigin.Begin)
                                audioWriter.Write(Convert.ToUInt32(fs.Length - 8))
                                audioWriter.Close()
                            End Using

                            tempWriter.Close()
                        End Using
                        ' Deleted only once its stream is closed, since a handle opened with
                        ' FileShare.None would block the delete.
                        File.Delete(tempFileName)
                    End Using
                    fs.Close()
                End Using
            Else
                ' With no gear chunk before the audio, the file is truncated right after the data
                ' chunk and appended to, with no copying.
                Using fs As New FileStream(imagename, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                    'Seek to the target location
                    fs.SetLength(targetOffset)
                    fs.Seek(0, SeekOrigin.End)

                    Using audioWriter As New BinaryWriter(fs)

                        WriteGearChunks(audioWriter, GPBTOnly)


                        ''rewrite the RIFF chunk Length
                        targetChunk = Me.FindTargetChunk("RIFF")
                        ' Same size fix as in the other branch: file length minus 8, written at
                        ' the RIFF size field.
                        fs.Seek(targetChunk.mOffset, SeekOrigin.Begin)
                        audioWriter.Write(Convert.ToUInt32(fs.Length - 8))
                        audioWriter.Close()
                    End Using

                    fs.Close()

                End Using
            End If

            ''if we get here, we are done writing chunks. Clear the ChunkList and success
            chunkList.Clear()

            ' chunkList was cleared just above, so this rescans the rewritten file, rerunning the
            ' chunk readers, before validating it.
            Return IsValidWaveFormat()

        Catch ex As Exception
            exceptionData = ex
            ApplicationTrace.ToLog("WriteGearData: " & ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Builds chunkList from the file by finding the RIFF tag near the start and then walking chunk
    ''' headers to the end. Returns False with exceptionData set when the file is missing, no RIFF
    ''' tag is found or an exception occurs.
    ''' </summary>
    Private Function FindChunkData() As Boolean
        Try
            Dim chunkInfo As Byte
            Dim ourRIFFChunk As New ChunkStruct

            If imagename.Length <= 0 Then
                Throw New FileNotFoundException
            Else
                If Not IO.File.Exists(imagename) Then Throw New FileNotFoundException
            End If

            Using fs As New FileStream(imagename, FileMode.Open, FileAccess.Read, FileShare.None)
                _originalStreamLength = fs.Length
                Using br As New BinaryReader(fs)
                    ' Matches "RIFF" one byte at a time; a mismatch at any letter resumes with the
                    ' next byte, and each step checks for end of file so a short file ends the
                    ' search instead of throwing.
                    Do Until fs.Position = fs.Length
                        '' gear files can have compression header (RT3 1.x) such as CRC and XML. Skip if exists
                        If fs.Position > 20 Then Exit Do

                        chunkInfo = br.ReadByte()
                        If Convert.ToChar(chunkInfo) = "R"c Then

                            If fs.Position = fs.Length Then Exit Do
                            chunkInfo = br.ReadByte()
                            If Convert.ToChar(chunkInfo) = "I"c Then

                                If fs.Position = fs.Length Then Exit Do
                                chunkInfo = br.ReadByte()
                                If Convert.ToChar(chunkInfo) = "F"c Then

                                    If fs.Position = fs.Length Then Exit Do
                                    chunkInfo = br.ReadByte()
                                    If Convert.ToChar(chunkInfo) = "F"c Then

                                        If fs.Position = fs.Length Then Exit Do
                                        ' "RIFF" tag is now matched, record its position
                                        ourRIFFChunk.mTag = "RIFF"
                                        ' The position is now just past the tag, at the size
                                        ' field, which keeps the RIFF entry consistent with the
                                        ' offsets GetNextChunk records.
                                        ourRIFFChunk.mOffset = fs.Position
                                        ourRIFFChunk.mLength = br.ReadUInt32()
                                        Exit Do
                                    End If
                                End If
                            End If
                        End If
                    Loop

                    ' An mOffset of 0 means the matcher never completed, since a real match leaves
                    ' it at 4 or more.
                    If ourRIFFChunk.mOffset = 0 Then
                        Me.exceptionData = New Exception("Not a valid RIFF File")
                        Return False
                    End If

                    chunkList.Clear()
                    chunkList.Add(ourRIFFChunk)
                    ' Skips the 4-byte form type after the RIFF size, landing on the first
                    ' subchunk tag.
                    fs.Seek(4, SeekOrigin.Current)

                    Dim cs As ChunkStruct
                    Dim i As Int64
                    ' Each GetNextChunk leaves the stream just after the length field, so skipping
                    ' the payload lands on the next tag. The loop ends when GetNextChunk returns
                    ' Nothing at end of file or on a read error.
                    Do
                        cs = GetNextChunk(br, fs)
                        If cs Is Nothing Then Exit Do
                        chunkList.Add(cs)

                        i = cs.mLength.ToString
                        ' Payloads are padded to an even length in the file, so an odd length
                        ' skips one extra byte: a length of 1001 skips 1002.
                        If i Mod 2 = 1 Then i += 1
                        fs.Seek(i, SeekOrigin.Current)
                    Loop

                    Return True
                End Using
            End Using
        Catch ex As Exception
            exceptionData = ex
            ApplicationTrace.ToLog("FindChuckData: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Case-insensitive lookup by tag that returns the first match in file order, or Nothing when
    ''' the tag is absent. The tag "fmt " includes its trailing space.
    ''' </summary>
    Private Function FindTargetChunk(ByRef Tag As String) As ChunkStruct
        Try
            For Each s As ChunkStruct In chunkList
                If s.mTag.ToUpper = Tag.ToUpper Then Return s
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the format fields at the current position and returns them. When a read fails, the
    ''' fields not yet read keep the WaveFormat defaults.
    ''' </summary>
    Private Function GetFormatData(ByRef audioReader As BinaryReader) As WaveFormat
        Dim ourFormatData As New WaveFormat
        Try
            ' The fields are read as signed, as WaveFormat holds them, so a tag above 32767 such
            ' as the extensible format's 0xFFFE reads as a negative number instead of throwing.
            ourFormatData.wFormatTag = audioReader.ReadInt16
            ourFormatData.nChannels = audioReader.ReadInt16
            ourFormatData.nSamplesPerSec = audioReader.ReadInt32
            ourFormatData.nAvgBytesPerSec = audioReader.ReadInt32
            ourFormatData.nBlockAlign = audioReader.ReadInt16
            ourFormatData.wBitsPerSample = audioReader.ReadInt16
            ourFormatData.cbSize = audioReader.ReadInt16

            ' Rewinds the 18 bytes read, so the skip by chunk length in FindChunkData still lands
            ' on the next chunk.
            audioReader.BaseStream.Position -= 18
        Catch
            '' intentionally do nothing
        End Try
        Return ourFormatData
    End Function
    ''' <summary>
    ''' Reads one note: a 512-byte ASCII text with trailing NULs trimmed, then a 4-byte byte offset
    ''' converted to milliseconds using the rate in Definitions.CData.Format, not this file's fmt
    ''' chunk. Example: offset 44100 at 22050 bytes per second gives 2000. Rewinds the 516 bytes it
    ''' read.
    ''' </summary>
    Private Function GetGPBTData(ByRef audioReader As BinaryReader) As GearDataSet.GPBTRow
        Dim gpbtRow As GearDataSet.GPBTRow = dsGXML.GPBT.NewGPBTRow
        Try
            gpbtRow.szNote = System.Text.Encoding.ASCII.GetString(audioReader.ReadBytes(512)).TrimEnd(ControlChars.NullChar)
            gpbtRow.lOffset = CType((audioReader.ReadUInt32 * 1000) / Definitions.CData.Format.nAvgBytesPerSec, Integer)
            audioReader.BaseStream.Position -= 516
        Catch

        End Try
        Return gpbtRow
    End Function
    ''' <summary>
    ''' Reads the fixed-width GPDI layout of 417 bytes: date strings of 26, 26 and 28 bytes, two
    ''' Int32 values, 15-byte codes and 80-byte names, then four one-byte flags. The stored chunk
    ''' length is 420 because WriteGPDIChunk adds three padding bytes, which this reader skips.
    ''' </summary>
    Private Function GetGPDIData(ByRef audioReader As BinaryReader) As GearDataSet.GPDIRow
        Dim gpdiRow As GearDataSet.GPDIRow = dsGXML.GPDI.NewGPDIRow

        Try
            With Encoding.ASCII
                gpdiRow.szBeginDateTime = .GetString(audioReader.ReadBytes(26)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szCreateDateTime = .GetString(audioReader.ReadBytes(26)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szModifiedDateTime = .GetString(audioReader.ReadBytes(28)).TrimEnd(ControlChars.NullChar)
                gpdiRow.lLengthSeconds = audioReader.ReadInt32
                gpdiRow.lInAuthorSeconds = audioReader.ReadInt32
                gpdiRow.szAuthorID = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szAuthorName = .GetString(audioReader.ReadBytes(80)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szWorkType = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szWorktypeName = .GetString(audioReader.ReadBytes(80)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szAccount = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szLocation = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szDepartment = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szIdentifier = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szUID1 = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szUID2 = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szUID3 = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szUID4 = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.szUID5 = .GetString(audioReader.ReadBytes(15)).TrimEnd(ControlChars.NullChar)
                gpdiRow.bPriority = audioReader.ReadBoolean
                gpdiRow.bCompleted = audioReader.ReadBoolean
                gpdiRow.bArchived = audioReader.ReadBoolean
                gpdiRow.bConverted = audioReader.ReadBoolean
                ' set the position back to the beginning of the GPDI chunk data
                audioReader.BaseStream.Position -= 417
            End With
        Catch

        End Try

        Return gpdiRow
    End Function
    ''' <summary>
    ''' Returns the GXML payload as ASCII text and rewinds by its length. A failed read returns the
    ''' empty string, which ReadGearData treats as no GXML chunk.
    ''' </summary>
    Private Function GetGXMLData(ByRef audioReader As BinaryReader, ByVal length As Integer) As String
        GetGXMLData = String.Empty
        Try
            GetGXMLData = Encoding.ASCII.GetString(audioReader.ReadBytes(length))

            ' set the position back to the header of the GXML chunk
            audioReader.BaseStream.Position -= length
        Catch

        End Try
    End Function
    ''' <summary>
    ''' Reads one chunk header at the current position and passes the payload of a recognised tag to
    ''' its reader, which rewinds, so the stream is left just after the length field. Returns
    ''' Nothing at end of file or on any read error, which ends the scan.
    ''' </summary>
    Private Function GetNextChunk(ByRef audioReader As BinaryReader, ByRef audioStream As FileStream) As ChunkStruct
        Dim chunkInfo() As Byte
        Dim currentChunk As ChunkStruct
        '' note this assumes the physical stream is at the beginning of a valid chunk
        Try
            If audioStream.Position >= audioStream.Length Then Return Nothing

            currentChunk = New ChunkStruct
            chunkInfo = audioReader.ReadBytes(4)

            currentChunk.mTag = System.Text.Encoding.ASCII.GetString(chunkInfo)
            ' Backing up 5 from after the 4-byte read rereads the tag starting one byte earlier,
            ' so "GXML" is still found when the scan lands one byte past its start.
            If currentChunk.mTag.StartsWith("XML") Or currentChunk.mTag.StartsWith("CRC") Then
                audioStream.Position -= 5
                chunkInfo = audioReader.ReadBytes(4)
                currentChunk.mTag = System.Text.Encoding.ASCII.GetString(chunkInfo)
            End If

            currentChunk.mOffset = audioStream.Position
            currentChunk.mLength = audioReader.ReadUInt32

            ' Tags are compared in lower case, so "GXML" as written by WriteGXMLChunk matches
            ' "gxml". Every gpbt chunk adds a row, while a later gpdi or GXML chunk replaces the
            ' earlier one.
            Select Case currentChunk.mTag.ToLower
                Case "fmt "
                    formatData = GetFormatData(audioReader)
                Case "gpbt"
                    gpbtData.Add(GetGPBTData(audioReader))
                Case "gpdi"
                    gpdiData = GetGPDIData(audioReader)
                Case "gxml"
                    gxmlData = GetGXMLData(audioReader, CInt(currentChunk.mLength))
            End Select

            Return currentChunk

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Scans the file when needed, then requires RIFF, fmt and data chunks and a data length
    ''' between 1 and the scanned file length, setting exceptionData for each failed check. An
    ''' exception is logged and the function falls through to its default value of False.
    ''' </summary>
    Private Function IsValidWaveFormat() As Boolean
        Try
            If chunkList.Count <= 0 Then FindChunkData()

            If chunkList.Count <= 0 Then
                Me.exceptionData = New Exception("audio file has no chunks")
                Return False
            End If

            Dim chunkRIFF As ChunkStruct = FindTargetChunk("RIFF")
            Dim chunkFormat As ChunkStruct = FindTargetChunk("fmt ")
            Dim chunkData As ChunkStruct = FindTargetChunk("data")

            If chunkRIFF Is Nothing OrElse
                chunkFormat Is Nothing OrElse
                chunkData Is Nothing Then
                Me.exceptionData = New Exception("audio file has missing chunk elements")
                Return False
            End If

            ' mLength is unsigned, so the lower check only catches zero.
            If chunkData.mLength > _originalStreamLength OrElse
                chunkData.mLength <= 0 Then
                Me.exceptionData = New Exception("audio data chunk length is invalid")
                Return False
            End If

            Return True
        Catch ex As Exception
            ApplicationTrace.ToLog("IsValidWaveFormat: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Appends the chunks in a fixed order: gpdi, then every gpbt, then GXML; GPBTOnly writes only
    ''' the gpbt chunks. The GXML text is taken from the dataset at write time.
    ''' </summary>
    Private Sub WriteGearChunks(ByRef audioWriter As BinaryWriter, ByVal bGPBTOnly As Boolean)
        If Not bGPBTOnly Then WriteGPDIChunk(audioWriter)

        WriteGPBTChunks(audioWriter)

        If Not bGPBTOnly Then WriteGXMLChunk(audioWriter)

        'Do not output these files with release version of Gear Dictate
        If Definitions.CConfig.bOutputDemo AndAlso Definitions.CData.bComplete Then
            Try
                ' Writes gxmlData next to the audio file with an .xml extension, overwriting any
                ' existing file. With GPBTOnly this is the text from the last scan or write, not a
                ' fresh one.
                My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(Me.imagename, ".xml"), gxmlData, False)
            Catch ex As Exception
                ApplicationTrace.ToLog("WriteGearXml: " & ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Writes one 516-byte gpbt chunk per GPBT row: the note padded with NULs to 512 bytes, then
    ''' the offset converted from milliseconds to bytes, the inverse of GetGPBTData. Example: 2000
    ''' ms at 22050 bytes per second gives 44100. Nothing is written when the table is empty, and
    ''' exceptions are swallowed.
    ''' </summary>
    Private Sub WriteGPBTChunks(ByRef audioWriter As BinaryWriter)
        Try
            If dsGXML.GPBT.Count > 0 Then
                With Encoding.ASCII
                    For Each note As GearDataSet.GPBTRow In dsGXML.GPBT
                        audioWriter.Write(.GetBytes("gpbt"))
                        audioWriter.Write(Convert.ToUInt32(516))
                        audioWriter.Write(.GetBytes(note.szNote.PadRight(512, ControlChars.NullChar)))
                        audioWriter.Write(CUInt(note.lOffset / 1000 * Definitions.CData.Format.nAvgBytesPerSec))

                        If Definitions.CConfig.bAudit Then ApplicationTrace.ToLog("Text note inserted at " & note.lOffset.ToString & " in file " & Me.imagename)
                    Next
                End With
                ' force out any buffered data
                audioWriter.Flush()
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Writes the first GPDI row as a 420-byte chunk: the 417-byte layout that GetGPDIData reads,
    ''' followed by three False bytes as padding. Strings are padded with NULs to their field
    ''' widths.
    ''' </summary>
    Private Sub WriteGPDIChunk(ByRef audioWriter As BinaryWriter)
        Dim gpdiRow As GearDataSet.GPDIRow = dsGXML.GPDI(0)
        Try
            With Encoding.ASCII
                audioWriter.Write(.GetBytes("gpdi"))
                audioWriter.Write(Convert.ToUInt32(420))
                audioWriter.Write(.GetBytes(gpdiRow.szBeginDateTime.PadRight(26, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szCreateDateTime.PadRight(26, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szModifiedDateTime.PadRight(28, ControlChars.NullChar)))
                audioWriter.Write(gpdiRow.lLengthSeconds)
                audioWriter.Write(gpdiRow.lInAuthorSeconds)
                audioWriter.Write(.GetBytes(gpdiRow.szAuthorID.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szAuthorName.PadRight(80, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szWorkType.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szWorktypeName.PadRight(80, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szAccount.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szLocation.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szDepartment.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szIdentifier.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szUID1.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szUID2.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szUID3.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szUID4.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(.GetBytes(gpdiRow.szUID5.PadRight(15, ControlChars.NullChar)))
                audioWriter.Write(gpdiRow.bPriority)
                audioWriter.Write(gpdiRow.bCompleted)
                audioWriter.Write(gpdiRow.bArchived)
                audioWriter.Write(gpdiRow.bConverted)
                For i As Integer = 1 To 3
                    audioWriter.Write(False)
                Next
            End With
            ' force out any buffered data
            audioWriter.Flush()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Serializes the whole dataset to XML, stores it in gxmlData and writes it as a GXML chunk.
    ''' The length written is the character count, which equals the ASCII byte count.
    ''' </summary>
    Private Sub WriteGXMLChunk(ByRef audioWriter As BinaryWriter)
        Try
            With Encoding.ASCII
                gxmlData = dsGXML.GetXml
                audioWriter.Write(.GetBytes("GXML"))
                audioWriter.Write(Convert.ToUInt32(gxmlData.Length))
                audioWriter.Write(.GetBytes(gxmlData))
            End With
            ' force out any buffered data
            audioWriter.Flush()
        Catch
        End Try
    End Sub
#End Region
End Class
