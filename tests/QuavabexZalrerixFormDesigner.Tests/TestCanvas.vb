Imports Quavabex.Zalrerix.FormDesigner

' The canvas with its own mouse and key handlers called as its window calls them: coordinates are
' control pixels, the left button, no modifier keys. Snapping is off and ghosts anchor at their top left,
' so the numbers in the tests are plain.
Friend Class TestCanvas
    Inherits DesignerCanvas

    Public Sub New()
        SnapEnabled_Move = False
        SnapEnabled_Resize = False
        GhostModeObjectsAlignment = AlignmentModes.TopLeft
        ' The first mouse move takes the snapping settings over.
        MoveTo(0, 0)
    End Sub

    Public Sub Press(x As Integer, y As Integer)
        OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Public Sub MoveTo(x As Integer, y As Integer)
        OnMouseMove(New MouseEventArgs(MouseButtons.None, 0, x, y, 0))
    End Sub

    Public Sub Release(x As Integer, y As Integer)
        OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Public Sub Click(x As Integer, y As Integer)
        MoveTo(x, y)
        Press(x, y)
        Release(x, y)
    End Sub

    Public Sub Drag(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer)
        MoveTo(x1, y1)
        Press(x1, y1)
        MoveTo(x2, y2)
        Release(x2, y2)
    End Sub

    Public Sub PressKey(key As Keys)
        OnKeyDown(New KeyEventArgs(key))
    End Sub

End Class
