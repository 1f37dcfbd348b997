' Picks the display strategy for a menu tree: FunctionDisplayMode.Menu yields a MenuDisplayMode,
' and any other mode value yields a TreeDisplayMode built on the same item.
Imports Fenbevel.Framework.Common.Utility.TreeArithmetic
Imports Fenbevel.Framework.Interfaces.Framework
Namespace Business.Menus
    Public Class FunctionDisplayModeFactory
        Public Shared Function CreateInstance(ByVal item As MenuItem, ByVal mode As FunctionDisplayMode) As IFunctionDisplayMode
            If mode = FunctionDisplayMode.Menu Then
                Return New MenuDisplayMode(item)
            Else
                Return New TreeDisplayMode(item)
            End If

        End Function
    End Class
End Namespace
