Imports Fenbevel.Framework.Business.ToolBar
Imports Fenbevel.Framework.Forms

Namespace Helpers
    ''' <summary>
    ''' 工具条管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ToolBarManager
        ''' <summary>
        ''' Each call gets a fresh toolbar implementation from ToolBarFactory, which builds the main
        ''' form's toolbar.
        ''' </summary>
        Public Shared Sub CreateToolBar(ByVal main As MainForm)
            ToolBarFactory.CreateToolBarInstance().Create(main)
        End Sub
    End Class
End Namespace
