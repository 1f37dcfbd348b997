' Builds WinForms strip items from MenuItem descriptions. CreateMenuItem chooses a ToolStrip
' control from ControlType and calls the matching Set routine. Menu items also get a click
' command, an image and a shortcut. Separators, combo boxes and text boxes get only their name,
' and text where they have it. If a click command cannot be created or a shortcut cannot be
' parsed, the error is logged and the item is still built without that feature.
Imports System.Drawing
Imports System.Windows.Forms
Imports Fenbevel.Framework.Common.Utility
Imports Fenbevel.Framework.Forms
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Log
Imports Fenbevel.Framework.Helpers

Namespace Business.Menus
''' <summary>
''' 菜单帮助类
''' </summary>
''' <remarks></remarks>
    Public Class MenuStripHelp

        ''' <summary>
        ''' 构造一个ToolStripMenuItem
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetToolStripMenuItem(ByVal toolStripItem As ToolStripMenuItem, ByVal item As MenuItem)
            ' The Name comes from the ID, so the item can be looked up by that ID through the
            ' strip's Items key lookup.
            toolStripItem.Name = item.ID
            toolStripItem.Text = item.Name
            toolStripItem.Checked = item.Checked
            toolStripItem.Enabled = item.Enabled

            AddOnclickEvent(toolStripItem, item)

            AddImage(toolStripItem, item)
            ' This must run after Text is set above. For a menu group it rewrites Text with a
            ' mnemonic suffix, and setting Text afterwards would erase that suffix.
            AddShortcutKeys(toolStripItem, item)
            toolStripItem.AutoSize = True
        End Sub

        ''' <summary>
        ''' 构造一个分隔符
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetToolStripSeparator(ByVal toolStripItem As ToolStripSeparator, ByVal item As MenuItem)
            toolStripItem.Name = item.ID
        End Sub

        ''' <summary>
        ''' 构造一个组合框
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetToolStripComboBox(ByVal toolStripItem As ToolStripComboBox, ByVal item As MenuItem)
            toolStripItem.Name = item.ID
            toolStripItem.Text = item.Name
        End Sub
        ''' <summary>
        ''' 构造一个文本框
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetToolStripTextBox(ByVal toolStripItem As ToolStripTextBox, ByVal item As MenuItem)
            toolStripItem.Name = item.ID
            toolStripItem.Text = item.Name
        End Sub

        ''' <summary>
        ''' Returns an item whose concrete type follows item.ControlType. Menu items get the full
        ''' setup: handler, image and shortcut. The other three types only copy ID and Name.
        ''' </summary>
        Public Shared Function CreateMenuItem(ByVal item As MenuItem) As ToolStripItem
            Dim toolStripItem As ToolStripItem

            If item.ControlType = MenuControlType.MenuItem Then
                toolStripItem = New ToolStripMenuItem()
                SetToolStripMenuItem(toolStripItem, item)
            ElseIf item.ControlType = MenuControlType.Separator Then
                toolStripItem = New ToolStripSeparator()
                SetToolStripSeparator(toolStripItem, item)
            ElseIf item.ControlType = MenuControlType.ComboBox Then
                toolStripItem = New ToolStripComboBox()
                SetToolStripComboBox(toolStripItem, item)
            ElseIf item.ControlType = MenuControlType.TextBox Then
                toolStripItem = New ToolStripTextBox()
                SetToolStripTextBox(toolStripItem, item)
            Else
                ' An unrecognised ControlType gives a bare ToolStripMenuItem with no name, text,
                ' handler or image.
                toolStripItem = New ToolStripMenuItem()
            End If

            Return toolStripItem
        End Function

        ''' <summary>
        ''' 加入事件
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub AddOnclickEvent(ByVal toolStripItem As ToolStripMenuItem, ByVal item As MenuItem)
            ' Only a leaf (no FirstChild) of type MenuItem that is not a group gets a Click
            ' handler. Parent items and groups are left without one.
            If (item.FirstChild Is Nothing) And ((item.ControlType = MenuControlType.MenuItem) And (Not item.IsMenuGroup)) Then
                If item.OnClick <> String.Empty Then
                    Try
                        ' The OnClick text names an IMenuCommand implementation created through
                        ' Reflection.Instance, and its Execute becomes the Click handler. If
                        ' creation fails, the error is logged and the item has no handler.
                        Dim command As IMenuCommand = Reflection.Instance.CreateInstance(Of IMenuCommand)(item.OnClick)
                        AddHandler toolStripItem.Click, AddressOf command.Execute
                    Catch tx As Exception
                        LogManager.WriteLog("菜单:<id=" + item.ID + ",onclick=" + item.OnClick + "> 绑定的事件有错" + vbLf + vbCr + "错误原因是：", tx)
                    End Try
                Else
                    ' With no OnClick, a MenuDefaultCommand built from the item's FormID handles
                    ' the click.
                    Dim command As IMenuCommand = New MenuDefaultCommand(item.FormID)
                    AddHandler toolStripItem.Click, AddressOf command.Execute
                End If
            End If
        End Sub

        ''' <summary>
        ''' 加入图片
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub AddImage(ByVal toolStripItem As ToolStripMenuItem, ByVal item As MenuItem)
            If item.Image <> String.Empty And item.ControlType <> MenuControlType.Separator Then
                ' MenuManager.LoadImage turns the configured image text into the picture shown
                ' beside the item's text.
                toolStripItem.Image = MenuManager.LoadImage(item.Image)
            End If
        End Sub

        ''' <summary>
        ''' 加入快捷键
        ''' </summary>
        ''' <param name="toolStripItem"></param>
        ''' <param name="item"></param>
        ''' <remarks></remarks>
        Public Shared Sub AddShortcutKeys(ByVal toolStripItem As ToolStripMenuItem, ByVal item As MenuItem)
            ' Groups and ordinary items use different fields. A group reads ShortcutKey as a
            ' mnemonic: Name "File" with ShortcutKey "F" becomes "File(&F)", which shows F
            ' underlined and opens with Alt+F. Other items read ShortcutKeys as a key combination.
            If item.IsMenuGroup Then
                If item.ShortcutKey <> String.Empty Then
                    toolStripItem.Text = item.Name + "(&" + item.ShortcutKey + ")"
                End If
            Else
                If item.ShortcutKeys <> String.Empty Then
                    Try
                        ' An unparseable value, or a combination WinForms rejects, is caught and
                        ' logged, and the item keeps no shortcut.
                        toolStripItem.ShortcutKeys = MenuManager.ConvertShortcutKeys(item.ShortcutKeys)
                    Catch tx As Exception
                        LogManager.WriteLog("菜单项ID=" + item.ID + "的菜单快捷键:" + item.ShortcutKeys + "无效!", tx)
                    End Try
                End If
            End If
        End Sub

    End Class


End Namespace
