''' <summary>
''' A help window that shows a page in an embedded browser and lets the user open the help file
''' externally, print the page, keep the window on top, and choose a text size from a dropdown. The
''' chosen size is stored in the font-size field and applied to the loaded page's body style.
''' Closing the window always hides it, and a close by the user is cancelled so the same instance
''' can be shown again. Closes for other reasons go ahead, and the browser control is then disposed.
''' </summary>
Public Class frmHelp
    Private _FontSize As String = "medium"
    Private _HelpFile As String = ""

    Public Property FontSize() As String
        Get
            Return _FontSize
        End Get
        Set(ByVal value As String)
            _FontSize = value
        End Set
    End Property

    Public Property HelpFile() As String
        Get
            Return _HelpFile
        End Get
        Set(ByVal value As String)
            _HelpFile = value
        End Set
    End Property

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub frmHelp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        WebBrowser1.Dispose()
    End Sub

    Private Sub frmHelp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Hide()
        ' Cancelling only user closes keeps the form reusable, while shutdown or owner closes
        ' still reach FormClosed.
        e.Cancel = (e.CloseReason = CloseReason.UserClosing)
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Uses the path set through HelpFile, which is an empty string unless a caller sets it.
        ApplicationTrace.StartProcess(_HelpFile)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    Private Sub btnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop.CheckedChanged
        If btnTop.Checked Then
            ' Image index 1 is shown while the window is pinned on top, and index 0 while it is
            ' not.
            btnTop.Image = ImageList1.Images(1)
        Else
            btnTop.Image = ImageList1.Images(0)
        End If
        Me.TopMost = btnTop.Checked
    End Sub

    Private Sub mnuLargest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuLarger.Click, mnuLargest.Click, mnuSmallest.Click, mnuMedium.Click, mnuSmaller.Click
        ' Set checkmark of the selected menu item and uncheck the other menu items;
        ' and update WebBrowser font size
        Dim SenderMenuItem As System.Windows.Forms.ToolStripMenuItem = sender
        Dim ctlToolStripItem As System.Windows.Forms.ToolStripMenuItem
        ' Starting from the current size means a sender that is not among the dropdown items
        ' leaves the size unchanged.
        Dim strFontSize As String = _FontSize
        For Each ctlToolStripItem In Me.btnSize.DropDownItems
            If ctlToolStripItem Is SenderMenuItem Then
                ctlToolStripItem.Checked = True
                ' Each size item's Tag holds the CSS font-size text that is applied to the page
                ' body.
                strFontSize = ctlToolStripItem.Tag.ToString
            Else
                ctlToolStripItem.Checked = False
            End If
        Next
        ' this string test checks if there is a change before changing the size to prevent unnecessary refresh 
        If _FontSize <> strFontSize Then
            ' With no document loaded, nothing is applied to the page, but the new size is still
            ' stored below.
            If WebBrowser1.Document IsNot Nothing Then WebBrowser1.Document.Body.Style = "FONT-SIZE: " & strFontSize
            _FontSize = strFontSize
        End If
    End Sub

End Class
