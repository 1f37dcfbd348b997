' Copies menus configuration elements into MenuItem nodes and adds them to a dictionary keyed by
' Id. ConfigMenus.Read calls SetMenuGroupItem or SetMenuItem on a fresh node, then AddMenuItem.
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Configurations.Menus
Imports Fenbevel.Framework.Log
Namespace Business.Menus
    Public Class MenuItemHelp
        Public Shared Sub AddMenuItem(ByVal menuItemsDictoinary As IDictionary(Of String, ITreeNode), ByVal item As MenuItem)
            ' The first node with a given Id stays, and later ones are skipped and logged, so a
            ' duplicate Id never replaces an entry.
            If Not menuItemsDictoinary.ContainsKey(item.ID) Then
                menuItemsDictoinary.Add(item.ID, item)
            Else
                LogManager.WriteLog("菜单项Id=" & item.ID & "有重复")
            End If

        End Sub

        Public Shared Sub SetMenuItem(ByVal item As MenuItem, ByVal element As MenuElement)
            With element
                item.FormID = .FunctionID
                ' RelationInfo receives the same FunctionID as FormID.
                item.RelationInfo = .FunctionID
                item.ID = .ID
                item.Image = .Image
                item.Enabled = .Enabled
                item.Checked = .Checked
                item.Name = .Name
                item.ControlType = .ControlType
                item.ShowShortCutKeys = .ShowShortCutKeys
                ' Entries keep the parent from configuration, so a menu may nest under a group or
                ' under another menu.
                item.ParenID = .ParentID
                item.OnClick = .OnClick
                item.ShortcutKeys = .ShortcutKeys
                item.IsMenuGroup = False
            End With

        End Sub

        Public Shared Sub SetMenuGroupItem(ByVal item As MenuItem, ByVal element As MenuGroupElement, ByVal index As Integer)
            With element
                item.FormID = .FunctionID
                item.RelationInfo = .FunctionID
                item.ID = .Id
                item.Name = .Name
                item.IsMenuGroup = True
                item.PositionIndex = index
                item.ControlType = .ControlType
                item.Enabled = .Enabled
                item.ShortcutKey = .ShortcutKey
                ' Forced to "0" so every group becomes a direct child of the root that
                ' Menu.CreateMenu adds, whatever the configuration says.
                item.ParenID = "0"
            End With
        End Sub

    End Class
End Namespace
