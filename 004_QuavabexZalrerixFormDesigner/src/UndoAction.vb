' Commands that let canvas edits be undone and redone. The resize and transform commands keep
' before and after snapshots keyed by object, and write the chosen snapshot back onto each object.
' The ungroup command swaps a group for its children on the canvas and back. Redo also carries out
' the first run, because the undo manager calls it when executing an action.
Imports System.Drawing

Public Class ResizeUndoCommand
    Implements IUndoAction

    ''' <summary>
    ''' The constructor replaces these initial dictionaries and keeps the ones it is given, without
    ''' copying them.
    ''' </summary>
    Private ReadOnly beforeState As New Dictionary(Of DesignerObject, RectangleF)
    Private ReadOnly afterState As New Dictionary(Of DesignerObject, RectangleF)

    Public Sub New(ByVal beforeState As Dictionary(Of DesignerObject, RectangleF), ByVal afterState As Dictionary(Of DesignerObject, RectangleF))
        Me.beforeState = beforeState
        Me.afterState = afterState
    End Sub

    Public Sub Undo() Implements IUndoAction.Undo
        ' Only objects present in the snapshot are touched, and each stored rectangle supplies
        ' both the location and the size.
        For Each pair In Me.beforeState
            pair.Key.Location = pair.Value.Location
            pair.Key.Size = pair.Value.Size
        Next
    End Sub

    Public Sub Redo() Implements IUndoAction.Redo
        For Each pair In Me.afterState
            pair.Key.Location = pair.Value.Location
            pair.Key.Size = pair.Value.Size
        Next
    End Sub

End Class
Public Class TransformUndoCommand
    Implements IUndoAction

    Private ReadOnly beforeState As Dictionary(Of DesignerObject, TransformState)
    Private ReadOnly afterState As Dictionary(Of DesignerObject, TransformState)

    Public Sub New(beforeState As Dictionary(Of DesignerObject, TransformState),
                   afterState As Dictionary(Of DesignerObject, TransformState))

        Me.beforeState = beforeState
        Me.afterState = afterState
    End Sub

    Public Sub Undo() Implements IUndoAction.Undo
        ApplyState(beforeState)
    End Sub

    Public Sub Redo() Implements IUndoAction.Redo
        ApplyState(afterState)
    End Sub

    Private Sub ApplyState(state As Dictionary(Of DesignerObject, TransformState))
        For Each kvp In state

            Dim obj = kvp.Key
            Dim ts = kvp.Value

            obj.Location = ts.Location
            obj.Size = ts.Size

            ' The radius is written back only for rounded rectangles whose snapshot recorded one;
            ' for other objects, only location and size are restored.
            If TypeOf obj Is RoundedRectangleObject AndAlso ts.Radius.HasValue Then
                CType(obj, RoundedRectangleObject).CornerRadius = ts.Radius.Value
            End If

        Next
    End Sub

End Class

Public Class UngroupAction
    Implements IUndoAction
    Private Canvas As DesignerCanvas
    Private Group As DesignerGroup

    Sub New(canvas As DesignerCanvas, group As DesignerGroup)
        Me.Canvas = canvas
        Me.Group = group
    End Sub

    Public Sub Undo() Implements IUndoAction.Undo

        ' Undo puts the group back in place of its children, makes it the only selection, and
        ' repaints.
        For Each obj In Group.Children
            Canvas.Objects.Remove(obj)
        Next

        Canvas.Objects.Add(Group)

        Canvas.SelectedObjects.Clear()
        Canvas.SelectedObjects.Add(Group)
        Canvas.Invalidate()
    End Sub

    Public Sub Redo() Implements IUndoAction.Redo

        ' Ungrouping replaces the group in the canvas objects with its children and makes them the
        ' whole selection.
        Canvas.Objects.Remove(Group)

        Canvas.Objects.AddRange(Group.Children)

        Canvas.SelectedObjects.Clear()
        Canvas.SelectedObjects.AddRange(Group.Children)
        Canvas.Invalidate()

    End Sub

End Class
