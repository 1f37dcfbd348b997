' Stand-in for AdminTool's pop-up / sound message monitor (outside code, not served). There is no
' message source here, so the monitor has nothing to watch and starts nothing.
Namespace Global.AdminTool.FormMonitorPopOrSoundThread.MonitorThread
    Public Class PopSoundThread
        Public Sub StartPopSound(ByVal userId As String)
        End Sub
    End Class
End Namespace
