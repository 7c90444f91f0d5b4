''' <summary>
''' Enumerations of macro trigger kinds, macro time bases (absolute or before or after sunrise or
''' sunset), device kinds, and CentroDeviceType. Every enum here starts at 0, so an unset field
''' reads as its first member. DeviceTypes runs 0 to 18, then 98 and 99, so 19 to 97 match no
''' member.
''' </summary>
Public Enum MacroTypes
    Manually = 0
    Daily = 1
    Repeated = 2
    SpecificDateTime = 3
    Relative = 4
    InputActivated = 5
    InputDeactivated = 6
    VariableChange = 7
End Enum

Public Enum MacroTimeTypes
    Absolute = 0
    AfterSunset = 1
    BeforeSunset = 2
    AfterSunrise = 3
    BeforeSunrise = 4
End Enum

Public Enum DeviceTypes
    Generic_Device = 0
    Crestron_Processor = 1
    Lutron_Processor = 2
    Rako_Processor = 3
    MarineMagicEye_Processor = 4
    Nuvo_System = 5
    Opus_System = 6
    Systemline_Controller = 7
    Systemline_MusicServer = 8
    RedEye_Unit = 9
    LegrandMyHome = 10
    CBus = 11
    Heatmiser_Wifi = 12
    Futronix_Lighting = 13
    HDL_Gateway = 14
    Heatmiser_Neo_Hub = 15
    Texecom_Alarm = 16
    Artnet_DMX = 17
    Nest = 18
    JalneRo_Processor = 99
    JalneRo_CentroC = 98
End Enum

''' <summary>
''' clsCentroDriver.DeviceType values, in the order CreateCentroDrivers adds the drivers.
''' </summary>
Public Enum CentroDeviceType
    HeatmiserMainWifi = 0
    TexecomAlarm = 1
    HeatmiserNeo = 2
    Nest = 3
End Enum
