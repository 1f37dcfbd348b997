' Adds a clock label to the main form's status strip and refreshes it once a second.
Imports Fenbevel.Framework.Forms
Imports Fenbevel.Framework.Interfaces.Framework
Imports System.Windows.Forms
Imports System.Drawing

Namespace Business.StatusBar
    ''' <summary>
    ''' 默认状态栏
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DefaultStatusBar
        Implements IStatusBar
        Private m_toolTrip As ToolStrip
        Private m_label As ToolStripLabel
#Region "IStatusBar 成员"

        Public Sub SetStausBar(ByVal frm As MainForm) Implements IStatusBar.SetStausBar
            ' The strip belongs to the form; this class only appends its own label to it.
            m_toolTrip = frm.GetStatusBar()
            m_label = New ToolStripLabel()
            m_toolTrip.Items.Add(m_label)

            ' This is the Windows Forms timer, so Tick runs on the UI thread and may set the
            ' label's text directly.
            Dim timer As Timer = New Timer()
            timer.Interval = 1000
            AddHandler timer.Tick, AddressOf TickEvent
            timer.Enabled = True
            timer.Start()
        End Sub

#End Region
        ''' <summary>
        ''' Writes the local time as "yyyy-MM-dd HH:mm:ss" with a 24-hour clock and a leading space.
        ''' The label stays empty until the first tick, about one second in.
        ''' </summary>
        Private Sub TickEvent(ByVal sender As Object, ByVal e As EventArgs)
            Dim dt As DateTime = DateTime.Now
            Dim strTime = dt.ToString("yyyy-MM-dd HH:mm:ss")
            strTime = " " & strTime
            m_label.Text = strTime
        End Sub
    End Class
End Namespace
