' Implements IPrincipal with fixed answers that ignore every argument.
Imports Fenbevel.Framework.Interfaces.Security

Namespace Business.Security

    ''' <summary>
    ''' 用户管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Principal
        Implements IPrincipal

        Public Function GetMenuResources(ByVal token As String) As String Implements IPrincipal.GetMenuResources
            ' Returns the fixed string "-1" whatever token is passed.
            Return "-1"
        End Function

        Public Function Login(ByVal userID As String, ByVal password As String) As Boolean Implements IPrincipal.Login
            ' Reports success for every user id and password.
            Return True
        End Function
    End Class
End Namespace
