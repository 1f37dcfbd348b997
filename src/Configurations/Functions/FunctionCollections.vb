' Configuration collection of function elements, written directly as function children (BasicMap)
' and keyed by each element's Id.
Imports System.Configuration
Imports Fenbevel.Framework.Common.Utility
Imports Fenbevel.Framework.Configurations.Menus

Namespace Configurations.Functions
    ''' <summary>
    ''' 材料菜单配置集合元素
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FunctionCollections
        Inherits ConfigurationElementCollection

        ''' <summary>
        ''' 获取元素集合类型
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property CollectionType() As ConfigurationElementCollectionType
            Get
                ' With BasicMap, elements appear directly under the parent, with no add, remove or
                ' clear tags.
                Return ConfigurationElementCollectionType.BasicMap
            End Get
        End Property

        Protected Overrides ReadOnly Property ElementName() As String
            Get
                ' Only children with this element name are read as items of the collection.
                Return "function"
            End Get
        End Property

        Protected Overrides Function CreateNewElement() As ConfigurationElement
            Return New FunctionConfigElement()
        End Function

        Protected Overrides Function GetElementKey(ByVal element As ConfigurationElement) As Object
            ' Id alone is the collection key, although FunctionConfigElement also marks parentId
            ' as a key property.
            Return CType(element, FunctionConfigElement).Id
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As FunctionConfigElement
            Get
                ' Looks an element up by its position in the collection.
                Return CType(BaseGet(index), FunctionConfigElement)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal id As String) As FunctionConfigElement
            Get
                ' Looks an element up by its Id; it returns Nothing when no element has that id.
                Return CType(BaseGet(id), FunctionConfigElement)
            End Get
        End Property

    End Class
End Namespace
