Imports System.Configuration

Namespace Helpers
    ''' <summary>
    ''' App.config 中 AppSettings 节的读取
    ''' </summary>
    ''' <remarks></remarks>
    Public Class AppSettingsManager
        ''' <summary>
        ''' 系统标题
        ''' </summary>
        Public Shared Function GetTitle() As String
            Return ConfigurationManager.AppSettings(Consts.AppSettingsKeyName.Title)
        End Function
    End Class
End Namespace
