' Parses shortcut text made of one modifier, a "+" and one key into a WinForms Keys value.
' ShortcutKeysFactory hands out this class as IShortcutKeys.
Imports System.Windows.Forms
Imports Fenbevel.Framework.Interfaces.Framework

Namespace Business.Menus
    ''' <summary>
    ''' 快捷键转换类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ShortcutKeys
        Implements IShortcutKeys

        ''' <summary>
        ''' 将形如 Ctrl+X 的字符串转换为快捷键
        ''' </summary>
        ''' <param name="shourcutKeys"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Convert(ByVal shourcutKeys As String) As Keys Implements IShortcutKeys.Convert
            Dim result As Keys
            ' A "+" after at least one character is required. Text with no "+", or with "+" first,
            ' returns the default Keys.None. For example, "Ctrl+S" splits into "Ctrl" and "S" and
            ' gives Keys.Control Or Keys.S. Only the first two parts are read.
            If shourcutKeys.IndexOf("+") > 0 Then
                Dim parts As String() = shourcutKeys.Split(New Char() {"+"c})
                result = GetControlKey(parts(0)) Or ConvertKey(parts(1))
            End If
            Return result
        End Function

        Private Function GetControlKey(ByVal key As String) As Keys
            Dim lowerKey As String = key.ToLower()
            Select Case lowerKey
                Case "ctrl"
                    Return Keys.Control
                Case "alt"
                    Return Keys.Alt
                Case "shift"
                    Return Keys.Shift
                ' Any modifier text other than ctrl, alt or shift, compared case-insensitively, is
                ' treated as Alt.
                Case Else
                    Return Keys.Alt
            End Select
        End Function

        Private Function ConvertKey(ByVal key As String) As Keys
            ' The key name is matched case-insensitively against Keys names, so "s" gives Keys.S.
            ' An unknown name throws ArgumentException to the caller.
            Return CType([Enum].Parse(GetType(Keys), key, True), Keys)
        End Function
    End Class
End Namespace
