' Loads the function settings section from an XML file in the executable's folder and casts the
' functionSettings section to FunctionSection.
Imports System.IO
Imports System.Configuration
Imports System.Windows.Forms
Imports Fenbevel.Framework.Log

Namespace Configurations.Functions
Public Class FunctionConfigurationManager
    ''' <summary>
    ''' 获取功能配置信息
    ''' </summary>
    Public Shared Function GetFunctionSection() As FunctionSection

        Dim map As New ExeConfigurationFileMap()
        Dim strExe As String = Application.ExecutablePath
        ' Cuts the path at its last slash or backslash, so C:\App\Main.exe gives
        ' C:\App\XmlConfig\FunctionsConfig.xml.
        map.ExeConfigFilename = strExe.Substring(0, strExe.LastIndexOfAny("\/")) + "\" + Consts.XmlConfigFileName.Functions

        ' A missing file is only logged, and the method still opens the mapping.
        If Not File.Exists(map.ExeConfigFilename) Then

            LogManager.WriteLog("文件不存在:" + map.ExeConfigFilename)
        End If

        Dim conf As Configuration = ConfigurationManager.OpenMappedExeConfiguration(map, ConfigurationUserLevel.None)
        Return CType(conf.GetSection(Consts.ConfigurationSectionName.Functions), FunctionSection)
    End Function
End Class
End Namespace
