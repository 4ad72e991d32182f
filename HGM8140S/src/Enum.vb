' Declares byte-backed codes that classify display nodes and pages.
Option Strict On

Public Enum Enum_NodeType As Byte
    NoDragMove = 0
    FullPage_Alarm = 1
    FullPage_UserPage = 2
    StatusRow = 3
    FullRow_Str = 4
    FullRow_Icon = 5
    FullRow_Value = 6
    HalfRow_Str = 7
    HalfRow_Icon = 8
    HalfRow_Value = 9
End Enum

Public Enum Enum_PageType As Byte
    NewPage = 0
    NormalPage = 1
    ''' <summary>
    ''' Value 2 here but 1 in Enum_NodeType, so a numeric cast between the enums maps it to
    ''' FullPage_UserPage.
    ''' </summary>
    FullPage_Alarm = 2
    FullPage_UserPage = 3
End Enum
