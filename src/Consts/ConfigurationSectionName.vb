Namespace Consts
''' <summary>
''' 配置文件中各个节的名称.
''' </summary>
Public Class ConfigurationSectionName
    ''' <summary>
    ''' 业务组件的配置节名称
    ''' </summary>
    Public Const BusinessService As String = "businessService"

    ''' <summary>
    ''' 功能列表的配置节名称
    ''' </summary>
    Public Const Functions As String = "functionSettings"

    ''' <summary>
    ''' 菜单资源的配置节名称
    ''' </summary>
    Public Const Menus As String = "menus"

    ''' <summary>
    ''' 工具栏的配置节名称
    ''' </summary>
    Public Const ToolBar As String = "toolBar"

End Class
End Namespace
