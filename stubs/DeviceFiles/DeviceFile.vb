' Part of the device stand-ins (stubs/SpMikeCtrl, stubs/PIEHid): reads the text file that plays a
' device, whose appended lines are the device's events.
Friend Module DeviceFile

    ''' <summary>The complete lines of the file (an unfinished last line is left for the next look).</summary>
    Friend Function CompleteLines(ByVal path As String) As String()
        Dim text As String
        Using reader As New StreamReader(New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete))
            text = reader.ReadToEnd()
        End Using
        Dim lines As String() = text.Split(ControlChars.Lf)
        Array.Resize(lines, lines.Length - 1)
        For i As Integer = 0 To lines.Length - 1
            lines(i) = lines(i).Trim()
        Next
        Return lines
    End Function

End Module
