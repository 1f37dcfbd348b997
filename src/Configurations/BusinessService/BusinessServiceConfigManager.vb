' Loads the business-service configuration section from its own XML file beside the executable
' rather than from the application config. It returns the section typed as BusinessServiceSection,
' and ServiceFactory passes it to ComponentContainer.
Imports System.Configuration
Imports Fenbevel.Framework.Log

Namespace Configurations.BusinessService
    ''' <summary>
    ''' 业务层组件配置文件操作类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BusinessServiceConfigManager

        ''' <summary>
        ''' 获取类型配置信息
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSection() As BusinessServiceSection

            ' The file lives in an XmlConfig folder beside the executable. For example,
            ' C:\App\Client.exe gives C:\App\XmlConfig\ComponentConfig.xml.
            Dim configPath = System.Windows.Forms.Application.ExecutablePath
            ' The path is cut at the last backslash or forward slash, so only the executable's
            ' file name is dropped.
            configPath = configPath.Substring(0, configPath.LastIndexOfAny("\/")) +
                         "\" + Consts.XmlConfigFileName.BusinessService

            Dim filemap As New ExeConfigurationFileMap()
            Dim config As Configuration
            Dim section As BusinessServiceSection
            filemap.ExeConfigFilename = configPath
            ' A missing file is only logged; opening the configuration still goes ahead.
            If Not System.IO.File.Exists(filemap.ExeConfigFilename) Then
                LogManager.WriteLog("文件不存在:" + filemap.ExeConfigFilename)
            End If
            config = System.Configuration.ConfigurationManager.OpenMappedExeConfiguration(filemap, ConfigurationUserLevel.None)
            ' The section is looked up by the name held in Consts and cast to
            ' BusinessServiceSection.
            section = CType(config.GetSection(Consts.ConfigurationSectionName.BusinessService), BusinessServiceSection)
            Return section
        End Function

    End Class
End Namespace
