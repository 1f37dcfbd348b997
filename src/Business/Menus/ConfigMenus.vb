' Reads the menus configuration into a dictionary of MenuItem nodes keyed by Id. It makes one node
' per menu group, placed under the root Id "0", followed by that group's menus with their
' configured parents. ReadMenuSetting exposes the configured StarIndex unadjusted.
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Configurations.Menus
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic

Namespace Business.Menus
    Public Class ConfigMenus
        Implements IConfigMenus

        ''' <summary>
        ''' Kept per instance and returned directly, so a second Read on the same object adds
        ''' nothing new, since duplicates are only logged. Callers such as Menu.Merge and
        ''' Menu.CreateMenu change this same dictionary.
        ''' </summary>
        Private menuItemsDictoinary As IDictionary(Of String, ITreeNode) = New Dictionary(Of String, ITreeNode)

        Public Function Read() As IDictionary(Of String, ITreeNode) Implements IConfigMenus.Read
            Dim config As MenusConfigSection = MenusConfigManager.LoadMenusConfig
            ' Groups get consecutive positions starting one below StarIndex: with StarIndex 1, the
            ' first group gets PositionIndex 0 and the second gets 1.
            Dim starIndex As Integer = config.StarIndex - 1
            Dim item As MenuItem
            For index As Integer = 0 To config.MenuGroups.Count - 1
                ' Add Menugroup
                item = New MenuItem
                MenuItemHelp.SetMenuGroupItem(item, config.MenuGroups(index), starIndex)
                starIndex = starIndex + 1
                MenuItemHelp.AddMenuItem(menuItemsDictoinary, item)
                ' Add Menus
                For indexMenu As Integer = 0 To config.MenuGroups(index).MenuCollections.Count - 1
                    item = New MenuItem
                    MenuItemHelp.SetMenuItem(item, config.MenuGroups(index).MenuCollections(indexMenu))
                    MenuItemHelp.AddMenuItem(menuItemsDictoinary, item)
                Next
            Next
            Return menuItemsDictoinary
        End Function

        Public Function ReadMenuSetting() As MenuSetting Implements IConfigMenus.ReadMenuSetting
            Dim setting As MenuSetting = New MenuSetting
            Dim config As MenusConfigSection = MenusConfigManager.LoadMenusConfig
            setting.StarIndex = config.StarIndex
            Return setting
        End Function
    End Class
End Namespace
