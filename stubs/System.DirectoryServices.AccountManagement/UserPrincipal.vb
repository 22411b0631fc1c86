' Stand-in for System.DirectoryServices.AccountManagement (the directory sign-in service; Mono has no
' such assembly): UserPrincipal.Current is the signed-in OS user, whose display name is the user name.
Namespace System.DirectoryServices.AccountManagement

    Public Class UserPrincipal
        Private m_strDisplayName As String

        Private Sub New(ByVal strDisplayName As String)
            m_strDisplayName = strDisplayName
        End Sub

        Public Shared ReadOnly Property Current As UserPrincipal
            Get
                Return New UserPrincipal(Environment.UserName)
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return m_strDisplayName
            End Get
        End Property
    End Class

End Namespace
