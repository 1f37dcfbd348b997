Imports System.Collections.Generic
Imports Fenbevel.Framework.Business.Menus
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Common.Utility

Namespace Interfaces.Framework

    ''' <summary>
    ''' 配置文件中的功能菜单
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IConfigMenus

        ''' <summary>
        ''' 配置文件中的功能菜单,不包含插件中的功能菜单
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Read() As IDictionary(Of String, ITreeNode)

        ''' <summary>
        ''' 读取配置文件中的与菜单集合相关的配置项
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ReadMenuSetting() As MenuSetting

    End Interface

    ''' <summary>
    ''' 已分配的菜单
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IAllocatedMenus

        ''' <summary>
        ''' 已分配的菜单
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Read() As IDictionary(Of String, ITreeNode)

    End Interface

    ''' <summary>
    ''' 生成菜单
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMenu

        ''' <summary>
        ''' 生成菜单
        ''' </summary>
        ''' <param name="treeDictionary"></param>
        ''' <param name="containerForm"></param>
        ''' <remarks></remarks>
        Sub CreateMenu(ByVal treeDictionary As IDictionary(Of String, ITreeNode), _
                        ByVal containerForm As Windows.Forms.Form)


        ''' <summary>
        ''' 设置菜单值 ,加载菜单上的值
        ''' </summary>
        ''' <param name="configMenusDictionary">系统集成的菜单信息</param>
        ''' <param name="allocatedMenusDictionary">已分配的菜单（并将菜单信息与逻辑，页面关联）</param>
        ''' <remarks></remarks>
        Function Merge(ByVal configMenusDictionary As IDictionary(Of String, ITreeNode), _
                        ByVal allocatedMenusDictionary As IDictionary(Of String, ITreeNode)) As IDictionary(Of String, ITreeNode)

    End Interface

End Namespace
