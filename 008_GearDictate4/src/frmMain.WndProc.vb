' Handles this form's raw window messages. DefWndProc collects a scanned barcode from the
' WMBCStart, WMGotChar and WMBCEnd messages into scanBuffer, then either passes the text to an
' open frmInput or saves any recording in progress and starts a new dictation with it. WndProc
' shows the context menu, returns edge and corner codes for border resizing, and handles message
' 134 and 28 while the volume or controls form is shown. The flags IsWaitingForScan,
' IsWaitingForInput and IsDialogDisplay link the two methods and the dialogs they open.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports Velvavan.Gear.UI
Imports System.IO
Imports gdftServer
Imports System.Threading
Imports System.Text
Imports System.Windows.Forms.ToolStripMenuItem
Imports System.Windows.Forms.ToolStripButton
Imports System.Timers
Imports System.Drawing
Imports System.ComponentModel
Imports Velvavan.Gear.Common
Imports GearDictate4.Support
Imports GearDictate4.Support.WebUpdate
Imports GearDictate4.Definitions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Winblows Send Message"
    ''' <summary>
    ''' Puts a message in this window's queue and returns at once, so WndProc handles it later
    ''' instead of inside the current call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="PostMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
#End Region

#Region "Private Variables"

#End Region

#Region " WndProc "

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cParams As CreateParams = MyBase.CreateParams
            ' Clears bit &H200 of the extended style. The style line clears &HC00000 and &H800000,
            ' then sets &H800000 again, so only the remaining &HC00000 bits stay cleared.
            cParams.ExStyle = cParams.ExStyle And Not &H200
            cParams.Style = ((cParams.Style And Not &HC00000) And Not &H800000) Or &H800000
            cParams.Height = ClientSize.Height
            cParams.Width = ClientSize.Width
            Return cParams
        End Get
    End Property

    ''' <summary>
    ''' Marked step-through because every window message passes through here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WMBCStart
                ' A scan starts only if the form is visible or btnMin is disabled, and either an
                ' input dialog is waiting while no form of this app is active, or no dialog is
                ' shown.
                If (Me.Visible Or Not btnMin.Enabled) And ((IsWaitingForInput AndAlso Form.ActiveForm Is Nothing) Or Not IsDialogDisplay) Then
                    IsWaitingForScan = True
                    scanBuffer = New StringBuilder()
                End If
            Case WMGotChar
                If IsWaitingForScan Then
                    ' Each WMGotChar message carries one character code in WParam.
                    scanBuffer.Append(Chr(CInt(m.WParam)))
                End If
            Case WMBCEnd
                If IsWaitingForScan Then
                    ' An open input dialog takes the scan. Clearing IsWaitingForScan here makes
                    ' the check below skip the new dictation, even when no frmInput is found.
                    If IsWaitingForInput Then
                        IsWaitingForScan = False
                        For Each f As Form In Application.OpenForms
                            If TypeOf f Is frmInput Then
                                DirectCast(f, frmInput).SendCharBuffer(scanBuffer.ToString())
                                scanBuffer = New StringBuilder()
                                Exit For
                            End If
                        Next
                    End If

                    If Me.Visible OrElse btnMin.Enabled Then
                        AppActivate(Process.GetCurrentProcess().Id)
                    End If

                    If IsWaitingForScan Then
                        IsWaitingForScan = False
                        ApplicationTrace.ToLog("Starting new dictation for barcode: " & scanBuffer.ToString())

                        StudioControl1.Pause()
                        If StudioControl1.InProcess Then
                            ' If saving fails, the scan is dropped. Exit Select still falls
                            ' through to the base DefWndProc call.
                            If Not SetRouteAndSaveDictation() Then
                                scanBuffer = New StringBuilder()
                                Exit Select
                            End If
                        Else
                            StudioControl1.SafeCloseAudio()
                        End If

                        ' The barcode must be stored before NewDictation runs. IsDialogDisplay
                        ' stays True for that call, which blocks new scans and the context menu.
                        frmInput.inputBuffer = scanBuffer.ToString()
                        scanBuffer = New StringBuilder()
                        IsDialogDisplay = True
                        NewDictation()
                        IsDialogDisplay = False
                    End If
                End If
        End Select
        MyBase.DefWndProc(m)
    End Sub


    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If (m.Msg = 787) AndAlso (Not IsDialogDisplay) Then
            ' New Point(Int32) splits LParam into its low and high words as x and y. Returning
            ' here skips all base processing.
            ContextMenu1.Show(Me, Me.PointToClient(New Point(m.LParam.ToInt32())))
            Return
        End If

        MyBase.WndProc(m)

        ' Resize the window by dragging a border when not in slim mode.
        If Not slimMode AndAlso (m.Msg = 132 AndAlso (m.Result.ToInt32() = 1 Or m.Result.ToInt32() = 18)) Then
            ' Edges are 2 px wide and corner zones run 10 px along each edge. For example, in a
            ' 300x300 client area the point (299, 295) takes the right-edge branch and, being
            ' within 10 px of the bottom, returns 17.
            Dim pt As Point = Me.PointToClient(Cursor.Position)
            If pt.X <= 2 Then
                If pt.Y <= 10 Then
                    m.Result = New IntPtr(13)
                ElseIf pt.Y >= (Me.ClientSize.Height - 10) Then
                    m.Result = New IntPtr(16)
                Else
                    m.Result = New IntPtr(10)
                End If
            ElseIf pt.X >= Me.ClientSize.Width - 2 Then
                If pt.Y <= 10 Then
                    m.Result = New IntPtr(14)
                ElseIf pt.Y >= (Me.ClientSize.Height - 10) Then
                    m.Result = New IntPtr(17)
                Else
                    m.Result = New IntPtr(11)
                End If
            ElseIf pt.Y <= 2 Then
                If pt.X <= 10 Then
                    m.Result = New IntPtr(13)
                ElseIf pt.X >= (Me.ClientSize.Width - 10) Then
                    m.Result = New IntPtr(14)
                Else
                    m.Result = New IntPtr(12)
                End If
            ElseIf pt.Y >= (Me.ClientSize.Height - 2) Then
                If pt.X <= 10 Then
                    m.Result = New IntPtr(16)
                ElseIf pt.X >= (Me.ClientSize.Width - 10) Then
                    m.Result = New IntPtr(17)
                Else
                    m.Result = New IntPtr(15)
                End If
            End If
        End If

        If volumeForm IsNot Nothing AndAlso volumeForm.Visible Then
            If m.Msg = 134 Then
                If m.WParam = IntPtr.Zero Then
                    ' The base handler has already seen this message with WParam 0. It is passed
                    ' on again with WParam 1.
                    DefWndProc((Message.Create(Me.Handle, 134, New IntPtr(1), IntPtr.Zero)))
                End If
            ElseIf m.Msg = 28 Then
                If m.WParam = IntPtr.Zero Then
                    ' The volume form closes, and a 134 message is queued for after this one. By
                    ' then the form is closed, so that message is not changed.
                    volumeForm.Close()
                    PostMessage(Me.Handle, 134, IntPtr.Zero, IntPtr.Zero)
                End If
            End If
        ElseIf controlsForm IsNot Nothing AndAlso controlsForm.Visible Then
            If m.Msg = 134 Then
                If m.WParam = IntPtr.Zero Then
                    DefWndProc((Message.Create(Me.Handle, 134, New IntPtr(1), IntPtr.Zero)))
                End If
            ElseIf m.Msg = 28 Then
                If m.WParam = IntPtr.Zero Then
                    ' The controls form stays open, so when the queued 134 arrives, the branch
                    ' above passes it on again with WParam 1.
                    PostMessage(Me.Handle, 134, IntPtr.Zero, IntPtr.Zero)
                End If
            End If
        End If

        If frmAudioNote IsNot Nothing AndAlso frmAudioNote.Visible AndAlso (Not frmAudioNote.IsClosing) Then
            ' This runs after every message, so the audio note window is raised each time while it
            ' is open.
            frmAudioNote.BringToFront()
        End If
    End Sub

#End Region

End Class
