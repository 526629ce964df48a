' Writes the header of an empty WAV file for a given WaveFormat: the RIFF header, an 18-byte fmt
' chunk, a fact chunk and an empty data chunk header. The path comes from the constructor or the
' AudioFileName property, and must be set before CreateWave is called. CreateWave returns True on
' success; on any exception it logs the message and returns False.
Option Strict Off
Friend Class CreateWaveFile

    Private _audioFile As String = String.Empty

    Sub New()

    End Sub
    Sub New(ByVal fileName As String)
        Me._audioFile = fileName
    End Sub
    Property AudioFileName() As String
        Get
            Return _audioFile
        End Get
        Set(ByVal value As String)
            _audioFile = value
        End Set
    End Property

    Function CreateWave(ByVal AudioFormat As WaveFormat) As Boolean
        Try
            ' FileMode.Create truncates any existing file at this path, and FileShare.None keeps
            ' other handles out while the header is written.
            Using f As New IO.FileStream(_audioFile, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.None)
                Using w As New IO.BinaryWriter(f)
                    f.Seek(0, IO.SeekOrigin.Begin)
                    ' Each Char is written as one byte here, because these letters are ASCII and
                    ' BinaryWriter's default encoding is UTF-8.
                    w.Write("R"c)           '1 chunkId 
                    w.Write("I"c)           '2
                    w.Write("F"c)           '3
                    w.Write("F"c)           '4
                    w.Write(Convert.ToUInt32(0))    '5 chunkSize
                    w.Write("W"c)           '6	format
                    w.Write("A"c)           '7
                    w.Write("V"c)           '8
                    w.Write("E"c)           '9

                    w.Write("f"c)           '10 subchunk1Id
                    w.Write("m"c)           '11
                    w.Write("t"c)           '12
                    w.Write(" "c)           '13
                    ' The size is 18 rather than 16 because the two-byte cbSize field follows the
                    ' standard format fields.
                    w.Write(Convert.ToUInt32(18))           '14 subchunk1Size
                    With AudioFormat
                        w.Write(Convert.ToUInt16(.wFormatTag))     '15 audioFormat
                        w.Write(Convert.ToUInt16(.nChannels))     '16 numChannels
                        w.Write(Convert.ToUInt32(.nSamplesPerSec))     '17 samplesPerSec
                        w.Write(Convert.ToUInt32(.nAvgBytesPerSec))     '18 bytesPerSec
                        w.Write(Convert.ToUInt16(.nBlockAlign))     '19 blockAlign
                        w.Write(Convert.ToUInt16(.wBitsPerSample))     '20 bitsPerSample
                        w.Write(Convert.ToUInt16(.cbSize))  '21
                    End With

                    w.Write("f"c)
                    w.Write("a"c)
                    w.Write("c"c)
                    w.Write("t"c)
                    ' The fact chunk holds 4 bytes, a sample count that starts at zero.
                    w.Write(Convert.ToUInt32(4))
                    w.Write(Convert.ToUInt32(0))

                    w.Write("d"c)           '22 subchunk2ID
                    w.Write("a"c)           '23
                    w.Write("t"c)           '24
                    w.Write("a"c)           '25

                    w.Write(Convert.ToUInt32(0)) 'subchunk2Size

                    ' Writes the RIFF size back into the placeholder at offset 4. The file is 58
                    ' bytes (12 RIFF, 26 fmt, 12 fact, 8 data), so 50 is written. The data size
                    ' remains zero.
                    f.Seek(4, IO.SeekOrigin.Begin)
                    w.Write(Convert.ToUInt32(f.Length - 8))  'chunkSize
                    w.Flush()
                    f.Close()
                    Return True
                End Using
            End Using
        Catch ex As Exception
            ' Control falls through to the end of the function, so it returns the default Boolean
            ' value, False.
            ApplicationTrace.ToLogandDisplay("CreateWave: " & ex.Message)
        End Try

    End Function


End Class
