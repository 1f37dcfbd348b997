Imports Fenbevel.Framework.Business.Security
Imports Fenbevel.Framework.BusinessService
Imports Fenbevel.Framework.Forms
Imports Fenbevel.Framework.Interfaces.Security
Imports WeifenLuo.WinFormsUI.Docking

Public Class StartAndMainWindowTests
    <Fact>
    Public Sub SignInThroughTheRegisteredPrincipalOpensTheMainWindow()
        Assert.True(ServiceManager.GetService(Of IPrincipal)().Login("admin", "secret"))
        SecurityHelper.SetIdentity("admin", "admin")
        Using main As New MainForm
            main.Show()
            Assert.Equal("admin", SecurityHelper.GetIndentity().ID)
            Assert.Equal("Fenbevel 客户端", main.Text)
            Assert.Equal(16, main.Icon.Width)
            Assert.IsType(Of VS2005Theme)(main.DockPanel.Theme)
        End Using
    End Sub

    <Fact>
    Public Sub MenuResourcesComeFromThePrincipalOnceAndGrantByList()
        AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentMenuResources, Nothing)
        Assert.Equal("-1", Helpers.SecurityManager.GetMenuResources())
        Assert.True(Helpers.SecurityManager.CheckPermissionOfResource("anything"))
        SetMenuResources("T1,T3")
        Assert.True(Helpers.SecurityManager.CheckPermissionOfResource("T3"))
        Assert.False(Helpers.SecurityManager.CheckPermissionOfResource("T2"))
    End Sub

    <Fact>
    Public Sub StatusBarClockShowsTheTimeAfterATick()
        Using main = OpenMainForm("-1")
            Dim clock As ToolStripItem = main.GetStatusBar().Items(main.GetStatusBar().Items.Count - 1)
            Pump(1500)
            Assert.Matches("^ \d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$", clock.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewMenuHidesAndShowsTheToolBarAndStatusBar()
        Using main = OpenMainForm("-1")
            main.ToolBarToolStripMenuItem.PerformClick()
            main.StatusBarToolStripMenuItem.PerformClick()
            Assert.False(main.ToolStrip.Visible)
            Assert.False(main.StatusStrip.Visible)
            main.ToolBarToolStripMenuItem.PerformClick()
            main.StatusBarToolStripMenuItem.PerformClick()
            Assert.True(main.ToolStrip.Visible)
            Assert.True(main.StatusStrip.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpContentsHandsTheHelpPageToTheHelpViewer()
        Dim viewer As String = IO.Path.Combine(IO.Path.GetTempPath(), "fenbevel-help-viewer.sh")
        Dim opened As String = viewer & ".out"
        IO.File.Delete(opened)
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Using main = OpenMainForm("-1")
            main.内容ToolStripMenuItem.PerformClick()
            Pump(1000)
            Assert.Contains("Help/index.htm", IO.File.ReadAllText(opened))
        End Using
    End Sub
End Class
