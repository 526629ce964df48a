' Lets the user edit a demographic's pick list in a dialog. The caller sets DemoPickList,
' DemoName, ForceToPickList and NumericOnly before the form loads. Load binds DemoPickList through
' PickListBindingSource to the list box, so Push, Pull and Clear edit that same list in place.
' When the force checkbox and NumericOnly are both on, every code must consist only of digits;
' both pushing a new item and ticking the box check this. OK and Cancel only set DialogResult, and
' ForceToPickList can be read back afterwards.
Imports System.ComponentModel

Public Class frmPickList
    ''' <summary>
    ''' Bound by reference in Load, so it must be assigned before the form is shown; every add,
    ''' insert or remove made here lands in this list.
    ''' </summary>
    Public DemoPickList As New List(Of DemographicConfig.PickListItem)
    Private _DemoName As String = "Demographic"
    ''' <summary>
    ''' Starts as the caller's value and then follows chkForceList through its CheckedChanged
    ''' handler.
    ''' </summary>
    Private _ForceToPickList As Boolean = False
    Private _NumericOnly As Boolean = False

#Region "Public Properties"
    Public WriteOnly Property DemoName() As String
        Set(ByVal value As String)
            _DemoName = value
        End Set
    End Property

    Public Property ForceToPickList() As Boolean
        Get
            Return _ForceToPickList
        End Get
        Set(ByVal value As Boolean)
            _ForceToPickList = value
        End Set
    End Property

    Public WriteOnly Property NumericOnly() As Boolean
        Set(ByVal value As Boolean)
            _NumericOnly = value
        End Set
    End Property
#End Region

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show("Are you wish to remove all items from this pick list?", _
                           "Remove All Items?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
            = DialogResult.Yes Then
            ' Empties DemoPickList itself, through the binding source.
            PickListBindingSource.Clear()
        End If
    End Sub

    Private Sub frmPickList_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so the click only opens the help topic.
        e.Cancel = True
        DisplayHelp.ShowHelp("Config_PickList")
    End Sub

    Private Sub frmPickList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = String.Format("{0} List", _DemoName)
        lblCode.Text = String.Format("Enter {0} Code:", _DemoName)
        lblName.Text = String.Format("Enter {0} Name:", _DemoName)
        PickListBindingSource.DataSource = DemoPickList
        lstPickList.DataSource = PickListBindingSource
        ' Runs after binding so that, if this changes the box's state, CheckedChanged can check
        ' the items that are already listed.
        chkForceList.Checked = _ForceToPickList
    End Sub

    Private Sub btnPush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPush.Click
        Dim sText As String
        ' An empty code is rejected. When force and numeric-only are both on, a code with any
        ' non-digit also fails, for example "12a" or " 12", because the untrimmed text is checked.
        If txtCode.Text.Length = 0 Then
            MessageBox.Show("You need to enter a code to create an entry in the list", _
           "Pick List Edit", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtCode.Focus()
            Exit Sub
        ElseIf _ForceToPickList AndAlso _NumericOnly _
            AndAlso Not ValidEntry(txtCode.Text) Then
            MessageBox.Show(String.Format("There is a conflict between the ""Numeric Only"" " & _
                                          "setting and the pick list item that you entered " & _
                                          "for this demographic.  Please resolve the conflict " & _
                                          "before adding this item.", _DemoName), "Demographic Conflict", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtCode.Focus()
            Exit Sub
        End If
        ' Builds a "code ~ name" key from the trimmed fields, for example " 7 " and "Smith" give
        ' "7 ~ Smith".
        sText = txtCode.Text.Trim
        sText &= " ~ " & txtName.Text.Trim
        'check to make sure pick list items are unique.
        For Each PickListItem As DemographicConfig.PickListItem In lstPickList.Items
            ' Compares the trimmed code and name, joined by " ~ " as ToString joins them, with
            ' each item's trimmed code and name.
            If sText = PickListItem.PickListCode.Trim & " ~ " & PickListItem.PickListName.Trim Then
                MessageBox.Show("Sorry! Duplicate entries are not permitted in the list", _
               "Pick List Edit", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtCode.Text = ""
                txtCode.Focus()
                Exit Sub
            End If
        Next
        ' With no selection the item is appended; otherwise it goes in front of the selected item.
        ' The stored item keeps the untrimmed text.
        If lstPickList.SelectedIndex = -1 Then
            'Add to end of list.
            PickListBindingSource.Add(New DemographicConfig.PickListItem(txtCode.Text, txtName.Text))
        Else
            PickListBindingSource.Insert(lstPickList.SelectedIndex, New DemographicConfig.PickListItem(txtCode.Text, txtName.Text))
        End If
        ' Clearing the selection makes the next push append unless the user picks an item again.
        lstPickList.SelectedIndex = -1
        txtCode.Text = ""
        txtName.Text = ""
        txtCode.Focus()
    End Sub

    Private Sub btnPull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPull.Click
        If lstPickList.SelectedIndex > (-1) Then
            ' Pull copies the selected item into the text boxes and removes it, so editing an item
            ' means Pull, change, then Push.
            txtCode.Text = DirectCast(lstPickList.SelectedItem, DemographicConfig.PickListItem).PickListCode
            txtName.Text = DirectCast(lstPickList.SelectedItem, DemographicConfig.PickListItem).PickListName
            PickListBindingSource.Remove(lstPickList.SelectedItem)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lstPickList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstPickList.MouseClick
        'Something kludgie to unselect items from list
        If e.Y > lstPickList.ItemHeight * lstPickList.Items.Count Then
            lstPickList.SelectedIndex = (-1)
        End If
    End Sub

    Private Sub chkForceList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkForceList.CheckedChanged
        _ForceToPickList = chkForceList.Checked
        ' Checks only when both settings are on, and stops at the first item whose code is not
        ' numeric.
        If _ForceToPickList And _NumericOnly Then
            'make sure pick list is consistent with "numeric only" setting.
            Dim ConflictExists As Boolean = False
            For Each PickListItem As DemographicConfig.PickListItem In lstPickList.Items
                If Not PickListItem.IsNumeric Then
                    ConflictExists = True
                    Exit For
                End If
            Next
            If ConflictExists Then
                MessageBox.Show(String.Format("There is a conflict between the ""Numeric Only"" " & _
                                          "setting and the pick list items that are defined " & _
                                          "for this demographic.  Please resolve the conflict " & _
                                          "before applying this setting.", _DemoName), "Demographic Conflict", _
                                          MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Unchecking raises CheckedChanged again, which sets _ForceToPickList back to
                ' False and skips the check.
                chkForceList.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if every character passes Char.IsDigit. An empty string returns True,
    ''' which is why btnPush rejects empty codes first.
    ''' </summary>
    Private Function ValidEntry(ByVal sCode As String) As Boolean
        For i As Integer = 0 To sCode.Length - 1
            If Not Char.IsDigit(sCode, i) Then Return False
        Next i
        Return True
    End Function
End Class
