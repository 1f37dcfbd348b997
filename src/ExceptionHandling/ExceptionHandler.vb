' Handles UI-thread exceptions. A BusinessException is logged and shown only as a generic message;
' any other exception opens the modal ExceptionForm.
Imports Fenbevel.Framework.Log
Imports Fenbevel.Framework.BusinessService
Namespace ExceptionHandling
    Public Class ExceptionHandler
        Implements IExceptionHandler

#Region "Help methed For App Global Exception"
        ''' <summary>
        ''' 在Application的ThreadException事件中处理异常
        ''' </summary>
        Public Sub UnhandledExceptionEventHandler(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs) Implements IExceptionHandler.UnhandledExceptionEventHandler
            If TypeOf e.Exception Is BusinessException Then
                Try
                    ' A logging failure is swallowed so the message box is still shown.
                    LogManager.WriteLog(e.Exception)
                Catch
                End Try
                MessageBox.Show("发生业务异常,请联系管理员！")
            Else
                Dim form As New ExceptionForm(e.Exception)
                ' Blocks until one of the form's buttons closes it.
                form.ShowDialog()
            End If
        End Sub
#End Region

    End Class

End Namespace
