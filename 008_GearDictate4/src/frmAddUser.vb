Public Class frmAddUser

    Private _users As List(Of UserConfig)
    Private _newUser As UserConfig = Nothing

    ''' <summary>
    ''' users: the users that exist, whose names and IDs the new user must not take.
    ''' </summary>
    Public Sub New(ByVal users As List(Of UserConfig))

        InitializeComponent()

        _users = users

    End Sub

    ''' <summary>
    ''' A user the caller fills in (a copy) keeps its settings; without one OK makes a new user
    ''' with the default settings. OK gives it the name, ID and password entered here.
    ''' </summary>
    Public Property NewUser() As UserConfig
        Get
            Return _newUser
        End Get
        Set(ByVal Value As UserConfig)
            _newUser = Value
        End Set
    End Property

    Private Sub frmAddUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Suggests the next free ID.
        Dim nID As Long = 0
        For Each user As UserConfig In _users
            If user.UserID > nID Then nID = user.UserID
        Next
        txtUserID.Text = (nID + 1).ToString
    End Sub

    ''' <summary>
    ''' Checks a new user's entry against the users that exist; shows why it is refused and focuses the
    ''' box. nIDEntered is the ID entered.
    ''' </summary>
    Friend Shared Function ValidEntry(ByVal users As List(Of UserConfig), ByVal txtUserName As TextBox, ByVal txtUserID As TextBox, ByVal txtPassword As TextBox, ByVal txtReEnterPassword As TextBox, ByRef nIDEntered As Long) As Boolean
        Dim sName As String = txtUserName.Text.Trim
        Dim sSafe As String = sName
        Dim nID As Long

        ' The user name names the user's folders, so it must be a valid file name.
        If sName.Length = 0 OrElse sName <> Configuration.GetDiskSafeNameString(sSafe) Then
            MessageBox.Show("Please enter a user name without the characters \ / : * ? "" < > |", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserName.Focus()
        ElseIf users.Exists(Function(u) String.Compare(u.UserName, sName, True) = 0) Then
            MessageBox.Show("User Name Already Exists!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserName.Focus()
        ElseIf Not Long.TryParse(txtUserID.Text, nID) OrElse nID < 1 Then
            MessageBox.Show("The user ID must be a number above 0.", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserID.Focus()
        ElseIf users.Exists(Function(u) u.UserID = nID) Then
            MessageBox.Show("User ID Already Exists!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtUserID.Focus()
        ElseIf txtPassword.Text <> txtReEnterPassword.Text Then
            MessageBox.Show("Your passwords do not match!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPassword.Focus()
        Else
            nIDEntered = nID
            Return True
        End If
        Return False
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim nID As Long
        If ValidEntry(_users, txtUserName, txtUserID, txtPassword, txtReEnterPassword, nID) Then
            Dim sName As String = txtUserName.Text.Trim
            Dim bCreate As Boolean = _newUser Is Nothing
            If bCreate Then _newUser = New UserConfig(True)
            _newUser.UserName = sName
            If bCreate Then _newUser.UserTemplatePath = ""  ' the user's own folder under AppPath\Templates
            _newUser.UserID = nID
            _newUser.UserPass = txtPassword.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
