''' <summary>
''' Message box kinds numbered 0 to 2; an unassigned variable defaults to Critical.
''' </summary>
Public Enum messageBoxStyle
    Critical = 0
    Information = 1
    Question = 2
End Enum
