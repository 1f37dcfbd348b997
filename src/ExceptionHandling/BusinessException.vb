' Abstract base for business exceptions, derived from ApplicationException. It offers the message,
' inner-exception and serialization constructors that derived types chain to.
Namespace ExceptionHandling
Public MustInherit Class BusinessException
    Inherits ApplicationException
    Public Sub New()
        MyBase.New("未指定的异常")
    End Sub


    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    ''' <summary>
    ''' Derived types that are deserialized pass their info and context through here.
    ''' </summary>
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, _
            ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
End Namespace
