''' <summary>
''' Opens a SpeechMike control when the form loads, reports the device's button activity in a text
''' box, and releases the control when the form closes. Activation creates the control only once and
''' then scans the connected devices. It keeps the instance ID of a device whose LFH number falls in
''' the group chosen by Definitions.CConfig.iMicType and sets that device's display state. Button
''' events become readable text, newest first. Disconnect events are logged and shown in one message
''' box at a time. The control, the device ID and the active flag are shared by activation,
''' deactivation and the event handlers.
''' </summary>
Public Class frmSpeechMikeTester

#Region "SpeechMike Controls"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever instance is assigned.
    ''' Setting it to Nothing detaches them.
    ''' </summary>
    Private WithEvents _spmikeControl As SpMikeCtrl.SpeechMikeControl

    ''' <summary>
    ''' Zero means no device was chosen. Activation and deactivation both skip the display-state
    ''' call in that case.
    ''' </summary>
    Private _currentSPDevID As Integer
    Private _SMDeviceActive As Boolean

#End Region

    Private Sub frmSpeechMikeTester_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ActivateSpeechMike()

    End Sub

    Private Sub frmSpeechMikeTester_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        DeActivateSpeechMike()

    End Sub

#Region "SpeechMike Setup & Events"

    Private Sub ActivateSpeechMike()

        Try

            ' Created only on the first call. A later call reuses the control and only rescans the
            ' devices.
            If _spmikeControl Is Nothing Then

                _spmikeControl = New SpMikeCtrl.SpeechMikeControl

                _spmikeControl.Initialize(True)

                _spmikeControl.Activate()

            End If

            If _spmikeControl.NumberOfDevices(0) > 0 Then

                For ii As Integer = 0 To (_spmikeControl.NumberOfDevices(0) - 1)

                    Dim smDevice As SpMikeCtrl.CSpmDeviceInfo = _spmikeControl.DeviceInfo(ii)

                    ' An error reading one device is swallowed, so the scan goes on to the next
                    ' device.
                    Try

                        ' Each device is taken as the current one for the moment. The Select below
                        ' either exits with it, keeps it and moves on, or resets it to 0. For
                        ' example, with iMicType 2 and devices LFH 6174 then an unlisted number,
                        ' the first is kept with no exit, and then the second resets the ID to 0.
                        _currentSPDevID = smDevice.InstanceID

                        ' Becomes True as soon as any device is scanned, even if its ID is later
                        ' cleared.
                        _SMDeviceActive = True

                        ApplicationTrace.ToLog(String.Format("SpeechMike™ Device Activated. Model:{0} (LFH-{1}) Firmware Version:{2}", _
                                                             smDevice.DeviceTypeName, smDevice.LFHNumber, smDevice.FirmwareVersion))

                        Select Case smDevice.LFHNumber

                            Case 6174, 6184, 6274 ' LFH 0174 - Silver
                                If Definitions.CConfig.iMicType = 1 Then
                                    Exit For
                                End If

                            Case 6173, 6164, 6264, 6265, 6294 ' LFH 0073 - Led
                                If Definitions.CConfig.iMicType = 2 Then
                                    Exit For
                                End If

                            Case 6284, 6200 ' LFH 0084 - Keyboard
                                If Definitions.CConfig.iMicType = 3 Then
                                    Exit For
                                End If

                            Case 5262, 5270, 5272, 5282, 5284, 3000 ' LFH 2262 RED Pro
                                If Definitions.CConfig.iMicType = 4 Then
                                    Exit For
                                End If

                            Case 5274, 5276, 3010 ' LFH 2274 - 2770
                                If Definitions.CConfig.iMicType = 5 Then
                                    Exit For
                                End If
                            Case Else
                                _currentSPDevID = 0
                        End Select

                    Catch

                    End Try

                    smDevice = Nothing

                Next

                Try

                    If _currentSPDevID > 0 Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_REC_OVER)
                    End If

                Catch ex As Exception

                    ApplicationTrace.ToLog("Change Display State Error: " & ex.Message)

                End Try

            Else

                _SMDeviceActive = False

            End If

        Catch ex As Exception

            ApplicationTrace.ToLog("Error Activating Speechmike™: " & ex.ToString)

        End Try


    End Sub

    Private Sub DeActivateSpeechMike()

        Try

            If _spmikeControl IsNot Nothing Then

                Try

                    If _currentSPDevID > 0 Then
                        _spmikeControl.DisplayState(_currentSPDevID, SpMikeCtrl.spmDisplayState.DS_REC_OVER)
                    End If

                Catch ex As Exception

                    ApplicationTrace.ToLog("Change Display State Error: " & ex.Message)

                End Try

                ' Released in the reverse order of Initialize then Activate. Setting the field to
                ' Nothing afterwards lets the next activation build a fresh control.
                _spmikeControl.Deactivate()
                _spmikeControl.Deinitialize()

                _SMDeviceActive = False

                _spmikeControl = Nothing

            End If

        Catch ex As Exception

            ApplicationTrace.ToLog("DeActivate SpeechMike™ Error: " & ex.Message)

        End Try

    End Sub

    Private Sub _spmikeControl_SPMEventButton(ByVal lDeviceID As Integer, ByVal EventId As SpMikeCtrl.spmControlDeviceEvent) Handles _spmikeControl.SPMEventButton

        ' Errors in the lookup or the logging are ignored, so nothing is thrown back into the
        ' control's event.
        On Error Resume Next

        Console.WriteLine("SM Button Event - Device ID:{0} Event:{1}", lDeviceID, EventId)

        ' Events from devices reporting ProductID 255 are dropped before logging.
        If _spmikeControl.DeviceInfoFromId(lDeviceID).ProductID = 255 Then
            ' Testing ONE Touch input through Speechmike Interface
            Exit Sub
        End If

        ' Prep for visual output...

        Dim sb As New System.Text.StringBuilder(EventId.ToString)
        ' Turns the enum name into display text. For example, a name of the form spmXPressed
        ' becomes "X Pressed".
        sb.Replace("spm", "")
        sb.Replace("Pressed", " Pressed")
        sb.Replace("Released", " Released")
        sb.Replace("Fast", "Fast ")
        sb.Replace("Function", "Function ")

        LogActivity(sb.ToString)

        sb = Nothing

    End Sub

    Private Sub _spmikeControl_SPMEventDeviceDisconnected(ByVal lDeviceID As Integer) Handles _spmikeControl.SPMEventDeviceDisconnected

        ' Static, so the value lasts between calls. While the modal box is open, another
        ' disconnect event is still logged but does not open a second box.
        Static bShowingWarning As Boolean

        ' The device is gone, so DeviceInfoFromId may fail; the message still shows.
        On Error Resume Next
        Console.WriteLine(_spmikeControl.DeviceInfoFromId(lDeviceID).ProductID)

        Dim sValue As String = "The active SpeechMike™ device has been disconnected. Please check connection and try again."
        ApplicationTrace.ToLog(sValue)

        If Not bShowingWarning Then

            bShowingWarning = True

            MessageBox.Show(sValue, "NA", MessageBoxButtons.OK, MessageBoxIcon.Error)

            bShowingWarning = False

        End If

    End Sub

    Private Sub LogActivity(ByVal sDesc As String)

        ' New text is put first, so the latest event appears at the top.
        TextBox1.Text = sDesc & vbCrLf & TextBox1.Text

    End Sub

#End Region

End Class
