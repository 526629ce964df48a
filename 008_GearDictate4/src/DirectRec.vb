' Turns the messages of one window into .NET button events for a remote controller that is driven
' through a native library. The constructor registers two named window messages and subclasses the
' given window. From then on every message passes through WindowProc, which hands it to
' SetEventMsg and then forwards it to the saved original procedure. SetEventMsg sends attach and
' detach notices to DrDeviceChange, which opens at most one device and records its handle, and it
' maps fixed button message numbers to paired Down and Up events. Callers construct the object
' with a window handle and call DrInitialize. They must Dispose it to close the device, release
' the library and put back the original window procedure.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

''' <summary>
''' Each instance subclasses exactly one window and saves whatever procedure is current when it is
''' built. Two instances on the same window therefore chain, and the second one saves the first
''' one's WindowProc.
''' </summary>
Public Class DirectRec
	Implements IDisposable

	'+-----------------------------------------------------------------------+
	'| 定数定義領域                                                          |
	'+-----------------------------------------------------------------------+

	'--- センド文字列（レジュームメッセージ）定数。
	Const WMSZ_DR_DEVICECHANGE As String = "OLYMPUS_DSSPLAYER_DIRECTREC_WM_DEVICECHANGE"    'デバイスの着脱レスポンスメッセージ。
	''' <summary>
	''' The constructor turns both strings into message numbers with RegisterWindowMessageA. Any
	''' window that registers the same string gets the same number, and that shared number is how
	''' the library and this class agree on these message IDs.
	''' </summary>
	Const WMSZ_DR_CONFIGCHANGE As String = "OLYMPUS_DSSPLAYER_DIRECTREC_WM_CONFIGCHANGE"    '設定値が変更（リモートコントローラーの回転ダイアル操作）されたときに送られてくるレスポンスメッセージ。

	'--- デバイス着脱レスポンス（ WM_DEVICECHANGE 時の WPARAM の値 ）定数。
	Const DR_INITIAL_DETECTION_FINISHED As Integer = 1                  '全てのデバイスが、初期検出されている事を知らせる。
	''' <summary>
	''' DrDeviceChange compares this against the wParam of the registered device-change message; the
	''' lParam of that message carries the device handle.
	''' </summary>
	Const DR_DEVICEARRIVAL As Integer = &H8000                          'デバイス接続。
	''' <summary>
	''' On this value DrDeviceChange closes the device only when lParam matches the held handle, so
	''' removing some other device leaves the open one alone.
	''' </summary>
	Const DR_DEVICEREMOVECOMPLETE As Integer = &H8004                   'デバイス脱着が完了した。

	'--- リモートコントローラー（デバイス）からの WM_USER からのメッセージ送出時の、押下の種類を表す定数。
	Const WM_USER As Integer = &H400
	''' <summary>
	''' Button messages are plain numbers offset from WM_USER (0x400 = 1024), so STOP is 1024 + 504
	''' = 1528, PLAY is 1529 and REC is 1532. SetEventMsg matches Msg against these directly, with
	''' no registration.
	''' </summary>
	Const WM_DVR_BUTTON_STOP As Integer = (WM_USER + 504 + 0)           'ストップボタン。
	Const WM_DVR_BUTTON_PLAY As Integer = (WM_USER + 504 + 1)           'プレイボタン。
	Const WM_DVR_BUTTON_REW As Integer = (WM_USER + 504 + 2)            '巻き戻しボタン。
	Const WM_DVR_BUTTON_FF As Integer = (WM_USER + 504 + 3)             '早送りボタン。
	Const WM_DVR_BUTTON_REC As Integer = (WM_USER + 504 + 4)            '録音ボタン。
	Const WM_DVR_BUTTON_INDEX As Integer = (WM_USER + 504 + 6)          'ｲﾝｸﾞﾘｨｯｼｭ ボタン。
	Const WM_DVR_BUTTON_NEW As Integer = (WM_USER + 504 + 10)           'ドキュメント開始ボタン。
	Const WM_DVR_BUTTON_REV As Integer = (WM_USER + 504 + 11)           '校正モード切換ボタン。
	Const WM_DVR_BUTTON_FUNC_A As Integer = (WM_USER + 504 + 14)        '機能Ａボタン。
	Const WM_DVR_BUTTON_FUNC_B As Integer = (WM_USER + 504 + 15)        '機能Ｂボタン。
	Const WM_DVR_BUTTON_FUNC_C As Integer = (WM_USER + 504 + 19)        '機能Ｃボタン。
	Const WM_DVR_BUTTON_PRIORITY As Integer = (WM_USER + 504 + 20)      '優先ボタン。
	Const WM_DVR_BUTTON_INSERT As Integer = (WM_USER + 504 + 21)        '挿入/上書き ボタン。
	Const WM_DVR_BUTTON_MS_L As Integer = (WM_USER + 504 + 22)          '中央の丸ボタン。
	Const WM_DVR_BUTTON_MS_R As Integer = (WM_USER + 504 + 23)          '右上の左回転ボタン。
	Const WM_DVR_BUTTON_MS_W As Integer = (WM_USER + 504 + 24)          '右下の右回転ボタン。
	Const WM_DVR_BUTTON_APL As Integer = (WM_USER + 504 + 22)           'アプリケーション

	'--- 動作定数(内部専用)
	Const DVR_PUSH_ON As Integer = 1                                    'ボタンプッシュＯＮ
	''' <summary>
	''' With DVR_PUSH_ON (1) in wParam a button message raises its Down event, and with this value
	''' (2) it raises its Up event; any other wParam raises nothing.
	''' </summary>
	Const DVR_PUSH_OFF As Integer = 2                                   'ボタンプッシュＯＦＦ

	'--- リモートコントローラーのデバイスアイテムコード（ここから 19 まで）。
	Const DR_ITEM_MODEL_NAME As Integer = 0                             'モデル名。
	''' <summary>
	''' Item codes for the ucItemID argument of the device-item get and set calls. The codes are not
	''' contiguous: 0, 2, 5, 6, 10, 12, 13, 14 and 16.
	''' </summary>
	Const DR_ITEM_FIRMWARE_VERSION As Integer = 2                       'ファームウェアバージョン。
	Const DR_ITEM_USER_ID As Integer = 5                                'ユーザーID。
	Const DR_ITEM_SERIAL_ID As Integer = 6                              'シリアルID。
	Const DR_ITEM_SWITCH_STATUS As Integer = 10                         'スイッチの状態。
	Const DR_ITEM_SWITCH_FORM As Integer = 12                           'スイッチタイプ。
	Const DR_ITEM_MIC_SENSE As Integer = 13                             'マイク感度。
	Const DR_ITEM_BEEP_SOUND As Integer = 14                            'ビープ音
	Const DR_ITEM_BUTTON_CLICK_SUPPRESSION As Integer = 16              'ボタンクリック音

	'--- MAX Define.
	Const DR_MAX_MODEL_NAME As Integer = 9                              'モデル名
	Const DR_MAX_USER_ID As Integer = 17                                'ユーザーID
	Const DR_MAX_SERIAL_ID As Integer = 54                              'シリアルID
	Const DR_MAX_SWITCH_COUNT As Integer = 32                           '最大接続スイッチ数

	'--- DR_ITEM_SWITCH_FORM の、スイッチタイプ定数（ここから引き続き 1）。
	Const DR_SWITCH_FORM_BUTTON As Integer = 0                          'ボタン型。
	Const DR_SWITCH_FORM_SLIDE As Integer = 1                           'スライド型。

	'--- DR_ITEM_MIC_SENSE の、マイク感度定数（ここから引き続き 2）。
	Const DR_MIC_SENSE_DICT As Integer = 0                              '口述用
	Const DR_MIC_SENSE_CONF As Integer = 1                              '会議用
	Const DR_MIC_SENSE_VARIABLE As Integer = 2                          '可変（オプション品の可変マイクを接続時）

	'--- DR_ITEM_BEEP_SOUND の、ビープ音定数（引き続き 1）。
	Const DR_BEEP_SOUND_OFF As Integer = 0                              'ビープ音OFF
	Const DR_BEEP_SOUND_ON As Integer = 1                               'ビープ音ON

	'--- DR_ITEM_BUTTON_CLICK_SUPPRESSION の、ボタンクリック音定数（引き続き 1）
	Const DR_BUTTON_CLICK_SUPPRESSION_OFF As Integer = 0                'ボタンクリック音OFF
	Const DR_BUTTON_CLICK_SUPPRESSION_ON As Integer = 1                 'ボタンクリック音ON

	'--- デフォルトのボタン機能定数。
	Const DR_BTN_STOP As Integer = 1                                    'ストップボタン。
	Const DR_BTN_PLAY As Integer = 2                                    'プレイボタン。
	Const DR_BTN_REW As Integer = 3                                     '巻き戻しボタン。
	Const DR_BTN_FF As Integer = 4                                      '早送りボタン。
	Const DR_BTN_REC As Integer = 5                                     '録音ボタン。
	Const DR_BTN_NEW As Integer = 11                                    'ドキュメント開始ボタン。
	Const DR_BTN_REV As Integer = 12                                    '校正モード切換ボタン。
	Const DR_BTN_A As Integer = 15                                      '機能Ａボタン。
	Const DR_BTN_B As Integer = 16                                      '機能Ｂボタン。
	Const DR_BTN_C As Integer = 20                                      '機能Ｃボタン。
	Const DR_BTN_MS_L As Integer = 21                                   '中央の丸ボタン。
	Const DR_BTN_MS_R As Integer = 22                                   '右上の左回転ボタン。

	'--- ボタン機能定数。
	Const DR_FNC_DISABLE As Integer = 0                                 'ボタンの動作が無効になっている。
	Const DR_FNC_INDEX As Integer = 2                                   'ｲﾝｸﾞﾘｨｯｼｭ
	Const DR_FNC_PRIORITY As Integer = 4                                '優先
	Const DR_FNC_INSERT_OVR As Integer = 8                              '挿入/上書き
	Const DR_FNC_REV As Integer = 9                                     '校正モード切換ボタン。
	Const DR_FNC_PLAY As Integer = 10                                   'プレイ
	Const DR_FNC_FF As Integer = 11                                     '早送り
	Const DR_FNC_REC As Integer = 12                                    '録音
	Const DR_FNC_STOP As Integer = 13                                   'ストップ
	Const DR_FNC_NEW As Integer = 14                                    'ファイルの新規作成
	Const DR_FNC_REW As Integer = 15                                    '巻き戻し
	Const DR_FNC_MS_L As Integer = 40                                   '中央の丸ボタン。
	Const DR_FNC_MS_R As Integer = 41                                   '右上の左回転ボタン。
	Const DR_FNC_MS_W As Integer = 42                                   '右下の右回転ボタン。
	Const DR_FNC_APPLICATION As Integer = 50                            'アプリケーション

	'--- 戻り値定数群。
	Const DR_ERROR_SUCCESS As Integer = 0                               '成功。
	''' <summary>
	''' The S suffix makes these Short literals that widen to Integer, so &amp;H101S is 257. The
	''' high byte groups the codes: 0x1xx for state, 0x2xx for arguments and data, 0x3xx for the
	''' recorder.
	''' </summary>
	Const DR_ERROR_NOT_INITIALIZED As Integer = &H101S                  '初期化が完了していません。
	Const DR_ERROR_NOT_OPENED As Integer = &H102S                       'デバイスがオープンされていません。
	Const DR_ERROR_ALREADY_INITIALIZED As Integer = &H103S              '初期化処理は既に完了されています。
	Const DR_ERROR_ALREADY_OPENED As Integer = &H104S                   '既にオープンされています。
	Const DR_ERROR_TOO_MANY_OPEN_DEVICES As Integer = &H105S            '同時にオープンできるデバイス数の上限を超えています。
	Const DR_ERROR_SHARING_VIOLATION As Integer = &H106S                '別のモジュールが製品を占有しており共有できません。
	Const DR_ERROR_INVALID_HANDLE As Integer = &H201S                   '無効なデバイスハンドルが指定されました。
	Const DR_ERROR_INVALID_ITEM_ID As Integer = &H202S                  '無効なデバイスアイテムコードが指定されました。
	Const DR_ERROR_INVALID_BUTTON_ID As Integer = &H203S                '無効なボタン ID が指定されました。
	Const DR_ERROR_INVALID_FUNCTION_ID As Integer = &H204S              '無効な機能 ID が指定されました。
	Const DR_ERROR_INVALID_BUFFER As Integer = &H205S                   '無効なバッファが指定されました。
	Const DR_ERROR_BUFFER_TOO_SMALL As Integer = &H206S                 'データバッファが不足しています。
	Const DR_ERROR_INVALID_DATA As Integer = &H207S                     'デバイスから不正なデータが返されました。
	Const DR_ERROR_RECORDER_CONNECTION_FAILURE As Integer = &H301S      '内蔵レコーダーが正常に動作していないか未接続です。
	Const DR_ERROR_RECORDER_INPUT_FAILURE As Integer = &H302S           '内蔵レコーダーへの入力動作が異常終了しました。
	Const DR_ERROR_RECORDER_OUTPUT_FAILURE As Integer = &H303S          '内蔵レコーダーの出力動作が異常終了しました。
	Const DR_ERROR_RECORDER_PROTOCOL_VIOLATION As Integer = &H304S      '未定義のトランザクション・データを検出しました。
	Const DR_ERROR_RECORDER_ACCESS_DENIED As Integer = &H305S           '内蔵レコーダーからのアクセスが拒否されました。
	Const DR_ERROR_RECORDER_BUSY As Integer = &H306S                    '内蔵レコーダーはビジー状態で指令を受け付けられません。
	''' <summary>
	''' Without a suffix this literal is the Integer 65535, not -1 as the Short &amp;HFFFFS would
	''' be.
	''' </summary>
	Const DR_ERROR_INTERNAL_ERROR As Integer = &HFFFF                   'その他のエラーが発生しました。

    '--- ウィンドウプロシージャをセットするための定数（SetWindowLong API 用の第二パラメータ）
    Const GWL_WNDPROC As Integer = (-4)

	'+-----------------------------------------------------------------------+
	'| 構造体宣言領域                                                        |
	'+-----------------------------------------------------------------------+
	Structure DR_FIRMWARE_VERSION
		''' <summary>
		''' Four single-byte fields. A Structure is laid out sequentially by default, so when
		''' marshaled these fields occupy four consecutive bytes in this order.
		''' </summary>
		Dim FirmMajorVer As Byte    'ファームメジャーバージョン
		Dim FirmMinorVer As Byte    'ファームマイナーバージョン
		Dim CpuMajorVer As Byte     'CPUメジャーバージョン
		Dim CpuMinorVer As Byte     'CPUマイナーバージョン
	End Structure

	'+-----------------------------------------------------------------------+
	'| DLL 宣言領域                                                          |
	'+-----------------------------------------------------------------------+

	'--- 初期化処理。
	Private Declare Function DrInitialize Lib "DirrecAPI.dll" (ByVal hNotificationWnd As Integer) As Integer

	'--- 初期化解除処理。
	Private Declare Function DrUninitialize Lib "DirrecAPI.dll" () As Integer

	'--- デバイスオープン処理。
	Private Declare Function DrOpen Lib "DirrecAPI.dll" (ByVal hDevice As Integer, ByVal hNotificationWnd As Integer, ByVal bEnableButtonCustomize As Integer) As Integer

	'--- デバイスクローズ処理。
	Private Declare Function DrClose Lib "DirrecAPI.dll" (ByVal hDevice As Integer) As Integer

	'--- デバイスアイテムの取得（文字列データ）。
	Private Declare Function DrGetDevItemString Lib "DirrecAPI.dll" Alias "DrGetDevItem" (ByVal hDevice As Integer, ByVal ucItemID As Integer, ByVal lpBuffer As String, ByRef lpdwBufferSize As Integer) As Integer

	'--- デバイスアイテムの設定（文字列データ）。
	Private Declare Function DrSetDevItemString Lib "DirrecAPI.dll" Alias "DrSetDevItem" (ByVal hDevice As Integer, ByVal ucItemID As Integer, ByVal lpBuffer As String, ByVal dwBufferSize As Integer) As Integer

	'--- リモートコントローラー（デバイス）デバイスから渡されたボタンコードを使い、アプリケーションイベントをトリガーするための定数を取得。
	Private Declare Function DrGetCustomBtnID Lib "DirrecAPI.dll" (ByVal hDevice As Integer, ByVal ucButtonID As Byte, ByRef lpucFunctionID As Byte) As Integer

	'--- ウィンドウプロシージャを取得
    Private Declare Function GetWindowLongA Lib "user32" (ByVal hwd As IntPtr, ByVal nIndex As Integer) As Integer

	'--- ウィンドウプロシージャをセット
    Private Declare Function SetWindowLongA Lib "user32" (ByVal hwd As IntPtr, ByVal nIndex As Integer, ByVal dt As WindowProcDelegate) As Integer
    ''' <summary>
    ''' A second overload of the same export that takes a plain Integer. Dispose uses it to put back
    ''' the address saved from GetWindowLongA; the delegate overload above is used only to install
    ''' WindowProc.
    ''' </summary>
    Private Declare Function SetWindowLongA Lib "user32" (ByVal hwd As IntPtr, ByVal nIndex As Integer, ByVal dt As Integer) As Integer

	'--- ウィンドウプロシージャを呼び出す
    Private Declare Function CallWindowProcA Lib "user32" (ByVal oldproc As Integer, ByVal hwd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

	'--- カスタムメッセージを登録する。
	Private Declare Function RegisterWindowMessageA Lib "user32" (ByVal msgid As String) As Integer

    '+-----------------------------------------------------------------------+
    '| 型宣言領域                                                            |
    '+-----------------------------------------------------------------------+
    Public Delegate Function WindowProcDelegate(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr


	'+-----------------------------------------------------------------------+
	'| プロパティ定義領域                                                    |
	'+-----------------------------------------------------------------------+

	'--- デバイスハンドル値（読み取り専用）。
	Private _hDevice As Integer = 0

	''' <summary>
	''' This is 0 while no device is held. It is set on arrival, and cleared when opening it fails or
	''' on removal of that same handle.
	''' </summary>
	Public ReadOnly Property hDevice() As Integer
        Get
            Return _hDevice
        End Get
    End Property


	'+-----------------------------------------------------------------------+
	'| イベント定義領域                                                      |
	'+-----------------------------------------------------------------------+

	'--- リモートコントローラー（デバイス）からのボタンイベントを取得可能にする。
	Public Event StopButtonUp(ByVal DeviceID As Integer)
	''' <summary>
	''' DeviceID is the lParam of the button message, passed through unchanged.
	''' </summary>
	Public Event StopButtonDown(ByVal DeviceID As Integer)
	Public Event PlayButtonUp(ByVal DeviceID As Integer)
	Public Event PlayButtonDown(ByVal DeviceID As Integer)
	Public Event RewButtonUp(ByVal DeviceID As Integer)
	Public Event RewButtonDown(ByVal DeviceID As Integer)
	Public Event FfButtonUp(ByVal DeviceID As Integer)
	Public Event FfButtonDown(ByVal DeviceID As Integer)
	Public Event RecButtonUp(ByVal DeviceID As Integer)
	Public Event RecButtonDown(ByVal DeviceID As Integer)
	Public Event IndexButtonUp(ByVal DeviceID As Integer)
	Public Event IndexButtonDown(ByVal DeviceID As Integer)
	Public Event NewButtonUp(ByVal DeviceID As Integer)
	Public Event NewButtonDown(ByVal DeviceID As Integer)
	Public Event RevButtonUp(ByVal DeviceID As Integer)
	Public Event RevButtonDown(ByVal DeviceID As Integer)
	Public Event FuncAButtonUp(ByVal DeviceID As Integer)
	Public Event FuncAButtonDown(ByVal DeviceID As Integer)
	Public Event FuncBButtonUp(ByVal DeviceID As Integer)
	Public Event FuncBButtonDown(ByVal DeviceID As Integer)
	Public Event FuncCButtonUp(ByVal DeviceID As Integer)
	Public Event FuncCButtonDown(ByVal DeviceID As Integer)
	Public Event PriorityButtonUp(ByVal DeviceID As Integer)
	Public Event PriorityButtonDown(ByVal DeviceID As Integer)
	Public Event InsertButtonUp(ByVal DeviceID As Integer)
	Public Event InsertButtonDown(ByVal DeviceID As Integer)
	Public Event MsLButtonUp(ByVal DeviceID As Integer)
	Public Event MsLButtonDown(ByVal DeviceID As Integer)
	Public Event MsRButtonUp(ByVal DeviceID As Integer)
	Public Event MsRButtonDown(ByVal DeviceID As Integer)
	Public Event MsWButtonUp(ByVal DeviceID As Integer)
	Public Event MsWButtonDown(ByVal DeviceID As Integer)
	''' <summary>
	''' Raised only on press; SetEventMsg has no release branch for this event.
	''' </summary>
	Public Event Application(ByVal DeviceID As Integer)

	'+-----------------------------------------------------------------------+
	'| クラス内変数定義領域                                                  |
	'+-----------------------------------------------------------------------+
	Private _hWnd As Integer = 0

	''' <summary>
	''' Kept in a field so the delegate stays reachable for the object's lifetime. The window holds
	''' only a function pointer to it, and that pointer would dangle if the delegate were collected
	''' while the window is still subclassed.
	''' </summary>
	Private NewWndProc As New WindowProcDelegate(AddressOf WindowProc)
	''' <summary>
	''' The address that GetWindowLongA returns before subclassing. Every message is forwarded to
	''' it, and Dispose restores it when it is nonzero.
	''' </summary>
	Private OldWndProc As Integer

	'--- メッセージハンドラ。
	Private WM_ConfigChange As Integer
	''' <summary>
	''' These numbers are set by RegisterWindowMessageA at construction. They are run-time values,
	''' and SetEventMsg can match them only because a VB Select Case accepts non-constant case
	''' expressions.
	''' </summary>
	Private WM_DeviceChange As Integer

	''' <summary>
	''' The handle is stored as an Integer via ToInt32, which throws OverflowException if the handle
	''' value does not fit in 32 bits.
	''' </summary>
	Public Sub New(ByVal hWnd As IntPtr)
		MyBase.New()
		'--- WM_DEVICEMODEの登録
        _hWnd = hWnd.ToInt32
		' Both registrations come before WindowProc is installed, so neither field is still 0 when
		' the first message is matched. A 0 would otherwise match a message numbered 0.
		WM_DeviceChange = RegisterWindowMessageA(WMSZ_DR_DEVICECHANGE)
		WM_ConfigChange = RegisterWindowMessageA(WMSZ_DR_CONFIGCHANGE)

		'--- ウィンドウプロシージャを退避し、新しいプロシージャを登録。
        OldWndProc = GetWindowLongA(hWnd, GWL_WNDPROC)
        ' From here on the window's messages go through WindowProc on the thread that owns the
        ' window, so every event below is raised on that thread.
        SetWindowLongA(hWnd, GWL_WNDPROC, NewWndProc)
	End Sub

	''' <summary>
	''' Guards Dispose(Boolean) so that the native close, uninitialize and restore run once. It is
	''' set after the block whether or not anything ran.
	''' </summary>
	Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

	' このコードは、破棄可能なパターンを正しく実装できるようにVisual Basicによって追加されました。
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' The held device is closed before the library is uninitialized, since the close is
            ' itself a library call.
            If _hDevice <> 0 Then
                DrClose(_hDevice)
            End If
            ' Runs even if the owner never called DrInitialize; its return code is ignored.
            DrUninitialize()
            ' Zero means GetWindowLongA returned nothing to put back, so the window keeps its
            ' current procedure.
            If OldWndProc <> 0 Then
                SetWindowLongA(New IntPtr(_hWnd), GWL_WNDPROC, OldWndProc)
            End If
        End If
        Me.disposedValue = True
    End Sub

	' このコードは、破棄可能なパターンを正しく実装できるようにVisual Basicによって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

	''' <summary>
	''' A public wrapper with no parameters. The call inside passes one argument, so overload
	''' resolution picks the private native DrInitialize and sends the stored window handle as the
	''' notification window. The library's code is returned as is, DR_ERROR_SUCCESS (0) on success.
	''' </summary>
	Public Function DrInitialize() As Integer
		DrInitialize = DrInitialize(_hWnd)
	End Function

    Private Function DirrecConnect() As Integer
        ' -1 is the value of True in VB and is passed for bEnableButtonCustomize. This opens
        ' whatever handle DrDeviceChange has just stored in _hDevice.
        DirrecConnect = DrOpen(_hDevice, _hWnd, -1)
    End Function

    Private Function DirrecDisconnect() As Integer
        ' Uses the handle still held. DrDeviceChange clears _hDevice only after this returns and
        ' ignores the result.
        DirrecDisconnect = DrClose(_hDevice)
    End Function

    ''' <summary>
    ''' DebuggerStepThrough keeps the debugger from stepping into this procedure, which runs for
    ''' every message the window receives.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Function WindowProc(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
        ' Events are raised before the original procedure sees the message, so handlers run first.
        ' The value returned to Windows always comes from the original procedure, never from this
        ' class.
        Call SetEventMsg(Msg, wParam, lParam)
        WindowProc = CallWindowProcA(OldWndProc, hWnd, Msg, wParam, lParam)
    End Function

	'--- デバイス着脱通知に対するメッセージタスク処理。
	Private Sub DrDeviceChange(ByVal wParam As Integer, ByVal lParam As Integer)
        ' Other wParam values, such as DR_INITIAL_DETECTION_FINISHED (1), fall through with no
        ' action.
        Select Case wParam
            Case DR_DEVICEARRIVAL
                ' Only one device is held at a time, and an arrival while a handle is stored is
                ' ignored. Example: an arrival with lParam 5 sets _hDevice to 5 and opens it; if
                ' DrOpen returns anything but 0, _hDevice goes back to 0 so the next arrival can
                ' try again.
                If _hDevice = 0 Then
                    _hDevice = lParam
                    If DirrecConnect() <> DR_ERROR_SUCCESS Then
                        _hDevice = 0
                    End If
                End If

            Case DR_DEVICEREMOVECOMPLETE
                ' Example: with _hDevice at 5, a removal with lParam 7 does nothing, while a
                ' removal with lParam 5 closes the device and clears the handle.
                If _hDevice = lParam Then
                    Call DirrecDisconnect()
                    _hDevice = 0
                End If

        End Select
    End Sub

    <DebuggerStepThrough()> _
    Private Sub SetEventMsg(ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        ' Cases are tried from the top and only the first match runs. Unmatched messages raise
        ' nothing here but are still forwarded by WindowProc.
        Select Case Msg
            ' The registered device-change message; its wParam and lParam go straight to
            ' DrDeviceChange unchanged.
            Case WM_DeviceChange
                Call DrDeviceChange(wParam, lParam)
            ' The config-change message matches here and raises no event; WindowProc still
            ' forwards it to the original procedure.
            Case WM_ConfigChange    'Direct Recが扱っているアプリケーション
            ' For each button, wParam 1 raises the Down event and wParam 2 the Up event, with
            ' lParam as DeviceID. Example: Msg 1529 with wParam 2 and lParam 3 raises
            ' PlayButtonUp(3).
            Case WM_DVR_BUTTON_STOP
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent StopButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent StopButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_PLAY
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent PlayButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent PlayButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_REW
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent RewButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent RewButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_FF
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent FfButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent FfButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_REC
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent RecButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent RecButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_INDEX
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent IndexButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent IndexButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_NEW
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent NewButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent NewButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_REV
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent RevButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent RevButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_FUNC_A
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent FuncAButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent FuncAButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_FUNC_B
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent FuncBButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent FuncBButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_FUNC_C
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent FuncCButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent FuncCButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_PRIORITY
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent PriorityButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent PriorityButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_INSERT
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent InsertButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent InsertButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_MS_L
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent MsLButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent MsLButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_MS_R
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent MsRButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent MsRButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_MS_W
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent MsWButtonDown(lParam)
                End If
                If wParam = DVR_PUSH_OFF Then
                    RaiseEvent MsWButtonUp(lParam)
                End If

            Case WM_DVR_BUTTON_APL
                If wParam = DVR_PUSH_ON Then
                    RaiseEvent Application(lParam)
                End If
                '---------------------------------------
                ', 上記にあるように、アプリケーション
                ', ボタンも扱いとしては他のボタンと同
                ', 様の扱いとなります。
                '---------------------------------------

        End Select
    End Sub


End Class
