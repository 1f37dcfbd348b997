' Builds WinForms menu items from the tree, one node at a time. Create sends leaves to
' CreateLeafMenu and other nodes to CreateCompositeMenu. A composite node creates a fresh
' MenuDisplayMode for each direct child and calls Create on it, so the walk is recursive. The root
' creates no item and passes the MenuStrip down, while every other composite node makes its own
' ToolStripItem and passes it on as the container for its children.
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Interfaces.Framework
Imports Fenbevel.Framework.Business.Menus

Namespace Business.Menus
    Public Class MenuDisplayMode
        Implements IFunctionDisplayMode

        ''' <summary>
        ''' The tree node this instance renders, one instance per node.
        ''' </summary>
        Private m_Item As MenuItem
        ''' <summary>
        ''' Built lazily by MenuStripHelp and reused if Create runs again on this instance, though
        ''' the recursion here always makes new instances.
        ''' </summary>
        Private _toolStripItem As ToolStripItem
        Public Sub New(ByVal item As MenuItem)
            Me.m_Item = item
        End Sub

        Private Sub CreateLeafMenu(ByVal tree As ITreeArithmetic, ByVal container As System.ComponentModel.Component)
            If _toolStripItem Is Nothing Then
                _toolStripItem = MenuStripHelp.CreateMenuItem(m_Item)
            End If
            ' A leaf with no parent, such as a root alone in the tree, adds nothing.
            Dim parent As ITreeNode = tree.GetParent(m_Item)
            If Not parent Is Nothing Then
                ' A group must arrive with the MenuStrip as its container; any other container
                ' makes the implicit conversion below fail with an InvalidCastException.
                If m_Item.IsMenuGroup Then
                    Dim containerStrip As MenuStrip = container
                    ' Example: with 3 items on the strip, PositionIndex 1 inserts at index 1,
                    ' while PositionIndex 5 appends at the end.
                    If containerStrip.Items.Count > m_Item.PositionIndex Then
                        containerStrip.Items.Insert(m_Item.PositionIndex, _toolStripItem)
                    Else
                        containerStrip.Items.Add(_toolStripItem)
                    End If
                Else
                    ' A non-group leaf is added only when its parent is a MenuItem control and the
                    ' container is a ToolStripMenuItem, as in CreateCompositeMenu. One hung straight
                    ' under the root (container MenuStrip) is left out.
                    If DirectCast(parent, MenuItem).ControlType = MenuControlType.MenuItem AndAlso TypeOf container Is ToolStripMenuItem Then
                        DirectCast(container, ToolStripMenuItem).DropDownItems.Add(_toolStripItem)
                    End If
                End If
            End If

        End Sub

        Private Sub CreateCompositeMenu(ByVal tree As ITreeArithmetic, ByVal container As System.ComponentModel.Component)
            ' The root passes the container it received, the MenuStrip, straight to its children,
            ' so top-level groups land on the strip itself.
            If tree.IsRoot(m_Item) Then
                Dim children As IList(Of ITreeNode) = tree.GetDirectnessChildren(m_Item)
                Dim child As ITreeNode
                Dim displayMode As MenuDisplayMode
                For i As Integer = 0 To children.Count - 1
                    child = children(i)
                    displayMode = New MenuDisplayMode(child)
                    displayMode.Create(tree, container)
                Next
            Else
                'Create Menu 
                If _toolStripItem Is Nothing Then
                    _toolStripItem = MenuStripHelp.CreateMenuItem(m_Item)
                End If
                If m_Item.IsMenuGroup Then
                    Dim containerStrip As MenuStrip = container
                    If containerStrip.Items.Count > m_Item.PositionIndex Then
                        containerStrip.Items.Insert(m_Item.PositionIndex, _toolStripItem)
                    Else
                        containerStrip.Items.Add(_toolStripItem)
                    End If
                Else
                    ' A non-group composite node is attached only under a ToolStripMenuItem; on
                    ' any other container its item is built but not attached.
                    If TypeOf container Is ToolStripMenuItem Then
                        DirectCast(container, ToolStripMenuItem).DropDownItems.Add(_toolStripItem)
                    End If
                End If
                'Create SubMenu 
                If m_Item.ControlType = MenuControlType.MenuItem Then
                    Dim children As IList(Of ITreeNode) = tree.GetDirectnessChildren(m_Item)
                    Dim child As ITreeNode
                    Dim displayMode As MenuDisplayMode
                    For i As Integer = 0 To children.Count - 1
                        child = children(i)
                        displayMode = New MenuDisplayMode(child)
                        displayMode.Create(tree, _toolStripItem)
                    Next
                End If
            End If
        End Sub

        Public Sub Create(ByVal tree As Common.Utility.TreeArithmetic.ITreeArithmetic, ByVal container As System.ComponentModel.Component) Implements Interfaces.Framework.IFunctionDisplayMode.Create
            If tree.IsLeaf(m_Item) Then
                CreateLeafMenu(tree, container)
            Else
                CreateCompositeMenu(tree, container)
            End If
        End Sub


    End Class
End Namespace
