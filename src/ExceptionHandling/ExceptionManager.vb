' Static entry points that look up the handler and report sender from ServiceManager on each call,
' so the services registered at that time are used.
Imports Fenbevel.Framework.BusinessService

Namespace ExceptionHandling
Public Class ExceptionManager
#Region "Help methed For App Global Exception"
    ''' <summary>
    ''' The signature fits Application.ThreadException.
    ''' </summary>
    Public Shared Sub UnhandledExceptionEventHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        Dim exMan As IExceptionHandler = ServiceManager.GetService(Of IExceptionHandler)()
        exMan.UnhandledExceptionEventHandler(sender, e)
    End Sub
#End Region

#Region "Send Report"
    Public Shared Sub SendReport(ByVal ex As Exception)
        Dim send As ISendReport = ServiceManager.GetService(Of ISendReport)()
        send.Send(ex)
    End Sub
#End Region

End Class
End Namespace
