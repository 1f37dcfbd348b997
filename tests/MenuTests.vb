Imports Fenbevel.Framework.Business.Menus
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic

Public Class MenuTests
    <Fact>
    Public Sub ShippedMenusFollowTheSystemMenuWithShortcutsNestingAndControlTypes()
        Using main = OpenMainForm("-1")
            Dim strip As MenuStrip = main.MenuStrip
            ' FileMenu stays first, and the configured top-level groups M1 and M2 follow in
            ' configuration order.
            Assert.Equal({"FileMenu", "M1", "M2"}, strip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
            Dim group As ToolStripMenuItem = strip.Items("M1")
            Assert.Equal("基础资料(&B)", group.Text)
            Assert.Equal({"M101", "M102", "M103"}, group.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
            ' The configured shortcut text becomes Ctrl+U as Keys.
            Assert.Equal(Keys.Control Or Keys.U, DirectCast(group.DropDownItems("M101"), ToolStripMenuItem).ShortcutKeys)
            Assert.NotNull(DirectCast(group.DropDownItems("M101"), ToolStripMenuItem).Image)
            ' M102 is configured as a separator, and M201 further down as a text box, so
            ' ControlType selects the item class.
            Assert.IsType(Of ToolStripSeparator)(group.DropDownItems("M102"))
            ' M104 hangs under M103, so nesting reaches a second drop-down level.
            Assert.Equal("部门管理", DirectCast(group.DropDownItems("M103"), ToolStripMenuItem).DropDownItems("M104").Text)
            Assert.IsType(Of ToolStripTextBox)(DirectCast(strip.Items("M2"), ToolStripMenuItem).DropDownItems("M201"))
            ' An item that is no group, hung straight under the root, is left off the strip.
            Call New Menu().CreateMenu(New Dictionary(Of String, ITreeNode) From {{"L1", New MenuItem With {.ID = "L1", .Name = "散项"}}}, main)
            ' The count stays at three because the loose L1 added nothing.
            Assert.Equal(3, strip.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub MenuResourcesHideEveryIdNotInTheList()
        Using main = OpenMainForm("M1,M101,M104")
            ' M2 is not in the list, so its whole group is gone.
            Assert.Equal({"FileMenu", "M1"}, main.MenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
            ' M104 is allowed but its parent M103 is not, so it is not reached.
            Assert.Equal({"M101"}, DirectCast(main.MenuStrip.Items("M1"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Builds a bare node with only ID and ParenID, which is enough for the tree and merge tests.
    ''' </summary>
    Private Shared Function Node(ByVal id As String, ByVal parentID As String) As MenuItem
        Return New MenuItem With {.ID = id, .ParenID = parentID}
    End Function

    <Fact>
    Public Sub TreeManagerLinksChildrenInDictionaryOrderAndLeavesOrphansOut()
        Dim nodes As New Dictionary(Of String, ITreeNode)
        ' X1's parent X is not in the dictionary, so X1 must stay out of every child list; A2
        ' comes after B in the dictionary yet is still linked after A1.
        For Each item In {Node("0", ""), Node("A", "0"), Node("A1", "A"), Node("B", "0"), Node("A2", "A"), Node("X1", "X")}
            nodes.Add(item.ID, item)
        Next
        Dim tree As ITreeArithmetic = TreeManager.GetTreeArithmetic(nodes)
        Assert.Same(nodes("0"), tree.GetRootNode())
        Assert.Equal({"A", "B"}, tree.GetDirectnessChildren(nodes("0")).Select(Function(n) n.ID).ToArray())
        Assert.Equal({"A1", "A2"}, tree.GetDirectnessChildren(nodes("A")).Select(Function(n) n.ID).ToArray())
        Assert.Same(nodes("A"), tree.GetParent(nodes("A2")))
        ' X1 is not a root, because its ParenID is X, yet it has no parent.
        Assert.Null(tree.GetParent(nodes("X1")))
        Assert.True(tree.IsLeaf(nodes("B")))
        Assert.False(tree.IsRoot(nodes("A")))
    End Sub

    <Fact>
    Public Sub MergeKeepsOnlyAllocatedIdsAndAnEmptyAllocationClearsAll()
        Dim config As New Dictionary(Of String, ITreeNode) From {{"A", Node("A", "0")}, {"B", Node("B", "0")}}
        Dim allocated As New Dictionary(Of String, ITreeNode) From {{"B", Node("B", "")}, {"Z", Node("Z", "")}}
        ' Only config entries whose IDs appear in the allocation are kept: A is not allocated and
        ' Z exists only in the allocation, so both are dropped.
        Assert.Equal({"B"}, New Menu().Merge(config, allocated).Keys.ToArray())
        ' An empty allocation yields an empty result, not everything.
        Assert.Empty(New Menu().Merge(config, New Dictionary(Of String, ITreeNode)))
    End Sub

    <Fact>
    Public Sub AllocatedMenusSplitTheListAndKeepTheFirstOfRepeatedIds()
        ' The repeated M2 is kept once, at its first position, so the order is M2, M1.
        SetMenuResources("M2,M1,M2")
        Assert.Equal({"M2", "M1"}, New AllocatedMenus().Read().Keys.ToArray())
        ' "-1" expands to every configured menu ID in configuration order.
        SetMenuResources("-1")
        Assert.Equal({"M1", "M101", "M102", "M103", "M104", "M2", "M201"}, New AllocatedMenus().Read().Keys.ToArray())
    End Sub

    <Fact>
    Public Sub ShortcutKeysConvertModifierPlusKey()
        Dim converter As New ShortcutKeys
        ' Modifier and key names match regardless of case, as shift+f5 shows.
        Assert.Equal(Keys.Control Or Keys.S, converter.Convert("Ctrl+S"))
        Assert.Equal(Keys.Shift Or Keys.F5, converter.Convert("shift+f5"))
        ' Win is expected to map to Alt.
        Assert.Equal(Keys.Alt Or Keys.X, converter.Convert("Win+X"))
        ' A key without a modifier yields Keys.None, while an unknown key name throws an
        ' ArgumentException.
        Assert.Equal(Keys.None, converter.Convert("S"))
        Assert.ThrowsAny(Of ArgumentException)(Function() converter.Convert("Ctrl+Nothing"))
    End Sub

    <Fact>
    Public Sub BadShortcutKeysBadOnclickAndDuplicateIdsAreLogged()
        ' A bad shortcut and a bad OnClick are each logged, yet the item is still created, with no
        ' shortcut set.
        Dim item As ToolStripMenuItem = MenuStripHelp.CreateMenuItem(New MenuItem With {.ID = "Bad1", .Name = "坏", .Enabled = True, .ShortcutKeys = "Ctrl+Nothing", .OnClick = "No.Such.Command"})
        Assert.Equal(Keys.None, item.ShortcutKeys)
        Dim items As New Dictionary(Of String, ITreeNode)
        MenuItemHelp.AddMenuItem(items, Node("Dup1", "0"))
        ' A second node with the same ID is rejected and logged, and the first one, with parent 0,
        ' stays.
        MenuItemHelp.AddMenuItem(items, Node("Dup1", "X"))
        Assert.Equal("0", items("Dup1").ParenID)
        Dim log As String = ReadLog()
        Assert.Contains("菜单项ID=Bad1的菜单快捷键:Ctrl+Nothing无效!", log)
        Assert.Contains("菜单:<id=Bad1,onclick=No.Such.Command> 绑定的事件有错", log)
        Assert.Contains("菜单项Id=Dup1有重复", log)
    End Sub
End Class
