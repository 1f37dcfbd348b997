Imports System.IO

Namespace Helpers
    ''' <summary>
    ''' 图片管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ImageManager
        ''' <summary>
        ''' 从程序所在目录加载图片，路径如 Images\save.png
        ''' </summary>
        Public Shared Function LoadToolBarImage(ByVal imagePath As String) As Image
            ' Backslashes in the given path become the platform separator, so Images\save.png also
            ' resolves on Unix; the path is taken relative to the executable's folder.
            Return Image.FromFile(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), _
                imagePath.Replace("\"c, Path.DirectorySeparatorChar)))
        End Function
    End Class
End Namespace
