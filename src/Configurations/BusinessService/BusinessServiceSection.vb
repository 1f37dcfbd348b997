' Gives typed access to the business-service configuration section: its serviceFactory element and
' its components collection. ComponentContainer reads the components collection to register each
' service.
Imports System.Configuration

Namespace Configurations.BusinessService
    ''' <summary>
    ''' 配置节操作类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BusinessServiceSection
        Inherits ConfigurationSection

        ''' <summary>
        ''' 工厂元素
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("serviceFactory")> _
        Public ReadOnly Property ServiceFactory() As ServiceFactoryElement
            Get
                ' Reads the child element through the base indexer, using the same name as the
                ' attribute above.
                Return CType(Me("serviceFactory"), ServiceFactoryElement)
            End Get
        End Property
        ''' <summary>
        ''' 组件集合
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <ConfigurationProperty("components", IsDefaultCollection:=False)> _
        Public ReadOnly Property Components() As ComponentCollections
            Get
                ' With IsDefaultCollection False, the component entries sit inside a named
                ' components element rather than directly under the section.
                Return CType(Me("components"), ComponentCollections)
            End Get
        End Property
    End Class
End Namespace
