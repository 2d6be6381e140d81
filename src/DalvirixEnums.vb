''' <summary>
''' Undefined and NotDefined are the same value: no region chosen yet.
''' </summary>
Public Enum DalvirixRegion
    Undefined = 0
    NotDefined = 0
    AM = 1
    AP = 2
End Enum

''' <summary>
''' Unknown, Undefined and NotDefined are the same value. TW and ZH are both Traditional Chinese.
''' </summary>
Public Enum DalvirixLanguage
    Unknown = 0
    Undefined = 0
    NotDefined = 0
    EN = 1
    ES = 2
    FR = 3
    PT = 4
    DEV = 5
    CN = 6
    TW = 7
    ZH = 7
End Enum

Public Enum DalvirixAmUnitType
    Imperial = 0
    Metric = 1
End Enum

Public Enum DalvirixProjectStatus
    Open = 0
    Closed = 1
End Enum

Public Enum ValveApplicationMode
    Water = 0
    Steam = 1
End Enum

Public Enum ScheduleTableName
    Valves = 0
End Enum
