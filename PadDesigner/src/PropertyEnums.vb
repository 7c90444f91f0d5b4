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

''' <summary>
''' Label DisplayTransition values, the positions of the transition list: from below, from
''' above, from left, from right, appear.
''' </summary>
Public Enum TransitionTypes
    Transition_Bottom = 0
    Transition_Top = 1
    Transition_Left = 2
    Transition_Right = 3
    Transition_Flash = 4
End Enum

''' <summary>
''' FutronixOperationType values: 0 shows zone and scene, 1 shows channel.
''' </summary>
Public Enum PageObjectOperationType
    Scene = 0
    Channel = 1
End Enum

''' <summary>
''' NuvoCommand values, the positions of the list FillinNuvoCommands builds.
''' </summary>
Public Enum NuvoCommands
    None = 0
    Power_On = 1
    Power_Off = 2
    Select_Source = 3
    Volume_Up = 4
    Volume_Down = 5
    SetMuteONORTalkover = 6
    SetMuteOFFORTalkoverOFF = 7
    PlayOrPause = 8
    Skip_Back = 9
    Skip_Forward = 10
End Enum

''' <summary>
''' LegrandMyHomeCategory values, the positions of cboWhat in frmLegrandMyHomeSetup.
''' </summary>
Public Enum LegrandMyHomeCategoryEnum
    Light = 0
    Motor = 1
    Temperature = 2
End Enum
