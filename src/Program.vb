Imports Fenbevel.Framework.Business.Security
Imports Fenbevel.Framework.BusinessService
Imports Fenbevel.Framework.ExceptionHandling
Imports Fenbevel.Framework.Interfaces.Security

''' <summary>
''' 程序入口：登录后打开主窗体
''' </summary>
''' <remarks></remarks>
Module Program
    Sub Main()
        Application.EnableVisualStyles()
        ' Exceptions that escape UI event handlers on the message loop go to ExceptionManager
        ' instead of ending the process.
        AddHandler Application.ThreadException, AddressOf ExceptionManager.UnhandledExceptionEventHandler
        ' 用户编号为空(或取消)时退出
        Dim userID As String = InputBox("请输入用户编号：", "登录")
        If userID = String.Empty Then Return
        Dim password As String = InputBox("请输入密码：", "登录")
        ' On a failed login a message is shown and Main returns without reaching Application.Run.
        If ServiceManager.GetService(Of IPrincipal)().Login(userID, password) Then
            ' SecurityManager later reads menu resources for the identity set here.
            SecurityHelper.SetIdentity(userID, userID)
            Application.Run(New Forms.MainForm)
        Else
            MessageBox.Show("用户编号或密码错误！", "登录")
        End If
    End Sub
End Module
