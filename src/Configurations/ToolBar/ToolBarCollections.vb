' Holds the toolBarItem tags of ToolBarSection as a basic map keyed by ToolBarElement.ID. The
' configuration system creates each element through CreateNewElement and files it under the result
' of GetElementKey. The indexers read items back by position or by ID.
Namespace Configurations.ToolBar
Public Class ToolBarCollections
    Inherits System.Configuration.ConfigurationElementCollection


    Public Overrides ReadOnly Property CollectionType() As System.Configuration.ConfigurationElementCollectionType
        Get
            ' BasicMap: items are plain toolBarItem tags, with no add, remove or clear tags.
            Return System.Configuration.ConfigurationElementCollectionType.BasicMap
        End Get
    End Property
    Protected Overrides ReadOnly Property ElementName() As String
        Get
            Return "toolBarItem"
        End Get
    End Property
    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
        Return New ToolBarElement
    End Function
    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
        Return CType(element, ToolBarElement).ID
    End Function

#Region "Properties"
    Default Public ReadOnly Property Item(ByVal index As Integer) As ToolBarElement
        Get
            Return CType(Me.BaseGet(index), ToolBarElement)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal id As String) As ToolBarElement
        Get
            ' Returns Nothing when no item has this ID.
            Return CType(Me.BaseGet(id), ToolBarElement)
        End Get
    End Property

#End Region

End Class
End Namespace
