' Describes one configured component as two required attributes. Service is the service type name,
' used both as the registration key and as the type to look up. Type is the implementation type
' name that GetObject instantiates. ComponentContainer resolves both names with Type.GetType,
' ignoring case.
Imports System.Configuration

Namespace Configurations.BusinessService
    ''' <summary>
    ''' 组件元素配置
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ComponentElement
        Inherits ConfigurationElement
        ''' <summary>
        ''' 组件服务
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("service", IsRequired:=True)> _
        Public Property Service() As String
            Get
                ' A file that leaves this required attribute out is reported as an error when the
                ' section is loaded.
                Return CStr(Me("service"))
            End Get
            Set(ByVal Value As String)

                Me("service") = Value
            End Set
        End Property

        ''' <summary>
        ''' 类型
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("type", IsRequired:=True)> _
        Public Property Type() As String
            Get
                ' Must name a type with a public parameterless constructor, because GetObject
                ' creates it through Activator.CreateInstance.
                Return CStr(Me("type"))
            End Get
            Set(ByVal Value As String)
                Me("type") = Value
            End Set
        End Property

    End Class
End Namespace
