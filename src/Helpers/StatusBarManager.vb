Imports Fenbevel.Framework.Business.StatusBar
Imports Fenbevel.Framework.Forms

Namespace Helpers
    ''' <summary>
    ''' 状态栏管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StatusBarManager
        ''' <summary>
        ''' Builds a new DefaultStatusBar on each call and lets it fill the main form's status
        ''' strip.
        ''' </summary>
        Public Shared Sub SetStatusBar(ByVal main As MainForm)
            Dim statusBar As Interfaces.Framework.IStatusBar = New DefaultStatusBar
            statusBar.SetStausBar(main)
        End Sub
    End Class
End Namespace
