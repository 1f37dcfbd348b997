Namespace Common.Utility.Reflection
    ''' <summary>
    ''' 通过反射创建实例
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Instance
        ''' <summary>
        ''' Creates the named type through its parameterless constructor. A name that cannot be
        ''' resolved, or a type that is not a T, throws.
        ''' </summary>
        Public Shared Function CreateInstance(Of T)(ByVal typeName As String) As T
            Return CType(Activator.CreateInstance(Type.GetType(typeName, True, True)), T)
        End Function
    End Class
End Namespace
