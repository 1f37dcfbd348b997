' Maps one toolBarItem tag to typed properties for its identity, appearance, placement and click
' behaviour. Each property goes through the base element's attribute bag by attribute name.
' Enum-typed values are converted from the attribute text, so an unrecognized name fails when the
' file is loaded.
Imports Fenbevel.Framework.Business.ToolBar
Imports System.Windows.Forms

Namespace Configurations.ToolBar
Public Class ToolBarElement
    Inherits System.Configuration.ConfigurationElement

    ''' <summary>
    ''' 获取或者设置工具栏项ID
    ''' </summary>
    <System.Configuration.ConfigurationProperty("id", IsRequired:=True, IsKey:=True)> _
    Public Property ID() As String
        Get
            ' ToolBarCollections uses this as its lookup key. Because it is required, a tag
            ' without an id fails at load.
            Return CType(Me("id"), String)
        End Get
        Set(ByVal value As String)
            Me("id") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置工具栏项名称
    ''' </summary>
    <System.Configuration.ConfigurationProperty("name", DefaultValue:="", IsRequired:=False)> _
    Public Property Name() As String
        Get
            ' An absent name reads as an empty string.
            Return CType(Me("name"), String)
        End Get
        Set(ByVal value As String)
            Me("name") = value
        End Set
    End Property
    <System.Configuration.ConfigurationProperty("image", DefaultValue:="", IsRequired:=False)> _
    Public Property Image() As String
        Get
            Return CType(Me("image"), String)
        End Get
        Set(ByVal value As String)
            Me("image") = value
        End Set
    End Property
    ''' <summary>
    ''' An absent alignment becomes ToolStripItemAlignment.Left, converted from the default text.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("alignment", DefaultValue:="Left", IsRequired:=False)> _
    Public Property Alignment() As ToolStripItemAlignment
        Get
            Return CType(Me("alignment"), ToolStripItemAlignment)
        End Get
        Set(ByVal value As ToolStripItemAlignment)
            Me("alignment") = value
        End Set
    End Property
    ''' <summary>
    ''' An absent displayStyle becomes ToolStripItemDisplayStyle.Image, so items show only their
    ''' image unless this is set.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("displayStyle", DefaultValue:="Image", IsRequired:=False)> _
        Public Property DisplayStyle() As ToolStripItemDisplayStyle
        Get
            Return CType(Me("displayStyle"), ToolStripItemDisplayStyle)
        End Get
        Set(ByVal value As ToolStripItemDisplayStyle)
            Me("displayStyle") = value
        End Set
    End Property
    ''' <summary>
    ''' An absent toolTipText reads as an empty string.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("toolTipText", DefaultValue:="", IsRequired:=False)> _
         Public Property ToolTipText() As String
        Get
            Return CType(Me("toolTipText"), String)
        End Get
        Set(ByVal value As String)
            Me("toolTipText") = value
        End Set
    End Property
    ''' <summary>
    ''' An absent controlType is converted from the default text Button into ToolBarControlType.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("controlType", DefaultValue:="Button", IsRequired:=False)> _
       Public Property ControlType() As ToolBarControlType
        Get
            Return CType(Me("controlType"), ToolBarControlType)
        End Get
        Set(ByVal value As ToolBarControlType)
            Me("controlType") = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text; absent reads as an empty string.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("functionID", DefaultValue:="", IsRequired:=False)> _
          Public Property FunctionID() As String
        Get
            Return CType(Me("functionID"), String)
        End Get
        Set(ByVal value As String)
            Me("functionID") = value
        End Set
    End Property

    ''' <summary>
    ''' Plain text; absent reads as an empty string. No handler is resolved here.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("onclick", DefaultValue:="", IsRequired:=False)> _
             Public Property OnClick() As String
        Get
            Return CType(Me("onclick"), String)
        End Get
        Set(ByVal value As String)
            Me("onclick") = value
        End Set
    End Property
End Class
End Namespace
