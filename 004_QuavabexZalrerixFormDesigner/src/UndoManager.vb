''' <summary>
''' Keeps undo and redo stacks of actions. Executing an action runs its Redo, pushes it for undo and
''' clears any pending redos, while Undo and Redo move the top action from one stack to the other.
''' The shared Enabled flag applies to every instance: when it is off, execution skips recording and
''' Undo and Redo do nothing.
''' </summary>
Public Class UndoManager

    Private undoStack As New Stack(Of IUndoAction)
    Private redoStack As New Stack(Of IUndoAction)
    Public Shared Property Enabled As Boolean = True

    Public Sub ExecuteAction(ByVal action As IUndoAction)
        If Enabled Then
            action.Redo()
            undoStack.Push(action)
            redoStack.Clear()
        Else
            action.Redo()
        End If
    End Sub

#Region "UNDO/REDO"

    Public Sub Undo()
        If undoStack.Count > 0 And Enabled Then

            Dim action As IUndoAction = undoStack.Pop

            action.Undo()
            redoStack.Push(action)

        End If
    End Sub

    Public Sub Redo()
        If redoStack.Count > 0 And Enabled Then

            Dim action As IUndoAction = redoStack.Pop

            action.Redo()
            undoStack.Push(action)

        End If
    End Sub

#End Region



End Class

Public Interface IUndoAction
    Sub Undo()
    Sub Redo()
End Interface
