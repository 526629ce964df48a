Imports System.ComponentModel

Public Class frmResetPassword

    ''' <summary>
    ''' The account being checked and changed. The caller must set it before either button is
    ''' clicked, because both click handlers read it directly.
    ''' </summary>
    Private _UserToChange As UserConfig = Nothing

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Property UserToChange() As UserConfig
        Get
            Return _UserToChange
        End Get
        Set(ByVal Value As UserConfig)
            _UserToChange = Value
        End Set
    End Property

    ''' <summary>
    ''' The second step, reached once verification has shown the password group. Entries that do not
    ''' match are cleared and focus returns to the first box. Entries that match are stored on the
    ''' user, and the form returns OK.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click

        If txtPassword.Text <> txtReEnterPassword.Text Then

            MessageBox.Show("Your new passwords do not match!", "Reset Password Invalid", MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtPassword.Text = ""
            txtReEnterPassword.Text = ""

            txtPassword.Focus()

        Else ' password matches, they have the right to change it

            ' Two empty boxes pass the match test, so a blank password is saved only after an
            ' explicit Yes. Any other answer refocuses the box and saves nothing.
            If txtPassword.Text.Length = 0 Then

                If MessageBox.Show("Did you intentionally want a blank password for this account?", _
                                   "Blank Password?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                                   <> Windows.Forms.DialogResult.Yes Then

                    txtPassword.Focus()

                    Exit Sub

                End If

            End If

            ' OK, set it

            _UserToChange.UserPass = txtPassword.Text

            ' Setting DialogResult on a form shown with ShowDialog closes it and hands OK back to
            ' the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If


    End Sub

    ''' <summary>
    ''' The first step. The typed text must equal the current password before the new-password group
    ''' appears. Disabling the verify panel stops it from being used again after it succeeds.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click

        If txtVerification.Text = _UserToChange.UserPass Then

            gbxPassword.Visible = True

            panelVerify.Enabled = False

            txtPassword.Focus()

        Else

            MessageBox.Show("The original password is incorrect.  Please re-enter the original password and try again.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtVerification.Text = ""

            txtVerification.Focus()


        End If


    End Sub

    Private Sub frmResetPassword_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so the topic opens at once instead.
        e.Cancel = True
        DisplayHelp.ShowHelp("Config_ResetPassword")

    End Sub
End Class
