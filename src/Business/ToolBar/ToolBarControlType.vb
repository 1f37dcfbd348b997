' Lists the kinds of controls a tool bar can hold, each identified by its implicit integer value.
Namespace Business.ToolBar
    ''' <summary>
    ''' 一下顺序不能更改的，引用处为Index的值
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ToolBarControlType
        ''' <summary>
        ''' Values start at 0 here and rise by one per member, so ProgressBar is 7.
        ''' </summary>
        Button
        Label
        SplitButton
        DropDownButton
        Separator
        TextBox
        ComboBox
        ProgressBar
    End Enum
End Namespace
