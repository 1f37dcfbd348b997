' Returns a new FormLoadingConfig behind IFormConfigLoading, so callers never name the concrete
' loader.
Imports Fenbevel.Framework.Interfaces.Framework
Namespace Business.Forms
    Public Class FormLoadingConfigFactory
        Public Shared Function Create() As IFormConfigLoading
            Return New FormLoadingConfig
        End Function
    End Class
End Namespace
