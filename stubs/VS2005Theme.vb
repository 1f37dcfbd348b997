' Stand-in for the VS2005 theme of DockPanelSuite (the DockPanelSuite.ThemeVS2005 package is not
' served). A plain theme: it takes the factories of DockPanel's built-in default theme, so that
' documents show, without the VS2005 look.
Namespace Global.WeifenLuo.WinFormsUI.Docking
    Public Class VS2005Theme
        Inherits ThemeBase

        Public Sub New()
            Using panel As New DockPanel()
                Dim plain As DockPanelExtender = panel.Theme.Extender
                Extender.AutoHideStripFactory = plain.AutoHideStripFactory
                Extender.AutoHideWindowFactory = plain.AutoHideWindowFactory
                Extender.WindowSplitterControlFactory = plain.WindowSplitterControlFactory
                Extender.DockWindowFactory = plain.DockWindowFactory
                Extender.DockPaneSplitterControlFactory = plain.DockPaneSplitterControlFactory
                Extender.DockPaneCaptionFactory = plain.DockPaneCaptionFactory
                Extender.DockPaneStripFactory = plain.DockPaneStripFactory
                Extender.DockIndicatorFactory = plain.DockIndicatorFactory
                Extender.DockOutlineFactory = plain.DockOutlineFactory
                Extender.PaneIndicatorFactory = plain.PaneIndicatorFactory
                Extender.PanelIndicatorFactory = plain.PanelIndicatorFactory
            End Using
        End Sub
    End Class
End Namespace
