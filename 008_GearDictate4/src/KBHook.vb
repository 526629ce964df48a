Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' A low-level keyboard hook that sees a barcode scanner's keys: letters and digits typed faster
''' than a hand types (each within ScanGap ms of the one before) and ended by Enter are posted to
''' the window as WMBCStart, one WMGotChar per character (wParam = the character) and WMBCEnd.
''' Every key still goes on to the focused window.
''' </summary>
Public Class KBHook
    Implements IDisposable

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const VK_RETURN As Integer = &HD
    Private Const ScanGap As Integer = 50

    <StructLayout(LayoutKind.Sequential)>
    Private Structure KBDLLHOOKSTRUCT
        Public vkCode As Integer
        Public scanCode As Integer
        Public flags As Integer
        Public time As Integer
        Public dwExtraInfo As IntPtr
    End Structure

    Private Delegate Function LowLevelKeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private Declare Auto Function SetWindowsHookEx Lib "user32.dll" (ByVal idHook As Integer, ByVal lpfn As LowLevelKeyboardProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    Private Declare Auto Function CallNextHookEx Lib "user32.dll" (ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Auto Function UnhookWindowsHookEx Lib "user32.dll" (ByVal hhk As IntPtr) As Boolean
    Private Declare Auto Function PostMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean

    Private ReadOnly _hWnd As IntPtr
    ' Kept in a field: native code holds only a pointer to it.
    Private ReadOnly _proc As LowLevelKeyboardProc = AddressOf HookProc
    Private _hook As IntPtr
    Private ReadOnly _scan As New StringBuilder()
    Private _lastKeyTime As Long

    Public Sub New(ByVal hWnd As Integer)
        _hWnd = New IntPtr(hWnd)
        _hook = SetWindowsHookEx(WH_KEYBOARD_LL, _proc, Marshal.GetHINSTANCE(GetType(KBHook).Module), 0)
    End Sub

    Private Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        If nCode >= 0 AndAlso wParam.ToInt32() = WM_KEYDOWN Then
            Dim key As KBDLLHOOKSTRUCT = CType(Marshal.PtrToStructure(lParam, GetType(KBDLLHOOKSTRUCT)), KBDLLHOOKSTRUCT)
            OnKeyDown(key.vkCode, key.time)
        End If
        Return CallNextHookEx(_hook, nCode, wParam, lParam)
    End Function

    Private Sub OnKeyDown(ByVal vkCode As Integer, ByVal time As Integer)
        If Math.Abs(time - _lastKeyTime) > ScanGap Then _scan.Length = 0
        _lastKeyTime = time
        If vkCode = VK_RETURN Then
            If _scan.Length > 1 Then
                PostMessage(_hWnd, WMBCStart, IntPtr.Zero, IntPtr.Zero)
                For Each c As Char In _scan.ToString()
                    PostMessage(_hWnd, WMGotChar, New IntPtr(AscW(c)), IntPtr.Zero)
                Next
                PostMessage(_hWnd, WMBCEnd, IntPtr.Zero, IntPtr.Zero)
            End If
            _scan.Length = 0
        ElseIf (vkCode >= Keys.D0 AndAlso vkCode <= Keys.D9) OrElse (vkCode >= Keys.A AndAlso vkCode <= Keys.Z) Then
            _scan.Append(ChrW(vkCode))
        ElseIf vkCode <> Keys.ShiftKey AndAlso vkCode <> Keys.LShiftKey AndAlso vkCode <> Keys.RShiftKey Then
            ' Any other key but Shift ends the run.
            _scan.Length = 0
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _hook <> IntPtr.Zero Then UnhookWindowsHookEx(_hook)
        _hook = IntPtr.Zero
    End Sub

End Class
