' Builds the application's main window when it loads: menus, toolbar and status bar are filled in
' by helper manager classes, then the dock panel is styled, the title and icon are set, and the
' pop-up/sound monitor is started for the current user. Closing this form stops its timer and
' exits the whole application, so exiting and logging off both go through that path. The remaining
' handlers toggle the strips, close MDI children and open the help page.
Imports Fenbevel.Framework.Helpers
Imports System.IO
Imports Fenbevel.Framework.Log

Namespace Forms
Public Class MainForm
    ''' <summary>
    ''' A single renderer with the custom colour scheme, installed as the process-wide ToolStrip
    ''' renderer in InitDockPanel.
    ''' </summary>
    Private oDefaultRenderer As ToolStripProfessionalRenderer = New ToolStripProfessionalRenderer(New PropertyGridEx.CustomColorScheme)

    Private Sub CreateMenus(ByVal main As MainForm)
        Try
            ' A failure here is only logged, so the form still loads, possibly without menus.
            MenuManager.CreateMainFormMenus(main)
        Catch ex As Exception
            LogManager.WriteLog("创建菜单时出错：" & ex.Message, ex)
        End Try
    End Sub

    Private Sub InitDockPanel()
        Dim DockingConfigFilePath As String = Path.Combine( _
           Path.GetDirectoryName(Application.ExecutablePath), _
               "DockPanel.config")

        ' The same renderer object is assigned globally, so setting RoundedEdges afterwards still
        ' affects every strip.
        ToolStripManager.Renderer = oDefaultRenderer
        oDefaultRenderer.RoundedEdges = False

        Me.DockPanel.ActiveAutoHideContent = Nothing
        Me.DockPanel.AutoScroll = True

        '禁止停靠
        Me.DockPanel.AllowEndUserDocking = False
        Me.DockPanel.Parent = Me

        ' The VS2005 schema is applied before the panel is laid out again below.
        Fenbevel.Framework.Controls.VS2005Style.Extender.SetSchema(Me.DockPanel, Fenbevel.Framework.Controls.VS2005Style.Extender.Schema.VS2005)

        Me.DockPanel.SuspendLayout(True)
        Me.DockPanel.ResumeLayout(True, True)

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.CreateMenus(Me)

        ' Resuming layout and running one layout pass once the menu items exist; the toolbar is
        ' handled the same way.
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()

        '创建工具条
        ToolBarManager.CreateToolBar(Me)

        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()

        '创建状态栏
        StatusBarManager.SetStatusBar(Me)

        ' The dock panel is set up only after the menus, toolbar and status bar exist.
        Me.InitDockPanel()

        Me.Init()

        '启动弹出信息消息的线程
        Dim oCurrentIdentity As Object = AppDomain.CurrentDomain.GetData(Consts.ApplicationDomain.CurrentIdentity)
        ' Requires a Business.Security.Identity stored under this key before Load; CType throws on
        ' any other type, and a missing value fails when ID is called.
        Dim sUserId As String = CType(oCurrentIdentity, Business.Security.Identity).ID()

        '应用——监控窗口的弹出或声音播放显示消息线程
        Dim oPopSoundThread As New AdminTool.FormMonitorPopOrSoundThread.MonitorThread.PopSoundThread
        Call oPopSoundThread.StartPopSound(sUserId)

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped before the application is told to exit.
        Me.TimerMSN.Stop()

        ' Mono raises FormClosing again from Application.Exit, so that call must not exit again.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub ExitToolsStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ExitToolStripMenuItem.Click

        ' Close raises FormClosing, which calls Application.Exit, so this ends the program.
        Me.Close()
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs)
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click( _
        ByVal sender As System.Object, ByVal e As System.EventArgs)
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Private Sub 工具条ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub 状态栏ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub 关闭当前窗口ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭当前窗口ToolStripMenuItem.Click
        Dim frm As WeifenLuo.WinFormsUI.Docking.DockContent
        Dim i As Integer = 0
        Try
            ' Compares by reference with the active child and closes only that one form.
            If Me.MdiChildren.Length > 0 Then
                For i = 0 To Me.MdiChildren.Length - 1
                    frm = Me.MdiChildren(i)
                    If frm Is Me.ActiveMdiChild Then
                        frm.Close()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 关闭全部窗口ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭全部窗口ToolStripMenuItem.Click
        Dim frm As Form
        ' MdiChildren returns an array, so closing forms during the loop does not disturb the
        ' iteration.
        For Each frm In Me.MdiChildren
            frm.Close()
        Next
    End Sub

    Private Sub 内容ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容ToolStripMenuItem.Click
        ' The relative path resolves against the current working directory. The navigator overload
        ' does nothing under Mono, and an HTML page takes no navigator.
        System.Windows.Forms.Help.ShowHelp(Me, ".\Help\index.htm")
    End Sub

    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click
        Me.Close()
        ' Close already triggers Application.Exit through FormClosing; Restart then starts a new
        ' instance of the program.
        Application.Restart()
    End Sub

    ''' <summary>
    ''' These accessors expose the designer-created strips to code outside the form.
    ''' </summary>
    Public Function GetStatusBar() As StatusStrip
        Return Me.StatusStrip
    End Function

    Public Function GetToolBar() As ToolStrip
        Return Me.ToolStrip
    End Function

#Region "私有方法"
    Private Sub Init()
        ' Runs late in Load, after the dock panel setup, and takes the title and icon from the
        ' helper managers.
        Me.Text = AppSettingsManager.GetTitle
        Me.Icon = FormsManager.LoadIcon
    End Sub

#End Region

End Class
End Namespace
