' Implements IFunctionDisplayMode for a single menu item that is kept from construction.
Imports System.ComponentModel
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Interfaces.Framework

Namespace Business.Menus
    Public Class TreeDisplayMode
        Implements IFunctionDisplayMode

        ''' <summary>
        ''' Set only by the constructor; Create below does not read it.
        ''' </summary>
        Private m_Item As MenuItem
        Sub New(ByVal item As MenuItem)
            m_Item = item
        End Sub
#Region "IDisplayMode 成员"
        ''' <summary>
        ''' Receives the function tree and the target component, and leaves the component unchanged.
        ''' </summary>
        Public Sub Create(ByVal tree As ITreeArithmetic, ByVal container As Component) Implements IFunctionDisplayMode.Create

        End Sub
#End Region
    End Class
End Namespace
