Imports Fenbevel.Framework.Configurations.BusinessService

Namespace BusinessService

    ''' <summary>
    ''' 服务管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ServiceManager
        ''' <summary>
        ''' 通过接口获取业务层实现
        ''' </summary>
        ''' <typeparam name="T"></typeparam>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetService(Of T)() As T
            ' The factory and container are shared, but each call returns a newly created
            ' implementation.
            Dim serviceFactory As ServiceFactory = ServiceFactory.Create()
            Return serviceFactory.GetService(Of T)()
        End Function
    End Class
End Namespace
