''' <summary>
''' Two-way choice between a horizontal and a vertical orientation.
''' </summary>
Public Enum Distribution
    Horizontal
    Vertical
End Enum
