' Describes one menuGroup tag: its Id and owning function, display name, shortcut text, enabled
' flag and control kind. It also holds the nested menuItems element with its MenuElement entries.
' Values go through the base element's attribute bag by attribute name, and typed ones are
' converted from the attribute text at load.
Imports Fenbevel.Framework.Business.Menus

Namespace Configurations.Menus
Public Class MenuGroupElement
    Inherits System.Configuration.ConfigurationElement

#Region "Properties"
    ''' <summary>
    ''' 快捷键
    ''' </summary>
    <System.Configuration.ConfigurationProperty("shortcutkey", IsRequired:=False)> _
    Public Property ShortcutKey() As String
        Get
            ' Free text. No conversion to Keys happens here.
            Return CType(Me("shortcutkey"), String)
        End Get
        Set(ByVal value As String)
            Me("shortcutkey") = value
        End Set
    End Property

    ''' <summary>
    ''' 是否可用
    ''' </summary>
    <System.Configuration.ConfigurationProperty("enabled", IsRequired:=False, DefaultValue:="true")> _
    Public Property Enabled() As Boolean
        Get
            ' An absent enabled attribute reads as True.
            Return CType(Me("enabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("enabled") = value
        End Set
    End Property
    <System.Configuration.ConfigurationProperty("controlType", DefaultValue:="MenuItem", IsRequired:=False)> _
    Public Property ControlType() As MenuControlType
        Get
            ' An absent controlType is converted from the default text MenuItem.
            Return CType(Me("controlType"), MenuControlType)
        End Get
        Set(ByVal value As MenuControlType)
            Me("controlType") = value
        End Set
    End Property
    ''' <summary>
    ''' 获取或者设置菜单组ID
    ''' </summary>
    <System.Configuration.ConfigurationProperty("id", IsKey:=True, IsRequired:=True)> _
    Public Property Id() As String
        Get
            ' MenuGroupCollections uses this Id as its lookup key.
            Return CType(Me("id"), String)
        End Get
        Set(ByVal value As String)
            Me("id") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置菜单组名称
    ''' </summary>
    <System.Configuration.ConfigurationProperty("name", IsKey:=False, DefaultValue:="尚未设置名称", IsRequired:=True)> _
    Public Property Name() As String
        Get
            ' The attribute is required in the file, so the default name text only shows on
            ' elements built in code.
            Return CType(Me("name"), String)
        End Get
        Set(ByVal value As String)
            Me("name") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置所属功能ID
    ''' </summary>
    <System.Configuration.ConfigurationProperty("functionID", IsKey:=True, IsRequired:=True)> _
    Public Property FunctionID() As String
        Get
            ' Marked as a key alongside id, though MenuGroupCollections looks groups up by Id
            ' only.
            Return CType(Me("functionID"), String)
        End Get
        Set(ByVal value As String)
            Me("functionID") = value
        End Set
    End Property

    ''' <summary>
    ''' 菜单集合
    ''' </summary>
    <System.Configuration.ConfigurationProperty("menuItems", IsDefaultCollection:=False, IsRequired:=False)> _
    Public ReadOnly Property MenuCollections() As MenuCollections
        Get
            ' This is not the default collection, so items sit inside a child menuItems tag rather
            ' than directly under the group tag.
            Return CType(Me("menuItems"), MenuCollections)
        End Get
    End Property


#End Region
End Class
End Namespace
