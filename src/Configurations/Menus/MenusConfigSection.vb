' Root of the menus section. It holds a starindex number and, as the unnamed default collection,
' the menuGroup tags placed directly under the section element.
Imports System.Configuration
Imports System.Windows.Forms

Namespace Configurations.Menus
Public Class MenusConfigSection
    Inherits System.Configuration.ConfigurationSection

    <System.Configuration.ConfigurationProperty("starindex", DefaultValue:="2", IsRequired:=False)> _
    Public Property StarIndex() As Integer
        Get
            ' An absent starindex reads as 2, converted from the default text.
            Return CInt(Me("starindex"))
        End Get
        Set(ByVal value As Integer)
            Me("starindex") = value
        End Set
    End Property

    ''' <summary>
    ''' 菜单组集合
    ''' </summary>
    <System.Configuration.ConfigurationProperty("", IsDefaultCollection:=True)> _
    Public ReadOnly Property MenuGroups() As MenuGroupCollections
        Get
            Return CType(Me(""), MenuGroupCollections)

        End Get
    End Property

End Class
End Namespace
