' Holds the functionGroup elements of FunctionSection. For each functionGroup tag the
' configuration system calls CreateNewElement and files the new element under the key
' GetElementKey returns, which is the group Id. The two indexers read groups back by position or
' by that Id.
Imports System.Configuration

Namespace Configurations.Functions
Public Class FunctionGroupCollections
    Inherits ConfigurationElementCollection

    Public Overrides ReadOnly Property CollectionType() As ConfigurationElementCollectionType
        Get
            ' BasicMap means the groups appear as plain child tags, with no add, remove or clear
            ' tags.
            Return ConfigurationElementCollectionType.BasicMap
        End Get
    End Property
    Protected Overrides ReadOnly Property ElementName() As String
        Get
            Return "functionGroup"
        End Get
    End Property

    Protected Overrides Function CreateNewElement() As System.Configuration.ConfigurationElement
        Return New FunctionConfigGroupElement
    End Function

    Protected Overrides Function GetElementKey(ByVal element As System.Configuration.ConfigurationElement) As Object
        Return CType(element, FunctionConfigGroupElement).Id
    End Function

#Region "Properties"
    Default Public ReadOnly Property Item(ByVal index As Integer) As FunctionConfigGroupElement
        Get
            Return CType(Me.BaseGet(index), FunctionConfigGroupElement)
        End Get
    End Property
    Default Public ReadOnly Property Item(ByVal id As String) As FunctionConfigGroupElement
        Get
            ' Returns Nothing when no group has this Id.
            Return CType(Me.BaseGet(id), FunctionConfigGroupElement)
        End Get
    End Property

#End Region



End Class
End Namespace
