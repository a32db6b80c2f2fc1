''' <summary>
''' Enumerates two layout values, Horisontal and Vertical, numbered 0 and 1 by default.
''' </summary>
Public Enum FrameLayouts
    Horisontal
    Vertical
End Enum
