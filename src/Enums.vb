''' <summary>
''' Explicit values keep stored numbers stable; zero, the default, is Clockwise.
''' </summary>
Public Enum Direction
    Clockwise = 0
    AntiClockwise = 1
End Enum

Public Enum Orientation
    Rotate = 0
End Enum
