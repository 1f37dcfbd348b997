Namespace Consts
''' <summary>
''' App.config 配置文件中在 AppSettings 节内各个键的名称.
''' </summary>
Public Class AppSettingsKeyName
    ''' <summary>
    ''' 系统标题
    ''' </summary>
    Public Const Title As String = "title"

    ''' <summary>
    ''' The appSettings key for the form icon entry, kept alongside title.
    ''' </summary>
    Public Const FormIcon As String = "FormIcon"
End Class
End Namespace
