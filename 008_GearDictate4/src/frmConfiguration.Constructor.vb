' Builds the configuration dialog through the designer-generated InitializeComponent and frees its
' designer components on disposal. It also declares state shared with the other partial parts of
' the form: a loading flag, the characters not allowed in file names, and the selected user index,
' user GUID and foot pedal type.
#Region " Imports "
Imports Velvavan.FootPedalServices
Imports System.ComponentModel
Imports GeneralTools
Imports System.IO
Imports Microsoft.Win32
Imports Velvavan.Audio.WaveDevices
Imports Velvavan.PrimaryKey
Imports System.ServiceProcess
Imports GearDictate4.LegacyVersions.Version40062
Imports Velvavan.Interop.FootPedal
Imports System.Runtime.InteropServices
#End Region

Partial Public Class frmConfiguration
    Inherits System.Windows.Forms.Form

#Region " Dialog Initialization "

    ''' <summary>
    ''' Dialog Constructor
    ''' </summary>   
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal (disposing True), and only when
            ' the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, base form cleanup still runs if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Private ConfigIsLoading As Boolean = False

    ' Get invalid chars for file names.
    Private InvalidChars As Char() = System.IO.Path.GetInvalidFileNameChars()

#End Region

#Region " Form Declarations "

    Private UserIndex As Integer = 0

    Private UserGuid As String = ""

    Private FootPedalType As Integer = 0

#End Region

End Class
