Imports System.Threading
Imports Fenbevel.Framework.BusinessService
Imports Fenbevel.Framework.Configurations.BusinessService
Imports Fenbevel.Framework.ExceptionHandling
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Log

Public Class ServicesAndExceptionTests
    ''' <summary>
    ''' A BusinessException subclass, used to check that business errors are shown as a plain
    ''' message box instead of the error report.
    ''' </summary>
    Private Class OrderRejected
        Inherits BusinessException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    ''' <summary>
    ''' Throws and catches the exception so it carries a stack trace, like one raised by running
    ''' code.
    ''' </summary>
    Private Shared Function Thrown(ByVal ex As Exception) As Exception
        Try
            Throw ex
        Catch caught As Exception
            Return caught
        End Try
    End Function

    <Fact>
    Public Sub GetServiceCreatesTheRegisteredTypeAndWrapsAnUnregisteredOne()
        ' SendReport is registered for ISendReport, and each GetService call yields a new
        ' instance.
        Dim first = ServiceManager.GetService(Of ISendReport)()
        Assert.IsType(Of SendReport)(first)
        Assert.NotSame(first, ServiceManager.GetService(Of ISendReport)())
        ' IMenuCommand is expected to be unregistered; the failure arrives wrapped, with a generic
        ' outer message and the not-registered reason inside.
        Dim ex = Assert.Throws(Of Exception)(Function() ServiceManager.GetService(Of IMenuCommand)())
        Assert.Equal("获取接口实现类实例出错", ex.Message)
        Assert.Contains("没有注册", ex.InnerException.Message)
        ' A service name in other case registers, so it must unregister too.
        Dim container As New ComponentContainer(New BusinessServiceSection())
        Dim service As String = GetType(IMenuCommand).FullName.ToLower()
        container.RegisterComponent(service, New ComponentElement With {.Service = service, .Type = "x"})
        ' IsRegisted is queried with the Type, yet it finds the lower-cased name.
        Assert.True(container.IsRegisted(GetType(IMenuCommand)))
        container.UnRegisterComponent(service)
        Assert.False(container.IsRegisted(GetType(IMenuCommand)))
    End Sub

    <Fact>
    Public Sub UnhandledExceptionOpensTheErrorReportAndBusinessExceptionAMessage()
        Dim failure = New ThreadExceptionEventArgs(Thrown(New InvalidOperationException("坏了")))
        ' A general exception opens exactly one ExceptionForm titled 错误报告.
        Assert.Equal({"ExceptionForm:错误报告"}, DialogsShownDuring(Sub() ExceptionManager.UnhandledExceptionEventHandler(Nothing, failure)))
        Dim rejected = New ThreadExceptionEventArgs(Thrown(New OrderRejected("订单被拒绝-" & Guid.NewGuid().ToString())))
        ' A BusinessException shows a message box instead, and its message is written to the log;
        ' the GUID makes the log line unique to this run.
        Assert.Equal({"MessageBoxForm:"}, DialogsShownDuring(Sub() ExceptionManager.UnhandledExceptionEventHandler(Nothing, rejected)))
        Assert.Contains(rejected.Exception.Message, ReadLog())
    End Sub

    <Fact>
    Public Sub IgnoreOnTheErrorReportGivesBackAUsableMainWindow()
        ' A timer presses Ignore on each open report from the message loop while the handler call
        ' is still running.
        Using main = OpenMainForm("-1"), timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each report As Form In Application.OpenForms.OfType(Of ExceptionForm).ToList()
                                           DirectCast(report.Controls.Find("btnIgnore", True).Single(), Button).PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            ExceptionManager.UnhandledExceptionEventHandler(main, New ThreadExceptionEventArgs(Thrown(New InvalidOperationException("坏了"))))
            ' After Ignore, the main window must be enabled again.
            Assert.True(main.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReportDetailsExpandAndCollapse()
        Using report As New ExceptionForm(Thrown(New InvalidOperationException("坏了")))
            report.Show()
            ' Measured before expanding: showing details must grow the form by exactly pnlBottom's
            ' height, and a second click must restore this height.
            Dim collapsed As Integer = report.Height
            Dim view As Button = report.Controls("btnViewException")
            view.PerformClick()
            Assert.Equal(collapsed + report.Controls("pnlBottom").Height, report.Height)
            Assert.Contains("坏了", report.Controls("txtExceptionInfo").Text)
            view.PerformClick()
            Assert.Equal(collapsed, report.Height)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReportIsBuiltForATypeThatDoesNotExist()
        ' Record.Exception captures the failure from resolving a nonexistent type without
        ' throwing, so the report can be built from that exception.
        Dim ex = Record.Exception(Function() Common.Utility.Reflection.Instance.CreateInstance(Of Form)("NoSuchForm, Fenbevel.Framework"))
        Using report As New ExceptionForm(ex)
            Assert.Contains(ex.GetType.FullName, report.Controls("txtExceptionInfo").Text)
        End Using
    End Sub

    <Fact>
    Public Sub WriteLogAppendsMessageAndExceptionBesideTheExecutable()
        ' A fresh GUID marks this run's entries in a log that other tests also append to.
        Dim mark As String = Guid.NewGuid().ToString()
        LogManager.WriteLog("消息" & mark, New ApplicationException("原因" & mark))
        Dim log As String = ReadLog()
        Assert.Contains("消息" & mark, log)
        ' The exception part is its ToString, which begins with the type's full name and then its
        ' message.
        Assert.Contains("System.ApplicationException: 原因" & mark, log)
    End Sub
End Class
