Imports Fenbevel.Framework.ExceptionHandling

Namespace Interfaces.Framework

    ''' <summary>
    ''' IMenuCommand的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IMenuCommand

        ''' <summary>
        ''' IMenuCommand的实现
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Sub Execute(ByVal sender As Object, ByVal e As System.EventArgs)

    End Interface

End Namespace
