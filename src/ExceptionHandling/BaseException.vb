' Defines a serializable exception that is visible only within its assembly, because the class
' declares no access modifier. Its Friend shared methods return new instances with fixed message
' text, and some append the caller's message.
Namespace ExceptionHandling
''' <summary>
''' <para>标准异常基类.</para>
''' </summary>
<Serializable()> _
Class BaseException
    Inherits Exception


    Public Sub New()
        ' Supplies a fixed message instead of the framework's generic one.
        MyBase.New("未指定的异常")
    End Sub


    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Lets a serialized instance be rebuilt; the Serializable attribute alone does not supply
        ' this constructor.
        MyBase.New(info, context)
    End Sub

    Friend Shared Function InvalidOperation(ByVal message As String) As BaseException
        ' Returns the exception without throwing it, so callers must throw it themselves.
        Return New BaseException("非法的操作：" + message)
    End Function

    Friend Shared Function DatabaseNotOpened() As BaseException
        Return New BaseException("不能完成操作：数据库尚未打开")
    End Function

    Friend Shared Function NotSupport(ByVal message As String) As BaseException
        Return New BaseException("目前不支持这样的功能：" + message)
    End Function

    Friend Shared Function InvalidateType() As BaseException
        Return New BaseException("无效的对象类型")
    End Function
End Class
End Namespace
