' Enumerations for the annotation tools, mouse-button states, shape styles, corner rounding and
' toolbar docking positions.
Imports System.Drawing.Drawing2D

Public Enum OperateType
    None
    DrawRectangle
    DrawEllipse
    DrawArrow
    DrawLine
    DrawText
    HighLight
End Enum

Public Enum ButtonStatus
    LeftDown
    LeftUp
    RightDown
    RightUp
    None
End Enum

''' <summary>
''' Numbering differs from OperateType: Line is 5 here but DrawLine is 4 there, so a numeric cast
''' between them mismatches.
''' </summary>
Public Enum DrawStyle
    None
    Rectangle
    Ellipse
    Arrow
    Text
    Line
    HighLight
    ImageFilter
End Enum

Public Enum RoundStyle
    None
    All
    Left
    Right
    Top
    Bottom
End Enum

Public Enum DrawToolsDockStyle
    None
    Top
    BottomUp
    Bottom
End Enum
