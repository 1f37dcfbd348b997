' Returns a new ShortcutKeys converter on every call, typed as IShortcutKeys, so callers depend
' only on the interface.
Imports Fenbevel.Framework.Interfaces.Framework

Namespace Business.Menus
    ''' <summary>
    ''' 快捷键转换工厂
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ShortcutKeysFactory
        Public Shared Function CreateInstance() As IShortcutKeys
            Return New ShortcutKeys()
        End Function
    End Class
End Namespace
