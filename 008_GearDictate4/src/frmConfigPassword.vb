Public Class frmConfigPassword

    ''' <summary>The password as typed; the caller compares it with the configuration's.</summary>
    Public ReadOnly Property ConfigPassword() As String
        Get
            Return txtPassword.Text
        End Get
    End Property

    ''' <summary>
    ''' The caller would show the stored password when this is True. No such way in is offered,
    ''' so it stays False.
    ''' </summary>
    Public ReadOnly Property BackdoorAccepted() As Boolean
        Get
            Return False
        End Get
    End Property

End Class
