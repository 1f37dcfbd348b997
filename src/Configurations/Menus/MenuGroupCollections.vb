' Holds the menuGroup tags of MenusConfigSection as a basic map. CreateNewElement supplies a
' MenuGroupElement for each tag, and GetElementKey files it under its Id. MenuGroupElement marks
' both id and functionID as keys, but lookups through this collection use the Id alone.
Imports System.Configuration

Namespace Configurations.Menus
Public Class MenuGroupCollections
    Inherits System.Configuration.ConfigurationElementCollection

#Region "Methods and Properties"
    Public Overrides ReadOnly Property CollectionType() As System.Configuration.ConfigurationElementCollectionType
        Get
            Return ConfigurationElementCollectionType.BasicMap
        End Get
    End Property

    Protected Overrides ReadOnly Property ElementName() As String
        Get
            Return "menuGroup"
        End Get
    End Property

    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
        Return New MenuGroupElement
    End Function

    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
        Return CType(element, MenuGroupElement).Id
    End Function
    Default Public ReadOnly Property Item(ByVal index As Integer) As MenuGroupElement
        Get
            Return CType(Me.BaseGet(index), MenuGroupElement)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal id As String) As MenuGroupElement
        Get
            ' Returns Nothing when no group has this Id. Groups that differ only in functionID
            ' share one key here.
            Return CType(Me.BaseGet(id), MenuGroupElement)
        End Get
    End Property

#End Region


End Class
End Namespace
