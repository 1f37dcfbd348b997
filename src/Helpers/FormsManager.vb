Imports System.Configuration
Imports System.IO
Imports Fenbevel.Framework.Business.Forms
Imports Fenbevel.Framework.Common.Utility.Reflection
Imports Fenbevel.Framework.Configurations.Functions
Imports Fenbevel.Framework.Forms
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Log
Imports WeifenLuo.WinFormsUI.Docking

Namespace Helpers
    ''' <summary>
    ''' 窗体管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormsManager
        ''' <summary>
        ''' 主窗体图标，文件名取自 AppSettings 的 FormIcon，位于程序所在目录
        ''' </summary>
        Public Shared Function LoadIcon() As Icon
            Return New Icon(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), _
                ConfigurationManager.AppSettings(Consts.AppSettingsKeyName.FormIcon)))
        End Function

        ''' <summary>
        ''' Opens the form registered under functionID as a document of the main form's DockPanel.
        ''' In SystemMdi style its documents are the main form's MdiChildren. An unregistered ID is
        ''' logged and opens nothing; a type that cannot be created throws to the caller.
        ''' </summary>
        Public Shared Sub OpenRegisterForm(ByVal functionID As String)
            FormLoadingConfigFactory.Create().LoadConfig()
            If Context.RegisterFormsConfigDictionary Is Nothing _
               OrElse Not Context.RegisterFormsConfigDictionary.ContainsKey(functionID) Then
                LogManager.WriteLog("ID=" & functionID & "的窗体没有注册！")
                Return
            End If
            Dim element As FunctionConfigElement = Context.RegisterFormsConfigDictionary(functionID)
            Dim form As DockContent = Instance.CreateInstance(Of DockContent)(element.Type)
            If TypeOf form Is IRegisterForm Then
                DirectCast(form, IRegisterForm).RegisterID = element.Id
                DirectCast(form, IRegisterForm).RegisterName = element.Name
            End If
            For Each openForm As Form In Application.OpenForms
                If TypeOf openForm Is MainForm Then
                    Dim main As MainForm = openForm
                    main.DockPanel.DocumentStyle = DocumentStyle.SystemMdi
                    form.MdiParent = main
                    form.Show()
                    ' DockPanel uncovers the MdiClient with a clip region, which Mono does not honour.
                    form.Parent.BringToFront()
                    Return
                End If
            Next
        End Sub
    End Class
End Namespace
