Namespace Model.Development

''' <summary>
''' Priority of a task, bug report or feature request. Other values are stored as given.
''' </summary>
Public Enum DEV_Priorities
    Low = 0
End Enum

''' <summary>
''' State of a task, bug report or feature request. Other values are stored as given.
''' </summary>
Public Enum DEV_States
    Open = 0
End Enum

''' <summary>
''' Test state of a task and of its test logs. Other values are stored as given.
''' </summary>
Public Enum DEV_TestStates
    NotTested = 0
End Enum

''' <summary>
''' What a document or link belongs to. Other values are stored as given.
''' </summary>
Public Enum DEV_LinkType
    Task = 0
End Enum

End Namespace
