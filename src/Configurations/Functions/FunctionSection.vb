' Root of the function settings section. Its unnamed default collection lets the functionGroup
' tags sit directly under the section element, and FunctionGroup reads them.
Imports System.Configuration

Namespace Configurations.Functions
Public NotInheritable Class FunctionSection
    Inherits System.Configuration.ConfigurationSection

#Region "Properties"
    ''' <summary>
    ''' 功能列表集合
    ''' </summary>
    <System.Configuration.ConfigurationProperty("", IsDefaultCollection:=True)> _
    Public ReadOnly Property FunctionGroup() As FunctionGroupCollections
        Get
            Return CType(Me(""), FunctionGroupCollections)
        End Get
    End Property

#End Region


End Class
End Namespace
