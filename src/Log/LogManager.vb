Imports System.IO

Namespace Log
    ''' <summary>
    ''' 日志管理类，日志写在程序所在目录的 Log.txt 中
    ''' </summary>
    ''' <remarks></remarks>
    Public Class LogManager
        Public Shared Sub WriteLog(ByVal message As String)
            WriteLog(message, Nothing)
        End Sub

        ''' <summary>
        ''' Uses the exception's message as the line text and also appends its full details.
        ''' </summary>
        Public Shared Sub WriteLog(ByVal ex As Exception)
            WriteLog(ex.Message, ex)
        End Sub

        ''' <summary>
        ''' Each entry is a timestamped line, followed by the exception's ToString when one is
        ''' given; AppendAllText creates the file on the first write and appends to it afterwards.
        ''' </summary>
        Public Shared Sub WriteLog(ByVal message As String, ByVal ex As Exception)
            Dim text As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine
            If ex IsNot Nothing Then
                text = text & ex.ToString() & Environment.NewLine
            End If
            File.AppendAllText(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "Log.txt"), text)
        End Sub
    End Class
End Namespace
