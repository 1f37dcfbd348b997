Namespace Interfaces.Security

    ''' <summary>
    ''' 用户信息及其包含的权限信息的接口
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IPrincipal

        ''' <summary>
        ''' 获取系统菜单
        ''' </summary>
        ''' <param name="token">登录后生成的TOKEN，暂未使用</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetMenuResources(ByVal token As String) As String

        ''' <summary>
        ''' 登录系统(登录系统后可获取菜单等相关信息)
        ''' </summary>
        ''' <param name="userID">用户名</param>
        ''' <param name="password">密码</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Login(ByVal userID As String, ByVal password As String) As Boolean

    End Interface

End Namespace
