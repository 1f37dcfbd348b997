' Loads the toolbar section from XmlConfig\ToolBarConfig.xml in the executable's folder. It opens
' the file as a mapped configuration and casts the toolBar section to ToolBarSection.
Imports System.Windows.Forms
Imports System.IO
Imports System.Configuration
Imports Fenbevel.Framework.Log

Namespace Configurations.ToolBar
Public Class ToolBarConfigManager
    Private Sub New()

    End Sub

    ''' <summary>
    ''' 获取工具栏的配置设置
    ''' </summary>
    Public Shared Function GetSection() As ToolBarSection

        Dim map As New ExeConfigurationFileMap
        Dim strExe As String = Application.ExecutablePath
        ' Uses the executable path cut at its last slash or backslash, so the file is found
        ' relative to the program, not the working directory.
        map.ExeConfigFilename = strExe.Substring(0, strExe.LastIndexOfAny("\/")) + "\" + Consts.XmlConfigFileName.ToolBar

        ' A missing file is only logged, and loading goes on.
        If Not File.Exists(map.ExeConfigFilename) Then
            LogManager.WriteLog("文件不存在:" + map.ExeConfigFilename)
        End If

        Dim config As Configuration = ConfigurationManager.OpenMappedExeConfiguration(map, ConfigurationUserLevel.None)
        Return CType(config.GetSection(Consts.ConfigurationSectionName.ToolBar), ToolBarSection)
    End Function

End Class
End Namespace
