' Reads the optional name attribute of the serviceFactory element.
Imports System.Configuration

Namespace Configurations.BusinessService
    ''' <summary>
    ''' service元素
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ServiceFactoryElement
        Inherits ConfigurationElement
        ''' <summary>
        ''' 获取元素name属性
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("name", IsRequired:=False, DefaultValue:="serviceFanctory")> _
        Public ReadOnly Property Name() As String
            Get
                ' When the attribute is absent, this returns the default declared above.
                Return CStr(Me("name"))
            End Get
        End Property
    End Class
End Namespace
