' Loads the menus section from XmlConfig\MenusConfig.xml in the executable's folder and casts it
' to MenusConfigSection. The path is built the same way FunctionConfigurationManager builds it.
Imports System.Configuration
Imports System.Windows.Forms
Imports System.IO
Imports Fenbevel.Framework.Log

Namespace Configurations.Menus
Public Class MenusConfigManager
    ''' <summary>
    ''' Private, so the class is used only through its shared method.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' 加载菜单配置
    ''' </summary>
    Public Shared Function LoadMenusConfig() As MenusConfigSection

        Dim map As New ExeConfigurationFileMap
        Dim strExe As String = Application.ExecutablePath
        map.ExeConfigFilename = strExe.Substring(0, strExe.LastIndexOfAny("\/")) + "\" + Consts.XmlConfigFileName.Menus

        ' A missing file is only logged, and loading goes on.
        If Not File.Exists(map.ExeConfigFilename) Then
            LogManager.WriteLog("文件不存在:" + map.ExeConfigFilename)
        End If

        Dim config As Configuration = ConfigurationManager.OpenMappedExeConfiguration(map, ConfigurationUserLevel.None)
        Return CType(config.GetSection(Consts.ConfigurationSectionName.Menus), MenusConfigSection)
    End Function
End Class
End Namespace
