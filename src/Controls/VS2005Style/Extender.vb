Imports WeifenLuo.WinFormsUI.Docking

Namespace Controls.VS2005Style
    ''' <summary>
    ''' DockPanel 外观设置
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Extender
        ''' <summary>
        ''' Has a single member, and the value passed to SetSchema does not change its result.
        ''' </summary>
        Public Enum Schema
            VS2005
        End Enum

        ''' <summary>
        ''' 将外观应用到 DockPanel
        ''' </summary>
        Public Shared Sub SetSchema(ByVal dockPanel As DockPanel, ByVal schema As Schema)
            ' The schema argument is not read; every call assigns a new VS2005Theme to the panel.
            dockPanel.Theme = New VS2005Theme()
        End Sub
    End Class
End Namespace
