''' <summary>
''' Shared module holding count values and enums for operating modes and devices.
''' </summary>
Module GlobalStuff
    Public AbsoluteFullCount As Double = 446400
    ''' <summary>
    ''' Set once at initialization: 446400 / 2 = 223200.
    ''' </summary>
    Public AbsoluteCountHalf As Double = AbsoluteFullCount / 2
    Public Enum OpMode
        Normal = 0
        Analyzer
        Simulate = 3
    End Enum
    Enum Devices
        None
        MR320
        MR330
    End Enum


End Module
