' Maps one menuItem tag of the menus file to typed properties: its identity and parent link, how
' it looks and behaves, its shortcut settings and the function it belongs to. Every property reads
' and writes the base element's attribute bag by attribute name. Typed values come from converting
' the attribute text, so a value that cannot be converted fails when the file is loaded.
Imports System.Windows.Forms
Imports Fenbevel.Framework.Business.Menus

Namespace Configurations.Menus
Public Class MenuElement
    Inherits System.Configuration.ConfigurationElement

    ''' <summary>
    ''' 获取或者设置菜单ID
    ''' </summary>
    <System.Configuration.ConfigurationProperty("id", IsRequired:=True, IsKey:=True)> _
    Public Property ID() As String
        Get
            ' Used by MenuCollections as the lookup key. Because it is required, a tag without an
            ' id fails at load.
            Return CType(Me("id"), String)
        End Get
        Set(ByVal value As String)
            Me("id") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置菜单名称
    ''' </summary>
    <System.Configuration.ConfigurationProperty("name", DefaultValue:="尚未设置名称", IsRequired:=False)> _
    Public Property Name() As String
        Get
            Return CType(Me("name"), String)
        End Get
        Set(ByVal value As String)
            Me("name") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置父菜单ID
    ''' </summary>
    <System.Configuration.ConfigurationProperty("parentID", DefaultValue:="0", IsRequired:=True)> _
    Public Property ParentID() As String
        Get
            ' The attribute is required, so the default text 0 does not stand in for a missing
            ' parentID in the file.
            Return CType(Me("parentID"), String)
        End Get
        Set(ByVal value As String)
            Me("parentID") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置菜单图标
    ''' </summary>
    <System.Configuration.ConfigurationProperty("image", DefaultValue:="", IsRequired:=False)> _
    Public Property Image() As String
        Get
            ' An absent image reads as an empty string, from the default text.
            Return CType(Me("image"), String)
        End Get
        Set(ByVal value As String)
            Me("image") = value
        End Set
    End Property

    ''' <summary>
    ''' When controlType is absent, the configuration system converts the default text MenuItem into
    ''' MenuControlType.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("controlType", DefaultValue:="MenuItem", IsRequired:=False)> _
   Public Property ControlType() As MenuControlType
        Get
            ' CType only unboxes the value the configuration system has already converted; it does
            ' no text parsing of its own.
            Return CType(Me("controlType"), MenuControlType)
        End Get
        Set(ByVal value As MenuControlType)
            Me("controlType") = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as raw text. Nothing in this class resolves it to a handler.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("onclick", IsRequired:=False)> _
        Public Property OnClick() As String
        Get
            Return CType(Me("onclick"), String)
        End Get
        Set(ByVal value As String)
            Me("onclick") = value
        End Set
    End Property

    ''' <summary>
    ''' 是否可用
    ''' </summary>
    <System.Configuration.ConfigurationProperty("enabled", IsRequired:=False, DefaultValue:="true")> _
    Public Property Enabled() As Boolean
        Get
            ' An absent enabled attribute reads as True, from the default text true.
            Return CType(Me("enabled"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("enabled") = value
        End Set
    End Property
    ''' <summary>
    ''' 是否已选择
    ''' </summary>
    <System.Configuration.ConfigurationProperty("checked", IsRequired:=False, DefaultValue:="false")> _
        Public Property [Checked]() As Boolean
        Get
            ' An absent checked attribute reads as False.
            Return CType(Me("checked"), Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me("checked") = value
        End Set
    End Property

    ''' <summary>
    ''' Parsed into a Keys value. There is no default, so an absent attribute reads as Keys.None,
    ''' the zero value.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("showshortcutkeys", IsRequired:=False)> _
    Public Property ShowShortCutKeys() As Keys
        Get
            Return CType(Me("showshortcutkeys"), Keys)
        End Get
        Set(ByVal value As Keys)
            Me("showshortcutkeys") = value
        End Set
    End Property

    ''' <summary>
    ''' Links the item to a function by text only, and nothing here checks it.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("functionID", IsRequired:=False)> _
    Public Property FunctionID() As String
        Get
            Return CType(Me("functionID"), String)
        End Get
        Set(ByVal value As String)
            Me("functionID") = value
        End Set
    End Property

    ''' <summary>
    ''' 获取或者设置快捷键
    ''' </summary>
    <System.Configuration.ConfigurationProperty("shortcutkeys", IsRequired:=False)> _
    Public Property ShortcutKeys() As String
        Get
            ' Free text, unlike showshortcutkeys, which is parsed into Keys.
            Return CType(Me("shortcutkeys"), String)
        End Get
        Set(ByVal value As String)
            Me("shortcutkeys") = value
        End Set
    End Property
End Class
End Namespace
