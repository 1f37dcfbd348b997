Namespace ExceptionHandling
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExceptionForm
	Inherits System.Windows.Forms.Form

	'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer

	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以使用 Windows 窗体设计器修改它。
	'不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMicroInfo = New System.Windows.Forms.Label
        Me.txtExceptionClass = New System.Windows.Forms.TextBox
        Me.btnQuit = New System.Windows.Forms.Button
        Me.btnIgnore = New System.Windows.Forms.Button
        Me.btnDebug = New System.Windows.Forms.Button
        Me.btnViewException = New System.Windows.Forms.Button
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.txtExceptionInfo = New System.Windows.Forms.TextBox
        Me.lblExceptionTitle = New System.Windows.Forms.Label
        Me.lblExceptionDesc = New System.Windows.Forms.Label
        Me.lblQuitDesc = New System.Windows.Forms.Label
        Me.picBoxLogo = New System.Windows.Forms.PictureBox
        Me.lblIgnoreDesc = New System.Windows.Forms.Label
        Me.chkSendReport = New System.Windows.Forms.CheckBox
        Me.pnlTop = New System.Windows.Forms.Panel
        CType(Me.picBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMicroInfo
        '
        Me.lblMicroInfo.AutoSize = True
        Me.lblMicroInfo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblMicroInfo.Location = New System.Drawing.Point(59, 19)
        Me.lblMicroInfo.Name = "lblMicroInfo"
        Me.lblMicroInfo.Size = New System.Drawing.Size(317, 12)
        Me.lblMicroInfo.TabIndex = 17
        Me.lblMicroInfo.Text = "程序发生未预料的异常，为给您的使用带来不便道歉！"
        '
        'txtExceptionClass
        '
        Me.txtExceptionClass.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExceptionClass.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtExceptionClass.Location = New System.Drawing.Point(125, 58)
        Me.txtExceptionClass.Multiline = True
        Me.txtExceptionClass.Name = "txtExceptionClass"
        Me.txtExceptionClass.ReadOnly = True
        Me.txtExceptionClass.Size = New System.Drawing.Size(306, 45)
        Me.txtExceptionClass.TabIndex = 36
        '
        'btnQuit
        '
        Me.btnQuit.Location = New System.Drawing.Point(367, 231)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.Size = New System.Drawing.Size(75, 23)
        Me.btnQuit.TabIndex = 35
        Me.btnQuit.Text = "退出(&Q)"
        Me.btnQuit.UseVisualStyleBackColor = True
        '
        'btnIgnore
        '
        Me.btnIgnore.Location = New System.Drawing.Point(286, 231)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Size = New System.Drawing.Size(75, 23)
        Me.btnIgnore.TabIndex = 34
        Me.btnIgnore.Text = "忽略(&I)"
        Me.btnIgnore.UseVisualStyleBackColor = True
        '
        'btnDebug
        '
        Me.btnDebug.Location = New System.Drawing.Point(107, 231)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(75, 23)
        Me.btnDebug.TabIndex = 33
        Me.btnDebug.Text = "调试(&D)"
        Me.btnDebug.UseVisualStyleBackColor = True
        '
        'btnViewException
        '
        Me.btnViewException.Location = New System.Drawing.Point(10, 231)
        Me.btnViewException.Name = "btnViewException"
        Me.btnViewException.Size = New System.Drawing.Size(91, 23)
        Me.btnViewException.TabIndex = 32
        Me.btnViewException.Tag = "True"
        Me.btnViewException.Text = "查看异常(&V)"
        Me.btnViewException.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 260)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(456, 217)
        Me.pnlBottom.TabIndex = 31
        '
        'txtExceptionInfo
        '
        Me.txtExceptionInfo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtExceptionInfo.Location = New System.Drawing.Point(10, 265)
        Me.txtExceptionInfo.Multiline = True
        Me.txtExceptionInfo.Name = "txtExceptionInfo"
        Me.txtExceptionInfo.ReadOnly = True
        Me.txtExceptionInfo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExceptionInfo.Size = New System.Drawing.Size(436, 206)
        Me.txtExceptionInfo.TabIndex = 29
        Me.txtExceptionInfo.WordWrap = False
        '
        'lblExceptionTitle
        '
        Me.lblExceptionTitle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblExceptionTitle.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblExceptionTitle.Location = New System.Drawing.Point(10, 58)
        Me.lblExceptionTitle.Name = "lblExceptionTitle"
        Me.lblExceptionTitle.Size = New System.Drawing.Size(107, 14)
        Me.lblExceptionTitle.TabIndex = 27
        Me.lblExceptionTitle.Text = "发生未预料的异常"
        '
        'lblExceptionDesc
        '
        Me.lblExceptionDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblExceptionDesc.Location = New System.Drawing.Point(10, 181)
        Me.lblExceptionDesc.Name = "lblExceptionDesc"
        Me.lblExceptionDesc.Size = New System.Drawing.Size(432, 31)
        Me.lblExceptionDesc.TabIndex = 26
        Me.lblExceptionDesc.Text = "选中此项,可以发送本次异常的技术信息。选择查看异常信。您提供的信息有助于我们提高软件的质量。"
        '
        'lblQuitDesc
        '
        Me.lblQuitDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblQuitDesc.Location = New System.Drawing.Point(12, 134)
        Me.lblQuitDesc.Name = "lblQuitDesc"
        Me.lblQuitDesc.Size = New System.Drawing.Size(300, 21)
        Me.lblQuitDesc.TabIndex = 25
        Me.lblQuitDesc.Text = "您可以选择【退出】，但应用程序的数据可能丢失。"
        '
        'picBoxLogo
        '
        Me.picBoxLogo.Location = New System.Drawing.Point(10, 0)
        Me.picBoxLogo.Name = "picBoxLogo"
        Me.picBoxLogo.Size = New System.Drawing.Size(43, 46)
        Me.picBoxLogo.TabIndex = 16
        Me.picBoxLogo.TabStop = False
        '
        'lblIgnoreDesc
        '
        Me.lblIgnoreDesc.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblIgnoreDesc.Location = New System.Drawing.Point(12, 113)
        Me.lblIgnoreDesc.Name = "lblIgnoreDesc"
        Me.lblIgnoreDesc.Size = New System.Drawing.Size(436, 21)
        Me.lblIgnoreDesc.TabIndex = 24
        Me.lblIgnoreDesc.Text = "您可以选择【忽略】继续程序,但是您刚才的操作会被取消,应用程序可能不稳定。"
        '
        'chkSendReport
        '
        Me.chkSendReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSendReport.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkSendReport.Location = New System.Drawing.Point(12, 156)
        Me.chkSendReport.Name = "chkSendReport"
        Me.chkSendReport.Size = New System.Drawing.Size(419, 22)
        Me.chkSendReport.TabIndex = 28
        Me.chkSendReport.Text = "发送异常信息"
        Me.chkSendReport.Visible = False
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblMicroInfo)
        Me.pnlTop.Controls.Add(Me.picBoxLogo)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(456, 51)
        Me.pnlTop.TabIndex = 30
        '
        'ExceptionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 477)
        Me.Controls.Add(Me.txtExceptionClass)
        Me.Controls.Add(Me.btnQuit)
        Me.Controls.Add(Me.btnIgnore)
        Me.Controls.Add(Me.btnDebug)
        Me.Controls.Add(Me.btnViewException)
        Me.Controls.Add(Me.txtExceptionInfo)
        Me.Controls.Add(Me.lblExceptionTitle)
        Me.Controls.Add(Me.lblExceptionDesc)
        Me.Controls.Add(Me.lblQuitDesc)
        Me.Controls.Add(Me.lblIgnoreDesc)
        Me.Controls.Add(Me.chkSendReport)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExceptionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "错误报告"
        CType(Me.picBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblMicroInfo As System.Windows.Forms.Label
    Private WithEvents txtExceptionClass As System.Windows.Forms.TextBox
    Private WithEvents btnQuit As System.Windows.Forms.Button
    Private WithEvents btnIgnore As System.Windows.Forms.Button
    Private WithEvents btnDebug As System.Windows.Forms.Button
    Private WithEvents btnViewException As System.Windows.Forms.Button
    Private WithEvents pnlBottom As System.Windows.Forms.Panel
    Private WithEvents txtExceptionInfo As System.Windows.Forms.TextBox
    Private WithEvents lblExceptionTitle As System.Windows.Forms.Label
    Private WithEvents lblExceptionDesc As System.Windows.Forms.Label
    Private WithEvents lblQuitDesc As System.Windows.Forms.Label
    Private WithEvents picBoxLogo As System.Windows.Forms.PictureBox
    Private WithEvents lblIgnoreDesc As System.Windows.Forms.Label
    Private WithEvents chkSendReport As System.Windows.Forms.CheckBox
    Private WithEvents pnlTop As System.Windows.Forms.Panel
End Class
End Namespace
