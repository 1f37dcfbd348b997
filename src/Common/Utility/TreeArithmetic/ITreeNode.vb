Namespace Common.Utility.TreeArithmetic
    ''' <summary>
    ''' 树节点
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ITreeNode
        ''' <summary>
        ''' ID is the key under which TreeManager finds a node in its dictionary, and a child's
        ''' ParenID must equal its parent's ID.
        ''' </summary>
        Property ID() As String
        Property Name() As String
        ''' <summary>
        ''' 上级节点ID，根节点为空
        ''' </summary>
        Property ParenID() As String
        ''' <summary>
        ''' FirstChild and NextBrother form a first-child, next-sibling chain:
        ''' TreeManager.GetTreeArithmetic sets both, and GetDirectnessChildren walks them.
        ''' </summary>
        Property FirstChild() As ITreeNode
        Property NextBrother() As ITreeNode
        Property Flag() As Integer
        Property RelationInfo() As Object
    End Interface

    ''' <summary>
    ''' 树的算法
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ITreeArithmetic
        ''' <summary>
        ''' In the dictionary-based implementation, an empty ParenID makes a node a root and a
        ''' missing FirstChild makes it a leaf.
        ''' </summary>
        Function GetRootNode() As ITreeNode
        Function GetParent(ByVal node As ITreeNode) As ITreeNode
        Function IsRoot(ByVal node As ITreeNode) As Boolean
        Function IsLeaf(ByVal node As ITreeNode) As Boolean
        ''' <summary>
        ''' 获取直接子节点
        ''' </summary>
        Function GetDirectnessChildren(ByVal node As ITreeNode) As IList(Of ITreeNode)
    End Interface
End Namespace
