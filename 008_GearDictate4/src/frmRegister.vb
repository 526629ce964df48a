Public Class frmRegister

    Private _continued As Boolean = False
    Private _registered As Boolean = False

    ''' <summary>True when the user chose to go on with the demo.</summary>
    Public ReadOnly Property Continued() As Boolean
        Get
            Return _continued
        End Get
    End Property

    ''' <summary>True when the key was found by 'Register'.</summary>
    Public ReadOnly Property Registered() As Boolean
        Get
            Return _registered
        End Get
    End Property

    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The demo is offered only while its trial period runs.
        btnContinue.Visible = Registration.CheckRegInfo()
        If btnContinue.Visible Then lblDemo.Text = "Or click 'Continue Demo' to go on with the trial version."
        TopMost = CConfig.bTopMost
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Cursor.Current = Cursors.WaitCursor
        _registered = Registration.ReadHASP()
        Cursor.Current = Cursors.Default
        If _registered Then
            _continued = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("The GearDictate 4 key could not be read:" & vbNewLine & Registration.HASPMessage, _
                            "Registration Failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' Checked again, so the trial cannot run out while the dialog stays open.
        If Registration.CheckRegInfo() Then
            _continued = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            btnContinue.Visible = False
            lblDemo.Text = "Your trial period has ended."
        End If
    End Sub

End Class
