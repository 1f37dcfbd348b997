Imports Fenbevel.Framework.BusinessService
Imports Fenbevel.Framework.Interfaces.Security
Imports Fenbevel.Framework.Business.Security

Namespace Helpers
    ''' <summary>
    ''' 权限管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SecurityManager
        ''' <summary>
        ''' 当前用户的菜单资源："-1" 表示全部，否则为逗号分隔的ID列表。首次读取后保存在
        ''' Application域的 CurrentMenuResources 中。
        ''' </summary>
        Public Shared Function GetMenuResources() As String
            ' The app-domain slot works as a per-process cache; once it is set, the principal
            ' service is not asked again until the slot is cleared to Nothing.
            Dim resources As Object = AppDomain.CurrentDomain.GetData(Consts.ApplicationDomain.CurrentMenuResources)
            If resources Is Nothing Then
                ' Runs only when the cache is empty, and asks the IPrincipal service for the
                ' resources of the identity set at sign-in.
                resources = ServiceManager.GetService(Of IPrincipal)().GetMenuResources(SecurityHelper.GetIndentity.ID)
                AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentMenuResources, resources)
            End If
            Return resources
        End Function

        ''' <summary>
        ''' 检查当前用户是否有该资源的权限
        ''' </summary>
        Public Shared Function CheckPermissionOfResource(ByVal id As String) As Boolean
            Dim resources As String = GetMenuResources()
            ' Splits on commas and matches whole entries exactly, so with "T1,T3" the ID T3 passes
            ' and T2 fails; "-1" grants every ID without any split.
            Return resources = "-1" OrElse Array.IndexOf(resources.Split(","c), id) >= 0
        End Function
    End Class
End Namespace
