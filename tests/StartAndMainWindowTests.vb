Imports Fenbevel.Framework.Business.Security
Imports Fenbevel.Framework.Forms
Imports WeifenLuo.WinFormsUI.Docking

Public Class StartAndMainWindowTests
    ''' <summary>
    ''' Runs Sub Main, answering each sign-in prompt with userID; returns the prompts' titles and
    ''' the main window, if one ran (it is then disposed, which ends Application.Run).
    ''' </summary>
    Private Shared Function RunProgram(ByVal userID As String, ByRef ranMain As MainForm) As List(Of String)
        ' Holds the titles of the modal prompts in the order they were answered.
        Dim asked As New List(Of String)
        Dim shown As MainForm = Nothing
        ' The timer fires on the UI thread while Main waits in InputBox or Application.Run, and it
        ' both answers prompts and closes the main window.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If TypeOf open Is MainForm Then
                                               shown = open
                                               ' Disposing the main form ends Application.Run, so
                                               ' Main returns.
                                               open.Dispose()
                                           ElseIf open.Modal Then
                                               asked.Add(open.Text)
                                               ' Every prompt, user ID and password alike, gets the
                                               ' same userID text.
                                               open.Controls.OfType(Of TextBox)().Single().Text = userID
                                               open.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            Program.Main()
        End Using
        ranMain = shown
        Return asked
    End Function

    <Fact>
    Public Sub SignInAsksForUserAndPasswordThenRunsTheMainWindow()
        Dim main As MainForm = Nothing
        ' admin passes both prompts, so two sign-in prompts are seen and the main window runs with
        ' the configured title and icon.
        Assert.Equal({"登录", "登录"}, RunProgram("admin", main))
        Assert.Equal("Fenbevel 客户端", main.Text)
        Assert.Equal(16, main.Icon.Width)
        ' The theme check confirms that SetSchema was applied to the dock panel.
        Assert.IsType(Of VS2005Theme)(main.DockPanel.Theme)
        ' SetIdentity stored the user ID as the identity.
        Assert.Equal("admin", SecurityHelper.GetIndentity().ID)
    End Sub

    <Fact>
    Public Sub BlankUserIdEndsTheProgram()
        Dim main As MainForm = Nothing
        ' An empty user ID stops after the first prompt, and no main window is created.
        Assert.Equal({"登录"}, RunProgram("", main))
        Assert.Null(main)
    End Sub

    <Fact>
    Public Sub MenuResourcesComeFromThePrincipalOnceAndGrantByList()
        ' Clearing the app-domain slot makes GetMenuResources ask the principal service, which
        ' here grants everything.
        AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentMenuResources, Nothing)
        Assert.Equal("-1", Helpers.SecurityManager.GetMenuResources())
        Assert.True(Helpers.SecurityManager.CheckPermissionOfResource("anything"))
        ' With an explicit list, only the listed IDs pass.
        SetMenuResources("T1,T3")
        Assert.True(Helpers.SecurityManager.CheckPermissionOfResource("T3"))
        Assert.False(Helpers.SecurityManager.CheckPermissionOfResource("T2"))
    End Sub

    <Fact>
    Public Sub StatusBarClockShowsTheTimeAfterATick()
        Using main = OpenMainForm("-1")
            ' The clock is the status bar's last item, and polling up to 30 times 100 ms waits for
            ' its first tick.
            Dim clock As ToolStripItem = main.GetStatusBar().Items(main.GetStatusBar().Items.Count - 1)
            For wait As Integer = 1 To 30
                If clock.Text <> String.Empty Then Exit For
                Pump(100)
            Next
            ' Expects a leading space, then yyyy-MM-dd HH:mm:ss.
            Assert.Matches("^ \d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$", clock.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ViewMenuHidesAndShowsTheToolBarAndStatusBar()
        Using main = OpenMainForm("-1")
            ' Each View menu click toggles visibility, so two rounds first hide and then show both
            ' bars.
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
        ' A small shell script set as MONO_HELP_VIEWER writes its arguments to a .out file, so the
        ' test can read which page was opened.
        Dim viewer As String = IO.Path.Combine(IO.Path.GetTempPath(), "fenbevel-help-viewer.sh")
        Dim opened As String = viewer & ".out"
        ' Old output is deleted so that only this run's write counts.
        IO.File.Delete(opened)
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Using main = OpenMainForm("-1")
            main.内容ToolStripMenuItem.PerformClick()
            For wait As Integer = 1 To 50
                If IO.File.Exists(opened) Then Exit For
                Pump(100)
            Next
            ' One more pump lets the script finish writing before the file is read.
            Pump(100)
            Assert.Contains("Help/index.htm", IO.File.ReadAllText(opened))
        End Using
    End Sub
End Class
