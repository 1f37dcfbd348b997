Imports Fenbevel.Framework.Common.Utility.TreeArithmetic

Namespace Business.Menus
    ''' <summary>
    ''' 功能菜单的呈现方式(通过ToorBar、菜单)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum FunctionDisplayMode
        ''' <summary>
        ''' Menu is 0, so an unset FunctionDisplayMode field defaults to menu display.
        ''' </summary>
        Menu       '菜单
        Tree       '树型
    End Enum

    ''' <summary>
    ''' Values run 0 to 3 in declaration order; MenuItem is the default, and reordering changes
    ''' every numeric value.
    ''' </summary>
    Public Enum MenuControlType
        MenuItem
        Separator
        ComboBox
        TextBox
    End Enum
End Namespace

Namespace Interfaces.Framework
    ''' <summary>
    ''' 呈现功能菜单
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IFunctionDisplayMode

        ''' <summary>
        ''' 呈现功能菜单
        ''' </summary>
        ''' <param name="tree">功能菜单</param>
        ''' <param name="container">菜单放的位置</param>
        ''' <remarks></remarks>
        Sub Create(ByVal tree As ITreeArithmetic, _
                        ByVal container As System.ComponentModel.Component)

    End Interface
End Namespace
