' Fills the main form's toolbar from configuration and applies permission checks. It sizes the bar
' from the section, then adds one item per configured element. Elements with an ID are added only
' when the security check allows that ID. Elements with an empty ID are added without a check. The
' bar is hidden when no checked element was allowed.
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Forms
Imports System.Windows.Forms
Imports Fenbevel.Framework.Business.ToolBar
Imports System.Collections.Generic
Imports Fenbevel.Framework.Log
Imports Fenbevel.Framework.Configurations.ToolBar
Imports Fenbevel.Framework.Helpers
Imports System.Drawing

Namespace Business.ToolBar
    ''' <summary>
    ''' 工具按钮接口实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ToolBarImpl
        Implements IToolBar
        Public Sub Create(ByVal containerForm As MainForm) Implements IToolBar.Create

            Dim bar As ToolStrip = containerForm.GetToolBar()
            Dim itemDic As IDictionary(Of String, ToolBarElement) = ToolBarHelper.GetToolBarItems()
            Dim keyEnumerator As IEnumerator(Of String) = itemDic.Keys.GetEnumerator()

            Dim toolBarSection As ToolBarSection = ToolBarConfigManager.GetSection()
            ' Width, Height and AutoSize come from the toolbar section, which is read again here
            ' and separately inside GetToolBarItems.
            bar.Size = New Size(toolBarSection.Width, toolBarSection.Height)
            bar.AutoSize = toolBarSection.AutoSize

            ' Counts only elements that passed the permission check. Items added without a check
            ' are not counted.
            Dim permittedCount As Integer = 0
            While keyEnumerator.MoveNext()
                Try
                    Dim itemId As String = itemDic(keyEnumerator.Current).ID
                    If itemId <> String.Empty Then
                        ' If the check denies access, the element is skipped without any log
                        ' entry.
                        If SecurityManager.CheckPermissionOfResource(itemId) = True Then
                            bar.Items.Add(ToolBarHelper.CreateToolBarItem(bar, itemDic(keyEnumerator.Current)))
                            permittedCount = permittedCount + 1
                        End If
                    Else
                        bar.Items.Add(ToolBarHelper.CreateToolBarItem(bar, itemDic(keyEnumerator.Current)))
                    End If
                Catch tx As Exception
                    ' A failure while building one item is logged and the loop moves on to the
                    ' next element.
                    LogManager.WriteLog(tx)
                End Try

            End While

            ' The bar is hidden when no checked element was allowed, even if it holds unchecked
            ' items. For example, with two denied items and one separator with a blank ID, the
            ' count is 0 and the bar is hidden.
            If permittedCount = 0 Then
                bar.Visible = False
            End If

        End Sub

    End Class
End Namespace
