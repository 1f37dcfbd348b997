' Hands out toolbar builders through the IToolBar interface.
Imports Fenbevel.Framework.Interfaces.Framework

Namespace Business.ToolBar
    ''' <summary>
    ''' 工具按钮工厂
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ToolBarFactory
        Public Shared Function CreateToolBarInstance() As IToolBar
            ' Creates a new ToolBarImpl on each call.
            Return New ToolBarImpl()
        End Function
    End Class
End Namespace
