' Describes one functionGroup entry of the function settings file. It has a required id that
' FunctionGroupCollections uses as its lookup key and a required name. A nested functions element
' is read into FunctionCollections. Every property reads and writes the base element's attribute
' bag by name, so these names must match the XML exactly.
Imports System.Configuration


Namespace Configurations.Functions
Public Class FunctionConfigGroupElement
    Inherits System.Configuration.ConfigurationElement

#Region "Properties"
    <System.Configuration.ConfigurationProperty("id", IsKey:=True, IsRequired:=True)> _
    Public Property Id() As String
        Get
            Return CStr(Me("id"))
        End Get
        Set(ByVal value As String)
            Me("id") = value
        End Set
    End Property
    <System.Configuration.ConfigurationProperty("name", IsKey:=False, DefaultValue:="name", IsRequired:=True)> _
    Public Property Name() As String
        Get
            Return CStr(Me("name"))
        End Get
        Set(ByVal value As String)
            Me("name") = value
        End Set
    End Property

    ''' <summary>
    ''' Not the default collection, so the entries must sit inside a child functions tag of the
    ''' group.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("functions", IsDefaultCollection:=False)> _
     Public Property FunctionCollections() As FunctionCollections
        Get
            Return CType(Me("functions"), FunctionCollections)
        End Get
        Set(ByVal value As FunctionCollections)
            Me("functions") = value
        End Set
    End Property
#End Region


End Class
End Namespace
