Imports System.Windows.Forms

Namespace Interfaces.Framework

    ''' <summary>
    ''' 表单注册(窗体、表单注册)
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IRegisterForm

        ''' <summary>
        ''' 窗体名称
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property RegisterName() As String

        ''' <summary>
        ''' 窗体注册ID
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Property RegisterID() As String

    End Interface

    ''' <summary>
    ''' 配置窗体(用于加载配置文件)
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IFormConfigLoading

        ''' <summary>
        ''' Takes no arguments and returns nothing, so the implementing form must find its own
        ''' configuration, and a failure can only surface as an exception.
        ''' </summary>
        Sub LoadConfig()

    End Interface

    ''' <summary>
    ''' 菜单ShortcutKeys
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IShortcutKeys

        ''' <summary>
        ''' 将String类型转换成Keys类型
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function Convert(ByVal shourcutKeys As String) As Keys

    End Interface

    ''' <summary>
    ''' 状态栏
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IStatusBar

        ''' <summary>
        ''' 设置状态栏
        ''' </summary>
        ''' <remarks></remarks>
        Sub SetStausBar(ByVal frm As Fenbevel.Framework.Forms.MainForm)

    End Interface

End Namespace
