' Holds the menuItem tags of one menu group as a basic map keyed by MenuElement.ID. The
' configuration system creates a MenuElement for each tag through CreateNewElement and files it
' under the result of GetElementKey. Lookups go by position or by that ID.
Imports System.Configuration

Namespace Configurations.Menus
Public Class MenuCollections
    Inherits ConfigurationElementCollection

#Region "Methods and Properties"
    Public Overrides ReadOnly Property CollectionType() As ConfigurationElementCollectionType
        Get
            ' BasicMap: items are plain menuItem tags, not add, remove or clear tags.
            Return ConfigurationElementCollectionType.BasicMap
        End Get
    End Property

    Protected Overrides ReadOnly Property ElementName() As String
        Get
            Return "menuItem"
        End Get
    End Property

    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
        Return New MenuElement
    End Function

    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
        Return CType(element, MenuElement).ID
    End Function
    Default Public ReadOnly Property Item(ByVal index As Integer) As MenuElement
        Get
            Return CType(Me.BaseGet(index), MenuElement)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal id As String) As MenuElement
        Get
            ' Returns Nothing when no menu item carries this ID.
            Return CType(Me.BaseGet(id), MenuElement)
        End Get
    End Property

#End Region

End Class
End Namespace
