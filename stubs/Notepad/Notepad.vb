' STAND-IN for Windows Notepad, which the dictation program starts to show a log file
' (Process.Start("notepad.exe", file)). Shows the text file named on the command line, read-only.
Module Notepad

    Sub Main(ByVal args As String())
        Dim file As String = String.Join(" ", args)
        Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
                                     .Dock = DockStyle.Fill, .Text = IO.File.ReadAllText(file)}
        Dim frm As New Form With {.Text = IO.Path.GetFileName(file) & " - Notepad", .Size = New Size(640, 480)}
        frm.Controls.Add(box)
        Application.Run(frm)
    End Sub

End Module
