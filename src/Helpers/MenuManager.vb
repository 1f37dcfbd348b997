Imports Fenbevel.Framework.Business.Menus
Imports Fenbevel.Framework.Forms

Namespace Helpers
    ''' <summary>
    ''' 菜单管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MenuManager
        ''' <summary>
        ''' 生成主窗体菜单：配置的菜单与已分配的菜单合并后呈现
        ''' </summary>
        Public Shared Sub CreateMainFormMenus(ByVal main As MainForm)
            ' Reads the configured menu tree and the user's allocated menus, merges them through
            ' the menu implementation, and builds the result onto the main form's menu strip.
            Dim menu As Interfaces.Framework.IMenu = MenuFactory.CreateMenuInstance()
            Dim configMenus = MenuFactory.CreateConfigMenusInstance().Read()
            Dim allocatedMenus = MenuFactory.CreateAllocatedMenusInstance().Read()
            menu.CreateMenu(menu.Merge(configMenus, allocatedMenus), main)
        End Sub

        ''' <summary>
        ''' Passes the path to ImageManager, so menu images follow the same executable-relative path
        ''' rule.
        ''' </summary>
        Public Shared Function LoadImage(ByVal path As String) As Image
            Return ImageManager.LoadToolBarImage(path)
        End Function

        ''' <summary>
        ''' Text such as Ctrl+S is parsed by the converter that ShortcutKeysFactory returns.
        ''' </summary>
        Public Shared Function ConvertShortcutKeys(ByVal shortcutKeys As String) As Keys
            Return ShortcutKeysFactory.CreateInstance().Convert(shortcutKeys)
        End Function
    End Class
End Namespace
