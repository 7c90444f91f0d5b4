''' <summary>
''' Numbering starts at 1, so an unset field holds 0, which is not a member.
''' </summary>
Public Enum PageObjectType
    Object_Button = 1
    Object_Image = 2
    Object_Label = 3
    Object_Gauge = 4
    Object_SubPage = 5
    Object_WebView = 6
    Object_iTunesBrowser = 7
    Object_ColorWheel = 8
End Enum

Public Enum VariableType
    Flag = 0
    Label = 1
    Number = 2
End Enum

Public Enum PageObjectAlignment
    Align_Center = 0
    Align_Left = 1
    Align_Right = 2
End Enum

Public Enum UndoTypes
    Page = 0
    ActionList = 1
    Action = 2
    CommandList = 3
End Enum
