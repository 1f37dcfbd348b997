Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Common.Utility
Namespace Interfaces.Framework

    ''' <summary>
    ''' 生成工具条
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IToolBar

        ''' <summary>
        ''' 生成工具条
        ''' </summary>
        ''' <remarks></remarks>
        Sub Create(ByVal containerForm As Fenbevel.Framework.Forms.MainForm)

    End Interface

    ''' <summary>
    ''' IToolBarCommand的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IToolBarCommand

        ''' <summary>
        ''' IToolBarCommand的实现
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Sub Execute(ByVal sender As Object, ByVal e As System.EventArgs)

    End Interface

End Namespace
