#Region "Imports"

Imports System.Drawing.Drawing2D

#End Region

#Region "Slider"

''' <summary>
''' Pointer states for custom-drawn controls, stored as single bytes.
''' </summary>
Friend Enum MouseState As Byte
    None = 0
    Over = 1
    Down = 2
    Block = 3
End Enum

#End Region
