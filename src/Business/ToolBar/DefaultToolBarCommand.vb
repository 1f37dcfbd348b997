' Provides the click commands for toolbar items. ToolBarHelper binds DefaultToolBarCommand when an
' element names no OnClick type. ToolBarCommandImpl is a command that such an OnClick can name.
Imports System.Windows.Forms
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Helpers

Namespace Business.ToolBar

    ''' <summary>
    ''' 默认的工具按钮单击事件处理。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DefaultToolBarCommand
        Implements IToolBarCommand
        ''' <summary>
        ''' The function ID given by the toolbar element, used to open the matching registered form.
        ''' </summary>
        Private _formID As String

        Sub New(ByVal formID As String)
            _formID = formID
        End Sub

        ''' <summary>
        ''' 默认的工具按钮单击事件处理。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Sub Execute(ByVal sender As Object, ByVal e As System.EventArgs) Implements IToolBarCommand.Execute
            ' Opens the form registered under the stored ID, whatever sender and event arguments
            ' are passed.
            FormsManager.OpenRegisterForm(_formID)
        End Sub
    End Class

    ''' <summary>
    ''' 工具按钮单击事件处理覆盖实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ToolBarCommandImpl
        Implements IToolBarCommand

        Public Sub Execute(ByVal sender As Object, ByVal e As System.EventArgs) Implements IToolBarCommand.Execute
            ' Replaces the default behaviour with a fixed message box; no form is opened.
            MessageBox.Show("覆盖了默认的单击事件！")
        End Sub

    End Class
End Namespace
