' Typed view of one function element in configuration. Each property is read and written through
' the base ConfigurationElement indexer under its attribute name. FunctionCollections indexes
' these elements by Id.
Imports System.ComponentModel
Imports System.Configuration

Namespace Configurations.Functions

    ''' <summary>
    ''' 菜单元素
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FunctionConfigElement
        Inherits ConfigurationElement

        ''' <summary>
        ''' 菜单标识
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("id", isKey:=True, IsRequired:=True, defaultValue:="Id")> _
        Public Property Id() As String
            Get
                ' Required, so a file that leaves id out is reported as an error when loaded,
                ' rather than falling back to the declared default.
                Return CStr(Me("id"))
            End Get
            Set(ByVal Value As String)
                Me("id") = Value
            End Set
        End Property

        ''' <summary>
        ''' 上级菜单标识
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("parentId", IsRequired:=True, isKey:=True)> _
        Public Property ParentID() As String
            Get
                ' Also marked as a key property, so it takes part in element comparison even
                ' though the collection indexes by Id alone.
                Return CStr(Me("parentId"))
            End Get
            Set(ByVal Value As String)
                Me("parentId") = Value
            End Set
        End Property

        ''' <summary>
        ''' 菜单名称
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("name", IsRequired:=False, isKey:=False, defaultValue:="")> _
        Public Property Name() As String
            Get
                ' When name is absent, this returns an empty string.
                Return CStr(Me("name"))
            End Get
            Set(ByVal Value As String)
                Me("name") = Value
            End Set
        End Property

        ''' <summary>
        ''' 是否注册
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("isRegister", IsRequired:=True, isKey:=False, defaultValue:=True)> _
        Public Property IsRegister() As Boolean
            Get
                ' The stored value is converted with CBool. It is required, so the declared
                ' default of True does not apply when the attribute is missing.
                Return CBool(Me("isRegister"))
            End Get
            Set(ByVal Value As Boolean)
                Me("isRegister") = Value
            End Set
        End Property

        ''' <summary>
        ''' 菜单类型
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("type", IsRequired:=False)> _
        Public Property Type() As String
            Get
                ' Optional free text; nothing shown here interprets it.
                Return CStr(Me("type"))
            End Get
            Set(ByVal Value As String)
                Me("type") = Value
            End Set
        End Property
        ''' <summary>
        ''' 窗体参数
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("args", IsRequired:=False)> _
        Public Property Args() As String
            Get
                ' Optional text that is stored and returned exactly as written in the file.
                Return CStr(Me("args"))
            End Get
            Set(ByVal Value As String)
                Me("args") = Value
            End Set
        End Property
    End Class
End Namespace
