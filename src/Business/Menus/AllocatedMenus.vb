' Produces the set of menu Ids the current user may see, as a dictionary of bare MenuItem nodes
' keyed by Id. The security manager's menu resource string decides the source. The value "-1"
' takes every group and menu Id from the menus configuration, and any other value is split on
' commas.
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Configurations.Menus
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic

Namespace Business.Menus
    Public Class AllocatedMenus
        Implements IAllocatedMenus

        Public Function Read() As IDictionary(Of String, ITreeNode) Implements IAllocatedMenus.Read
            Dim securityMenuIDs As String = Helpers.SecurityManager.GetMenuResources
            Dim ids As IList(Of String) = New List(Of String)
            ' Example: "m1,m2,m1" splits into three Ids; the loop below keeps m1 and m2 and writes
            ' the second m1 to debug output. Split does not trim, so "m1, m2" yields the key "
            ' m2".
            If securityMenuIDs = "-1" Then
                ids = GetFromMenuConfig()
            Else
                Dim source() As String = securityMenuIDs.Split(",".ToCharArray)
                For index As Integer = 0 To source.Length - 1
                    ids.Add(source(index))
                Next
            End If
            Dim lst As New Dictionary(Of String, ITreeNode)
            Dim item As MenuItem
            For index As Integer = 0 To ids.Count - 1
                ' Only ID is set, because Menu.Merge uses these nodes solely as a key set through
                ' ContainsKey.
                item = New MenuItem
                item.ID = ids(index)
                If Not lst.Keys.Contains(item.ID) Then
                    lst.Add(item.ID, item)
                Else
                    Debug.WriteLine(item.ID)
                End If

            Next
            Return lst
        End Function

        ''' <summary>
        ''' Lists each group Id before the Ids of that group's menus, in configuration order, with
        ''' blanks and repeats dropped by Add.
        ''' </summary>
        Public Function GetFromMenuConfig() As IList(Of String)
            Dim meunuConfig As MenusConfigSection = MenusConfigManager.LoadMenusConfig
            Dim ids As IList(Of String) = New List(Of String)
            For indexGroup As Integer = 0 To meunuConfig.MenuGroups.Count - 1
                'Add First Menu
                Add(ids, meunuConfig.MenuGroups(indexGroup).Id)
                For indexMenuItem As Integer = 0 To meunuConfig.MenuGroups(indexGroup).MenuCollections.Count - 1
                    Add(ids, meunuConfig.MenuGroups(indexGroup).MenuCollections(indexMenuItem).ID)
                Next
            Next
            Return ids
        End Function

        Private Sub Add(ByVal sourceList As IList(Of String), ByVal id As String)
            If Not id.Trim = String.Empty And Not sourceList.Contains(id) Then
                sourceList.Add(id)
            End If
        End Sub

    End Class
End Namespace
