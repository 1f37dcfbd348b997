' Turns menu data into a form's menu bar. Merge trims the configured menu dictionary to the Ids
' present in the allocated dictionary. CreateMenu then adds a root node with Id "0", builds a tree
' from the dictionary through TreeManager, and hands the root to a MenuDisplayMode that fills the
' MainForm's MenuStrip.
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Interfaces.Framework
Namespace Business.Menus
    Public Class Menu
        Implements IMenu

        Public Function Merge(ByVal configMenusDictionary As System.Collections.Generic.IDictionary(Of String, ITreeNode), ByVal allocatedMenusDictionary As System.Collections.Generic.IDictionary(Of String, ITreeNode)) As System.Collections.Generic.IDictionary(Of String, ITreeNode) Implements IMenu.Merge
            Dim enumerator As System.Collections.Generic.IEnumerator(Of String) = configMenusDictionary.Keys.GetEnumerator
            Dim id As String
            Dim ids As List(Of String) = New List(Of String)
            Dim relationInfo As String
            Dim contains As Boolean
            ' An empty allocated dictionary clears every configured entry. Example: config {g1, a,
            ' b} with allocated {g1, a} returns {g1, a}.
            If allocatedMenusDictionary.Count > 0 Then
                ' Ids to drop are gathered first and removed afterwards, because removing keys
                ' while enumerating them would invalidate the enumerator.
                While enumerator.MoveNext
                    id = enumerator.Current
                    relationInfo = configMenusDictionary.Item(id).RelationInfo
                    contains = allocatedMenusDictionary.ContainsKey(id)
                    If Not contains Then
                        ids.Add(id)
                    End If
                End While
                For i As Integer = 0 To ids.Count - 1
                    configMenusDictionary.Remove(ids(i))
                Next

            Else
                configMenusDictionary.Clear()
            End If
            ' The same configMenusDictionary instance is changed in place and returned, not a
            ' copy.
            Return configMenusDictionary

        End Function

        Public Sub CreateMenu(ByVal treeDictionary As System.Collections.Generic.IDictionary(Of String, ITreeNode), ByVal containerForm As System.Windows.Forms.Form) Implements IMenu.CreateMenu
            If TypeOf containerForm Is Fenbevel.Framework.Forms.MainForm Then
                Dim mdiForm As Fenbevel.Framework.Forms.MainForm = containerForm
                Dim root As MenuItem = New MenuItem
                ' Id "0" matches MenuItem's default ParenID and the parent given to every group,
                ' so groups hang under this root. Add fails if the dictionary already holds Id
                ' "0", for example when CreateMenu runs twice on one dictionary.
                root.FormID = "0"
                root.ParenID = String.Empty
                root.ID = "0"
                root.Name = "根节点"
                root.FirstChild = Nothing
                root.NextBrother = Nothing
                treeDictionary.Add(root.ID, root)
                Dim tree As ITreeArithmetic = TreeManager.GetTreeArithmetic(treeDictionary)
                Dim rootNode As ITreeNode = tree.GetRootNode()
                Dim display As IFunctionDisplayMode = FunctionDisplayModeFactory.CreateInstance(rootNode, FunctionDisplayMode.Menu)
                display.Create(tree, mdiForm.MenuStrip)
            Else
                Throw New Exception("菜单容器应该为MainForm类型(多文档窗体)")
            End If

        End Sub
    End Class
End Namespace
