Imports System.Threading

Namespace ExceptionHandling

    ''' <summary>
    ''' The handler's signature matches ThreadExceptionEventHandler, so AddressOf can attach it to
    ''' Application.ThreadException.
    ''' </summary>
    Public Interface IExceptionHandler

        ''' <summary>
        ''' 未处理的异常信息
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Sub UnhandledExceptionEventHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)

    End Interface

    ''' <summary>
    ''' Receives the exception object itself, not preformatted text.
    ''' </summary>
    Public Interface ISendReport

        ''' <summary>
        ''' 发送日志
        ''' </summary>
        ''' <param name="ex"></param>
        ''' <remarks></remarks>
        Sub Send(ByVal ex As Exception)

    End Interface

End Namespace
