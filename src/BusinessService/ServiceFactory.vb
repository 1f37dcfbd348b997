Imports Fenbevel.Framework.Common.Utility
Imports Fenbevel.Framework.Configurations.BusinessService

Namespace BusinessService
    ''' <summary>
    ''' 服务工厂类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ServiceFactory
        Public Container As ComponentContainer
        ''' <summary>
        ''' One factory is shared by the whole AppDomain. It is built on the first Create call.
        ''' </summary>
        Shared singleton As ServiceFactory = Nothing
        Shared ReadOnly syncRoot As New Object

        Private Sub New()
        End Sub

        Private Sub New(ByVal componentContainer As ComponentContainer)
            Me.Container = componentContainer
        End Sub
        ''' <summary>
        ''' 工厂实例
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Create() As ServiceFactory
            ' The component file is read only once. Later edits are not picked up by this
            ' instance. The lock keeps two threads from each building one.
            SyncLock syncRoot
                If singleton Is Nothing Then
                    Dim config As BusinessServiceSection = BusinessServiceConfigManager.GetSection()
                    singleton = New ServiceFactory(New ComponentContainer(config))
                End If
            End SyncLock
            Return singleton
        End Function

        ''' <summary>
        ''' 获取业务逻辑实现类,如果调用失败，抛出异常
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetService(Of TIServiceType)() As TIServiceType
            ' Uses the singleton's container. Any failure, including an unregistered type, is
            ' wrapped in one exception whose inner exception holds the cause.
            Try
                If singleton.Container.IsRegisted(GetType(TIServiceType)) Then
                    Return singleton.Container.GetObject(Of TIServiceType)()
                Else
                    Throw New System.Exception("类型：" + GetType(TIServiceType).ToString + "没有注册！")
                End If
            Catch ex As System.Exception
                Throw New System.Exception("获取接口实现类实例出错", ex)
            End Try
        End Function
    End Class
End Namespace
