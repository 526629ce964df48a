' Declares the main window's designer-created menu, timer and context-menu controls, along with
' its state flags, sizes, colours, fonts, timers and device-listener fields, and one Win32 import,
' as one part of a partial form class whose other parts use them. Dispose releases the designer's
' component container and then lets the base form dispose itself.
Imports System.Text
Imports AxACMCNVLib
Imports Velvavan
Imports Velvavan.Audio
Imports Velvavan.GearUI
Imports SpMikeCtrl

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit dispose (disposing True) releases the container; a call with
            ' disposing False, or a form whose container was never created, skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally guarantees the base form's own cleanup happens even if
            ' releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class bind to these items' Click and
    ''' Tick events; replacing a field's instance moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents btnOpenDictation As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuUseDefaultRoute As ToolStripMenuItem
    Friend WithEvents tmrRefresh As Timer
    Friend WithEvents ctxSlim As ToolStripMenuItem
    Friend WithEvents ctxMin As ToolStripMenuItem
    Friend WithEvents ctxClose As ToolStripMenuItem
    Friend WithEvents ContextMenu1 As ContextMenu
    Friend WithEvents rcmClose As MenuItem
    Friend WithEvents rcmMin As MenuItem
    Friend WithEvents rcmSlim As MenuItem
    Friend WithEvents MenuItem3 As MenuItem
    Friend WithEvents rcmAbout As MenuItem
    Friend WithEvents rcmHelp As MenuItem
    Friend WithEvents mnuFeature As ToolStripMenuItem
    Friend WithEvents mnuKnowledgeBase As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuSave As ToolStripMenuItem
    Friend WithEvents mnuIncreaseJobNumber As System.Windows.Forms.ToolStripMenuItem

#Region "Class Level Variables"

    Private Const sDEFFORMAT As String = "PCM, 11.025kHz, 16 Bit, Mono" 'Default audio format for conversion
    Private Const sTITLE As String = "GearDictate 4"

    'Flags
    Private FromHelp As Boolean
    Private IsDemo As Boolean
    Private IsDialogDisplay As Boolean
    Private IsMaximized As Boolean = False
    Private IsRegistered As Boolean
    Private IsShouldKill As Boolean = False
    Private IsSilenceDetected As Boolean
    Private IsVarEnabled As Boolean = False
    Private IsWaitingForInput As Boolean = False
    Private IsWaitingForScan As Boolean = False
    Private IsOpenJob As Boolean = False

    Private AuthorStart As Date
    Private StartSeqNum As Integer
    Private StatUserTotalJob As Integer
    Private StatUserWaitJob As Integer

    Private formFinished As Boolean
    Private formSize As Size
    Private idleTime As Stopwatch
    Private lockMenu As Object
    Private lockObject As Object
    Private notStandardIcon As Boolean
    Private origMinSize As Size
    Private pausedTime As Stopwatch
    Private restoreLoc As Point
    Private restoreSize As Size
    Private saveAsFileName As String
    Private scanBuffer As StringBuilder
    Private slimMode As Boolean
    Private slimSize As Size
    Private slimSizeHighDpi As Size
    Private suppressAlert As Boolean
    Private suspendPaint As Boolean

    Private zeroPoint As Point

    Private lowerColor As Color
    Private positionColor As Color
    Private upperColor As Color
    Private waveColor As Color
    Private largeFont As Font
    Private normalFont As Font
    Private silenceFont As Font
    Private slimFont As Font

    Private _appInstance As CAppInstance
    Private alertPlayer As PromptPlayer
    ''' <summary>
    ''' WithEvents so the main form can handle events raised by these child forms; assigning Nothing
    ''' detaches the handlers.
    ''' </summary>
    Private WithEvents controlsForm As frmControls
    Private WithEvents volumeForm As frmVolume

    'Direct Record Card Object
    Private WithEvents _dirrecCtl As DirectRec
    ''' <summary>
    ''' These three listeners are WithEvents as well, so their device and keyboard events arrive
    ''' through Handles methods on this form.
    ''' </summary>
    Private WithEvents _footPedalListener As FootPedalListener
    Private WithEvents _keyhook As KBHook
    Private WithEvents _spmikeControl As SpeechMikeControl

    ''' <summary>
    ''' Dim at class level gives the field Private access, the same as its neighbours.
    ''' </summary>
    Dim _currentSPDevID As Integer
    Private _SMDeviceActive As Boolean

    Private FootPedalStateChange As FootPedalStateChangeDelegate

#End Region

    ''' <summary>
    ''' Declare Auto lets the runtime pick the ANSI or Unicode entry point; wFlags decides whether
    ''' nPosition is read as a command ID or a zero-based position, and the two bitmap handles are
    ''' shown for the unchecked and checked states.
    ''' </summary>
    Private Declare Auto Function SetMenuItemBitmaps Lib "user32.dll" (ByVal hMenu As IntPtr, ByVal nPosition As IntPtr, ByVal wFlags As Integer, ByVal hBitmapUnchecked As IntPtr, ByVal hBitmapChecked As IntPtr) As Integer

End Class
