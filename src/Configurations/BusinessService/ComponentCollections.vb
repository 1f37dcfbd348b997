Imports System.Configuration

Namespace Configurations.BusinessService
    ''' <summary>
    ''' 组件集合配置
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ComponentCollections
        Inherits ConfigurationElementCollection
        ''' <summary>
        ''' 材料配置元素
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides ReadOnly Property ElementName() As String
            Get
                ' Entries are written directly as component child elements, each with service and
                ' type attributes.
                Return ("component")
            End Get
        End Property
        ''' <summary>
        ''' 创建应用组件
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides Function CreateNewElement() As ConfigurationElement
            Return New ComponentElement()
        End Function
        ''' <summary>
        ''' 取集合的key
        ''' </summary>
        ''' <param name="element"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Overrides Function GetElementKey(ByVal element As ConfigurationElement) As Object
            ' Entries are keyed by their service attribute. The string indexer uses the same
            ' value.
            Return CType(element, ComponentElement).Service
        End Function
        ''' <summary>
        ''' 获取集合类型
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property CollectionType() As ConfigurationElementCollectionType
            Get
                ' BasicMap means entries appear directly under their element name, with no add,
                ' remove or clear tags.
                Return ConfigurationElementCollectionType.BasicMap
            End Get
        End Property
        ''' <summary>
        ''' 根据位置索引获取组件
        ''' </summary>
        ''' <param name="index"></param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ComponentElement
            Get
                ' The index follows file order, starting at zero. An index out of range throws.
                Return CType(Me.BaseGet(index), ComponentElement)
            End Get
        End Property
        ''' <summary>
        ''' 根据key获取组件
        ''' </summary>
        ''' <param name="id"></param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Default Public ReadOnly Property Item(ByVal id As String) As ComponentElement
            Get
                ' Returns Nothing when no entry has that service value.
                Return CType(Me.BaseGet(id), ComponentElement)
            End Get
        End Property

    End Class
End Namespace
