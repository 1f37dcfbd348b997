Namespace ExceptionHandling
''' <summary>
''' Send throws NotImplementedException on every call, so callers must catch it.
''' </summary>
Public Class SendReport
    Implements ISendReport

    Public Sub Send(ByVal ex As Exception) Implements ISendReport.Send
        Throw New NotImplementedException("尚未实现该方法！")
    End Sub
End Class
End Namespace
