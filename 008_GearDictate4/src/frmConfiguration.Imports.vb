Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Management

Partial Public Class frmConfiguration
	Inherits Form

End Class
