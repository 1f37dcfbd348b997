' Creates the menu services behind their interfaces: a Menu for merging and building, a
' ConfigMenus for reading configuration, and an AllocatedMenus for reading the user's allowed Ids.
Imports Fenbevel.Framework.Interfaces.Framework

Namespace Business.Menus
    Public Class MenuFactory
        Public Shared Function CreateMenuInstance() As IMenu
            Return New Menu
        End Function

        Public Shared Function CreateConfigMenusInstance() As IConfigMenus
            Return New ConfigMenus
        End Function

        Public Shared Function CreateAllocatedMenusInstance() As IAllocatedMenus
            Return New AllocatedMenus
        End Function
    End Class
End Namespace
