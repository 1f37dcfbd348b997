Namespace Consts
''' <summary>
''' <para>存储配置信息的文件的名称.</para>
''' </summary>
Public Class XmlConfigFileName
    ''' <summary>
    ''' 业务组件的配置信息文件
    ''' </summary>
    Public Const BusinessService As String = "XmlConfig\ComponentConfig.xml"

    ''' <summary>
    ''' 所有系统功能的配置信息文件
    ''' </summary>
    Public Const Functions As String = "XmlConfig\FunctionsConfig.xml"

    ''' <summary>
    ''' 菜单资源的配置文件
    ''' </summary>
    Public Const Menus As String = "XmlConfig\MenusConfig.xml"

    ''' <summary>
    ''' 工具栏的配置文件
    ''' </summary>
    Public Const ToolBar As String = "XmlConfig\ToolBarConfig.xml"
End Class
End Namespace
