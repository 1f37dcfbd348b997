' A dialog that reports an exception. The constructor builds one text report covering the
' exception chain, the outer call stack and the loaded assemblies. Line breaks are written as
' literal "\n" markers and converted only at the end. The details panel starts collapsed at Load,
' and the toggle button grows or shrinks the form by the bottom panel's height, keeping its state
' in the button's Tag. Each closing button first sends a report if the checkbox is ticked, then
' closes and disposes the form; Debug then breaks into the debugger and Quit then posts an
' application exit.
#Region "Directive"
Imports System.Text
Imports Fenbevel.Framework.BusinessService
#End Region

Namespace ExceptionHandling
Public Class ExceptionForm

    ''' <summary>
    ''' Kept so the button handlers can report the same exception after construction.
    ''' </summary>
    Private m_exception As Exception

#Region "初始化"
    Public Sub New(ByVal ex As Exception)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.m_exception = ex
        Me.txtExceptionClass.Text = ex.GetType.FullName
        ' Sections are appended in a fixed order: exception chain, call stack, then assemblies;
        ' the "\n" in these VB strings are two plain characters, not escapes.
        Dim sb As New System.Text.StringBuilder
        Me.WriteExceptionStack(sb, ex)
        Me.WriteCallStack(sb, ex)
        Me.WriteAssemblyInfo(sb)
        ' "\n"替换成回车换行
        Me.txtExceptionInfo.Text = sb.ToString.Replace("\n", Environment.NewLine)
        ' True means the panel is currently collapsed, so the next click expands it; this matches
        ' the shrink done in ExceptionForm_Load.
        Me.btnViewException.Tag = True
    End Sub
#End Region

#Region "用户事件"
    Private Sub btnViewException_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewException.Click
        ' When the Tag is True, the form grows by pnlBottom.Height and the text box is enabled;
        ' otherwise it shrinks by the same amount. The Tag is then flipped, so clicks alternate.
        Dim tag As Boolean = CBool(btnViewException.Tag)
        If tag Then
            btnViewException.Text = "收起异常(&V)"
            Me.Height = Me.Height + Me.pnlBottom.Height
            Me.txtExceptionInfo.Enabled = True
        Else
            btnViewException.Text = "查看异常(&V)"
            Me.Height = Me.Height - Me.pnlBottom.Height
        End If
        If tag Then
            tag = False
        Else
            tag = True
        End If
        btnViewException.Tag = tag
    End Sub

    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebug.Click
        ' The report is sent before the form closes because SendReport reads the checkbox and uses
        ' this form as the owner of its message box.
        SendReport(Me.m_exception)
        ' Close before Dispose gives the owner back enabled (Mono leaves it disabled after Dispose alone).
        Me.Close()
        Me.Dispose()
        ' The break comes after the dialog is closed, so no modal dialog is left on screen.
        System.Diagnostics.Debugger.Break()
    End Sub

    ''' <summary>
    ''' Ignore only reports and closes, so the application keeps running after the dialog returns.
    ''' </summary>
    Private Sub btnIgnore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnore.Click
        SendReport(Me.m_exception)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        SendReport(Me.m_exception)
        Me.Close()
        Me.Dispose()
        ' Exit runs after ShowDialog has returned: under Mono an Exit inside the modal loop ends
        ' only that loop, never Application.Run.
        System.Threading.SynchronizationContext.Current.Post(Sub(state) Application.Exit(), Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Writes a three-line banner with the name between two rule lines.
    ''' </summary>
    Private Sub WriteSection(ByVal str As System.Text.StringBuilder, ByVal name As String)
        str.Append("//+-------------------------------------------------------------------+\n")
        str.AppendFormat("//+ {0}\n", name)
        str.Append("//+-------------------------------------------------------------------+\n")
    End Sub

    Private Sub WriteExceptionStack(ByVal str As StringBuilder, ByVal ex As Exception)
        Me.WriteSection(str, "异常信息")
        str.AppendFormat("----异常抛出时间{0} {1}\n", Date.Now.ToLongDateString, Date.Now.ToLongTimeString)
        str.AppendFormat("----异常由{0}抛出\n", ex.Source)
        ' TargetSite can be Nothing, and ?. then passes Nothing, which formats as empty text.
        str.AppendFormat("----抛出异常的方法是{0}\n\n", ex.TargetSite?.Name)
        ' Walks the InnerException chain. The separator goes only between entries, so an exception
        ' with one inner gives two type/message blocks and one separator.
        Dim e As Exception = ex
        Do While Not (e Is Nothing)
            str.Append(e.GetType.FullName)
            str.Append("\n")
            str.Append(e.Message)
            str.Append("\n")
            e = e.InnerException
            If Not e Is Nothing Then
                str.Append("\n----内部异常-->\n")
            End If
        Loop
        str.Append("\n----所有内部异常结束\n\n")
    End Sub

    Private Sub WriteCallStack(ByVal str As StringBuilder, ByVal ex As Exception)
        Me.WriteSection(str, "调用堆栈")
        ' Only the outermost exception's stack trace is included, not those of the inner
        ' exceptions.
        str.Append(ex.StackTrace)
        str.Append("\n----调用堆栈结束\n\n")
    End Sub

    Private Sub WriteAssemblyInfo(ByVal str As StringBuilder)
        Me.WriteSection(str, "已装载的Assembly")
        Dim asm As System.Reflection.Assembly
        Dim name As System.Reflection.AssemblyName
        ' Lists every assembly loaded in the current AppDomain at the moment the report is built.
        For Each asm In System.AppDomain.CurrentDomain.GetAssemblies
            name = asm.GetName
            str.AppendFormat("{0}\n", name.Name)
            str.AppendFormat("Version:" + vbTab + "{0}\n", name.Version.ToString())
            str.AppendFormat("CodeBase:{0}\n", name.CodeBase)
            str.AppendFormat("FullName:{0}\n", asm.FullName)
            str.Append("\n")
        Next asm
        str.Append("\n----Assembly结束\n\n")
    End Sub

    Private Sub SendReport(ByVal ex As Exception)
        ' When the box is unticked, nothing is sent and no message appears.
        If Me.chkSendReport.Checked = False Then Exit Sub
        Try
            ExceptionManager.SendReport(Me.m_exception)
        Catch ex2 As Exception
            ' A send failure is shown with this form as owner and then swallowed, so the caller
            ' still closes the form. Replace runs on the template before formatting, so only its
            ' own "\n" markers are converted.
            MessageBox.Show(Me, String.Format("发送错误报告失败：\n\n{0}".Replace("\n", Environment.NewLine), ex2.Message), "错误报告")
        End Try
    End Sub

    Private Sub ExceptionForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts collapsed to match the initial Tag of True.
        Me.Height = Me.Height - Me.pnlBottom.Height
    End Sub
End Class
End Namespace
