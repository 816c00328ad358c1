Option Strict Off
Option Explicit On

''' <summary>
''' A short example host of the DesignerCanvas: a row of buttons over a scrolling page.
''' </summary>
Public Class frmExample
    Inherits Form

    ''' <summary>
    ''' The canvas sits inside mPage, whose AutoScroll adds scroll bars when the canvas is larger
    ''' than the visible page.
    ''' </summary>
    Private WithEvents mCanvas As New DesignerCanvas()
    Private mButtons As New FlowLayoutPanel() With {.Dock = DockStyle.Top, .AutoSize = True}
    Private mPage As New Panel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}

    Public Sub New()
        Text = "Form designer example"
        Size = New Size(1100, 850)
        mCanvas.GridEnabled = True
        mCanvas.GhostModeObjectsAlignment = DesignerCanvas.AlignmentModes.TopLeft
        ' WinForms docks the controls added last first. mButtons therefore takes the top strip,
        ' and mPage fills what is left.
        mPage.Controls.Add(mCanvas)
        Controls.Add(mPage)
        Controls.Add(mButtons)

        AddButton("Select", Sub() SetTool(DesignerCanvas.ToolModes.None))
        AddButton("Rectangle", Sub() SetTool(DesignerCanvas.ToolModes.DrawRectangle))
        AddButton("Ellipse", Sub() SetTool(DesignerCanvas.ToolModes.DrawEllipse))
        AddButton("Line", Sub() SetTool(DesignerCanvas.ToolModes.DrawLine))
        ' This button switches off drawing, loads the canvas's default text into the text template
        ' and arms an 80 × 20 text ghost.
        AddButton("Text", Sub()
                              SetTool(DesignerCanvas.ToolModes.None)
                              mCanvas.Temporary_TextObject.TextValue = mCanvas.DefaultNewText
                              mCanvas.GhostSize = New SizeF(80, 20)
                              mCanvas.GhostType = DesignerCanvas.GhostMode.Text
                          End Sub)
        AddButton("Align left", Sub() mCanvas.AlignSelectedWithUndo("Left"))
        AddButton("Align top", Sub() mCanvas.AlignSelectedWithUndo("Top"))
        AddButton("Distribute", Sub() mCanvas.DistributeSelected(Distribution.Horizontal))
        AddButton("Undo", Sub() mCanvas.UndoManager.Undo())
        AddButton("Redo", Sub() mCanvas.UndoManager.Redo())
        AddButton("Zoom +", Sub() mCanvas.ZoomIn())
        AddButton("Zoom -", Sub() mCanvas.ZoomOut())
    End Sub

    Private Sub AddButton(caption As String, action As Action)
        Dim btn As New Button() With {.Text = caption, .AutoSize = True}
        ' Every button repaints the canvas after its action, so changes from actions that do not
        ' invalidate it themselves appear at once.
        AddHandler btn.Click, Sub()
                                  action()
                                  mCanvas.Invalidate()
                              End Sub
        mButtons.Controls.Add(btn)
    End Sub

    ''' <summary>
    ''' GhostType is cleared before the tool changes, so a text ghost armed by the Text button does
    ''' not stay active under another tool.
    ''' </summary>
    Private Sub SetTool(tool As DesignerCanvas.ToolModes)
        mCanvas.GhostType = DesignerCanvas.GhostMode.None
        mCanvas.CurrentTool = tool
    End Sub

End Class

Public Module mExample
    Public Sub Main()
        ' Visual styles must be enabled before the first form is created for its controls to use
        ' them.
        Application.EnableVisualStyles()
        Application.Run(New frmExample())
    End Sub
End Module
