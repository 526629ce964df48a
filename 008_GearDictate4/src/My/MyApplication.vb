' Shows a message box for any exception the application leaves uncaught, choosing its text from
' what the exception carries. An ArgumentNullException whose parameter name matches one of two
' audio component names gets a device-specific troubleshooting hint. Anything else shows its
' message and stack trace, plus the inner exception's message and trace when there is one.
Namespace My
    Partial Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' s stays empty unless the exception is an ArgumentNullException, so every other
            ' exception type falls through to Case Else.
            Dim s As String = ""
            If TypeOf (e.Exception) Is ArgumentNullException Then
                s = CType(e.Exception, ArgumentNullException).ParamName
            End If
            Select Case s
                Case "AudioDjStudio"
                    MessageBox.Show("An error occurred attempting to communicate to your playback device. Please examine the playback devices in the Sound category of the Control Panel and/or test your playback device outside of GearDictate, then run GearDictate 4 again.", "Error Occurred with Playback Device", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "AudioSoundRecorder"
                    MessageBox.Show("An error occurred attempting to communicate to your recording device. Please examine the recording devices in the Sound category of the Control Panel and/or test your recording device outside of GearDictate, then run GearDictate 4 again.", "Error Occurred with Recording Device", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case Else
                    ' Only one level of InnerException is reported; any exception nested deeper
                    ' than that is not shown.
                    If e.Exception.InnerException Is Nothing Then
                        MessageBox.Show("Unhandled Exception: " & e.Exception.Message & vbCrLf & vbCrLf & "Stack Trace: " & e.Exception.StackTrace, "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("Unhandled Exception: " & e.Exception.Message & vbCrLf & vbCrLf & "Inner Exception: " & e.Exception.InnerException.Message & vbCrLf & vbCrLf & "Inner Stack Trace: " & e.Exception.InnerException.StackTrace & vbCrLf & vbCrLf & "Stack Trace: " & e.Exception.StackTrace, "Unhandled Exception", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
            End Select
        End Sub
    End Class
End Namespace
