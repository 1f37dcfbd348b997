' Turns toolbar configuration elements into WinForms strip items. GetToolBarItems reads the
' configuration section into a dictionary keyed by element ID. CreateToolBarItem then builds one
' item per element: its control type, name, layout, tooltip and image come from the element, and
' AddOnclickEvent binds its click command.
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Fenbevel.Framework.Common.Utility
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Log
Imports Fenbevel.Framework.Configurations.ToolBar
Imports Fenbevel.Framework.Helpers
Imports System.Drawing

Namespace Business.ToolBar
    ''' <summary>
    ''' 工具按钮帮助类
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class ToolBarHelper
        ''' <summary>
        ''' Every property comes from the element except Name, which joins the bar name and element
        ''' ID.
        ''' </summary>
        Public Shared Function CreateToolBarItem(ByVal bar As ToolStrip, ByVal element As ToolBarElement) As ToolStripItem
            Dim item As ToolStripItem = CreateToolStripItem(element.ControlType)
            ' Prefixing the bar name keeps item names distinct across bars. A bar "MainBar" and an
            ' element "Save" give "MainBar:Save".
            item.Name = bar.Name + ":" + element.ID
            item.Alignment = element.Alignment
            item.DisplayStyle = element.DisplayStyle
            item.Text = element.Name
            If element.ToolTipText <> String.Empty Then
                ' The tooltip is shown only when text is configured; otherwise AutoToolTip keeps
                ' its default.
                item.AutoToolTip = True
                item.ToolTipText = element.ToolTipText
            End If
            If element.Image <> String.Empty Then
                item.Image = ImageManager.LoadToolBarImage(element.Image)
            Else
                ' With no image configured, an image-only style would show nothing, so it is
                ' switched to ImageAndText and the text stays visible.
                If element.DisplayStyle = ToolStripItemDisplayStyle.Image Then
                    item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                End If
            End If
            AddOnclickEvent(item, element)
            Return item
        End Function

        ''' <summary>
        ''' Builds a fresh dictionary from the configuration section on each call.
        ''' </summary>
        Public Shared Function GetToolBarItems() As IDictionary(Of String, ToolBarElement)
            Dim dic As IDictionary(Of String, ToolBarElement) = New Dictionary(Of String, ToolBarElement)()
            Dim section As ToolBarSection = ToolBarConfigManager.GetSection()

            For index As Integer = 0 To section.ToolBarItems.Count - 1
                ' When several elements share an ID, only the first one is kept and the rest are
                ' skipped.
                If Not dic.Keys.Contains(section.ToolBarItems(index).ID) Then
                    dic.Add(section.ToolBarItems(index).ID, section.ToolBarItems(index))
                End If
            Next

            Return dic
        End Function

        ''' <summary>
        ''' Maps the configured control type to a new strip control. Any value not listed falls back
        ''' to a plain button.
        ''' </summary>
        Private Shared Function CreateToolStripItem(ByVal controlType As ToolBarControlType) As ToolStripItem
            Dim item As ToolStripItem
            Select Case controlType
                Case ToolBarControlType.Button
                    item = New ToolStripButton()
                Case ToolBarControlType.ComboBox
                    item = New ToolStripComboBox()
                Case ToolBarControlType.DropDownButton
                    item = New ToolStripDropDownButton()
                Case ToolBarControlType.Label
                    item = New ToolStripLabel()
                Case ToolBarControlType.ProgressBar
                    item = New ToolStripProgressBar()
                Case ToolBarControlType.Separator
                    item = New ToolStripSeparator()
                Case ToolBarControlType.SplitButton
                    item = New ToolStripSplitButton()
                Case ToolBarControlType.TextBox
                    item = New ToolStripTextBox()
                Case Else
                    'Button
                    item = New ToolStripButton()
            End Select
            Return item
        End Function

        Public Shared Sub AddOnclickEvent(ByVal item As ToolStripItem, ByVal element As ToolBarElement)
            ' Any failure, such as an OnClick type that cannot be created, is logged, and the
            ' item gets no click handler.
            Try
                Dim impl As IToolBarCommand
                ' A non-empty OnClick names an IToolBarCommand type that is created by reflection.
                ' An empty one uses DefaultToolBarCommand with the element's FunctionID. The
                ' handler is attached to Click whatever the control type, including labels and
                ' separators.
                If element.OnClick <> String.Empty Then
                    impl = Reflection.Instance.CreateInstance(Of IToolBarCommand)(element.OnClick)
                    AddHandler item.Click, AddressOf impl.Execute
                Else
                    impl = New DefaultToolBarCommand(element.FunctionID)
                    AddHandler item.Click, AddressOf impl.Execute
                End If
            Catch tx As Exception
                LogManager.WriteLog("工具条:<id=" + element.ID + ",onclick=" + element.OnClick + "> 绑定的事件有错", tx)
            End Try

        End Sub
    End Class
End Namespace
