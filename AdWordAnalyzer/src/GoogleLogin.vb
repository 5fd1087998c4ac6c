''' <summary>
''' Asks for the Google account; ShowDialog returns OK only from the OK button.
''' </summary>
Public Class GoogleLogin

    Public ReadOnly Property UserName() As String
        Get
            Return txtUserName.Text
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return txtPassword.Text
        End Get
    End Property

End Class
