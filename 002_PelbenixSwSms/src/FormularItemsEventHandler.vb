' Relays item events: a FormularItem calls these Raise methods through its EventHandler property,
' and the subscribers to this object's events learn of selection, release, dragging and the end of
' a drag.
Option Explicit On

Public Class FormularItemsEventHandler

    Public Event ItemSelected(Item As FormularItem)
    Public Event ItemReleased(Item As FormularItem)
    Public Event ItemMoving(Item As FormularItem)
    Public Event ItemMouseUp(Item As FormularItem)

    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Return mVersion
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 once all handlers have run. If a handler throws, the exception is swallowed, later
    ''' handlers are skipped and -1 is returned.
    ''' </summary>
    Function RaiseItemSelectedEvent(Item As FormularItem) As Long
        Try
            RaiseEvent ItemSelected(Item)
            RaiseItemSelectedEvent = 0
        Catch ex As Exception
            Dim exception1 As Exception = ex
            exception1 = Nothing
            Return -1
        End Try
    End Function

    Function RaiseItemReleasedEvent(Item As FormularItem) As Long
        Try
            RaiseEvent ItemReleased(Item)
            RaiseItemReleasedEvent = 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' FormularItem calls this on each mouse-move of a Shift-drag, after the item's Location has
    ''' already been updated.
    ''' </summary>
    Function RaiseItemMovingEvent(Item As FormularItem) As Long
        Try
            RaiseEvent ItemMoving(Item)
            RaiseItemMovingEvent = 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Raised only when a drag was in progress at mouse-up, not after a plain click.
    ''' </summary>
    Function RaiseItemMouseUpEvent(Item As FormularItem) As Long
        Try
            RaiseEvent ItemMouseUp(Item)
            RaiseItemMouseUpEvent = 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

End Class
