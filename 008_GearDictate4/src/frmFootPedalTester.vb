' Tests a foot pedal or SpeechMike device by lighting on-screen panels as its pedals or buttons go
' down and up. On load, PedalType picks the source. Types 6 and 7 go through the SpeechMike
' control, and all other types go through a FootPedalListener opened on ComPort. If the chosen
' device does not come up, a warning is shown and the form closes. Both sources feed
' OnFootPedalStateChange, which turns a panel red on down and gray on up and writes the event name
' to the status label. Closing the form disposes the listener and tears down the SpeechMike
' control.
Imports SpMikeCtrl

Public Class frmFootPedalTester


    ''' <summary>
    ''' Both are read in Load, so the caller must set them before the form is shown. ComPort is only
    ''' passed to the listener, for types other than 6 and 7.
    ''' </summary>
    Public PedalType As Integer
    Public ComPort As Integer

    Dim WithEvents _FPListener As FootPedalListener = Nothing
    Dim WithEvents _spmikeControl As SpeechMikeControl

    ''' <summary>
    ''' Holds the InstanceID of the device picked by ActivateSpeechMike. _SMDeviceActive tells Load
    ''' whether any supported device was found.
    ''' </summary>
    Dim _currentSPDevID As Integer
    Private _SMDeviceActive As Boolean

    ''' <summary>
    ''' Also runs when Load closes the form after a failed start, so cleanup happens on that path
    ''' too.
    ''' </summary>
    Private Sub frmFootPedalTester_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _FPListener IsNot Nothing Then
            _FPListener.Dispose()
            _FPListener = Nothing
        End If
        If PedalType = 6 Or PedalType = 7 Then
            DeActivateSpeechMike()
        End If

    End Sub

    Private Sub frmFootPedalTester_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Types 5 and 7 show the special panel and use the large form size. For type 6,
        ' ActivateSpeechMike may still enlarge the form later.
        If PedalType = 5 Or PedalType = 7 Then
            Me.pbxSpecial.Visible = True
            Me.Size = Me.MaximumSize
        Else
            Me.pbxSpecial.Visible = False
            Me.Size = Me.MinimumSize
        End If
        Dim ok As Boolean = True
        If PedalType = 6 Or PedalType = 7 Then
            Me.ActivateSpeechMike()
            ok = _SMDeviceActive
        Else
            ' Success is judged only by the listener's DeviceInitialized after construction.
            _FPListener = New FootPedalListener(PedalType, ComPort)
            ok = _FPListener.DeviceInitialized
        End If
        If ok Then
            Me.lblStatus.Text = "Ready"
            Me.WindowState = Windows.Forms.FormWindowState.Normal
            Me.Activate()
        Else
            MessageBox.Show("Communication with the Foot Pedal failed. Please verify your settings and test again.", "Foot Pedal Communication Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

    End Sub

    Private Sub _FPListener_PedalChange(ByVal value As FootPedalListener.PedalStates) Handles _FPListener.PedalChange
        ' The listener's event may arrive off the UI thread. BeginInvoke queues the handler on the
        ' form's thread without waiting, and the enum value is passed on as an Integer.
        BeginInvoke(FootPedalStateChange, value)
    End Sub

    Public Delegate Sub FootPedalStateChangeDelegate(ByVal iMM As Integer)
    ''' <summary>
    ''' Delegate instance bound once to OnFootPedalStateChange, reused for every BeginInvoke.
    ''' </summary>
    Public FootPedalStateChange As New FootPedalStateChangeDelegate(AddressOf OnFootPedalStateChange)

    ''' <summary>
    ''' Receives listener events through BeginInvoke and SpeechMike events by direct call. Only the
    ''' status text uses the rewritten value: with PedalType 7, SpecialDown turns pbxSpecial red and
    ''' then reports "SpecialDoubleDown Event Detected".
    ''' </summary>
    Public Sub OnFootPedalStateChange(ByVal iPedal As Integer)
        Select Case iPedal
            Case FootPedalListener.PedalStates.CenterDown
                Me.pbxMiddle.BackColor = Color.Red
            Case FootPedalListener.PedalStates.CenterUp
                Me.pbxMiddle.BackColor = Color.Gray
            Case FootPedalListener.PedalStates.LeftDown
                Me.pbxLeft.BackColor = Color.Red
            Case FootPedalListener.PedalStates.LeftUp
                Me.pbxLeft.BackColor = Color.Gray
            Case FootPedalListener.PedalStates.RightDown
                Me.pbxRight.BackColor = Color.Red
            Case FootPedalListener.PedalStates.RightUp
                Me.pbxRight.BackColor = Color.Gray
            Case FootPedalListener.PedalStates.SpecialDown
                Me.pbxSpecial.BackColor = Color.Red
                If PedalType = 7 Then iPedal = FootPedalListener.PedalStates.SpecialDoubleDown
            Case FootPedalListener.PedalStates.SpecialUp
                Me.pbxSpecial.BackColor = Color.Gray
                If PedalType = 7 Then iPedal = FootPedalListener.PedalStates.SpecialDoubleUp
        End Select
        ' Enum.GetName returns Nothing for a value outside PedalStates, which leaves just " Event
        ' Detected".
        Me.lblStatus.Text = System.Enum.GetName(GetType(FootPedalListener.PedalStates), iPedal) & " Event Detected"

    End Sub

#Region "SpMikeControl"

    ''' <summary>
    ''' Creates, initializes and activates the control once, then takes the first device whose
    ''' product ID is one of three supported values. If none matches, _SMDeviceActive stays False
    ''' and Load treats the start as failed.
    ''' </summary>
    Private Sub ActivateSpeechMike()
        Try
            If _spmikeControl Is Nothing Then
                _spmikeControl = New SpeechMikeControl()
                _spmikeControl.Initialize(True)
                _spmikeControl.Activate()
            End If
            Dim iNum As Integer = _spmikeControl.NumberOfDevices
            ' Reset before the scan so a stale True cannot outlive a scan that finds nothing.
            _SMDeviceActive = False

            For i As Integer = 0 To iNum - 1
                Dim devinfo As CSpmDeviceInfo = _spmikeControl.DeviceInfo(i)
                Dim devid As Integer
                Try
                    devid = devinfo.ProductID 'must see if numeric
                    If devid = 2330 Or devid = &H1844 Or devid = &H184C Then
                        _currentSPDevID = devinfo.InstanceID
                        _SMDeviceActive = True
                        ApplicationTrace.ToLog(String.Format("SpeechMike™ Device Activated. Model:{0} (LFH-{1}) Firmware Version:{2}", devinfo.DeviceTypeName, devinfo.LFHNumber, devinfo.FirmwareVersion))

                        ' Only this product ID also reveals the special panel, which matches its
                        ' F1 mapping in the button handler.
                        If devid = 2330 Then
                            Me.pbxSpecial.Visible = True
                            Me.Size = Me.MaximumSize
                        End If

                        ' Stops at the first match, so with several supported devices attached
                        ' only the lowest index is used.
                        Exit Sub
                    End If
                Catch
                    'ignore devices whose product id cannot be read
                End Try
                devinfo = Nothing
            Next

        Catch ex As Exception
            ApplicationTrace.ToLog("Error Activating SpeechMike™: " & ex.ToString)
        End Try
    End Sub

    Private Sub DeActivateSpeechMike()
        Try
            ' Teardown runs whenever the control was created.
            If _spmikeControl IsNot Nothing Then
                ' Deactivate comes before Deinitialize, the reverse of the setup order. The field
                ' is cleared so a later activation builds a new control.
                _spmikeControl.Deactivate()
                _spmikeControl.Deinitialize()
                _SMDeviceActive = False
                _spmikeControl = Nothing
            End If

        Catch ex As Exception
            ApplicationTrace.ToLog("DeActivate SpeechMike™ Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Maps device buttons onto the same pedal states the listener uses. With On Error Resume Next,
    ''' a failed lookup leaves prodid at 0, so the event matches neither branch and is dropped.
    ''' </summary>
    Private Sub _spmikeControl_SPMEventButton(ByVal lDeviceID As Integer, ByVal EventId As SpMikeCtrl.spmControlDeviceEvent) Handles _spmikeControl.SPMEventButton
        On Error Resume Next
        Dim prodid As Integer = _spmikeControl.DeviceInfoFromId(lDeviceID).ProductID
        ' On this model backward lights the left panel and forward the right panel.
        If prodid = 2330 Then
            'SM3
            Select Case EventId
                Case spmControlDeviceEvent.SPMCDE_BACKWARD_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.LeftDown)
                Case spmControlDeviceEvent.SPMCDE_BACKWARD_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.LeftUp)
                Case spmControlDeviceEvent.SPMCDE_FORWARD_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.RightDown)
                Case spmControlDeviceEvent.SPMCDE_FORWARD_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.RightUp)
                Case spmControlDeviceEvent.SPMCDE_PAUSE_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.CenterDown)
                Case spmControlDeviceEvent.SPMCDE_PAUSE_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.CenterUp)
                Case spmControlDeviceEvent.SPMCDE_F1_BUTTON_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.SpecialDown)
                Case spmControlDeviceEvent.SPMCDE_F1_BUTTON_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.SpecialUp)
                ' Dock and microphone events are accepted but do nothing.
                Case spmControlDeviceEvent.SPMCDE_DEVICE_DOCKED
                Case spmControlDeviceEvent.SPMCDE_DEVICE_UNDOCKED
                Case spmControlDeviceEvent.SPMCDE_MIC_ACTIVE 'only fired once when chording begins?
                Case spmControlDeviceEvent.SPMCDE_MIC_INACTIVE 'fired once when chord ends?

            End Select
        ElseIf prodid = &H1844 Or prodid = &H184C Then
            'SMP
            Select Case EventId
                ' For the other two product IDs the mapping shifts: backward lights the center
                ' panel, forward the left and pause the right. Other events fall to Case Else and
                ' are ignored.
                Case spmControlDeviceEvent.SPMCDE_BACKWARD_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.CenterDown)
                Case spmControlDeviceEvent.SPMCDE_BACKWARD_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.CenterUp)
                Case spmControlDeviceEvent.SPMCDE_FORWARD_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.LeftDown)
                Case spmControlDeviceEvent.SPMCDE_FORWARD_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.LeftUp)
                Case spmControlDeviceEvent.SPMCDE_PAUSE_DN
                    OnFootPedalStateChange(FootPedalListener.PedalStates.RightDown)
                Case spmControlDeviceEvent.SPMCDE_PAUSE_UP
                    OnFootPedalStateChange(FootPedalListener.PedalStates.RightUp)
                Case Else
            End Select
        End If

    End Sub

    Private _bShowingWarning As Boolean
    Private Sub _spmikeControl_SPMEventDeviceDisconnected(ByVal lDeviceID As Integer) Handles _spmikeControl.SPMEventDeviceDisconnected
        Dim swarning As String = "The active SpeechMike™ device has been disconnected. Please check connection and try again."
        ApplicationTrace.ToLog(swarning)
        'SpMike Recovers from an unexpected unplug and will perform plug and play on a disconnected device automatically.
        'Call Deactivate/Reactivate here just makes them unecessarily unhappy.

        If _bShowingWarning = False Then 'guard against message loop
            ' MessageBox.Show pumps messages, so further disconnect events can re-enter this
            ' handler while the box is open. The flag makes those calls only log.
            _bShowingWarning = True
            MessageBox.Show(swarning, "NA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _bShowingWarning = False
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Closing goes through FormClosing, which releases whichever device was opened.
    ''' </summary>
    Private Sub btnCancelTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelTest.Click
        Me.Close()
    End Sub

End Class
