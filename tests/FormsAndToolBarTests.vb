Imports Fenbevel.Framework.Business.ToolBar
Imports Fenbevel.Framework.Configurations.Functions
Imports Fenbevel.Framework.Configurations.ToolBar
Imports Fenbevel.Framework.Helpers
Imports WeifenLuo.WinFormsUI.Docking

''' <summary>
''' Each test drives a main window from OpenMainForm, passing a menu-resource string, and checks the
''' menus, the toolbar and the registered forms end to end.
''' </summary>
Public Class FormsAndToolBarTests
    <Fact>
    Public Sub MenuItemOpensRegisteredFormsAndTheWindowMenuClosesCurrentThenAll()
        Using main = OpenMainForm("-1")
            ' M101 under group M1 opens a registered form; the two clicks must give two separate
            ' documents rather than reuse the first.
            Dim open As ToolStripMenuItem = DirectCast(main.MenuStrip.Items("M1"), ToolStripMenuItem).DropDownItems("M101")
            open.PerformClick()
            open.PerformClick()
            ' DoEvents runs the pending window messages before MdiChildren is counted.
            Application.DoEvents()
            Assert.Equal(2, main.MdiChildren.Length)
            Assert.All(main.MdiChildren, Sub(child) Assert.IsType(Of DockContent)(child))
            Dim active As Form = main.ActiveMdiChild
            Assert.NotNull(active)
            ' Close-current must remove exactly the active child, which is why that child is
            ' captured before the click.
            main.关闭当前窗口ToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Single(main.MdiChildren)
            Assert.DoesNotContain(active, main.MdiChildren)
            main.关闭全部窗口ToolStripMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Empty(main.MdiChildren)
        End Using
    End Sub

    <Fact>
    Public Sub UnregisteredFunctionOpensNothingAndBadTypeReachesTheCaller()
        Using main = OpenMainForm("-1")
            ' An unregistered ID is logged and returns without opening anything, so no child
            ' appears.
            FormsManager.OpenRegisterForm("F999")
            Assert.Empty(main.MdiChildren)
            Assert.Contains("ID=F999的窗体没有注册！", ReadLog())
            ' Adds a registration whose type name cannot be resolved; Type.GetType with
            ' throwOnError True raises a TypeLoadException, which OpenRegisterForm does not catch.
            Context.RegisterFormsConfigDictionary.Add("FBAD", New FunctionConfigElement With {.Id = "FBAD", .Type = "No.Such.Form"})
            Try
                Assert.ThrowsAny(Of TypeLoadException)(Sub() FormsManager.OpenRegisterForm("FBAD"))
            Finally
                ' Removed in Finally because the dictionary is shared static state that other
                ' tests also read.
                Context.RegisterFormsConfigDictionary.Remove("FBAD")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ShippedToolBarItemsOpenFormsOrRunTheirOnclickCommand()
        Using main = OpenMainForm("-1")
            Dim bar As ToolStrip = main.GetToolBar()
            ' Item names are the strip name, a colon and the element ID, the same rule checked
            ' with bar:x further down.
            Assert.Equal({"ToolStrip:T1", "ToolStrip:T2", "ToolStrip:T3", "ToolStrip:T4"}, bar.Items.Cast(Of ToolStripItem).Select(Function(i) i.Name).ToArray())
            Assert.NotNull(bar.Items(0).Image)
            Assert.Equal("打开用户管理", bar.Items(0).ToolTipText)
            ' T2 is expected as a separator, while T3 shows both image and text.
            Assert.IsType(Of ToolStripSeparator)(bar.Items(1))
            Assert.Equal(ToolStripItemDisplayStyle.ImageAndText, bar.Items(2).DisplayStyle)
            bar.Items(2).PerformClick()
            Application.DoEvents()
            Assert.Single(main.MdiChildren)
            ' T4 runs an onclick command that shows exactly one message box and opens no further
            ' document.
            Assert.Equal({"MessageBoxForm:"}, DialogsShownDuring(Sub() bar.Items(3).PerformClick()))
            Assert.Single(main.MdiChildren)
            main.关闭全部窗口ToolStripMenuItem.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub ToolBarHidesWhenNoItemIsPermitted()
        ' With resources M1 only, none of T1 to T4 is permitted, so the bar is left empty and
        ' hidden.
        Using main = OpenMainForm("M1")
            Assert.Empty(main.GetToolBar().Items)
            Assert.False(main.GetToolBar().Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ToolBarHelperBuildsEachControlTypeAndWidensImageOnlyStyleWithoutImage()
        ' Maps each ToolBarControlType to the ToolStrip item class that CreateToolBarItem is
        ' expected to build for it.
        Dim expected As New Dictionary(Of ToolBarControlType, Type) From {
            {ToolBarControlType.Button, GetType(ToolStripButton)}, {ToolBarControlType.Label, GetType(ToolStripLabel)},
            {ToolBarControlType.SplitButton, GetType(ToolStripSplitButton)}, {ToolBarControlType.DropDownButton, GetType(ToolStripDropDownButton)},
            {ToolBarControlType.Separator, GetType(ToolStripSeparator)}, {ToolBarControlType.TextBox, GetType(ToolStripTextBox)},
            {ToolBarControlType.ComboBox, GetType(ToolStripComboBox)}, {ToolBarControlType.ProgressBar, GetType(ToolStripProgressBar)}}
        Using bar As New ToolStrip With {.Name = "bar"}
            For Each pair In expected
                Dim item = ToolBarHelper.CreateToolBarItem(bar, New ToolBarElement With {.ID = "x", .ControlType = pair.Key})
                Assert.IsType(pair.Value, item)
                Assert.Equal("bar:x", item.Name)
                ' An element with no DisplayStyle set still produces ImageAndText.
                Assert.Equal(ToolStripItemDisplayStyle.ImageAndText, item.DisplayStyle)
            Next
            ' An explicit Text style is kept as given.
            Dim textOnly = ToolBarHelper.CreateToolBarItem(bar, New ToolBarElement With {.ID = "y", .DisplayStyle = ToolStripItemDisplayStyle.Text})
            Assert.Equal(ToolStripItemDisplayStyle.Text, textOnly.DisplayStyle)
        End Using
    End Sub
End Class
