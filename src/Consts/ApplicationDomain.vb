Namespace Consts
''' <summary>
''' Application域中的内容常量.
''' </summary>
Public Class ApplicationDomain
    ''' <summary>
    ''' 当前操作员
    ''' </summary>
    Public Const CurrentIdentity As String = "CurrentIdentity"

    ''' <summary>
    ''' 当前拥有的菜单资源列表
    ''' </summary>
    Public Const CurrentMenuResources As String = "CurrentMenuResources"
End Class
End Namespace
