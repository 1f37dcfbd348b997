' Root of the toolbar section: size settings for the bar plus the collection of toolBarItem
' entries.
Namespace Configurations.ToolBar
Public Class ToolBarSection
    Inherits System.Configuration.ConfigurationSection

    <System.Configuration.ConfigurationProperty("autoSize", IsRequired:=False)> _
    Public Property AutoSize() As Boolean
        Get
            ' autoSize has no default, so an absent attribute reads as False through CBool.
            Return CBool(Me("autoSize"))
        End Get
        Set(ByVal value As Boolean)
            Me("autoSize") = value
        End Set
    End Property
    ''' <summary>
    ''' An absent width reads as 792 and an absent height as 25, each converted from its default
    ''' text.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("width", DefaultValue:="792", IsRequired:=False)> _
  Public Property Width() As Integer
        Get
            Return CInt(Me("width"))
        End Get
        Set(ByVal value As Integer)
            Me("width") = value
        End Set
    End Property
    <System.Configuration.ConfigurationProperty("height", DefaultValue:="25", IsRequired:=False)> _
       Public Property Height() As Integer
        Get
            Return CInt(Me("height"))
        End Get
        Set(ByVal value As Integer)
            Me("height") = value
        End Set
    End Property

    ''' <summary>
    ''' Marked as the default collection, so toolBarItem tags placed directly under the section are
    ''' read into it.
    ''' </summary>
    <System.Configuration.ConfigurationProperty("toolBarItems", IsDefaultCollection:=True)> _
    Public ReadOnly Property ToolBarItems() As ToolBarCollections
        Get
            Return CType(Me("toolBarItems"), ToolBarCollections)
        End Get
    End Property
End Class
End Namespace
