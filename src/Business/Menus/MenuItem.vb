' Holds one menu node, either a top-level group or a menu entry, as a serializable ITreeNode. It
' carries display settings copied from configuration by MenuItemHelp. It also holds the tree
' fields ID, ParenID, FirstChild and NextBrother that tie it into the tree MenuDisplayMode walks.
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic

Namespace Business.Menus
    ''' <summary>
    ''' Being serializable means reference fields such as FirstChild, NextBrother and RelationInfo
    ''' are serialized with the node, so their values must be serializable too.
    ''' </summary>
    <Serializable()> _
    Public Class MenuItem
        Implements ITreeNode
        ''' <summary>
        ''' Filled from the configured FunctionID; the root that Menu.CreateMenu adds uses "0".
        ''' </summary>
        Private m_formID As String
        ''' <summary>
        ''' Backs ID, the key used in every menu dictionary and the only thing Menu.Merge compares.
        ''' </summary>
        Private m_menuId As String
        ''' <summary>
        ''' Defaults to "0", so an item whose parent is never set counts as a child of the root node
        ''' Id "0".
        ''' </summary>
        Private m_parentMenuID As String = "0"
        Private m_name As String
        Private m_checked As Boolean
        Private m_image As String
        Private m_showShortCutKeys As Boolean
        ''' <summary>
        ''' Only MenuControlType.MenuItem lets MenuDisplayMode build this node's children.
        ''' </summary>
        Private m_controlType As MenuControlType
        Private m_onclick As String
        Private m_enalbed As Boolean
        ''' <summary>
        ''' Groups are placed on the MenuStrip by PositionIndex; other items go into a parent's
        ''' drop-down.
        ''' </summary>
        Private m_isMenuGroup As Boolean = False
        Private m_flag As Integer
        ''' <summary>
        ''' Used only for groups: the MenuStrip insertion index, appended instead when it is not
        ''' below the strip's current item count.
        ''' </summary>
        Private m_positionIndex As Integer
        ''' <summary>
        ''' Set for menu entries by SetMenuItem, while groups get m_shortcutKey through
        ''' SetMenuGroupItem.
        ''' </summary>
        Private m_shortcutKeys As String
        Private m_shortcutKey As String
        Private m_firstChild As ITreeNode
        Private m_nextBrother As ITreeNode
        ''' <summary>
        ''' Typed Object to fit ITreeNode; for nodes built by MenuItemHelp it holds the configured
        ''' FunctionID, the same value as m_formID.
        ''' </summary>
        Private m_relationInfo As Object
        Public Property Enabled() As Boolean
            Get
                Return Me.m_enalbed
            End Get
            Set(ByVal value As Boolean)
                Me.m_enalbed = value
            End Set
        End Property

        Public Property Checked() As Boolean
            Get
                Return Me.m_checked
            End Get
            Set(ByVal value As Boolean)
                Me.m_checked = value
            End Set
        End Property

        Public Property Image() As String
            Get
                Return Me.m_image
            End Get
            Set(ByVal value As String)
                Me.m_image = value
            End Set
        End Property

        Public Property ShowShortCutKeys() As Boolean
            Get
                Return Me.m_showShortCutKeys
            End Get
            Set(ByVal value As Boolean)
                Me.m_showShortCutKeys = value
            End Set
        End Property

        Public Property ControlType() As MenuControlType
            Get
                Return Me.m_controlType
            End Get
            Set(ByVal value As MenuControlType)
                Me.m_controlType = value
            End Set
        End Property

        Public Property OnClick() As String
            Get
                Return Me.m_onclick
            End Get
            Set(ByVal value As String)
                Me.m_onclick = value
            End Set
        End Property

        Public Property IsMenuGroup() As Boolean
            Get
                Return Me.m_isMenuGroup
            End Get
            Set(ByVal value As Boolean)
                Me.m_isMenuGroup = value
            End Set
        End Property

        Public Property PositionIndex() As Integer
            Get
                Return Me.m_positionIndex
            End Get
            Set(ByVal value As Integer)
                Me.m_positionIndex = value
            End Set
        End Property

        Public Property ShortcutKeys() As String
            Get
                Return Me.m_shortcutKeys
            End Get
            Set(ByVal value As String)
                Me.m_shortcutKeys = value
            End Set
        End Property

        Public Property ShortcutKey() As String
            Get
                Return Me.m_shortcutKey
            End Get
            Set(ByVal value As String)
                Me.m_shortcutKey = value
            End Set
        End Property

        Public Property FormID() As String
            Get
                Return Me.m_formID
            End Get
            Set(ByVal value As String)
                Me.m_formID = value
            End Set
        End Property

        ''' <summary>
        ''' Menu.CreateMenu sets both FirstChild and NextBrother to Nothing on the root before
        ''' passing the dictionary to TreeManager.
        ''' </summary>
        Public Property FirstChild() As ITreeNode Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.FirstChild
            Get
                Return Me.m_firstChild
            End Get
            Set(ByVal value As ITreeNode)
                Me.m_firstChild = value
            End Set
        End Property

        Public Property Flag() As Integer Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.Flag
            Get
                Return Me.m_flag
            End Get
            Set(ByVal value As Integer)
                Me.m_flag = value
            End Set
        End Property

        Public Property ID() As String Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.ID
            Get
                Return Me.m_menuId
            End Get
            Set(ByVal value As String)
                Me.m_menuId = value
            End Set
        End Property

        Public Property Name() As String Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.Name
            Get
                Return Me.m_name
            End Get
            Set(ByVal value As String)
                Me.m_name = value
            End Set
        End Property

        Public Property NextBrother() As ITreeNode Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.NextBrother
            Get
                Return Me.m_nextBrother
            End Get
            Set(ByVal value As ITreeNode)
                Me.m_nextBrother = value
            End Set
        End Property

        Public Property ParenID() As String Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.ParenID
            Get
                Return Me.m_parentMenuID
            End Get
            Set(ByVal value As String)
                Me.m_parentMenuID = value
            End Set
        End Property

        Public Property RelationInfo() As Object Implements Fenbevel.Framework.Common.Utility.TreeArithmetic.ITreeNode.RelationInfo
            Get
                Return m_relationInfo
            End Get
            Set(ByVal value As Object)
                m_relationInfo = value
            End Set
        End Property
    End Class
End Namespace
