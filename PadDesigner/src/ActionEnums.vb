''' <summary>
''' No member has 0, so an unset ActionTypes field holds an undefined value.
''' </summary>
Public Enum ActionTypes
    SendCommand = 1
    SendVirtualCommand = 2
    SendVirtualLabelCommand = 3
    SendDataToWeb = 4
    LaunchWebsite = 5
    PageJump = 6
    ExitApp = 7
    SendVirtualNumberCommand = 8
    DisableAutoLock = 9
    EnableAutoLock = 10
    PlaySound = 11
    DisconnectFromDevice = 12
    ConnectToDevice = 13
    ScreenBrightness = 14
    Delay = 15
    LogToDatabase = 16
End Enum

''' <summary>
''' Normal is 0, so an unset ActionCommandTypes field reads as Normal.
''' </summary>
Public Enum ActionCommandTypes
    Normal = 0
    ExecuteManually = 1
    ExecuteMacro = 2
    PlayMovie = 3
End Enum

Public Enum ActionClassTypes
    ''' <summary>
    ''' The first eight members run 1 to 8 and the rest start at 100, so 9 to 99 match no member.
    ''' </summary>
    Release = 1
    Press = 2
    SwipeUp = 3
    SwipeDown = 4
    SwipeLeft = 5
    SwipeRight = 6
    DoubleTap = 7
    PressHold = 8
    AppLoad = 100
    PageLoad = 101
    DeviceFeedback = 102
    NumberChange = 103
    AppWakeUp = 104
    FaceDetection = 105
    TimedMacro = 106
    PebbleButtonPress = 107
End Enum

Public Enum ActionConditionTypes
    ''' <summary>
    ''' As with ActionTypes, no member is 0, so a zero value matches neither condition kind.
    ''' </summary>
    SpecificMatch = 1
    Regex = 2
End Enum
