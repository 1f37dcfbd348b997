Namespace Common.Utility.TreeArithmetic
    ''' <summary>
    ''' 树管理类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class TreeManager
        ''' <summary>
        ''' Links the nodes by ParenID into FirstChild and NextBrother, children in the
        ''' dictionary's order. A node whose parent is not in the dictionary is left unlinked.
        ''' </summary>
        Public Shared Function GetTreeArithmetic(ByVal treeDictionary As IDictionary(Of String, ITreeNode)) As ITreeArithmetic
            ' Holds, per parent ID, the child linked most recently, so each later child is
            ' appended after it as NextBrother in a single pass. Example: values 0, A, A1, B, A2
            ' give 0 with children A then B, and A with children A1 then A2.
            Dim lastChild As New Dictionary(Of String, ITreeNode)
            For Each node As ITreeNode In treeDictionary.Values
                ' Roots, which have an empty ParenID, and orphans, whose parent key is absent, are
                ' skipped and get no links.
                If Not String.IsNullOrEmpty(node.ParenID) AndAlso treeDictionary.ContainsKey(node.ParenID) Then
                    If lastChild.ContainsKey(node.ParenID) Then
                        lastChild(node.ParenID).NextBrother = node
                    Else
                        ' The first child met for a parent becomes its FirstChild; later children
                        ' are chained from lastChild.
                        treeDictionary(node.ParenID).FirstChild = node
                    End If
                    lastChild(node.ParenID) = node
                End If
            Next
            ' The returned object keeps this same dictionary, now linked, so later changes to the
            ' dictionary are seen by it.
            Return New TreeArithmeticImpl(treeDictionary)
        End Function
    End Class

    ''' <summary>
    ''' 基于字典的树算法实现
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class TreeArithmeticImpl
        Implements ITreeArithmetic
        ''' <summary>
        ''' Holds the dictionary reference passed in, not a copy.
        ''' </summary>
        Private m_tree As IDictionary(Of String, ITreeNode)

        Public Sub New(ByVal tree As IDictionary(Of String, ITreeNode))
            m_tree = tree
        End Sub

        ''' <summary>
        ''' Returns the first node in dictionary order whose ParenID is empty, or Nothing if there
        ''' is none; with several roots, only the first is found.
        ''' </summary>
        Public Function GetRootNode() As ITreeNode Implements ITreeArithmetic.GetRootNode
            For Each node As ITreeNode In m_tree.Values
                If IsRoot(node) Then
                    Return node
                End If
            Next
            Return Nothing
        End Function

        Public Function GetParent(ByVal node As ITreeNode) As ITreeNode Implements ITreeArithmetic.GetParent
            ' A root has no parent, and neither does an orphan such as X1, whose parent X is not a
            ' key.
            If IsRoot(node) OrElse Not m_tree.ContainsKey(node.ParenID) Then
                Return Nothing
            End If
            Return m_tree(node.ParenID)
        End Function

        Public Function IsRoot(ByVal node As ITreeNode) As Boolean Implements ITreeArithmetic.IsRoot
            Return String.IsNullOrEmpty(node.ParenID)
        End Function

        Public Function IsLeaf(ByVal node As ITreeNode) As Boolean Implements ITreeArithmetic.IsLeaf
            Return node.FirstChild Is Nothing
        End Function

        ''' <summary>
        ''' Follows FirstChild and then each NextBrother, so the list keeps the order in which the
        ''' children were linked; a leaf gives an empty list.
        ''' </summary>
        Public Function GetDirectnessChildren(ByVal node As ITreeNode) As IList(Of ITreeNode) Implements ITreeArithmetic.GetDirectnessChildren
            Dim children As IList(Of ITreeNode) = New List(Of ITreeNode)
            Dim child As ITreeNode = node.FirstChild
            While child IsNot Nothing
                children.Add(child)
                child = child.NextBrother
            End While
            Return children
        End Function
    End Class
End Namespace
