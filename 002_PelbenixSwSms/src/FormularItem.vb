Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Security.AccessControl

''' <summary>
''' Picture box used as a form element: a plain left click selects it, a left drag with Shift held
''' moves it, and editor notifications go through the assigned FormularItemsEventHandler.
''' </summary>
Public Class FormularItem
    Inherits PictureBox

    Public Enum eItemAlignment
        Left = 0
        Middle = 1
        Right = 2
    End Enum
    ''' <summary>ItemSize: the glyph size of a text item, or 4 for a barcode.</summary>
    Public Enum eFontSize
        _12x16 = 0
        _16x24 = 1
        _48x16 = 2
        _48x24 = 3
        _Barcode = 4
    End Enum
    ''' <summary>The label an item belongs to, in the order of the designer's cboItemType.</summary>
    Public Enum eItemType
        [Single] = 0
        Total = 1
    End Enum
    Private mId As Long
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mxPos As Long
    Private myPos As Long
    Private mItemType As String
    Private mItemAlignment As eItemAlignment
    Private mItemText As String
    Private mItemSize As Long
    Private mItemName As String
    ''' <summary>
    ''' Must be assigned before the user clicks or drags the item, because the mouse handlers call
    ''' it directly.
    ''' </summary>
    Private mEventHandler As FormularItemsEventHandler
    Private mItemWidth As Long
    Private mItemHeight As Long
    Private mSelected As Boolean = False
    Private mDbId As Long
    Private mNewItem As Boolean = False
    Private mRemoveItem As Boolean = False
    Private mAddingItem As Boolean = False
    Private mEditingItem As Boolean = False
    Private mAllowEdit As Boolean = True
    Private mMaxChars As Long
#Region "Declarations"
    Private Const EVENT_STAYWITHINPARENTBOUNDSCHANGED As String = "StayWithinParentBoundsEvent"
#End Region
    ' 1. variables used for moving by dragging control via mouse clicks
    Private m_CurrentCursor As Cursor
    ''' <summary>
    ''' Point inside the control where the drag started, so the grabbed spot stays under the pointer
    ''' while moving.
    ''' </summary>
    Private m_CursorOffset As Point
    Private m_Moving As Boolean
    Private m_StayWithinParent As Boolean
    Private m_ResizeParent As Control
    ' 2. used for resizing purposes
    Private IsResizingPositionLeft As Boolean
    Private IsResizingPositionRight As Boolean
    Private IsResizingPositionUp As Boolean
    Private IsResizingPositionDown As Boolean

    ' raised when the StayWithinParentBounds property has changed
    Public Custom Event StayWithinParentBoundsChanged As EventHandler
        AddHandler(ByVal value As EventHandler)
            ' Handlers live in the component's shared Events list under this key rather than in a
            ' field of their own.
            Me.Events.AddHandler(EVENT_STAYWITHINPARENTBOUNDSCHANGED, value)
        End AddHandler
        RemoveHandler(ByVal value As EventHandler)
            Me.Events.RemoveHandler(EVENT_STAYWITHINPARENTBOUNDSCHANGED, value)
        End RemoveHandler
        RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
            CType(Me.Events(EVENT_STAYWITHINPARENTBOUNDSCHANGED), EventHandler).Invoke(sender, e)
        End RaiseEvent
    End Event

    Public Event Moving()

    Public Property EditingItem As Boolean
        Get
            Return mEditingItem
        End Get
        Set(value As Boolean)
            mEditingItem = value
        End Set
    End Property

    Public Property MaxChars As Long
        Get
            Return mMaxChars
        End Get
        Set(value As Long)
            mMaxChars = value
        End Set
    End Property

    Public Property AllowEdit As Boolean
        Get
            Return mAllowEdit
        End Get
        Set(value As Boolean)
            mAllowEdit = value
        End Set
    End Property

    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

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

    Public Property ItemAlignment As eItemAlignment
        Get
            Return mItemAlignment
        End Get
        Set(value As eItemAlignment)
            mItemAlignment = value
        End Set
    End Property

    <Bindable(True), DefaultValue(True), Category("Behavior"), _
    Description("Gets or sets whether the control will stay within its parent container's visible bounds."), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Property StayWithinParentBounds() As Boolean
        Get
            Return (Me.m_StayWithinParent)
        End Get
        Set(value As Boolean)
            ' Re-clamps and notifies only on a real change; turning it on moves the item back
            ' inside the parent at once.
            If (value <> m_StayWithinParent) Then
                Me.m_StayWithinParent = value
                Me.MoveControlWithinBounds()
                Me.OnStayWithinParentBoundsChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    Public Property ItemText As String
        Get
            Return mItemText
        End Get
        Set(value As String)
            mItemText = value
        End Set
    End Property

    Public Property ItemType As String
        Get
            Return mItemType
        End Get
        Set(value As String)
            mItemType = value
        End Set
    End Property

    Public Property ItemSize As Long
        Get
            Return mItemSize
        End Get
        Set(value As Long)
            mItemSize = value
        End Set
    End Property

    Public Property EventHandler As FormularItemsEventHandler
        Get
            Return mEventHandler
        End Get
        Set(value As FormularItemsEventHandler)
            mEventHandler = value
        End Set
    End Property

    Public Property ItemName As String
        Get
            Return mItemName
        End Get
        Set(value As String)
            mItemName = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class copies Location into ItemxPos and ItemyPos when the item is dragged.
    ''' </summary>
    Public Property ItemxPos As Long
        Get
            Return mxPos
        End Get
        Set(value As Long)
            mxPos = value
        End Set
    End Property

    Public Property ItemyPos As Long
        Get
            Return myPos
        End Get
        Set(value As Long)
            myPos = value
        End Set
    End Property


    Public Property ItemWidth As Long
        Get
            Return mItemWidth
        End Get
        Set(value As Long)
            mItemWidth = value
        End Set
    End Property

    Public Property ItemHeight As Long
        Get
            Return mItemHeight
        End Get
        Set(value As Long)
            mItemHeight = value
        End Set
    End Property

    ''' <summary>
    ''' SelectItem and ReleaseItem do not change this flag.
    ''' </summary>
    Public Property Selected As Boolean
        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            mSelected = value
        End Set
    End Property

    Public Property DbId As Long
        Get
            Return mDbId
        End Get
        Set(value As Long)
            mDbId = value
        End Set
    End Property

    Public Property NewItem As Boolean
        Get
            Return mNewItem
        End Get
        Set(value As Boolean)
            mNewItem = value
        End Set
    End Property

    Public Property RemoveItem As Boolean
        Get
            Return mRemoveItem
        End Get
        Set(value As Boolean)
            mRemoveItem = value
        End Set
    End Property

    Public Property AddingItem As Boolean
        Get
            Return mAddingItem
        End Get
        Set(value As Boolean)
            mAddingItem = value
        End Set
    End Property

    ''' <summary>
    ''' Exceptions, including one thrown by an editor handler or by a missing relay, are caught here
    ''' and do not reach the mouse handler.
    ''' </summary>
    Function SelectItem() As Long
        SelectItem = 0
        Try
            If mRemoveItem = True Then
                ' A removed item asks whether to bring it back; answering No leaves it removed and
                ' raises no selection.
                If MsgBox("Táto položka je odstránená, chcete ju vrátiť naspäť ?", MsgBoxStyle.YesNo, "Formulár") = MsgBoxResult.Yes Then
                    ' The flag is cleared and the item shown before the editor is told it is
                    ' selected.
                    mRemoveItem = False
                    Me.Visible = True
                    mEventHandler.RaiseItemSelectedEvent(Me)
                Else
                    Exit Function
                End If
            Else
                mEventHandler.RaiseItemSelectedEvent(Me)
            End If
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Function ReleaseItem() As Long
        ReleaseItem = 0
        Try
            mEventHandler.RaiseItemReleasedEvent(Me)
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ' start moving the control on mouse-down
    Private Sub FormularItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' With editing off, the item neither selects, drags nor highlights.
        If AllowEdit = False Then
            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            SelectItem()
            ' start moving control (only if SHIFT is pressed)
            If (ModifierKeys And Keys.Shift) = Keys.Shift Then
                ' The previous cursor is kept so mouse-up can restore it after the size-all
                ' cursor.
                m_CurrentCursor = Me.Cursor
                Me.Cursor = Cursors.SizeAll
                m_CursorOffset = e.Location
                m_Moving = True
            Else

            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click tells the editor to release the item without going through
            ' ReleaseItem.
            mEventHandler.RaiseItemReleasedEvent(Me)
        End If
    End Sub

    ' move the control while the mouse is dragged
    Private Sub FormularItem_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If AllowEdit = False Then
            Exit Sub
        End If

        ' The border is shown while the pointer is over the item and is cleared again in
        ' MouseLeave.
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        If (m_Moving) Then
            ' change the control's location to match the new mouse position
            Dim cursorLocation As Point = Me.Parent.PointToClient(Cursor.Position)
            Dim movedLocation As New Point(cursorLocation.X - m_CursorOffset.X, cursorLocation.Y - m_CursorOffset.Y)

            ' move the control to its new location, ensuring it only moves within the current container
            If (Me.StayWithinParentBounds) Then
                MoveControlWithinBounds(movedLocation)
            Else
                Me.Location = movedLocation
            End If
            mEventHandler.RaiseItemMovingEvent(Me)
        Else

        End If
    End Sub

    ' stop moving control after mouse-up
    Private Sub FormularItem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If AllowEdit = False Then
            Exit Sub
        End If

        ' The editor gets a mouse-up notice only when a drag was in progress, not after a plain
        ' click.
        If (m_Moving) Then
            mEventHandler.RaiseItemMouseUpEvent(Me)
        End If
        m_Moving = False
        ' m_CurrentCursor is set only when a drag starts, so before the first drag the cursor is
        ' left as it is.
        If m_CurrentCursor IsNot Nothing Then
            Me.Cursor = m_CurrentCursor
        End If
    End Sub

    ' raises the StayWithinParentBoundsChanged event (if there are any event subscribers)
    Protected Overridable Sub OnStayWithinParentBoundsChanged(ByVal e As EventArgs)
        Dim Handler As EventHandler
        Handler = TryCast(Me.Events(EVENT_STAYWITHINPARENTBOUNDSCHANGED), EventHandler)
        If (Handler IsNot Nothing) Then
            Handler(Me, e)
        End If
    End Sub

    ' remove the Parent.Resize event handler when the control is destroyed
    Private Sub MovableLabel_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        Try
            ' The new delegate matches the one added in ParentChanged because both point to the
            ' same method on this instance.
            If Not Me.RecreatingHandle Then RemoveHandler Me.Parent.Resize, New EventHandler(AddressOf Parent_Resize)
        Catch null As NullReferenceException
            ' ignore null reference exceptions -- these are thrown if the control doesn't yet have a parent container
        End Try
    End Sub

    ' move the control to an appropriate location if it's not allowed to stay in its current position
    Private Sub MovableLabel_LocationChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LocationChanged
        ' if it's allowed to stay within it's current parent's visible bounds, make sure it doesn't go outside those bounds
        If (Me.StayWithinParentBounds) Then
            ' Setting Location inside the clamp raises this event again, but the clamped position
            ' is already in bounds, so the value does not change and the loop ends.
            MoveControlWithinBounds()
        End If
    End Sub

    ' change the Parent.Resize event handler when the control's parent container changes
    Private Sub MovableLabel_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
        Try
            If m_ResizeParent IsNot Nothing Then RemoveHandler m_ResizeParent.Resize, New EventHandler(AddressOf Parent_Resize)
            m_ResizeParent = Me.Parent
            ' if the new (or old) parent throws a null reference exception, we ignore it (particularly, upon initialization when there is no container control)
            AddHandler Me.Parent.Resize, New EventHandler(AddressOf Parent_Resize)
        Catch null As NullReferenceException
            ' ignore null reference exceptions -- these are thrown if the control doesn't yet have a parent container
        End Try
    End Sub

    ' if the control's StayWithinParentBounds property is set to true, then the control will be moved if it's not within the client area of its parent container
    Private Sub Parent_Resize(ByVal sender As Object, ByVal e As EventArgs)
        If (Me.StayWithinParentBounds) Then
            MoveControlWithinBounds()
        End If
    End Sub

    ' move the control as close as possible to its currently-assigned coordinates to remain within the client area of its parent container
    Private Sub MoveControlWithinBounds()
        ' Before the handle exists there is no clamping, so positions set during initialisation
        ' are kept as they are.
        If (Me.IsHandleCreated) Then
            MoveControlWithinBounds(Me.Location)
        End If
    End Sub

    ' move the control as close as possible to the specified coordinates to remain within the client area of its parent container
    Private Sub MoveControlWithinBounds(ByVal targetLocation As Point)
        Try
            If (Me.IsHandleCreated) Then
                Dim X As Integer = targetLocation.X
                Dim Y As Integer = targetLocation.Y
                Dim ClientArea As Rectangle = Me.Parent.ClientRectangle

                ' Right and bottom are clamped before left and top, so an item larger than the
                ' client area ends up aligned to the top-left. With a client width of 200 and an
                ' item width of 50, X = 180 becomes 150 and X = -10 becomes 0; with an item width
                ' of 250, X becomes -50 and then 0.
                If (X > ClientArea.Right - Me.Width) Then X = ClientArea.Right - Me.Width
                If (Y > ClientArea.Bottom - Me.Height) Then Y = ClientArea.Bottom - Me.Height
                If (X < ClientArea.Left) Then X = ClientArea.Left
                If (Y < ClientArea.Top) Then Y = ClientArea.Top
                Me.Location = New Point(X, Y)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub New()

        Me.Cursor = Cursors.Hand
        ' Matches the DefaultValue(True) attribute on StayWithinParentBounds.
        m_StayWithinParent = True

    End Sub

    Private Sub FormularItem_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If AllowEdit = False Then
            Exit Sub
        End If
        Me.BorderStyle = System.Windows.Forms.BorderStyle.None
    End Sub

    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        MyBase.OnPaint(pe)

    End Sub

End Class
