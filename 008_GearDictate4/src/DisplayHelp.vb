' Shows the HTML user manual. OpenHelp opens the whole file in the program Windows assigns to it,
' while ShowHelp copies the file's head and only the div whose id matches an anchor into one
' shared frmHelp window. IsHelpValid runs first on each call: it rebuilds the manual path, creates
' the window when none exists or it was disposed, and closes it with an error message when the
' manual is missing. Relative picture links are rewritten to absolute ones, because the page is
' written into the browser as text.
Option Strict On
Option Explicit On

Friend Module DisplayHelp
    Private Const ManualPath As String = "\Help\GearDictate Users Manual.html"
    Private Const PictureDir As String = "\Help\Pictures\"
    Private HelpForm As frmHelp = Nothing
    Private HelpPath As String = ""
    Private PicturePath As String = ""

    Public Sub OpenHelp()
        If IsHelpValid() Then ApplicationTrace.StartProcess(HelpPath)
    End Sub

    Public Sub ShowHelp(ByVal sAnchor As String)
        If IsHelpValid() Then
            Dim bAnchorStarted As Boolean = False
            Dim bAnchorFound As Boolean = False
            Dim sHead As New Text.StringBuilder
            Using reader As New System.IO.StreamReader(HelpForm.HelpFile)
                Dim iDepth As Integer = 0
                Dim sLine As String = ""

                Do
                    sLine = reader.ReadLine
                    ' The original <body> line is replaced by one carrying the form's font size.
                    ' Lines before it are copied as they are, and after it only lines inside the
                    ' anchor's div are kept. Matching uses StartsWith, so each tag must begin its
                    ' line.
                    If sLine.StartsWith("<body>") Then
                        sHead.Append(String.Format("<body style=""font-size: {0}"">", HelpForm.FontSize))
                        bAnchorStarted = True
                    End If
                    If bAnchorStarted Then
                        ' iDepth counts nested divs. The anchor div makes 1, an inner "<div "
                        ' makes 2 and its "</div>" brings it back to 1. The anchor's own "</div>"
                        ' reaches 0, which appends a closing tag and stops reading.
                        If sLine.StartsWith("<div id=""" & sAnchor & """") Then
                            bAnchorFound = True
                            iDepth += 1
                        ElseIf bAnchorFound Then
                            If sLine.StartsWith("<div ") Then
                                iDepth += 1
                            ElseIf sLine.StartsWith("</div>") Then
                                iDepth -= 1
                                If iDepth = 0 Then
                                    sHead.Append("</div>")
                                    Exit Do
                                End If
                            End If
                        End If
                        If bAnchorFound Then sHead.Append(LocalLine(sLine))
                    Else : sHead.Append(LocalLine(sLine))
                    End If
                Loop Until reader.EndOfStream
                reader.Close()
            End Using
            ' An anchor that is never found leaves only the head and this notice on the page.
            If Not bAnchorFound Then sHead.Append("<p>No help information could be located for this item.</p>")
            sHead.Append("</body></html>")
            ' On first use the page is set through DocumentText and the top-most setting is
            ' applied. After that, the existing document is cleared and rewritten.
            If HelpForm.WebBrowser1.Document Is Nothing Then
                If Definitions.CConfig.bTopMost Then
                    HelpForm.btnTop.Checked = True
                    HelpForm.TopMost = True
                End If
                HelpForm.WebBrowser1.DocumentText = sHead.ToString
            Else
                HelpForm.WebBrowser1.Document.OpenNew(True)
                HelpForm.WebBrowser1.Document.Write(sHead.ToString)
            End If
            HelpForm.Show()
            ' A minimized window is restored so the new topic can be seen.
            If HelpForm.WindowState = FormWindowState.Minimized Then HelpForm.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' The browser control is disposed before the form, and the reference is cleared so IsHelpValid
    ''' builds a fresh window next time.
    ''' </summary>
    Private Sub CloseHelp()
        If HelpForm IsNot Nothing AndAlso Not HelpForm.IsDisposed Then
            HelpForm.WebBrowser1.Dispose()
            HelpForm.WebBrowser1 = Nothing
            HelpForm.Dispose()
            HelpForm = Nothing
        End If
    End Sub

    Private Function IsHelpValid() As Boolean
        ' The path is recomputed on every call, so a manual that appears or disappears is noticed.
        HelpPath = Definitions.ResourcePath & ManualPath
        If System.IO.File.Exists(HelpPath) Then
            If HelpForm Is Nothing OrElse HelpForm.IsDisposed Then
                HelpForm = New frmHelp
                HelpForm.HelpFile = HelpPath
                ' The picture path is set only together with a new window and its HelpFile.
                PicturePath = Definitions.ResourcePath & PictureDir
            End If
            Return True
        Else
            CloseHelp()
            MessageBox.Show("The online help file for GearDictate is missing or corrupt." & vbNewLine & "Please contact Technical Support for assistance.", "Help File Missing", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function

    Private Function LocalLine(ByVal sLine As String) As String
        ' Example: with ResourcePath "C:\App", "Pictures/a.png" becomes
        ' "C:/App/Help/Pictures/a.png", and any ' class="break"' attribute is removed.
        Return sLine.Replace("Pictures/", PicturePath.Replace("\", "/")).Replace(" class=""break""", "")
    End Function
End Module
