' Stand-in for PropertyGridEx.CustomColorScheme (outside code, not served): the plain professional
' colour table, used by MainForm's ToolStripProfessionalRenderer.
Namespace Global.PropertyGridEx
    Public Class CustomColorScheme
        Inherits System.Windows.Forms.ProfessionalColorTable
    End Class
End Namespace
