Imports Fenbevel.Framework.Configurations.Functions

Namespace Helpers
    ''' <summary>
    ''' 客户端上下文
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Context
        ''' <summary>
        ''' 已注册的窗体，键为功能ID。由 FormLoadingConfig 填充。
        ''' </summary>
        Public Shared RegisterFormsConfigDictionary As IDictionary(Of String, FunctionConfigElement)
    End Class
End Namespace
