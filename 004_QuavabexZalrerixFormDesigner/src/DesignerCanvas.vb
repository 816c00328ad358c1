' A Windows Forms control that holds a page measured in millimetres, paints DesignerObject items
' at a zoom factor, and turns mouse input into object placement, selection, moving, resizing,
' corner-radius editing and inline text editing. OnMouseDown picks one mode per press, in this
' order: panning, finishing an inline edit, drag-drawing with a tool, one-click ghost placement,
' paste, and selection. It stores the starting state in shared fields. OnMouseMove applies the
' pointer's delta to those snapshots, and OnMouseUp commits the gesture as an undo action through
' UndoManager. Events tell the host when the selection or object properties change. Logical
' coordinates are client pixels divided by ZoomFactor, and grid snapping works in GridSize
' millimetres converted through mmToPixels.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Xml.Serialization

''' <summary>
''' The control paints everything itself in OnPaint. The order of the Objects list is the z-order:
''' items later in the list are painted later and are found first by the selection hit test.
''' </summary>
Public Class DesignerCanvas
    Inherits Control

    ''' <summary>
    ''' Names what is being previewed under the pointer before a click places it. The shape kinds
    ''' are held in GhostType, while Paste is tracked separately in GhostModeState, so a paste
    ''' preview and a shape ghost are tested in different branches.
    ''' </summary>
    Public Enum GhostMode
        None
        Paste
        Rectangle
        RoundedRectangle
        TransparentRectangle
        Text
        Ellipse
        Line
        Image
    End Enum

    ''' <summary>
    ''' Keys of the Layers dictionary. GetLayerForObject maps object types onto these keys, and
    ''' HitTest walks them in the order Lines, Text, Shapes, Images.
    ''' </summary>
    Public Enum DesignerLayerType
        Shapes
        Text
        Lines
        Images
    End Enum

    ''' <summary>
    ''' The eight box values are produced by the rectangle overload of GetHandleAtPoint in the same
    ''' clockwise order used for painting group handles. StartPoint and EndPoint mark a line's
    ''' endpoints during single-line resizing.
    ''' </summary>
    Public Enum HandleType
        None
        TopLeft
        Top
        TopRight
        Right
        BottomRight
        Bottom
        BottomLeft
        Left
        Center
        StartPoint
        EndPoint
    End Enum

    ''' <summary>
    ''' Drag-to-draw tools. Any value other than None switches the cursor to a cross through the
    ''' CurrentTool setter. Committing or abandoning a drawn object sets the tool back to None.
    ''' </summary>
    Public Enum ToolModes As Integer
        None
        DrawRectangle
        DrawRoundedRectangle
        DrawTransparentRectangle
        DrawEllipse
        DrawImage
        DrawLine
    End Enum

    ''' <summary>
    ''' Chooses which point of the ghost rectangle sits under the pointer. Example: with
    ''' CenterMiddle, a 100x80 ghost and the pointer at logical (300,200), the object's top-left
    ''' becomes (250,160).
    ''' </summary>
    Public Enum AlignmentModes As Integer
        None
        TopLeft
        TopMiddle
        TopRight
        CenterLeft
        CenterMiddle
        CenterRight
        BottomLeft
        BottomMiddle
        BottomRight
    End Enum

    ''' <summary>
    ''' Arrow directions accepted by MoveSelected. The diagonal values move on both axes by the same
    ''' step.
    ''' </summary>
    Public Enum MoveDirections As Integer
        None
        UpLeft
        Up
        UpRight
        Left
        Right
        DownLeft
        Down
        DownRight
    End Enum

    ' MouseMove events
    Public Event MouseOverInfoChanged(ByVal rawX As Single, ByVal rawY As Single, ByVal logicalX As Single, ByVal logicalY As Single)
    ''' <summary>
    ''' Raised from OnMouseMove while a ghost or paste preview follows the pointer. The first pair
    ''' is always zero, and the second carries GhostLocation, which is in screen pixels in those
    ''' branches.
    ''' </summary>
    Public Event GhostLocationInfoChanged(ByVal rawX As Single, ByVal rawY As Single, ByVal logicalX As Single, ByVal logicalY As Single)
    ''' <summary>
    ''' Raised from the ZoomFactor setter only when the new value differs from the old one.
    ''' </summary>
    Public Event ZommFactorChanged(ByVal ZoomFactor As Single)

    ' GHOST MODE events
    Public Event GhostModePlaced_DesignerObject(ByRef DesignerObject As DesignerObject)


    ' TOOLS MODE events
    Public Event ToolsModePlaced_DesignerObject(ByRef DesignerObject As DesignerObject)

    ' PASTE MODE events
    Public Event PasteModePlaced_DesignerObject(ByRef Clone As DesignerObject, ByRef Source As DesignerObject)


    ' MOUSEUP events
    Public Event SelectionChanged()
    ''' <summary>
    ''' The four ParentChanged events are raised after a gesture or placement finishes, not on every
    ''' mouse move, so a host refreshing property views sees only final values.
    ''' </summary>
    Public Event Objects_ParentChanged_Location()
    Public Event Objects_ParentChanged_Size()
    Public Event Objects_ParentChanged_Text()
    Public Event Objects_ParentChanged_CornerRadius()


    ' INITIALIZER VALUES
    ' Declarations
    Private mId As Long
    ''' <summary>
    ''' Set to False by every catch block that returns an error code. Apart from the OK property
    ''' setter, nothing here sets it back to True.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    ''' <summary>
    ''' Page size in millimetres. UpdateSize turns it into control pixels: at zoom 1 the width is
    ''' 210 × 3.7795 ≈ 793.7, which becomes 794.
    ''' </summary>
    Private mCanvasSize As Size = New Size() With {.Width = 210, .Height = 297}

    ' Properties
    Private mOffsetX As Single = 0
    Private mOffsetY As Single = 0
    Private mGhostStartPoint As PointF = PointF.Empty
    ''' <summary>
    ''' Ratio between client pixels and logical pixels. Each paint call multiplies logical geometry
    ''' by it, and each mouse handler divides pointer positions by it.
    ''' </summary>
    Private mZoomFactor As Single = 1

    ''' <summary>
    ''' Paint order and selection hit order. OnPaint draws from first to last, and OnMouseDown picks
    ''' the last item that contains the point, so the last entry is the topmost.
    ''' </summary>
    Private mObjects As New List(Of DesignerObject)
    ''' <summary>
    ''' Holds references to items of Objects. The reorder methods filter or index it against
    ''' Objects, so entries are expected to be members of that list.
    ''' </summary>
    Private mSelectedObjects As New List(Of DesignerObject)
    Private mRubberBand_MultiSelectRect As RectangleF

    Private mIsDragging As Boolean = False
    Private mDragStart As PointF
    ''' <summary>
    ''' Set on mouse down when a resize handle is grabbed, read by OnMouseMove to choose the resize
    ''' formula, and reset to None on mouse up.
    ''' </summary>
    Private mActiveHandle As HandleType = HandleType.None
    Private mUndoManager As New UndoManager()

    ''' <summary>
    ''' Shape kind for one-click placement. OnMouseDown creates an object of this kind at the
    ''' pointer and then resets the field to None, so each ghost places only once.
    ''' </summary>
    Private mGhostType As GhostMode = GhostMode.None
    ''' <summary>
    ''' Logical size of the object a ghost click creates. The tool mode sets it to zero on press and
    ''' then updates it from the dragged rectangle.
    ''' </summary>
    Private mGhostSize As SizeF = New SizeF(100, 80)
    Private mGhostLocation As PointF
    ''' <summary>
    ''' Used only for the outer dashed box of the paste preview, scaled by zoom when painted.
    ''' </summary>
    Private mGhostSize_ActualObject As SizeF = New SizeF(100, 80)
    ''' <summary>
    ''' In tool mode this holds the single object being dragged out, at index 0. In paste mode it
    ''' holds the source objects, whose locations are treated as offsets from the paste point.
    ''' </summary>
    Private mGhostObjects As New List(Of DesignerObject)
    ''' <summary>
    ''' Paste is the only value tested here. It is cleared back to None after one paste click.
    ''' </summary>
    Private mGhostModeState As GhostMode = GhostMode.None
    Private mGhostOffset As PointF = PointF.Empty

    ''' <summary>
    ''' Grid step in millimetres. Snap multiplies it by mmToPixels, so 5 mm at 96 DPI gives a step
    ''' of about 18.9 logical pixels.
    ''' </summary>
    Public mGridSize As Single = 5
    ''' <summary>
    ''' Public fields backing the SnapEnabled_Move, SnapEnabled_Resize and GridEnabled properties.
    ''' Writing them directly has the same effect as using the properties.
    ''' </summary>
    Public mSnapEnabled_Move As Boolean = True
    Public mSnapEnabled_Resize As Boolean = True
    Public mGridEnabled As Boolean = True

    ''' <summary>
    ''' Effective snap flags. OnMouseMove recomputes them on every move from the user settings and
    ''' the Alt key, so holding Alt suspends snapping for the current gesture.
    ''' </summary>
    Public SnapEnabled_Internal_Move As Boolean = True
    Public SnapEnabled_Internal_Resize As Boolean = True
    Private Const SNAP_DISTANCE As Single = 6.0F

    Private mCurrentTool As ToolModes = ToolModes.None

    ' For Zoom factor, pixel and resolution counting
    Private mDPI As Single = 96
    ''' <summary>
    ''' Pixels per millimetre: 96 / 25.4 ≈ 3.7795. It is computed once from the initial DPI, and the
    ''' DPI setter does not recompute it.
    ''' </summary>
    Private mmmToPixels As Single = mDPI / 25.4


    ''' <summary>
    ''' Millimetre-to-screen factor at the current zoom. The ZoomFactor setter recomputes it on
    ''' every assignment.
    ''' </summary>
    Private ZoomMM As Single = mmmToPixels * mZoomFactor

    ''' <summary>
    ''' The default keeps the ghost centred on the pointer.
    ''' </summary>
    Private mGhostModeObjectsAlignment As AlignmentModes = AlignmentModes.CenterMiddle
    ''' <summary>
    ''' Counter behind IncremetObjectsID. The first object stamped after construction gets Id 1.
    ''' </summary>
    Private mLastItemsId As Integer = 0
    ''' <summary>
    ''' Marker text. When the text template carries exactly this value, a ghost-placed text object
    ''' starts empty and opens the inline editor right away.
    ''' </summary>
    Private mDefaultNewText As String = "-----*-----"

    ' Temporary object. Used to holde the defaults of drawing object
    Dim mTemporary_TextObject As New TextObject()
    Dim mTemporary_RectangleObject As New RectangleObject()
    Dim mTemporary_ImageObject As New ImageObject()
    Dim mTemporary_LineObject As New LineObject()
    Dim mTemporary_EllipseObject As New EllipseObject()
    Dim mTemporary_RoundedRectangleObject As New RoundedRectangleObject()


    ''' <summary>
    ''' Rubber-band state. The start point and the band rectangle are logical coordinates, set on
    ''' mouse down over empty space and cleared on mouse up.
    ''' </summary>
    Private RubberBand_isSelecting As Boolean = False
    Private RubberBand_selectionStart As PointF
    Private dragOffset As PointF
    Private isResizing As Boolean = False
    ''' <summary>
    ''' Two-click line drawing: the first click sets lineStart and creates ghostLine, and the second
    ''' click commits ghostLine as the real object.
    ''' </summary>
    Private isDrawingLine As Boolean = False
    Private lineStart As PointF
    Private ghostLine As LineObject = Nothing

    ' --- Caches for drag/resize/line/font/radius/transform ---
    Private originalSizes As New Dictionary(Of DesignerObject, SizeF)
    Private originalLocations As New Dictionary(Of DesignerObject, Object)

    ''' <summary>
    ''' Subtracted from the pointer before dividing by zoom when the selection mode converts a
    ''' click. ApplyZoom adjusts it to keep the view centre fixed.
    ''' </summary>
    Private PanOffset As PointF = PointF.Empty
    Private PanDragging As Boolean = False
    Private PanStart As PointF
    ''' <summary>
    ''' Set by a middle-button press, or a right-button press while IsInResizeMode is False. While
    ''' set, mouse moves add the pixel delta to OffsetX and OffsetY.
    ''' </summary>
    Private IsPanning As Boolean = False
    Private IsInResizeMode As Boolean = False

    Private LastPanPoint As PointF

    Private Const RulerSize As Integer = 30
    ''' <summary>
    ''' Handle square size in logical units for line endpoint hits, and the source of the
    ''' half-handle offset applied to placed text.
    ''' </summary>
    Private handleSize As Single = 6.0F

    ' If true, the current drag will create a new object.
    Private isDrawingNewObject As Boolean = False


    ' ---- Working variables for selection-level scaling ----
    Private selectionLeft As Single
    Private selectionTop As Single
    Private selectionRight As Single
    Private selectionBottom As Single
    Private selectionWidth As Single
    Private selectionHeight As Single

    ' Maps a LineObject to its relative endpoints.
    Private Structure LineRelativeInfo
        Public RelStartX As Single
        Public RelStartY As Single
        Public RelEndX As Single
        Public RelEndY As Single
    End Structure
    Private originalLineRelatives As New Dictionary(Of LineObject, LineRelativeInfo)

    ' Maps each object to its relative bounds within the selection.
    Private Structure RelativeInfo
        Public RelX As Single
        Public RelY As Single
        Public RelW As Single
        Public RelH As Single
    End Structure

    Private relativeData As New Dictionary(Of DesignerObject, RelativeInfo)

    ' Selection group
    Private SelectedObjectsBounds As RectangleF = New RectangleF()

    ' Multiply fonts
    Private originalFonts As New Dictionary(Of DesignerObject, Single)

    ' Inline editing
    Private InlineTextBox As TextBox
    Private CurrentTextObject As TextObject

    ' RoundedRectangle Drag
    Private isRadiusDragging As Boolean = False
    Private activeRadiusHandle As RoundedRectangleObject.RadiusHandleType = RoundedRectangleObject.RadiusHandleType.None
    Private radiusDragStartPoint As PointF
    Private radiusOriginalValue As Single
    Private activeRoundedRect As RoundedRectangleObject

    ' Undo/Redo (TransformUndoCommand will use these)
    Private transformBefore As New Dictionary(Of DesignerObject, TransformState)
    Private transformAfter As New Dictionary(Of DesignerObject, TransformState)

    ' .NET main canvas/ruler (page coords)
    Private printableRect As RectangleF

    ' --------------- Initialize part ---------------
    Public Sub New()
        ' All setup runs through Initialize, whose failures are caught and only flip mOk.
        Initialize()
    End Sub

    ' --------------- Base functions ---------------
    Public ReadOnly Property Layers As New Dictionary(Of DesignerLayerType, DesignerLayer)

    ' --------------- Properties ---------------
    Public ReadOnly Property DefaultNewText As String
        Get
            Return mDefaultNewText
        End Get
    End Property

    ''' <summary>
    ''' The next Id assigned is this value plus one. Setting it lets numbering continue after
    ''' existing objects.
    ''' </summary>
    Public Property IdLastItemsId As Integer
        Get
            Return mLastItemsId
        End Get
        Set(value As Integer)
            mLastItemsId = value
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

    ''' <summary>
    ''' Shadows Control.Name with a separate field. ToString returns this value.
    ''' </summary>
    Public Shadows Property Name As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public Property Key As String
        Get
            Return mKey
        End Get
        Set(value As String)
            mKey = value
        End Set
    End Property

    Public Property CanvasSize As Size
        Get
            Return mCanvasSize
        End Get
        Set(value As Size)
            mCanvasSize = value
            ' Resizes the control immediately so the page matches the new millimetre size.
            UpdateSize()
        End Set
    End Property

    Public Property Temporary_TextObject As TextObject
        Get
            Return mTemporary_TextObject
        End Get
        Set(value As TextObject)
            mTemporary_TextObject = value
        End Set
    End Property

    Public Property Temporary_LineObject As LineObject
        Get
            Return mTemporary_LineObject
        End Get
        Set(value As LineObject)
            mTemporary_LineObject = value
        End Set
    End Property

    Public Property Temporary_RoundedRectangleObject As RoundedRectangleObject
        Get
            Return mTemporary_RoundedRectangleObject
        End Get
        Set(value As RoundedRectangleObject)
            mTemporary_RoundedRectangleObject = value
        End Set
    End Property

    Public Property Temporary_RectangleObject As RectangleObject
        Get
            Return mTemporary_RectangleObject
        End Get
        Set(value As RectangleObject)
            mTemporary_RectangleObject = value
        End Set
    End Property

    Public Property Temporary_ImageObject As ImageObject
        Get
            Return mTemporary_ImageObject
        End Get
        Set(value As ImageObject)
            mTemporary_ImageObject = value
        End Set
    End Property

    Public Property Temporary_EllipseObject As EllipseObject
        Get
            Return mTemporary_EllipseObject
        End Get
        Set(value As EllipseObject)
            mTemporary_EllipseObject = value
        End Set
    End Property

    ''' <summary>
    ''' Changing it affects snapping and grid spacing at once. The control size only follows on the
    ''' next UpdateSize, such as after a zoom change.
    ''' </summary>
    Public Property mmToPixels As Single
        Get
            Return mmmToPixels
        End Get
        Set(value As Single)
            mmmToPixels = value
        End Set
    End Property

    Public Property DPI As Single
        Get
            Return mDPI
        End Get
        Set(value As Single)
            mDPI = value
        End Set
    End Property

    Public Property GhostModeObjectsAlignment As AlignmentModes
        Get
            Return mGhostModeObjectsAlignment
        End Get
        Set(value As AlignmentModes)
            mGhostModeObjectsAlignment = value
        End Set
    End Property

    Public Property CurrentTool As ToolModes
        Get
            Return mCurrentTool
        End Get
        Set(value As ToolModes)
            ' The cursor follows the tool: a cross while any tool is active, the default arrow
            ' otherwise.
            mCurrentTool = value
            If mCurrentTool = ToolModes.None Then
                Cursor = Cursors.Default
            Else
                Cursor = Cursors.Cross
            End If
        End Set
    End Property

    Public Property GridSize As Single
        Get
            Return mGridSize
        End Get
        Set(value As Single)
            mGridSize = value
        End Set
    End Property

    Public Property GridEnabled As Boolean
        Get
            Return mGridEnabled
        End Get
        Set(value As Boolean)
            mGridEnabled = value
        End Set
    End Property

    Public Property SnapEnabled_Move As Boolean
        Get
            Return mSnapEnabled_Move
        End Get
        Set(value As Boolean)
            mSnapEnabled_Move = value
        End Set
    End Property

    Public Property SnapEnabled_Resize As Boolean
        Get
            Return mSnapEnabled_Resize
        End Get
        Set(value As Boolean)
            mSnapEnabled_Resize = value
        End Set
    End Property

    Public Property OffsetX As Single
        Get
            Return mOffsetX
        End Get
        Set(value As Single)
            mOffsetX = value
        End Set
    End Property

    Public Property OffsetY As Single
        Get
            Return mOffsetY
        End Get
        Set(value As Single)
            mOffsetY = value
        End Set
    End Property

    Public Property GhostStartPoint As PointF
        Get
            Return mGhostStartPoint
        End Get
        Set(value As PointF)
            mGhostStartPoint = value
        End Set
    End Property

    Public Property ZoomFactor As Single
        Get
            Return mZoomFactor
        End Get
        Set(value As Single)
            ' ZoomMM is recomputed on every assignment, but the control resize and the event
            ' happen only when the value actually changed. Setting the same value twice is cheap.
            Dim changed As Boolean = False
            If Not value = mZoomFactor Then changed = True
            mZoomFactor = value
            ZoomMM = mmmToPixels * mZoomFactor
            If changed Then
                UpdateSize()
                RaiseEvent ZommFactorChanged(mZoomFactor)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Replacing the list does not touch Layers or SelectedObjects, which may still refer to items
    ''' of the old list.
    ''' </summary>
    Public Property Objects As List(Of DesignerObject)
        Get
            Return mObjects
        End Get
        Set(value As List(Of DesignerObject))
            mObjects = value
        End Set
    End Property

    Public Property SelectedObjects As List(Of DesignerObject)
        Get
            Return mSelectedObjects
        End Get
        Set(value As List(Of DesignerObject))
            mSelectedObjects = value
        End Set
    End Property

    Public Property RubberBand_MultiSelectRect As RectangleF
        Get
            Return mRubberBand_MultiSelectRect
        End Get
        Set(value As RectangleF)
            mRubberBand_MultiSelectRect = value
        End Set
    End Property

    Public Property IsDragging As Boolean
        Get
            Return mIsDragging
        End Get
        Set(value As Boolean)
            mIsDragging = value
        End Set
    End Property

    Public Property DragStart As PointF
        Get
            Return mDragStart
        End Get
        Set(value As PointF)
            mDragStart = value
        End Set
    End Property

    Public Property ActiveHandle As HandleType
        Get
            Return mActiveHandle
        End Get
        Set(value As HandleType)
            mActiveHandle = value
        End Set
    End Property

    Public Property UndoManager As UndoManager
        Get
            Return mUndoManager
        End Get
        Set(value As UndoManager)
            mUndoManager = value
        End Set
    End Property

    Public Property GhostType As GhostMode
        Get
            Return mGhostType
        End Get
        Set(value As GhostMode)
            mGhostType = value
        End Set
    End Property

    Public Property GhostSize As SizeF
        Get
            Return mGhostSize
        End Get
        Set(value As SizeF)
            mGhostSize = value
        End Set
    End Property

    Public Property GhostSize_ActualObject As SizeF
        Get
            Return mGhostSize_ActualObject
        End Get
        Set(value As SizeF)
            mGhostSize_ActualObject = value
        End Set
    End Property

    Public Property GhostLocation As PointF
        Get
            Return mGhostLocation
        End Get
        Set(value As PointF)
            mGhostLocation = value
        End Set
    End Property

    Public Property GhostObjects As List(Of DesignerObject)
        Get
            Return mGhostObjects
        End Get
        Set(value As List(Of DesignerObject))
            mGhostObjects = value
        End Set
    End Property

    Public Property GhostModeState As GhostMode
        Get
            Return mGhostModeState
        End Get
        Set(value As GhostMode)
            mGhostModeState = value
        End Set
    End Property

    Public Property GhostOffset As PointF
        Get
            Return mGhostOffset
        End Get
        Set(value As PointF)
            mGhostOffset = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 on success and -1 on any exception, which is discarded after mOk is cleared. The
    ''' layers are created before UpdateSize and before any hit test needs them.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            ' --------------- Localization ---------------
            PerformLocalization()

            ' --------------- Set values ---------------
            DoubleBuffered = True
            ' ResizeRedraw repaints the whole surface whenever UpdateSize changes the size after a
            ' zoom.
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
            InitializeLayers()
            UpdateSize()

            Return 0
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return -1
        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            ' --------------- Localization ---------------
            Return 0
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Maps a handle to the matching resize cursor. Opposite corners share a diagonal cursor, line
    ''' endpoints get a cross, and None or Center fall through to the default cursor.
    ''' </summary>
    Private Function GetCursorForHandle(handle As HandleType) As Cursor
        Select Case handle
            Case HandleType.TopLeft, HandleType.BottomRight
                Return Cursors.SizeNWSE
            Case HandleType.TopRight, HandleType.BottomLeft
                Return Cursors.SizeNESW
            Case HandleType.Top, HandleType.Bottom
                Return Cursors.SizeNS
            Case HandleType.Right, HandleType.Left
                Return Cursors.SizeWE
            Case HandleType.StartPoint, HandleType.EndPoint
                Return Cursors.Cross
            Case Else
                Return Cursors.Default
        End Select
    End Function

    ''' <summary>
    ''' Layer-based hit test. It skips hidden or locked layers, checks lines before text, shapes and
    ''' images, and within a layer checks from the last object back to the first, returning the
    ''' first hit or Nothing.
    ''' </summary>
    Private Function HitTest(pt As PointF) As DesignerObject
        ' Test in priority order: Lines, Text, Shapes, Images
        Dim layerOrder() As DesignerLayerType = {DesignerLayerType.Lines, DesignerLayerType.Text, DesignerLayerType.Shapes, DesignerLayerType.Images}

        For Each layerType As DesignerLayerType In layerOrder
            Dim layer As DesignerLayer = Layers(layerType)
            If Not layer.Visible OrElse layer.Locked Then Continue For

            ' Test objects in reverse z-order (top to bottom)
            For i As Integer = layer.Objects.Count - 1 To 0 Step -1
                Dim obj As DesignerObject = layer.Objects(i)
                If obj.HitTest(pt, ZoomFactor) Then
                    Return obj
                End If
            Next
        Next

        Return Nothing
    End Function


    ''' <summary>
    ''' Square hit area centred on the handle. With centre (50,50) and size 6 it covers 47 to 53 on
    ''' each axis, including the left and top edges but not the right and bottom, as
    ''' RectangleF.Contains does.
    ''' </summary>
    Private Function HitPoint(pt As PointF, handleCenter As PointF, Optional handleSize As Single = 6.0F) As Boolean
        Dim handleBounds As New RectangleF(handleCenter.X - handleSize / 2, handleCenter.Y - handleSize / 2, handleSize, handleSize)
        Return handleBounds.Contains(pt)
    End Function

    ''' <summary>
    ''' A group counts as hit when its zoom-aware bounds contain the point or when any child, tested
    ''' recursively, does. Other objects delegate to their own HitTest.
    ''' </summary>
    Private Function IsPointInObject(obj As DesignerObject, pt As PointF) As Boolean
        ' Special instructions for Group Object
        If TypeOf obj Is DesignerGroup Then
            Dim group As DesignerGroup = CType(obj, DesignerGroup)
            If group.GetBounds(ZoomFactor).Contains(pt) Then
                Return True
            End If
            For Each child As DesignerObject In group.Children
                If IsPointInObject(child, pt) Then
                    Return True
                End If
            Next
            Return False
        Else
            ' For single objects, use each object's HitTest method.
            Return obj.HitTest(pt, ZoomFactor)
        End If
    End Function

    ''' <summary>
    ''' Distance from pt to the segment. The projection factor u is clamped to 0..1 so points beyond
    ''' an end measure to that endpoint. Example: p1 (0,0), p2 (10,0), pt (15,3) gives u = 1.5,
    ''' clamped to 1, so distance √(25+9) ≈ 5.83. A zero-length segment falls back to a square
    ''' tolerance test.
    ''' </summary>
    Private Function IsPointNearLine(p1 As PointF, p2 As PointF, pt As PointF, tolerance As Single) As Boolean
        Dim dx As Single = p2.X - p1.X
        Dim dy As Single = p2.Y - p1.Y
        Dim segmentLengthSquared As Single = dx * dx + dy * dy
        If segmentLengthSquared = 0 Then Return (Math.Abs(pt.X - p1.X) <= tolerance AndAlso Math.Abs(pt.Y - p1.Y) <= tolerance)
        Dim u As Single = ((pt.X - p1.X) * dx + (pt.Y - p1.Y) * dy) / segmentLengthSquared
        u = Math.Max(0, Math.Min(1, u))
        Dim projX As Single = p1.X + u * dx
        Dim projY As Single = p1.Y + u * dy
        Dim dist As Double = Math.Sqrt(Math.Pow(pt.X - projX, 2) + Math.Pow(pt.Y - projY, 2))
        Return dist <= tolerance
    End Function

    ''' <summary>
    ''' Builds the eight handle centres in the same order OnPaint draws them and returns the first
    ''' whose 6-unit square contains the point. Example: for bounds (10,10,100,50) the Top handle is
    ''' centred at (60,10) and covers X 57–63, Y 7–13. When squares overlap on tiny boxes, the
    ''' corner earlier in the list wins.
    ''' </summary>
    Private Function GetHandleAtPoint(bounds As RectangleF, pt As PointF) As HandleType
        Dim handleSize As Single = 6.0F
        Dim [handles] As (HandleType, PointF)() = {
            (HandleType.TopLeft, New PointF(bounds.Left, bounds.Top)),
            (HandleType.Top, New PointF(bounds.Left + bounds.Width / 2, bounds.Top)),
            (HandleType.TopRight, New PointF(bounds.Right, bounds.Top)),
            (HandleType.Right, New PointF(bounds.Right, bounds.Top + bounds.Height / 2)),
            (HandleType.BottomRight, New PointF(bounds.Right, bounds.Bottom)),
            (HandleType.Bottom, New PointF(bounds.Left + bounds.Width / 2, bounds.Bottom)),
            (HandleType.BottomLeft, New PointF(bounds.Left, bounds.Bottom)),
            (HandleType.Left, New PointF(bounds.Left, bounds.Top + bounds.Height / 2))
        }
        For Each handle As (HandleType, PointF) In [handles]
            Dim handleBounds As New RectangleF(handle.Item2.X - handleSize / 2, handle.Item2.Y - handleSize / 2, handleSize, handleSize)
            If handleBounds.Contains(pt) Then
                Return handle.Item1
            End If
        Next
        Return HandleType.None
    End Function

    ''' <summary>
    ''' Line version that reports the start point as TopLeft and the end point as BottomRight,
    ''' checking the start first, so a point over both endpoints returns TopLeft.
    ''' </summary>
    Private Function GetHandleAtPoint(line As LineObject, pt As PointF) As HandleType
        Dim handleSize As Single = 6.0F
        ' Check start point.
        Dim startHandleBounds As New RectangleF(line.StartPoint.X - handleSize / 2, line.StartPoint.Y - handleSize / 2, handleSize, handleSize)
        If startHandleBounds.Contains(pt) Then
            Return HandleType.TopLeft
        End If
        Dim endHandleBounds As New RectangleF(line.EndPoint.X - handleSize / 2, line.EndPoint.Y - handleSize / 2, handleSize, handleSize)
        If endHandleBounds.Contains(pt) Then
            Return HandleType.BottomRight
        End If
        Return HandleType.None
    End Function

    ''' <summary>
    ''' Normalised box for alignment. Example: a line from (50,80) to (10,20) gives (10,20,40,60).
    ''' Groups use their own zoom-aware bounds, and other objects use Location and Size.
    ''' </summary>
    Private Function GetObjectBounds(o As DesignerObject) As RectangleF
        If TypeOf o Is DesignerGroup Then
            Return CType(o, DesignerGroup).GetBounds(ZoomFactor)
        ElseIf TypeOf o Is LineObject Then
            Dim line As LineObject = CType(o, LineObject)
            Dim x As Single = Math.Min(line.StartPoint.X, line.EndPoint.X)
            Dim y As Single = Math.Min(line.StartPoint.Y, line.EndPoint.Y)
            Dim w As Single = Math.Abs(line.EndPoint.X - line.StartPoint.X)
            Dim h As Single = Math.Abs(line.EndPoint.Y - line.StartPoint.Y)
            Return New RectangleF(x, y, w, h)
        Else
            Return New RectangleF(o.Location, o.Size)
        End If
    End Function

    ''' <summary>
    ''' Union of the selection using normalised line endpoints and Location plus Size for everything
    ''' else. It returns RectangleF.Empty when nothing is selected. The min and max start at the
    ''' extreme Single values so the first object always replaces them.
    ''' </summary>
    Private Function GetSelectedBounds() As RectangleF
        If SelectedObjects.Count = 0 Then
            Return RectangleF.Empty
        Else
            Dim g_minX As Single = Single.MaxValue
            Dim g_minY As Single = Single.MaxValue
            Dim g_maxX As Single = Single.MinValue
            Dim g_maxY As Single = Single.MinValue

            For Each obj In SelectedObjects
                If TypeOf obj Is LineObject Then
                    Dim line = CType(obj, LineObject)
                    g_minX = Math.Min(g_minX, Math.Min(line.StartPoint.X, line.EndPoint.X))
                    g_minY = Math.Min(g_minY, Math.Min(line.StartPoint.Y, line.EndPoint.Y))
                    g_maxX = Math.Max(g_maxX, Math.Max(line.StartPoint.X, line.EndPoint.X))
                    g_maxY = Math.Max(g_maxY, Math.Max(line.StartPoint.Y, line.EndPoint.Y))
                Else
                    g_minX = Math.Min(g_minX, obj.Location.X)
                    g_minY = Math.Min(g_minY, obj.Location.Y)
                    g_maxX = Math.Max(g_maxX, obj.Location.X + obj.Size.Width)
                    g_maxY = Math.Max(g_maxY, obj.Location.Y + obj.Size.Height)
                End If
            Next

            Return New RectangleF(g_minX, g_minY, g_maxX - g_minX, g_maxY - g_minY)
        End If
    End Function

    ''' <summary>
    ''' Increments the shared counter before stamping, so Ids are unique within this canvas and rise
    ''' in creation order. It returns the new Id, or -1 if the assignment throws, for example on a
    ''' Nothing object.
    ''' </summary>
    Public Function IncremetObjectsID(ByRef DesignerObject As DesignerObject) As Long
        Try
            mLastItemsId += 1
            DesignerObject.Id = mLastItemsId
            Return mLastItemsId
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Rounds to the nearest grid multiple of GridSize × mmToPixels logical pixels. Example with
    ''' step 18.9: 30 / 18.9 ≈ 1.59, which rounds to 2, giving 37.8. It checks the user's
    ''' SnapEnabled_Move setting itself, so a caller's Internal flag and this setting must both be
    ''' on, even for resize snapping. A non-positive GridSize returns the value unchanged.
    ''' </summary>
    Private Function Snap(value As Single, size As SizeF) As Single
        If SnapEnabled_Move Then
            If GridSize > 0 Then
                Return CSng(Math.Round(value / (GridSize * mmToPixels)) * (GridSize * mmToPixels))
            End If
        End If
        Return value
    End Function

    ''' <summary>
    ''' Snaps each axis on its own, so a point always lands on a grid intersection.
    ''' </summary>
    Public Function Snap(pt As PointF, size As SizeF) As PointF
        Dim snapped As New PointF(Snap(pt.X, size), Snap(pt.Y, size))
        Return snapped
    End Function

    ''' <summary>
    ''' Snaps width and height to grid multiples. A dimension under half a step rounds to 0: with
    ''' step 18.9, a width of 9 gives 0.48, which rounds to 0.
    ''' </summary>
    Private Function Snap(sz As SizeF) As SizeF
        Dim newSz As New SizeF(Snap(sz.Width, sz), Snap(sz.Height, sz))
        Return newSz
    End Function

    ''' <summary>
    ''' Keeps the axis with the larger movement and flattens the other to the start, producing a
    ''' horizontal or vertical line. Example: start (0,0), pointer (10,4) gives (10,0). Equal
    ''' movement on both axes gives a vertical result.
    ''' </summary>
    Private Function SnapAngleHV(startPt As PointF, currentPt As PointF) As PointF
        Dim dx As Single = currentPt.X - startPt.X
        Dim dy As Single = currentPt.Y - startPt.Y
        If Math.Abs(dx) > Math.Abs(dy) Then
            Return New PointF(currentPt.X, startPt.Y)
        Else
            Return New PointF(startPt.X, currentPt.Y)
        End If
    End Function

    ''' <summary>
    ''' Rounds the direction to the nearest multiple of 45° while keeping the pointer's distance.
    ''' Example: dx 10, dy 4 gives angle ≈ 0.38 rad, which is 0.48 of a 45° unit and rounds to 0, so
    ''' the end is (10.77, 0), not (10, 0).
    ''' </summary>
    Private Function SnapAngle(startPt As PointF, currentPt As PointF) As PointF
        Dim dx As Single = currentPt.X - startPt.X
        Dim dy As Single = currentPt.Y - startPt.Y
        If dx = 0 AndAlso dy = 0 Then Return currentPt

        Dim angle As Double = Math.Atan2(dy, dx)
        Dim unit As Double = Math.PI / 4
        Dim snappedAngle As Double = Math.Round(angle / unit) * unit
        Dim distance As Double = Math.Sqrt(dx * dx + dy * dy)
        Return New PointF(startPt.X + CSng(Math.Cos(snappedAngle) * distance), startPt.Y + CSng(Math.Sin(snappedAngle) * distance))
    End Function

    ''' <summary>
    ''' Page settings are in hundredths of an inch. Example: 850 at 96 DPI gives 8.5 × 96 = 816
    ''' pixels.
    ''' </summary>
    Private Function Inch100ToPixels(value As Single, dpi As Single) As Single
        Return (value / 100.0F) * dpi
    End Function

    ''' <summary>
    ''' Converts the page's margins, paper size and printable area to screen pixels using the
    ''' control's device DPI. Only printableRect is kept after the method returns. Any exception is
    ''' swallowed and leaves printableRect as it was.
    ''' </summary>
    Private Sub InspectPrinter(PrinterPageSettings As PageSettings)
        Try

            ' Get DPI
            Dim g As Graphics = Me.CreateGraphics
            Dim DpiX As Single = g.DpiX
            Dim DpiY As Single = g.DpiY

            Dim LeftMargin As Single = Inch100ToPixels(PrinterPageSettings.Margins.Left, DpiX)
            Dim TopMargin As Single = Inch100ToPixels(PrinterPageSettings.Margins.Top, DpiY)
            Dim RightMargin As Single = Inch100ToPixels(PrinterPageSettings.Margins.Right, DpiX)
            Dim BottomMargin As Single = Inch100ToPixels(PrinterPageSettings.Margins.Bottom, DpiY)

            Dim PageSizeWidth As Single = Inch100ToPixels(PrinterPageSettings.PaperSize.Width, DpiX)
            Dim PageSizeHeight As Single = Inch100ToPixels(PrinterPageSettings.PaperSize.Height, DpiY)

            Dim PageToCanvasSize_Width As Single = (Inch100ToPixels(PrinterPageSettings.PaperSize.Width, DpiX) / mmToPixels)
            Dim PageToCanvasSize_Height As Single = (Inch100ToPixels(PrinterPageSettings.PaperSize.Height, DpiY) / mmToPixels)

            ' PrintableArea from PageSettings is in hundredths of an inch, so each component goes
            ' through the same conversion with the DPI of its axis.
            printableRect = New RectangleF(
                Inch100ToPixels(PrinterPageSettings.PrintableArea.X, DpiX),
                Inch100ToPixels(PrinterPageSettings.PrintableArea.Y, DpiY),
                Inch100ToPixels(PrinterPageSettings.PrintableArea.Width, DpiX),
                Inch100ToPixels(PrinterPageSettings.PrintableArea.Height, DpiY))

            Dim HardMarginWidth As Single = Inch100ToPixels(PrinterPageSettings.HardMarginX, DpiX)
            Dim HardMarginHeight As Single = Inch100ToPixels(PrinterPageSettings.HardMarginY, DpiY)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns Nothing for a Nothing argument or on any exception, otherwise the inspected
    ''' DefaultPageSettings.
    ''' </summary>
    Public Function InspectPrinterMargins(PrinterSettings As PrinterSettings) As PageSettings
        Try
            If IsNothing(PrinterSettings) Then Return Nothing

            InspectPrinter(PrinterSettings.DefaultPageSettings)

            Return PrinterSettings.DefaultPageSettings

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' A blank or whitespace name returns Nothing. Otherwise a new PrintDocument supplies default
    ''' page settings, which are pointed at the named printer before inspection.
    ''' </summary>
    Public Function InspectPrinterMargins(PrinterName As String) As PageSettings
        Try
            If Trim(PrinterName).Length = 0 Then Return Nothing

            Dim doc As New PrintDocument()
            Dim pageSettings As PageSettings = doc.DefaultPageSettings()
            pageSettings.PrinterSettings.PrinterName = PrinterName

            InspectPrinter(pageSettings)

            Return pageSettings

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Draws the printable area as a red dashed rectangle, scaling the stored pixel rectangle by
    ''' the current zoom.
    ''' </summary>
    Private Sub DrawPrinterMargins(g As Graphics)
        If Not IsNothing(printableRect) Then
            Using pen As New Pen(Color.Red, 1) With {.DashStyle = DashStyle.Dash}
                g.DrawRectangle(pen, printableRect.X * ZoomFactor, printableRect.Y * ZoomFactor, printableRect.Width * ZoomFactor, printableRect.Height * ZoomFactor)
            End Using
        End If
    End Sub

    ' --------------- Base Functionality ---------------
    Public Overrides Function ToString() As String
        Return mName
    End Function

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy, so the copy shares the same object lists, layers
    ''' dictionary, templates and UndoManager with this canvas.
    ''' </summary>
    Public Function Copy() As DesignerCanvas
        Try
            Dim returnClass As DesignerCanvas = MemberwiseClone()
            ' Perform additional copy operations if needed
            Return returnClass
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return Nothing
        Finally
        End Try
    End Function

    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("DesignerCanvas.vb")

            Return 0
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sets the control size from the page size in millimetres, the pixels per millimetre and the
    ''' zoom. Example at zoom 1.5: 210 × 3.7795 × 1.5 ≈ 1190.6, which becomes 1191, and 297 gives
    ''' about 1683.8, which becomes 1684. It returns 0 or, on exception, -1.
    ''' </summary>
    Public Function UpdateSize() As Long
        Try

            Size = New Size() With {
            .Width = CInt(mCanvasSize.Width * mmToPixels * ZoomFactor),
            .Height = CInt(mCanvasSize.Height * mmToPixels * ZoomFactor)
        }
            Return 0
        Catch ex As Exception
            mOk = False
            Dim dobj As Object = ex
            dobj = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Lines, text and images get their own layers. Everything else, groups included, lands on
    ''' Shapes.
    ''' </summary>
    Public Function GetLayerForObject(obj As DesignerObject) As DesignerLayer
        If TypeOf obj Is LineObject Then
            Return Layers(DesignerLayerType.Lines)
        ElseIf TypeOf obj Is TextObject Then
            Return Layers(DesignerLayerType.Text)
        ElseIf TypeOf obj Is ImageObject Then
            Return Layers(DesignerLayerType.Images)
        Else
            Return Layers(DesignerLayerType.Shapes)
        End If
    End Function

    ' --------------- Canvas Rendering ---------------
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.Clear(Color.White)

        For Each obj As DesignerObject In Objects
            ' Each object gets the zoom, whether it is selected, and whether the selection has
            ' more than one item, so it can decide what selection decoration to draw.
            obj.Draw(e.Graphics, ZoomFactor, SelectedObjects.Contains(obj), (SelectedObjects.Count > 1))
        Next

        ' Grid
        If GridEnabled Then
            If GridSize > 0 Then
                Using gridPen As New Pen(Color.LightGray)
                    gridPen.DashStyle = DashStyle.Dot
                    ' The loop steps in zoomed grid units and then multiplies by mmToPixels. With
                    ' GridSize 5 at zoom 1, x takes 0, 5, 10 and lines fall at 0, 18.9 and 37.8
                    ' pixels. The positive GridSize check keeps the step from being zero.
                    Dim stepX As Single = GridSize * ZoomFactor
                    Dim stepY As Single = GridSize * ZoomFactor
                    For x As Single = 0 To Width Step stepX
                        e.Graphics.DrawLine(gridPen, x * mmToPixels, 0, x * mmToPixels, Height)
                    Next
                    For y As Single = 0 To Height Step stepY
                        e.Graphics.DrawLine(gridPen, 0, y * mmToPixels, Width, y * mmToPixels)
                    Next
                End Using
            End If
        End If

        ' Selection group bounds and handles
        If SelectedObjects.Count > 1 Then
            SelectedObjectsBounds = GetSelectedBounds()
            Using boundsPen As New Pen(Color.Blue, 1) With {.DashStyle = DashStyle.Dot}
                e.Graphics.DrawRectangle(boundsPen, SelectedObjectsBounds.X * ZoomFactor, SelectedObjectsBounds.Y * ZoomFactor, SelectedObjectsBounds.Width * ZoomFactor, SelectedObjectsBounds.Height * ZoomFactor)
            End Using
            ' Handle squares are 6 screen pixels at any zoom, while their centres are scaled from
            ' logical coordinates.
            Dim handleBoxSize As Single = 6.0F
            Dim halfBox As Single = handleBoxSize / 2
            Dim boundsLeft As Single = SelectedObjectsBounds.Left
            Dim boundsRight As Single = SelectedObjectsBounds.Right
            Dim boundsTop As Single = SelectedObjectsBounds.Top
            Dim boundsBottom As Single = SelectedObjectsBounds.Bottom
            Dim centerX As Single = SelectedObjectsBounds.Left + SelectedObjectsBounds.Width / 2
            Dim centerY As Single = SelectedObjectsBounds.Top + SelectedObjectsBounds.Height / 2
            ' Same clockwise order as GetHandleAtPoint, so a drawn handle and the hit-tested
            ' handle agree.
            Dim handlePoints() As PointF = {
                New PointF(boundsLeft, boundsTop),
                New PointF(centerX, boundsTop),
                New PointF(boundsRight, boundsTop),
                New PointF(boundsRight, centerY),
                New PointF(boundsRight, boundsBottom),
                New PointF(centerX, boundsBottom),
                New PointF(boundsLeft, boundsBottom),
                New PointF(boundsLeft, centerY)
            }
            Using handleBrush As New SolidBrush(Color.White)
                Using handlePen As New Pen(Color.Blue, 1)
                    For Each p As PointF In handlePoints
                        e.Graphics.FillRectangle(handleBrush, p.X * ZoomFactor - halfBox, p.Y * ZoomFactor - halfBox, handleBoxSize, handleBoxSize)
                        e.Graphics.DrawRectangle(handlePen, p.X * ZoomFactor - halfBox, p.Y * ZoomFactor - halfBox, handleBoxSize, handleBoxSize)
                    Next
                End Using
            End Using
        Else
            SelectedObjectsBounds = New RectangleF()
        End If

        ' Line being drawn
        If ghostLine IsNot Nothing Then
            Using linePen As New Pen(Color.Red, 1) With {.DashStyle = DashStyle.Dash}
                e.Graphics.DrawLine(linePen, New PointF(ghostLine.StartPoint.X * ZoomFactor, ghostLine.StartPoint.Y * ZoomFactor), New PointF(ghostLine.EndPoint.X * ZoomFactor, ghostLine.EndPoint.Y * ZoomFactor))
            End Using
        End If

        ' Rubber band
        If RubberBand_isSelecting AndAlso RubberBand_MultiSelectRect <> RectangleF.Empty Then
            Using bandPen As New Pen(Color.Gray) With {.DashStyle = DashStyle.Dash}
                e.Graphics.DrawRectangle(bandPen, RubberBand_MultiSelectRect.X * ZoomFactor, RubberBand_MultiSelectRect.Y * ZoomFactor, RubberBand_MultiSelectRect.Width * ZoomFactor, RubberBand_MultiSelectRect.Height * ZoomFactor)
            End Using
        End If

        ' Ghost preview
        Dim zoomedGhostSize As New SizeF With {.Width = GhostSize.Width * ZoomFactor, .Height = GhostSize.Height * ZoomFactor}
        Dim zoomedGhostLocation As New PointF With {.X = GhostLocation.X * ZoomFactor, .Y = GhostLocation.Y * ZoomFactor}

        ' During a tool drag, OnMouseMove writes the dragged object's logical location and size
        ' into GhostLocation and GhostSize, and this preview draws them as a translucent box or
        ' ellipse.
        If isDrawingNewObject Then
            If CurrentTool <> ToolModes.None Then
                Select Case CurrentTool
                    Case ToolModes.DrawEllipse
                        Using ghostBrush As New SolidBrush(Color.FromArgb(80, Color.Gray))
                            e.Graphics.FillEllipse(ghostBrush, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                        End Using
                        Using ghostPen As New Pen(Color.DarkGray, 1) With {.DashStyle = DashStyle.Dash}
                            e.Graphics.DrawEllipse(ghostPen, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                        End Using
                    Case Else
                        Using ghostBrush As New SolidBrush(Color.FromArgb(80, Color.Gray))
                            e.Graphics.FillRectangle(ghostBrush, zoomedGhostLocation.X, zoomedGhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                        End Using
                        Using ghostPen As New Pen(Color.DarkGray, 1) With {.DashStyle = DashStyle.Dash}
                            e.Graphics.DrawRectangle(ghostPen, zoomedGhostLocation.X, zoomedGhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                        End Using
                End Select
            End If
        Else
            ' Outside a tool drag, GhostLocation is already in screen pixels from OnMouseMove, so
            ' it is drawn as is, while the logical GhostSize is scaled.
            If GhostType <> GhostMode.None Then
                Using ghostBrush As New SolidBrush(Color.FromArgb(80, Color.Gray))
                    e.Graphics.FillRectangle(ghostBrush, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                End Using
                Using ghostPen As New Pen(Color.DarkGray, 1) With {.DashStyle = DashStyle.Dash}
                    e.Graphics.DrawRectangle(ghostPen, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                End Using
            End If
            ' An Ellipse ghost also passes the test above, so it is drawn as both a rectangle and
            ' an ellipse.
            If GhostType = GhostMode.Ellipse Then
                Using ghostBrush As New SolidBrush(Color.FromArgb(80, Color.Gray))
                    e.Graphics.FillEllipse(ghostBrush, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                End Using
                Using ghostPen As New Pen(Color.DarkGray, 1) With {.DashStyle = DashStyle.Dash}
                    e.Graphics.DrawEllipse(ghostPen, GhostLocation.X, GhostLocation.Y, zoomedGhostSize.Width, zoomedGhostSize.Height)
                End Using
            End If
        End If

        ' Paste preview
        If GhostModeState = GhostMode.Paste AndAlso GhostObjects.Count > 0 Then
            Using pastePen As New Pen(Color.DarkGray) With {.DashStyle = DashStyle.Dash}
                e.Graphics.DrawRectangle(pastePen, GhostLocation.X, GhostLocation.Y, GhostSize_ActualObject.Width * ZoomFactor, GhostSize_ActualObject.Height * ZoomFactor)
            End Using
            For Each ghostObj As DesignerObject In GhostObjects
                Dim ghostClone As DesignerObject = ghostObj.Clone()
                Dim cloneSize As New SizeF With {.Width = ghostClone.Size.Width * ZoomFactor, .Height = ghostClone.Size.Height * ZoomFactor}
                ghostClone.Location = New PointF(GhostLocation.X + ghostObj.Location.X * ZoomFactor, GhostLocation.Y + ghostObj.Location.Y * ZoomFactor)
                Using ghostBrush As New SolidBrush(Color.FromArgb(80, Color.Gray))
                    e.Graphics.FillRectangle(ghostBrush, ghostClone.Location.X, ghostClone.Location.Y, cloneSize.Width, cloneSize.Height)
                End Using
                Using ghostPen As New Pen(Color.Red, 1) With {.DashStyle = DashStyle.Dash}
                    e.Graphics.DrawRectangle(ghostPen, ghostClone.Location.X, ghostClone.Location.Y, cloneSize.Width, cloneSize.Height)
                End Using
            Next
        End If

        DrawPrinterMargins(e.Graphics)
    End Sub

    ''' <summary>
    ''' Escape only cancels a line between its two clicks. It discards the ghost line without adding
    ''' anything.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape AndAlso isDrawingLine Then
            isDrawingLine = False
            ghostLine = Nothing
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' One press selects exactly one mode. The If/ElseIf chain runs in this order: panning,
    ''' finishing an inline edit, tool drawing, ghost placement, paste, and finally selection with
    ''' move, resize and radius handles.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)

        ' A middle press, or a right press while IsInResizeMode is False, starts panning, and
        ' nothing is selected or placed.
        If e.Button = MouseButtons.Middle OrElse (e.Button = MouseButtons.Right AndAlso Not IsInResizeMode) Then
            IsPanning = True
            LastPanPoint = e.Location
            Cursor = Cursors.Hand
        ElseIf e.Button = MouseButtons.Middle OrElse (e.Button = MouseButtons.Right AndAlso Not IsInResizeMode) Then
            PanDragging = True
            PanStart = New PointF(e.X, e.Y)
            Cursor = Cursors.Hand
        Else
            ' Placement point according to the ghost alignment
            Dim placePoint As PointF
            Select Case GhostModeObjectsAlignment
                Case AlignmentModes.TopLeft
                    placePoint = New PointF(e.X / ZoomFactor, e.Y / ZoomFactor)
                Case AlignmentModes.TopMiddle
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width / 2, e.Y / ZoomFactor)
                Case AlignmentModes.TopRight
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width, e.Y / ZoomFactor)
                Case AlignmentModes.CenterLeft
                    placePoint = New PointF(e.X / ZoomFactor, e.Y / ZoomFactor - GhostSize.Height / 2)
                Case AlignmentModes.CenterMiddle
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width / 2, e.Y / ZoomFactor - GhostSize.Height / 2)
                Case AlignmentModes.CenterRight
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width, e.Y / ZoomFactor - GhostSize.Height / 2)
                Case AlignmentModes.BottomLeft
                    placePoint = New PointF(e.X / ZoomFactor, e.Y / ZoomFactor - GhostSize.Height)
                Case AlignmentModes.BottomMiddle
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width / 2, e.Y / ZoomFactor - GhostSize.Height)
                Case AlignmentModes.BottomRight
                    placePoint = New PointF(e.X / ZoomFactor - GhostSize.Width, e.Y / ZoomFactor - GhostSize.Height)
            End Select

            ' An open inline editor is committed and the press is consumed, so clicking elsewhere
            ' never also selects or places something.
            If InlineTextBox IsNot Nothing Then
                FinishInlineEdit(CurrentTextObject, InlineTextBox)

            ElseIf CurrentTool <> ToolModes.None Then
                ' TOOLS MODE: a tool draws from the pointer itself, not from a ghost's anchor.
                placePoint = New PointF(e.X / ZoomFactor, e.Y / ZoomFactor)
                ' A zero ghost size makes the drag grow from the press point. OnMouseMove then
                ' rewrites the ghost object's bounds and GhostSize.
                GhostSize = New SizeF(0, 0)
                isDrawingNewObject = True
                DragStart = placePoint
                GhostObjects.Clear()
                Select Case CurrentTool
                    Case ToolModes.DrawRectangle
                        ' The drawn object starts with zero size at the press point. OnMouseUp
                        ' only keeps it if both dimensions became positive.
                        Dim newRectangle As RectangleObject = New RectangleObject() With {
                            .Location = DragStart,
                            .Size = New SizeF(0, 0),
                            .BorderWidth = Temporary_RectangleObject.BorderWidth,
                            .BorderColor = Temporary_RectangleObject.BorderColor,
                            .Parent = Temporary_RectangleObject.Parent}
                        GhostObjects.Add(newRectangle)
                        GhostType = GhostMode.Rectangle
                    Case ToolModes.DrawRoundedRectangle
                        ' Only Parent is taken from the template here. Border values come from the
                        ' new object's own defaults.
                        Dim newRoundedRectangle As RoundedRectangleObject = New RoundedRectangleObject() With {
                            .Location = DragStart,
                            .Size = New SizeF(0, 0),
                            .Parent = Temporary_RoundedRectangleObject.Parent}
                        GhostObjects.Add(newRoundedRectangle)
                        GhostType = GhostMode.RoundedRectangle
                    Case ToolModes.DrawTransparentRectangle
                        Dim newTransparentRectangle As TransparentRectangleObject = New TransparentRectangleObject() With {
                            .Location = DragStart,
                            .Size = New SizeF(0, 0)}
                        GhostObjects.Add(newTransparentRectangle)
                        GhostType = GhostMode.TransparentRectangle
                    Case ToolModes.DrawEllipse
                        Dim newEllipse As EllipseObject = New EllipseObject() With {
                            .Location = DragStart,
                            .Size = New SizeF(0, 0),
                            .BorderWidth = Temporary_EllipseObject.BorderWidth,
                            .BorderColor = Temporary_EllipseObject.BorderColor,
                            .Parent = Temporary_EllipseObject.Parent}
                        GhostObjects.Add(newEllipse)
                        GhostType = GhostMode.Ellipse
                    Case ToolModes.DrawImage
                        ' The image itself is not copied from the template in tool mode, only
                        ' Parent.
                        Dim newImage As ImageObject = New ImageObject() With {
                            .Location = DragStart,
                            .Size = New SizeF(0, 0),
                            .Parent = Temporary_ImageObject.Parent}
                        GhostObjects.Add(newImage)
                        GhostType = GhostMode.Image
                    Case ToolModes.DrawLine
                        ' Lines take two clicks: the first sets the start and shows a ghost line,
                        ' the second commits it. Escape in OnKeyDown cancels between the two
                        ' clicks. A line has no ghost object, so it is not drawn as one.
                        isDrawingNewObject = False
                        ' First click: record the start, create the ghost line with both ends at
                        ' the pointer, and return before the general Invalidate below.
                        If Not isDrawingLine Then
                            isDrawingLine = True
                            lineStart = placePoint
                            ghostLine = New LineObject() With {.StartPoint = placePoint, .EndPoint = placePoint}
                            Invalidate()
                            Exit Sub
                        End If
                        ' Second click: the ghost line itself becomes the document object. It is
                        ' stamped with an Id and added through an AddObjectAction rather than a
                        ' direct Objects.Add. The tool is reset, which also restores the cursor.
                        ' Clearing ghostLine at the end stops OnPaint drawing the dashed preview.
                        If isDrawingLine Then
                            isDrawingLine = False
                            ghostLine.EndPoint = placePoint
                            ghostLine.Parent = Temporary_LineObject.Parent
                            SelectedObjects.Clear()
                            SelectedObjects.Add(ghostLine)
                            Invalidate()
                            CurrentTool = ToolModes.None
                            IncremetObjectsID(ghostLine)
                            ' The add goes through UndoManager, so the object's entry in the
                            ' document is left to the action.
                            UndoManager.ExecuteAction(New AddObjectAction(Me, ghostLine))
                            RaiseEvent ToolsModePlaced_DesignerObject(ghostLine)
                            If SelectedObjects.Count > 0 Then
                                RaiseEvent SelectionChanged()
                            End If
                            ghostLine = Nothing
                            Exit Sub
                        End If
                End Select
                Invalidate()

            ElseIf GhostType <> GhostMode.None Then
                ' GHOST MODE
                Dim newObject As DesignerObject = Nothing
                Select Case GhostType
                    Case GhostMode.Rectangle
                        ' Snap also checks the user's SnapEnabled_Move setting, which the Internal
                        ' flag already includes.
                        If SnapEnabled_Internal_Move Then
                            newObject = New RectangleObject() With {
                                .Location = Snap(placePoint, GhostSize),
                                .Size = GhostSize,
                                .BorderWidth = Temporary_RectangleObject.BorderWidth,
                                .BorderColor = Temporary_RectangleObject.BorderColor,
                                .Parent = Temporary_RectangleObject.Parent}
                        Else
                            newObject = New RectangleObject() With {
                                .Location = placePoint,
                                .Size = GhostSize,
                                .BorderWidth = Temporary_RectangleObject.BorderWidth,
                                .BorderColor = Temporary_RectangleObject.BorderColor,
                                .Parent = Temporary_RectangleObject.Parent}
                        End If
                    Case GhostMode.RoundedRectangle
                        If SnapEnabled_Internal_Move Then
                            newObject = New RoundedRectangleObject() With {
                                .Location = Snap(placePoint, GhostSize),
                                .Size = GhostSize,
                                .BorderWidth = Temporary_RoundedRectangleObject.BorderWidth,
                                .BorderColor = Temporary_RoundedRectangleObject.BorderColor,
                                .Parent = Temporary_RoundedRectangleObject.Parent}
                        Else
                            newObject = New RoundedRectangleObject() With {
                                .Location = placePoint,
                                .Size = GhostSize,
                                .BorderWidth = Temporary_RoundedRectangleObject.BorderWidth,
                                .BorderColor = Temporary_RoundedRectangleObject.BorderColor,
                                .Parent = Temporary_RoundedRectangleObject.Parent}
                        End If
                    Case GhostMode.TransparentRectangle
                        If SnapEnabled_Internal_Move Then
                            newObject = New TransparentRectangleObject() With {
                                .Location = Snap(placePoint, GhostSize),
                                .Size = GhostSize}
                        Else
                            newObject = New TransparentRectangleObject() With {
                                .Location = placePoint,
                                .Size = GhostSize}
                        End If
                    Case GhostMode.Text
                        ' Text is shifted down by half a handle, 3 logical units, from the aligned
                        ' point.
                        Dim halfHandle As Single = handleSize / 2
                        Dim textPoint As New PointF With {.X = placePoint.X, .Y = placePoint.Y + halfHandle}
                        If SnapEnabled_Internal_Move Then
                            newObject = New TextObject() With {
                                .Location = Snap(textPoint, GhostSize),
                                .Size = GhostSize,
                                .TextValue = Temporary_TextObject.TextValue,
                                .Color = Temporary_TextObject.Color,
                                .BackColor = Temporary_TextObject.BackColor,
                                .Parent = Temporary_TextObject.Parent}
                        Else
                            newObject = New TextObject() With {
                                .Location = textPoint,
                                .Size = GhostSize,
                                .TextValue = Temporary_TextObject.TextValue,
                                .Color = Temporary_TextObject.Color,
                                .BackColor = Temporary_TextObject.BackColor,
                                .Parent = Temporary_TextObject.Parent}
                        End If
                        ' The marker text means "new empty text". The object is cleared, marked
                        ' editable and opened for inline editing at once. Any other template text
                        ' produces a non-editable object.
                        If CType(newObject, TextObject).TextValue = DefaultNewText Then
                            CType(newObject, TextObject).TextValue = ""
                            CType(newObject, TextObject).Editable = True
                            BeginInlineEdit(CType(newObject, TextObject))
                        Else
                            CType(newObject, TextObject).Editable = False
                        End If
                    Case GhostMode.Ellipse
                        If SnapEnabled_Internal_Move Then
                            newObject = New EllipseObject() With {
                                .Location = Snap(placePoint, GhostSize),
                                .Size = GhostSize,
                                .BorderWidth = Temporary_EllipseObject.BorderWidth,
                                .BorderColor = Temporary_EllipseObject.BorderColor,
                                .Parent = Temporary_EllipseObject.Parent}
                        Else
                            newObject = New EllipseObject() With {
                                .Location = placePoint,
                                .Size = GhostSize,
                                .BorderWidth = Temporary_EllipseObject.BorderWidth,
                                .BorderColor = Temporary_EllipseObject.BorderColor,
                                .Parent = Temporary_EllipseObject.Parent}
                        End If
                    Case GhostMode.Line
                        ' The ghost's shorter side decides orientation, and the line runs through
                        ' the middle of that side. Example GhostSize (100,4): width is not below
                        ' height, so it is horizontal with halfSize 2, from (x, y+2) to (x+100,
                        ' y+2). A square ghost is horizontal.
                        Dim halfSize As Single = 0
                        If GhostSize.Width < GhostSize.Height Then
                            ' Vertical line
                            halfSize = GhostSize.Width / 2
                            If SnapEnabled_Internal_Move Then
                                newObject = New LineObject() With {
                                    .StartPoint = Snap(New PointF(placePoint.X + halfSize, placePoint.Y), GhostSize),
                                    .EndPoint = Snap(New PointF(placePoint.X + GhostSize.Width - halfSize, placePoint.Y + GhostSize.Height), GhostSize),
                                    .Width = Temporary_LineObject.Width,
                                    .Parent = Temporary_LineObject.Parent}
                            Else
                                newObject = New LineObject() With {
                                    .StartPoint = New PointF(placePoint.X + halfSize, placePoint.Y),
                                    .EndPoint = New PointF(placePoint.X + GhostSize.Width - halfSize, placePoint.Y + GhostSize.Height),
                                    .Width = Temporary_LineObject.Width,
                                    .Parent = Temporary_LineObject.Parent}
                            End If
                        Else
                            ' Horizontal line
                            halfSize = GhostSize.Height / 2
                            If SnapEnabled_Internal_Move Then
                                newObject = New LineObject() With {
                                    .StartPoint = Snap(New PointF(placePoint.X, placePoint.Y + halfSize), GhostSize),
                                    .EndPoint = Snap(New PointF(placePoint.X + GhostSize.Width, placePoint.Y + GhostSize.Height - halfSize), GhostSize),
                                    .Width = Temporary_LineObject.Width,
                                    .Parent = Temporary_LineObject.Parent}
                            Else
                                newObject = New LineObject() With {
                                    .StartPoint = New PointF(placePoint.X, placePoint.Y + halfSize),
                                    .EndPoint = New PointF(placePoint.X + GhostSize.Width, placePoint.Y + GhostSize.Height - halfSize),
                                    .Width = Temporary_LineObject.Width,
                                    .Parent = Temporary_LineObject.Parent}
                            End If
                        End If
                    Case GhostMode.Image
                        ' This first assignment is always replaced by one of the branches below.
                        newObject = New ImageObject() With {.Location = placePoint, .Size = GhostSize}
                        If SnapEnabled_Internal_Move Then
                            newObject = New ImageObject() With {
                                .Location = Snap(placePoint, GhostSize),
                                .Size = GhostSize,
                                .Image = Temporary_ImageObject.Image,
                                .Parent = Temporary_ImageObject.Parent}
                        Else
                            newObject = New ImageObject() With {
                                .Location = placePoint,
                                .Size = GhostSize,
                                .Image = Temporary_ImageObject.Image,
                                .Parent = Temporary_ImageObject.Parent}
                        End If
                End Select

                ' Commit order: stamp an Id, add through UndoManager, make the new object the only
                ' selection, then raise the placement, location, size and selection events.
                If newObject IsNot Nothing Then
                    IncremetObjectsID(newObject)
                    UndoManager.ExecuteAction(New AddObjectAction(Me, newObject))
                    SelectedObjects.Clear()
                    SelectedObjects.Add(newObject)
                    RaiseEvent GhostModePlaced_DesignerObject(newObject)
                    RaiseEvent Objects_ParentChanged_Location()
                    RaiseEvent Objects_ParentChanged_Size()
                    If SelectedObjects.Count > 0 Then
                        RaiseEvent SelectionChanged()
                    End If
                End If
                GhostType = GhostMode.None
                Invalidate()

            ElseIf GhostModeState = GhostMode.Paste Then
                ' PASTE MODE
                If SnapEnabled_Internal_Move Then
                    For Each source As DesignerObject In GhostObjects
                        Dim pasted As DesignerObject = source.Clone()
                        If TypeOf source Is LineObject Then
                            CType(pasted, LineObject).StartPoint = Snap(New PointF(placePoint.X + CType(source, LineObject).StartPoint.X, placePoint.Y + CType(source, LineObject).StartPoint.Y), CType(source, LineObject).GetBounds().Size)
                            CType(pasted, LineObject).EndPoint = Snap(New PointF(placePoint.X + CType(source, LineObject).EndPoint.X, placePoint.Y + CType(source, LineObject).EndPoint.Y), CType(source, LineObject).GetBounds().Size)
                        Else
                            pasted.Location = Snap(New PointF(placePoint.X + source.Location.X, placePoint.Y + source.Location.Y), source.Size)
                        End If
                        IncremetObjectsID(pasted)
                        UndoManager.ExecuteAction(New AddObjectAction(Me, pasted))
                        RaiseEvent PasteModePlaced_DesignerObject(pasted, source)
                    Next
                Else
                    For Each source As DesignerObject In GhostObjects
                        Dim pasted As DesignerObject = source.Clone()
                        pasted.Location = New PointF(placePoint.X + source.Location.X, placePoint.Y + source.Location.Y)
                        IncremetObjectsID(pasted)
                        UndoManager.ExecuteAction(New AddObjectAction(Me, pasted))
                        RaiseEvent PasteModePlaced_DesignerObject(pasted, source)
                    Next
                End If
                ' A paste arms for one click only. The selection is not changed by pasting, so
                ' SelectionChanged reports the selection that was already there.
                GhostObjects.Clear()
                GhostModeState = GhostMode.None
                Invalidate()
                If SelectedObjects.Count > 0 Then
                    RaiseEvent SelectionChanged()
                End If

            Else
                ' SELECTION MODE
                Dim logicalPoint As New PointF((e.X - PanOffset.X) / ZoomFactor, (e.Y - PanOffset.Y) / ZoomFactor)

                ' Each press with a selection first snapshots the selection box, relative
                ' positions, line fractions and font sizes, before knowing whether a handle was
                ' grabbed, so a resize starting on this press has fresh data.
                If SelectedObjects.Count > 0 Then
                    ' Bounds of the current selection
                    selectionLeft = Single.MaxValue
                    selectionTop = Single.MaxValue
                    selectionRight = Single.MinValue
                    selectionBottom = Single.MinValue
                    For Each obj As DesignerObject In SelectedObjects
                        If TypeOf obj Is LineObject Then
                            Dim line As LineObject = CType(obj, LineObject)
                            Dim lineLeft As Single = Math.Min(line.StartPoint.X, line.EndPoint.X)
                            Dim lineRight As Single = Math.Max(line.StartPoint.X, line.EndPoint.X)
                            Dim lineTop As Single = Math.Min(line.StartPoint.Y, line.EndPoint.Y)
                            Dim lineBottom As Single = Math.Max(line.StartPoint.Y, line.EndPoint.Y)
                            If lineLeft < selectionLeft Then selectionLeft = lineLeft
                            If lineTop < selectionTop Then selectionTop = lineTop
                            If lineRight > selectionRight Then selectionRight = lineRight
                            If lineBottom > selectionBottom Then selectionBottom = lineBottom
                        Else
                            Dim objLeft As Single = obj.Location.X
                            Dim objTop As Single = obj.Location.Y
                            Dim objRight As Single = obj.Location.X + obj.Size.Width
                            Dim objBottom As Single = obj.Location.Y + obj.Size.Height
                            If objLeft < selectionLeft Then selectionLeft = objLeft
                            If objTop < selectionTop Then selectionTop = objTop
                            If objRight > selectionRight Then selectionRight = objRight
                            If objBottom > selectionBottom Then selectionBottom = objBottom
                        End If
                    Next
                    selectionWidth = selectionRight - selectionLeft
                    selectionHeight = selectionBottom - selectionTop
                    ' The floor stops division by zero for flat selections. Example: a single
                    ' horizontal line from (10,50) to (90,50) has height 0, which becomes 0.001,
                    ' so RelY is 0.
                    selectionWidth = Math.Max(selectionWidth, 0.001F)
                    selectionHeight = Math.Max(selectionHeight, 0.001F)

                    ' Relative bounds of each object
                    relativeData.Clear()
                    For Each obj As DesignerObject In SelectedObjects
                        Dim info As New RelativeInfo()
                        info.RelX = (obj.Location.X - selectionLeft) / selectionWidth
                        info.RelY = (obj.Location.Y - selectionTop) / selectionHeight
                        info.RelW = obj.Size.Width / selectionWidth
                        info.RelH = obj.Size.Height / selectionHeight
                        relativeData(obj) = info
                    Next

                    ' Relative endpoints of each line
                    originalLineRelatives.Clear()
                    Dim baseLeft As Single = selectionLeft
                    Dim baseTop As Single = selectionTop
                    Dim baseWidth As Single = selectionWidth
                    Dim baseHeight As Single = selectionHeight
                    For Each obj As DesignerObject In SelectedObjects
                        If TypeOf obj Is LineObject Then
                            Dim line As LineObject = CType(obj, LineObject)
                            Dim lineInfo As New LineRelativeInfo()
                            lineInfo.RelStartX = (line.StartPoint.X - baseLeft) / baseWidth
                            lineInfo.RelStartY = (line.StartPoint.Y - baseTop) / baseHeight
                            lineInfo.RelEndX = (line.EndPoint.X - baseLeft) / baseWidth
                            lineInfo.RelEndY = (line.EndPoint.Y - baseTop) / baseHeight
                            originalLineRelatives(line) = lineInfo
                        End If
                    Next

                    ' Original font sizes and radius handles
                    originalFonts.Clear()
                    For Each obj As DesignerObject In SelectedObjects
                        If TypeOf obj Is TextObject Then
                            Dim txt As TextObject = CType(obj, TextObject)
                            originalFonts(obj) = txt.Font.Size
                        End If
                        If TypeOf obj Is RoundedRectangleObject Then
                            Dim roundedRect As RoundedRectangleObject = CType(obj, RoundedRectangleObject)
                            Dim radiusHandle As RoundedRectangleObject.RadiusHandleType = roundedRect.HitTestRadiusHandle(logicalPoint)
                            If radiusHandle <> RoundedRectangleObject.RadiusHandleType.None Then
                                isRadiusDragging = True
                                activeRadiusHandle = radiusHandle
                                radiusDragStartPoint = logicalPoint
                                radiusOriginalValue = roundedRect.CornerRadius
                                activeRoundedRect = roundedRect
                                Capture = True
                                GoTo StoreTransformState
                            End If
                        End If
                    Next

                    ' With one selected object, its own handles are tested. Otherwise the group
                    ' box from the last paint is tested.
                    If (selectionWidth <= 0 OrElse selectionHeight <= 0) Or SelectedObjects.Count = 1 Then
                        ' Handles of single objects
                        Dim foundHandle As HandleType = HandleType.None
                        For Each obj As DesignerObject In SelectedObjects
                            If TypeOf obj Is LineObject Then
                                Dim line As LineObject = CType(obj, LineObject)
                                ' Line endpoints are tested with logical-unit squares, start
                                ' first. The matching entry stores both original endpoints for
                                ' OnMouseMove.
                                Dim startRect As New RectangleF(line.StartPoint.X - handleSize / 2, line.StartPoint.Y - handleSize / 2, handleSize, handleSize)
                                If startRect.Contains(logicalPoint) Then
                                    ActiveHandle = HandleType.StartPoint
                                    originalLocations(obj) = Tuple.Create(line.StartPoint, line.EndPoint)
                                    isResizing = True
                                    DragStart = logicalPoint
                                    Exit For
                                End If
                                Dim endRect As New RectangleF(line.EndPoint.X - handleSize / 2, line.EndPoint.Y - handleSize / 2, handleSize, handleSize)
                                If endRect.Contains(logicalPoint) Then
                                    ActiveHandle = HandleType.EndPoint
                                    originalLocations(obj) = Tuple.Create(line.StartPoint, line.EndPoint)
                                    isResizing = True
                                    DragStart = logicalPoint
                                    Exit For
                                End If
                            Else
                                ' Box handles are 6 logical units wide, while they are drawn 6
                                ' screen pixels wide, so at zoom 2 the grab area is 12 screen
                                ' pixels across.
                                Dim objRect As New RectangleF(obj.Location, obj.Size)
                                foundHandle = GetHandleAtPoint(objRect, logicalPoint)
                            End If
                            If foundHandle <> HandleType.None Then
                                ActiveHandle = foundHandle
                                isResizing = True
                                originalSizes.Clear()
                                originalLocations.Clear()
                                ' Every selected item's original size and location are recorded,
                                ' because OnMouseMove reads them for each non-line object.
                                For Each selected As DesignerObject In SelectedObjects
                                    If TypeOf selected Is LineObject Then
                                        Dim selectedLine As LineObject = CType(selected, LineObject)
                                        originalLocations(selectedLine) = Tuple.Create(selectedLine.StartPoint, selectedLine.EndPoint)
                                    Else
                                        originalSizes(selected) = selected.Size
                                        originalLocations(selected) = selected.Location
                                    End If
                                Next
                                DragStart = logicalPoint
                                GoTo StoreTransformState
                            End If
                        Next
                        If isResizing Then
                            GoTo StoreTransformState
                        End If
                    Else
                        ' Handles of the selection group
                        Dim groupHandle As HandleType = HandleType.None
                        If Not IsNothing(SelectedObjectsBounds) Then
                            Dim boundsRect As New RectangleF(SelectedObjectsBounds.Location, SelectedObjectsBounds.Size)
                            groupHandle = GetHandleAtPoint(boundsRect, logicalPoint)
                            If groupHandle <> HandleType.None Then
                                ActiveHandle = groupHandle
                                isResizing = True
                                originalSizes.Clear()
                                originalLocations.Clear()
                                For Each selected As DesignerObject In SelectedObjects
                                    If TypeOf selected Is LineObject Then
                                        Dim selectedLine As LineObject = CType(selected, LineObject)
                                        originalLocations(selectedLine) = Tuple.Create(selectedLine.StartPoint, selectedLine.EndPoint)
                                    Else
                                        originalSizes(selected) = selected.Size
                                        originalLocations(selected) = selected.Location
                                    End If
                                Next
                                DragStart = logicalPoint
                                GoTo StoreTransformState
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                End If

                ' Topmost object under the point, found by scanning Objects from the end. Groups
                ' use IsPointInObject's bounds-or-child test.
                Dim hitObject As DesignerObject = Objects.LastOrDefault(Function(o) IsPointInObject(o, logicalPoint))
                If hitObject IsNot Nothing Then
                    Debug.Print("ZOOM: " & ZoomFactor & "      CLICKED: #" & hitObject.Id)
                    ' Ctrl toggles membership. A plain click on an item that is already selected
                    ' keeps the whole selection, so several items can be dragged together.
                    Dim ctrlPressed As Boolean = (ModifierKeys And Keys.Control) = Keys.Control
                    If ctrlPressed Then
                        If SelectedObjects.Contains(hitObject) Then
                            SelectedObjects.Remove(hitObject)
                        Else
                            SelectedObjects.Add(hitObject)
                        End If
                    Else
                        If Not SelectedObjects.Contains(hitObject) Then
                            SelectedObjects.Clear()
                            SelectedObjects.Add(hitObject)
                        End If
                    End If
                    ' A drag starts only if the clicked object is still selected, so a Ctrl-click
                    ' that deselects it does not move anything.
                    If SelectedObjects.Contains(hitObject) Then
                        IsDragging = True
                        DragStart = logicalPoint
                        If IsDragging Then
                            originalLocations.Clear()
                            For Each selected As DesignerObject In SelectedObjects
                                ' Locked items get no snapshot, and OnMouseMove skips entries it
                                ' cannot find, so locked items stay put. For groups, the
                                ' children's positions are recorded instead of the group's.
                                If Not selected.Locked Then
                                    If TypeOf selected Is DesignerGroup Then
                                        Dim group As DesignerGroup = CType(selected, DesignerGroup)
                                        For Each child As DesignerObject In group.Children
                                            If TypeOf child Is LineObject Then
                                                Dim childLine As LineObject = CType(child, LineObject)
                                                originalLocations(child) = Tuple.Create(childLine.StartPoint, childLine.EndPoint)
                                            Else
                                                originalLocations(child) = child.Location
                                            End If
                                        Next
                                    ElseIf TypeOf selected Is LineObject Then
                                        Dim selectedLine As LineObject = CType(selected, LineObject)
                                        originalLocations(selected) = Tuple.Create(selectedLine.StartPoint, selectedLine.EndPoint)
                                    Else
                                        originalLocations(selected) = selected.Location
                                    End If
                                End If
                            Next
                        End If
                    End If
                    Invalidate()
                    If SelectedObjects.Count > 0 Then
                        RaiseEvent SelectionChanged()
                    End If
                Else
                    ' A click on empty space clears the selection and falls through to start a
                    ' rubber band below.
                    SelectedObjects.Clear()
                    RaiseEvent SelectionChanged()
                End If

' Before-states are recorded only for the selected objects. OnMouseUp builds after-states for
' exactly these keys.
StoreTransformState:
                If isResizing Or IsDragging Or isRadiusDragging Then
                    transformBefore = New Dictionary(Of DesignerObject, TransformState)
                    For Each obj As DesignerObject In SelectedObjects
                        Dim state As TransformState = New TransformState() With {.Location = obj.Location, .Size = obj.Size}
                        If TypeOf obj Is RoundedRectangleObject Then
                            state.Radius = CType(obj, RoundedRectangleObject).CornerRadius
                        End If
                        transformBefore(obj) = state
                    Next
                ElseIf hitObject Is Nothing Then
                    ' Start rubber band selection
                    Dim bandStart As New PointF(e.X / ZoomFactor, e.Y / ZoomFactor)
                    SelectedObjects.Clear()
                    RubberBand_isSelecting = True
                    RubberBand_selectionStart = bandStart
                    RubberBand_MultiSelectRect = New RectangleF(bandStart.X, bandStart.Y, 0, 0)
                    Invalidate()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves are handled in the same priority as presses: panning, tool drag, ghost or paste
    ''' preview, resizing, dragging, radius editing, line preview, and finally cursor feedback and
    ''' rubber band.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim screenPoint As New PointF(e.X, e.Y)
        Dim logicalPoint As New PointF(e.X / ZoomFactor, e.Y / ZoomFactor)
        Dim cursorSet As Boolean

        RaiseEvent MouseOverInfoChanged(screenPoint.X, screenPoint.Y, logicalPoint.X, logicalPoint.Y)

        ' Comparison binds tighter than And in VB, so this is the user setting AND "Alt not held".
        ' Holding Alt turns snapping off live.
        SnapEnabled_Internal_Move = SnapEnabled_Move And (ModifierKeys And Keys.Alt) = 0
        SnapEnabled_Internal_Resize = SnapEnabled_Resize And (ModifierKeys And Keys.Alt) = 0

        ' Pan offsets accumulate raw pixel deltas. Example: moving 5 pixels right adds 5 to
        ' OffsetX.
        If IsPanning Then
            Dim dx As Single = e.X - LastPanPoint.X
            Dim dy As Single = e.Y - LastPanPoint.Y
            OffsetX += dx
            OffsetY += dy
            LastPanPoint = e.Location
            Invalidate()

        ElseIf PanDragging Then
            Dim dx As Single = (e.X - PanStart.X) / ZoomFactor
            Dim dy As Single = (e.Y - PanStart.Y) / ZoomFactor
            PanOffset.X += dx
            PanOffset.Y += dy
            PanStart = New PointF(e.X, e.Y)
            Invalidate()

        ElseIf isDrawingNewObject AndAlso GhostObjects.Count > 0 Then
            Dim ghostObject As DesignerObject = Nothing
            Select Case CurrentTool
                Case ToolModes.DrawRectangle
                    ghostObject = CType(GhostObjects(0), RectangleObject)
                Case ToolModes.DrawRoundedRectangle
                    ghostObject = CType(GhostObjects(0), RoundedRectangleObject)
                Case ToolModes.DrawImage
                    ghostObject = CType(GhostObjects(0), ImageObject)
                Case ToolModes.DrawEllipse
                    ghostObject = CType(GhostObjects(0), EllipseObject)
                Case ToolModes.DrawTransparentRectangle
                    ghostObject = CType(GhostObjects(0), TransparentRectangleObject)
            End Select
            Dim newX As Single = Math.Min(DragStart.X, logicalPoint.X)
            Dim newY As Single = Math.Min(DragStart.Y, logicalPoint.Y)
            Dim newW As Single = Math.Abs(logicalPoint.X - DragStart.X)
            Dim newH As Single = Math.Abs(logicalPoint.Y - DragStart.Y)
            ghostObject.Location = New PointF(newX, newY)
            ghostObject.Size = New SizeF(newW, newH)
            GhostLocation = ghostObject.Location
            GhostSize = ghostObject.Size
            Invalidate()

        Else
            ' Ghost and paste previews position in screen pixels. Example at zoom 2 with
            ' CenterMiddle and a 100x80 ghost: pointer (400,300) gives GhostLocation (300,220). A
            ' click there gives placePoint (150,110), which is the same spot in logical units.
            Dim ghostScreenSize As New SizeF With {.Width = GhostSize.Width * ZoomFactor, .Height = GhostSize.Height * ZoomFactor}

            If GhostType <> GhostMode.None Then
                Select Case GhostModeObjectsAlignment
                    Case AlignmentModes.TopLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y)
                    Case AlignmentModes.TopMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y)
                    Case AlignmentModes.TopRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y)
                    Case AlignmentModes.CenterLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.CenterMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.CenterRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.BottomLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y - ghostScreenSize.Height)
                    Case AlignmentModes.BottomMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y - ghostScreenSize.Height)
                    Case AlignmentModes.BottomRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y - ghostScreenSize.Height)
                End Select
                Invalidate()
                RaiseEvent GhostLocationInfoChanged(0, 0, GhostLocation.X, GhostLocation.Y)

            ElseIf GhostModeState = GhostMode.Paste Then
                Select Case GhostModeObjectsAlignment
                    Case AlignmentModes.TopLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y)
                    Case AlignmentModes.TopMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y)
                    Case AlignmentModes.TopRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y)
                    Case AlignmentModes.CenterLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.CenterMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.CenterRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y - ghostScreenSize.Height / 2)
                    Case AlignmentModes.BottomLeft
                        GhostLocation = New PointF(screenPoint.X, screenPoint.Y - ghostScreenSize.Height)
                    Case AlignmentModes.BottomMiddle
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width / 2, screenPoint.Y - ghostScreenSize.Height)
                    Case AlignmentModes.BottomRight
                        GhostLocation = New PointF(screenPoint.X - ghostScreenSize.Width, screenPoint.Y - ghostScreenSize.Height)
                End Select
                Invalidate()
                RaiseEvent GhostLocationInfoChanged(0, 0, GhostLocation.X, GhostLocation.Y)

            ElseIf isResizing Then
                Dim deltaX As Single = logicalPoint.X - DragStart.X
                Dim deltaY As Single = logicalPoint.Y - DragStart.Y
                Dim keepRatio As Boolean = (ModifierKeys And Keys.Shift) = Keys.Shift
                Dim aspectRatio As Single = selectionWidth / selectionHeight

                For Each obj As DesignerObject In SelectedObjects
                    If obj.Locked Then Continue For

                    ' A single selected line has the grabbed endpoint moved from its snapshot, and
                    ' the other endpoint stays fixed.
                    If (TypeOf obj Is LineObject) And SelectedObjects.Count = 1 Then
                        ' Single line: move the grabbed endpoint
                        Dim line As LineObject = CType(obj, LineObject)
                        Dim original As Tuple(Of PointF, PointF) = CType(originalLocations(line), Tuple(Of PointF, PointF))
                        If SnapEnabled_Internal_Move Then
                            Select Case ActiveHandle
                                Case HandleType.StartPoint
                                    line.StartPoint = Snap(New PointF(original.Item1.X + deltaX, original.Item1.Y + deltaY), line.GetBounds().Size)
                                Case HandleType.EndPoint
                                    line.EndPoint = Snap(New PointF(original.Item2.X + deltaX, original.Item2.Y + deltaY), line.GetBounds().Size)
                            End Select
                        Else
                            Select Case ActiveHandle
                                Case HandleType.StartPoint
                                    line.StartPoint = New PointF(original.Item1.X + deltaX, original.Item1.Y + deltaY)
                                Case HandleType.EndPoint
                                    line.EndPoint = New PointF(original.Item2.X + deltaX, original.Item2.Y + deltaY)
                            End Select
                        End If

                    ElseIf TypeOf obj Is LineObject Then
                        ' Lines in a selection: scale their relative endpoints
                        Dim newLeft As Single = 0
                        Dim newTop As Single = 0
                        Dim newWidth As Single = 0
                        Dim newHeight As Single = 0
                        ' The Right handle grows width only, floored at 1. With Shift, height
                        ' follows. Example: a 200x100 box with deltaX 50 gives width 250 and
                        ' height 125.
                        Select Case ActiveHandle
                            Case HandleType.Right
                                newLeft = selectionLeft
                                newTop = selectionTop
                                newWidth = selectionWidth
                                newHeight = selectionHeight
                                newWidth = selectionWidth + deltaX
                                If keepRatio Then newHeight = newWidth / aspectRatio
                                If newWidth < 1 Then newWidth = 1
                                newWidth = Math.Max(1, newWidth)
                                newHeight = Math.Max(1, newHeight)
                            ' With Shift, the axis that would exceed the ratio is cut back and the
                            ' edge re-anchored so the bottom-right corner stays fixed. Example:
                            ' box (100,100,200,100), delta (-40,-10) gives 240x110. Since 240/110
                            ' ≈ 2.18 > 2, width becomes 220 and left becomes 80. The floors of 1
                            ' also keep the opposite edge in place.
                            Case HandleType.TopLeft
                                newLeft = selectionLeft + deltaX
                                newTop = selectionTop + deltaY
                                newWidth = selectionWidth - deltaX
                                newHeight = selectionHeight - deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                        newLeft = selectionLeft + (selectionWidth - newWidth)
                                    Else
                                        newHeight = newWidth / aspectRatio
                                        newTop = selectionTop + (selectionHeight - newHeight)
                                    End If
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                            Case HandleType.Top
                                newLeft = selectionLeft
                                newTop = selectionTop
                                newWidth = selectionWidth
                                newHeight = selectionHeight
                                newTop = selectionTop + deltaY
                                newHeight = selectionHeight - deltaY
                                If keepRatio Then
                                    newWidth = newHeight * aspectRatio
                                    newLeft = selectionLeft
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                            ' The left edge is the anchor. Shift trims whichever side overshoots,
                            ' re-anchoring the top when the height changes.
                            Case HandleType.TopRight
                                newLeft = selectionLeft
                                newTop = selectionTop + deltaY
                                newHeight = selectionHeight - deltaY
                                newWidth = selectionWidth + deltaX
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                    Else
                                        newHeight = newWidth / aspectRatio
                                        newTop = selectionTop + (selectionHeight - newHeight)
                                    End If
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                                If newWidth < 1 Then newWidth = 1
                            ' The top-left corner is the anchor, so only width and height change.
                            Case HandleType.BottomRight
                                newLeft = selectionLeft
                                newTop = selectionTop
                                newWidth = selectionWidth + deltaX
                                newHeight = selectionHeight + deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                    Else
                                        newHeight = newWidth / aspectRatio
                                    End If
                                End If
                                If newWidth < 1 Then newWidth = 1
                                If newHeight < 1 Then newHeight = 1
                            ' The height is floored before Shift derives the width, so the ratio
                            ' applies to the floored height.
                            Case HandleType.Bottom
                                newLeft = selectionLeft
                                newTop = selectionTop
                                newWidth = selectionWidth
                                newHeight = selectionHeight
                                newHeight = selectionHeight + deltaY
                                If newHeight < 1 Then newHeight = 1
                                If keepRatio Then newWidth = newHeight * aspectRatio
                            ' The right and top edges are the anchor. Shift re-anchors the left
                            ' edge when the width is trimmed.
                            Case HandleType.BottomLeft
                                newLeft = selectionLeft + deltaX
                                newTop = selectionTop
                                newWidth = selectionWidth - deltaX
                                newHeight = selectionHeight + deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                        newLeft = selectionLeft + (selectionWidth - newWidth)
                                    Else
                                        newHeight = newWidth / aspectRatio
                                    End If
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                                If newHeight < 1 Then newHeight = 1
                            Case HandleType.Left
                                newLeft = selectionLeft
                                newTop = selectionTop
                                newWidth = selectionWidth
                                newHeight = selectionHeight
                                newLeft = selectionLeft + deltaX
                                newWidth = selectionWidth - deltaX
                                If keepRatio Then
                                    newHeight = newWidth / aspectRatio
                                    newTop = selectionTop
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                        End Select
                        ' Every recorded line is re-placed from its fractions in the new box. See
                        ' LineRelativeInfo for a worked example.
                        For Each pair As KeyValuePair(Of LineObject, LineRelativeInfo) In originalLineRelatives
                            Dim relLine As LineObject = pair.Key
                            Dim lineInfo As LineRelativeInfo = pair.Value
                            Dim newStart As New PointF(newLeft + lineInfo.RelStartX * newWidth, newTop + lineInfo.RelStartY * newHeight)
                            Dim newEnd As New PointF(newLeft + lineInfo.RelEndX * newWidth, newTop + lineInfo.RelEndY * newHeight)
                            relLine.StartPoint = newStart
                            relLine.EndPoint = newEnd
                        Next

                    Else
                        ' Shapes, text and images: scale their relative bounds
                        Dim originalSize As SizeF = originalSizes(obj)
                        Dim originalLocation As Object = originalLocations(obj)
                        Select Case ActiveHandle
                            ' Object position is new box origin plus fraction times new size.
                            ' Example: new box left 80, width 220, RelX 0.25 gives X = 80 + 55 =
                            ' 135, and RelW 0.25 gives width 55.
                            Case HandleType.TopLeft
                                Dim newLeft As Single = selectionLeft + deltaX
                                Dim newTop As Single = selectionTop + deltaY
                                Dim newWidth As Single = selectionWidth - deltaX
                                Dim newHeight As Single = selectionHeight - deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                        newLeft = selectionLeft + (selectionWidth - newWidth)
                                    Else
                                        newHeight = newWidth / aspectRatio
                                        newTop = selectionTop + (selectionHeight - newHeight)
                                    End If
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                If SnapEnabled_Internal_Resize Then
                                    obj.Location = Snap(New PointF(objX, objY), New SizeF(objW, objH))
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Location = New PointF(objX, objY)
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            Case HandleType.Top
                                Dim newLeft As Single = selectionLeft
                                Dim newTop As Single = selectionTop
                                Dim newWidth As Single = selectionWidth
                                Dim newHeight As Single = selectionHeight
                                newTop = selectionTop + deltaY
                                newHeight = selectionHeight - deltaY
                                If keepRatio Then
                                    newWidth = newHeight * aspectRatio
                                    newLeft = selectionLeft
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                If SnapEnabled_Internal_Resize Then
                                    obj.Location = Snap(New PointF(objX, objY), New SizeF(objW, objH))
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Location = New PointF(objX, objY)
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' The box's left edge stays put here, so X is measured from the
                            ' original selectionLeft.
                            Case HandleType.TopRight
                                Dim newTop As Single = selectionTop + deltaY
                                Dim newHeight As Single = selectionHeight - deltaY
                                Dim newWidth As Single = selectionWidth + deltaX
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                    Else
                                        newHeight = newWidth / aspectRatio
                                        newTop = selectionTop + (selectionHeight - newHeight)
                                    End If
                                End If
                                If newHeight < 1 Then
                                    newHeight = 1
                                    newTop = selectionTop + selectionHeight - 1
                                End If
                                If newWidth < 1 Then newWidth = 1
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = selectionLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                obj.Location = New PointF(objX, objY)
                                If SnapEnabled_Internal_Resize Then
                                    obj.Location = Snap(New PointF(objX, objY), New SizeF(objW, objH))
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Location = New PointF(objX, objY)
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' The Right handle is the only resize that changes fonts. When a group
                            ' box was painted, the scale is that painted width over the original
                            ' width. Example: 250 / 200 = 1.25 turns 10 pt into 12.5 pt. For a
                            ' single object it is the new width over the original. Font size never
                            ' goes below 1.
                            Case HandleType.Right
                                Dim newLeft As Single = selectionLeft
                                Dim newTop As Single = selectionTop
                                Dim newWidth As Single = selectionWidth
                                Dim newHeight As Single = selectionHeight
                                newWidth = selectionWidth + deltaX
                                If keepRatio Then newHeight = newWidth / aspectRatio
                                If newWidth < 1 Then newWidth = 1
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim fontScale As Single = 1
                                If TypeOf obj Is TextObject Then
                                    Dim txt As TextObject = CType(obj, TextObject)
                                    Dim originalFontSize As Single = originalFonts(obj)
                                    If SelectedObjectsBounds.Width > 0 AndAlso SelectedObjectsBounds.Height > 0 Then
                                        fontScale = SelectedObjectsBounds.Width / selectionWidth
                                    Else
                                        fontScale = newWidth / selectionWidth
                                    End If
                                    Dim newFontSize As Single = Math.Max(1, originalFontSize * fontScale)
                                    txt.Font = New Font(txt.Font.FontFamily, newFontSize, txt.Font.Style)
                                End If
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                ' In this branch only the size is snapped. The location comes
                                ' straight from the relative mapping.
                                obj.Location = New PointF(objX, objY)
                                If SnapEnabled_Internal_Resize Then
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' The top-left stays at the selection origin. Only the size is
                            ' snapped.
                            Case HandleType.BottomRight
                                Dim newWidth As Single = selectionWidth + deltaX
                                Dim newHeight As Single = selectionHeight + deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                    Else
                                        newHeight = newWidth / aspectRatio
                                    End If
                                End If
                                If newWidth < 1 Then newWidth = 1
                                If newHeight < 1 Then newHeight = 1
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = selectionLeft + info.RelX * newWidth
                                Dim objY As Single = selectionTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                obj.Location = New PointF(objX, objY)
                                If SnapEnabled_Internal_Resize Then
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' Height is floored before Shift derives width, and the position is
                            ' not snapped in this branch.
                            Case HandleType.Bottom
                                Dim newLeft As Single = selectionLeft
                                Dim newTop As Single = selectionTop
                                Dim newWidth As Single = selectionWidth
                                Dim newHeight As Single = selectionHeight
                                newHeight = selectionHeight + deltaY
                                If newHeight < 1 Then newHeight = 1
                                If keepRatio Then newWidth = newHeight * aspectRatio
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                obj.Location = New PointF(objX, objY)
                                If SnapEnabled_Internal_Resize Then
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' The right edge stays fixed unless Shift trims the width, which moves
                            ' the left edge to keep it so.
                            Case HandleType.BottomLeft
                                Dim newLeft As Single = selectionLeft + deltaX
                                Dim newWidth As Single = selectionWidth - deltaX
                                Dim newHeight As Single = selectionHeight + deltaY
                                If keepRatio Then
                                    If Math.Abs(newWidth / newHeight) > aspectRatio Then
                                        newWidth = newHeight * aspectRatio
                                        newLeft = selectionLeft + (selectionWidth - newWidth)
                                    Else
                                        newHeight = newWidth / aspectRatio
                                    End If
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                                If newHeight < 1 Then newHeight = 1
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = selectionTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                If SnapEnabled_Internal_Resize Then
                                    obj.Location = Snap(New PointF(objX, objY), New SizeF(objW, objH))
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Location = New PointF(objX, objY)
                                    obj.Size = New SizeF(objW, objH)
                                End If
                            ' The right edge is the anchor. With Shift, height follows the new
                            ' width while the top stays fixed.
                            Case HandleType.Left
                                Dim newLeft As Single = selectionLeft
                                Dim newTop As Single = selectionTop
                                Dim newWidth As Single = selectionWidth
                                Dim newHeight As Single = selectionHeight
                                newLeft = selectionLeft + deltaX
                                newWidth = selectionWidth - deltaX
                                If keepRatio Then
                                    newHeight = newWidth / aspectRatio
                                    newTop = selectionTop
                                End If
                                If newWidth < 1 Then
                                    newWidth = 1
                                    newLeft = selectionLeft + selectionWidth - 1
                                End If
                                Dim info As RelativeInfo = relativeData(obj)
                                Dim objX As Single = newLeft + info.RelX * newWidth
                                Dim objY As Single = newTop + info.RelY * newHeight
                                Dim objW As Single = info.RelW * newWidth
                                Dim objH As Single = info.RelH * newHeight
                                obj.Location = New PointF(objX, objY)
                                If SnapEnabled_Internal_Resize Then
                                    obj.Location = Snap(New PointF(objX, objY), New SizeF(objW, objH))
                                    obj.Size = Snap(New SizeF(objW, objH))
                                Else
                                    obj.Location = New PointF(objX, objY)
                                    obj.Size = New SizeF(objW, objH)
                                End If
                        End Select
                    End If
                Next
                Invalidate()

            Else
                ' Each move re-applies the total delta to the snapshot. A zero delta leaves the
                ' whole method, so nothing after this point runs for that move.
                If IsDragging Then
                    Dim deltaX As Single = logicalPoint.X - DragStart.X
                    Dim deltaY As Single = logicalPoint.Y - DragStart.Y
                    If deltaX = 0 AndAlso deltaY = 0 Then Return

                    For Each obj As DesignerObject In SelectedObjects
                        ' Groups move by their children. Child lines shift both endpoints without
                        ' snapping, and other children snap when allowed.
                        If TypeOf obj Is DesignerGroup Then
                            Dim group As DesignerGroup = CType(obj, DesignerGroup)
                            For Each child As DesignerObject In group.Children
                                If TypeOf child Is LineObject Then
                                    Dim childLine As LineObject = CType(child, LineObject)
                                    Dim original As Tuple(Of PointF, PointF) = CType(originalLocations(childLine), Tuple(Of PointF, PointF))
                                    childLine.StartPoint = New PointF(original.Item1.X + deltaX, original.Item1.Y + deltaY)
                                    childLine.EndPoint = New PointF(original.Item2.X + deltaX, original.Item2.Y + deltaY)
                                Else
                                    ' original is typed Object, so .X and .Y are resolved
                                    ' late-bound at run time, which needs Option Strict Off.
                                    Dim original As Object = originalLocations(child)
                                    If SnapEnabled_Internal_Move Then
                                        child.Location = Snap(New PointF(original.X + deltaX, original.Y + deltaY), child.Size)
                                    Else
                                        child.Location = New PointF(original.X + deltaX, original.Y + deltaY)
                                    End If
                                End If
                            Next
                        ElseIf TypeOf obj Is LineObject Then
                            ' Lines with no snapshot, such as locked ones, are left where they
                            ' are.
                            Dim line As LineObject = CType(obj, LineObject)
                            Dim lineOriginal As Tuple(Of PointF, PointF) = Nothing
                            Dim found As Boolean = originalLocations.TryGetValue(obj, lineOriginal)
                            If Not found Then
                                Continue For
                            End If
                            lineOriginal = CType(originalLocations(line), Tuple(Of PointF, PointF))
                            If SnapEnabled_Internal_Move Then
                                ' Each endpoint snaps on its own, so the line's length can change.
                                ' With step 18.9, X values 10 and 100 snap to 18.9 and 94.5.
                                line.StartPoint = Snap(New PointF(lineOriginal.Item1.X + deltaX, lineOriginal.Item1.Y + deltaY), line.GetBounds().Size)
                                line.EndPoint = Snap(New PointF(lineOriginal.Item2.X + deltaX, lineOriginal.Item2.Y + deltaY), line.GetBounds().Size)
                            Else
                                line.StartPoint = New PointF(lineOriginal.Item1.X + deltaX, lineOriginal.Item1.Y + deltaY)
                                line.EndPoint = New PointF(lineOriginal.Item2.X + deltaX, lineOriginal.Item2.Y + deltaY)
                            End If
                        Else
                            ' Only objects recorded on mouse down move, so locked objects stay
                            ' where they are.
                            Dim startLocation As PointF
                            Dim found As Boolean = originalLocations.TryGetValue(obj, startLocation)
                            If Not found Then
                                Continue For
                            End If
                            If SnapEnabled_Internal_Move Then
                                Dim target As New PointF(startLocation.X + deltaX, startLocation.Y + deltaY)
                                obj.Location = Snap(target, obj.Size)
                            Else
                                obj.Location = New PointF(startLocation.X + deltaX, startLocation.Y + deltaY)
                            End If
                        End If
                    Next
                    Invalidate()
                End If

                ' The radius changes by the average pointer movement toward the rectangle's centre
                ' from the grabbed corner. Example: for TopLeft, moving (+10,+6) adds 8. The
                ' result is clamped between 0 and half the shorter side, so 100x60 allows at most
                ' 30.
                If isRadiusDragging AndAlso activeRoundedRect IsNot Nothing Then
                    Dim dx As Single = logicalPoint.X - radiusDragStartPoint.X
                    Dim dy As Single = logicalPoint.Y - radiusDragStartPoint.Y
                    Dim radiusDelta As Single = 0
                    Select Case activeRadiusHandle
                        Case RoundedRectangleObject.RadiusHandleType.TopLeft
                            radiusDelta = (dx + dy) / 2
                        Case RoundedRectangleObject.RadiusHandleType.TopRight
                            radiusDelta = -(dx - dy) / 2
                        Case RoundedRectangleObject.RadiusHandleType.BottomRight
                            radiusDelta = -(dx + dy) / 2
                        Case RoundedRectangleObject.RadiusHandleType.BottomLeft
                            radiusDelta = (dx - dy) / 2
                    End Select
                    Dim newRadius As Single = radiusOriginalValue + radiusDelta
                    Dim maxRadius As Single = Math.Min(activeRoundedRect.Size.Width, activeRoundedRect.Size.Height) / 2
                    newRadius = Math.Max(0, Math.Min(maxRadius, newRadius))
                    activeRoundedRect.CornerRadius = newRadius
                    Invalidate()

                ElseIf isDrawingLine AndAlso ghostLine IsNot Nothing Then
                    If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso (ModifierKeys And Keys.Control) = Keys.Control Then
                        ghostLine.EndPoint = SnapAngleHV(lineStart, logicalPoint)
                    ElseIf (ModifierKeys And Keys.Shift) = Keys.Shift Then
                        ghostLine.EndPoint = SnapAngle(lineStart, logicalPoint)
                    Else
                        ghostLine.EndPoint = logicalPoint
                    End If
                    Invalidate()

                Else
                    ' Cursor feedback over handles
                    cursorSet = False
                    If SelectedObjectsBounds.Width > 0 AndAlso SelectedObjectsBounds.Height > 0 Then
                        Dim groupHandle As HandleType = HandleType.None
                        groupHandle = GetHandleAtPoint(SelectedObjectsBounds, logicalPoint)
                        If groupHandle <> HandleType.None Then
                            Cursor = GetCursorForHandle(groupHandle)
                            cursorSet = True
                        End If
                    Else
                        For Each obj As DesignerObject In SelectedObjects
                            Dim objHandle As HandleType = HandleType.None
                            Dim radiusHandle As RoundedRectangleObject.RadiusHandleType = RoundedRectangleObject.RadiusHandleType.None
                            If TypeOf obj Is LineObject Then
                                Dim line As LineObject = CType(obj, LineObject)
                                If HitPoint(logicalPoint, line.StartPoint, 6.0F) Then objHandle = HandleType.StartPoint
                                If HitPoint(logicalPoint, line.EndPoint, 6.0F) Then objHandle = HandleType.EndPoint
                            ElseIf TypeOf obj Is RoundedRectangleObject Then
                                Dim roundedRect As RoundedRectangleObject = CType(obj, RoundedRectangleObject)
                                radiusHandle = roundedRect.HitTestRadiusHandle(logicalPoint)
                                Dim objRect As New RectangleF(obj.Location, obj.Size)
                                objHandle = GetHandleAtPoint(objRect, logicalPoint)
                            Else
                                Dim objRect As New RectangleF(obj.Location, obj.Size)
                                objHandle = GetHandleAtPoint(objRect, logicalPoint)
                            End If
                            If radiusHandle <> RoundedRectangleObject.RadiusHandleType.None Then
                                Cursor = Cursors.Hand
                                cursorSet = True
                                Exit For
                            End If
                            If objHandle <> HandleType.None Then
                                Cursor = GetCursorForHandle(objHandle)
                                cursorSet = True
                                Exit For
                            End If
                        Next
                    End If
                    ' The cursor is only reset when no tool is active, so a tool's cross cursor is
                    ' kept.
                    If Not cursorSet And CurrentTool = ToolModes.None Then Cursor = Cursors.Default

                    ' The band is normalised so dragging in any direction gives a positive size.
                    If RubberBand_isSelecting Then
                        Dim bandX As Single = Math.Min(RubberBand_selectionStart.X, logicalPoint.X)
                        Dim bandY As Single = Math.Min(RubberBand_selectionStart.Y, logicalPoint.Y)
                        Dim bandW As Single = Math.Abs(RubberBand_selectionStart.X - logicalPoint.X)
                        Dim bandH As Single = Math.Abs(RubberBand_selectionStart.Y - logicalPoint.Y)
                        RubberBand_MultiSelectRect = New RectangleF(bandX, bandY, bandW, bandH)
                        Invalidate()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A release ends panning, commits any move, resize or radius change as one undo step, raises
    ''' the matching ParentChanged events, then either finishes a tool drag or resolves a rubber
    ''' band.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)

        If IsPanning Then
            IsPanning = False
            Cursor = Cursors.Default
        ElseIf PanDragging Then
            PanDragging = False
            Cursor = Cursors.Default
        Else
            If isResizing Or IsDragging Or isRadiusDragging Then
                ' After-states are built for the same keys as the before-states, so a press
                ' without movement compares equal and records no undo step.
                Dim afterStates As New Dictionary(Of DesignerObject, TransformState)
                For Each obj As DesignerObject In transformBefore.Keys
                    Dim state As TransformState = New TransformState() With {.Location = obj.Location, .Size = obj.Size}
                    If TypeOf obj Is RoundedRectangleObject Then state.Radius = CType(obj, RoundedRectangleObject).CornerRadius
                    afterStates(obj) = state
                Next
                If Not TransformStatesEqual(transformBefore, afterStates) Then UndoManager.ExecuteAction(New TransformUndoCommand(transformBefore, afterStates))
            End If

            If IsDragging Then
                IsDragging = False
                ' The events go through the UpdateParent helpers, which only raise them, once per
                ' finished gesture.
                UpdateParent_Locations()
            End If
            If isResizing Then
                isResizing = False
                ActiveHandle = HandleType.None
                UpdateParent_Sizes()
            End If
            If isRadiusDragging Then
                isRadiusDragging = False
                activeRadiusHandle = RoundedRectangleObject.RadiusHandleType.None
                activeRoundedRect = Nothing
                ' Releases the capture taken when the radius drag started.
                Capture = False
                UpdateParent_CornerRadiuses()
            End If

            ' The dragged ghost object itself becomes the document object. A click without a drag,
            ' leaving zero width or height, is discarded. Either way the ghost is cleared and the
            ' tool reset to None.
            If isDrawingNewObject AndAlso GhostObjects.Count > 0 Then
                Dim ghostObject As DesignerObject = Nothing
                Select Case CurrentTool
                    Case ToolModes.DrawRectangle
                        ghostObject = CType(GhostObjects(0), RectangleObject)
                    Case ToolModes.DrawRoundedRectangle
                        ghostObject = CType(GhostObjects(0), RoundedRectangleObject)
                    Case ToolModes.DrawImage
                        ghostObject = CType(GhostObjects(0), ImageObject)
                    Case ToolModes.DrawEllipse
                        ghostObject = CType(GhostObjects(0), EllipseObject)
                    Case ToolModes.DrawTransparentRectangle
                        ghostObject = CType(GhostObjects(0), TransparentRectangleObject)
                End Select
                If ghostObject.Size.Width > 0 AndAlso ghostObject.Size.Height > 0 Then
                    Dim newObject As DesignerObject = Nothing
                    Select Case CurrentTool
                        Case ToolModes.DrawRectangle
                            newObject = CType(GhostObjects(0), RectangleObject)
                        Case ToolModes.DrawRoundedRectangle
                            newObject = CType(GhostObjects(0), RoundedRectangleObject)
                        Case ToolModes.DrawImage
                            newObject = CType(GhostObjects(0), ImageObject)
                        Case ToolModes.DrawEllipse
                            newObject = CType(GhostObjects(0), EllipseObject)
                        Case ToolModes.DrawTransparentRectangle
                            newObject = CType(GhostObjects(0), TransparentRectangleObject)
                    End Select
                    ' newObject is the same GhostObjects(0) entry as ghostObject, so these lines
                    ' keep the bounds set during the drag.
                    newObject.Location = ghostObject.Location
                    newObject.Size = ghostObject.Size
                    IncremetObjectsID(newObject)
                    UndoManager.ExecuteAction(New AddObjectAction(Me, newObject))
                    SelectedObjects.Clear()
                    SelectedObjects.Add(newObject)
                    RaiseEvent ToolsModePlaced_DesignerObject(newObject)
                    RaiseEvent Objects_ParentChanged_Location()
                    RaiseEvent Objects_ParentChanged_Size()
                    If SelectedObjects.Count > 0 Then
                        RaiseEvent SelectionChanged()
                    End If
                End If
                GhostObjects.Clear()
                GhostType = GhostMode.None
                isDrawingNewObject = False
                CurrentTool = ToolModes.None
                Invalidate()
            Else
                If RubberBand_isSelecting Then
                    RubberBand_isSelecting = False
                    ' A band under 3 logical units on both axes counts as a plain click, leaving
                    ' the selection cleared from the press. A thin band such as 50x2 still
                    ' selects.
                    If RubberBand_MultiSelectRect.Width < 3 AndAlso RubberBand_MultiSelectRect.Height < 3 Then
                        RubberBand_MultiSelectRect = RectangleF.Empty
                    Else
                        SelectedObjects.Clear()
                        For Each obj As DesignerObject In Objects
                            Dim objBounds As RectangleF
                            If TypeOf obj Is LineObject Then
                                objBounds = CType(obj, LineObject).GetBounds()
                            ElseIf TypeOf obj Is DesignerGroup Then
                                objBounds = CType(obj, DesignerGroup).GetBounds(ZoomFactor)
                            Else
                                objBounds = New RectangleF(obj.Location, obj.Size)
                            End If
                            ' Any overlap selects an object. Lines use their own GetBounds, and
                            ' groups use their zoom-aware bounds.
                            If RubberBand_MultiSelectRect.IntersectsWith(objBounds) Then SelectedObjects.Add(obj)
                        Next
                        RubberBand_MultiSelectRect = RectangleF.Empty
                        If SelectedObjects.Count > 0 Then
                            RaiseEvent SelectionChanged()
                        End If
                    End If
                End If
                Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+wheel steps zoom by 0.1 through the property, then clamps to 0.2–5. Example: 1.0
    ''' becomes 1.1. The clamp assignment only fires the setter's side effects again when it changes
    ''' the value.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If My.Computer.Keyboard.CtrlKeyDown Then
            If e.Delta > 0 Then
                ZoomFactor += 0.1F
            Else
                ZoomFactor -= 0.1F
            End If
            ZoomFactor = Math.Max(0.2F, Math.Min(5.0F, ZoomFactor))
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Double-click opens the editor on the topmost text object under the pointer, but only if that
    ''' object is marked editable.
    ''' </summary>
    Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Dim clickPoint As New PointF(e.X / ZoomFactor, e.Y / ZoomFactor)
        Dim hitObject As DesignerObject = Objects.LastOrDefault(Function(o) TypeOf o Is TextObject AndAlso IsPointInObject(o, clickPoint))
        If hitObject IsNot Nothing Then
            If CType(hitObject, TextObject).Editable Then BeginInlineEdit(CType(hitObject, TextObject))
        End If
    End Sub

    ' --------------- Inline text editing ---------------
    Private Sub BeginInlineEdit(txtObj As TextObject)
        Dim tb As New TextBox()
        tb.Multiline = False
        tb.BorderStyle = BorderStyle.FixedSingle
        tb.Text = txtObj.TextValue
        tb.Font = txtObj.Font
        ' PointToScreen followed by PointToClient on the same control gives back the original
        ' client point.
        Dim screenPt As Point = PointToScreen(New Point(CInt(txtObj.Location.X * ZoomFactor), CInt(txtObj.Location.Y * ZoomFactor)))
        tb.Location = PointToClient(screenPt)
        tb.Width = CInt(txtObj.Size.Width * ZoomFactor)
        tb.Height = CInt(txtObj.Size.Height * ZoomFactor)
        Controls.Add(tb)
        tb.BringToFront()
        tb.Focus()
        tb.SelectAll()
        AddHandler tb.LostFocus, Sub(s As Object, ev As EventArgs)
                                     FinishInlineEdit(txtObj, tb)
                                 End Sub
        AddHandler tb.KeyDown, Sub(s As Object, ev As KeyEventArgs)
                                   If ev.KeyCode = Keys.Return Then
                                       ev.Handled = True
                                       FinishInlineEdit(txtObj, tb)
                                   ElseIf ev.KeyCode = Keys.Escape Then
                                       ' Clearing InlineTextBox first makes the LostFocus raised
                                       ' by removing the box return early in FinishInlineEdit, so
                                       ' Escape never commits.
                                       InlineTextBox = Nothing
                                       Controls.Remove(tb)
                                       tb.Dispose()
                                   End If
                               End Sub
        CurrentTextObject = txtObj
        InlineTextBox = tb
    End Sub

    ''' <summary>
    ''' Commits the typed text, resizes the object to the measured text plus padding on both sides,
    ''' records an undo action and removes the box. Example: measured 80x18 with padding (4,2) gives
    ''' 88x22.
    ''' </summary>
    Private Sub FinishInlineEdit(txtObj As TextObject, tb As TextBox)
        ' Removing the box below takes its focus and raises LostFocus, which calls here again.
        If tb IsNot InlineTextBox Then Return
        ' Cleared before the box is removed, so the LostFocus raised by the removal hits the guard
        ' above and returns.
        InlineTextBox = Nothing
        Dim oldText As String = txtObj.TextValue
        Dim newText As String = tb.Text
        txtObj.TextValue = newText
        Using g As Graphics = CreateGraphics()
            Dim textSize As SizeF = g.MeasureString(txtObj.TextValue, txtObj.Font)
            txtObj.Size = New SizeF(textSize.Width + txtObj.Padding.Width * 2, textSize.Height + txtObj.Padding.Height * 2)
        End Using
        ' The text is already assigned when the action is created with old and new values. Only
        ' the TextValue change goes to the action, while the new Size is set directly.
        UndoManager.ExecuteAction(New PropertyChangeAction(txtObj, GetType(TextObject).GetProperty("TextValue"), oldText, newText))
        Controls.Remove(tb)
        tb.Dispose()
        InlineTextBox = Nothing
        CurrentTextObject = Nothing
        Invalidate()
        RaiseEvent Objects_ParentChanged_Text()
    End Sub

    ''' <summary>
    ''' Union of each object's own GetBounds. An empty list gives RectangleF.Empty. The first-item
    ''' flag avoids a union with Empty, which would stretch the box to the origin.
    ''' </summary>
    Public Function GetObjectsBounds(objectList As IEnumerable(Of DesignerObject)) As RectangleF
        Dim first As Boolean = True
        Dim bounds As RectangleF = RectangleF.Empty
        For Each obj As DesignerObject In objectList
            If first Then
                bounds = obj.GetBounds()
                first = False
            Else
                bounds = RectangleF.Union(bounds, obj.GetBounds())
            End If
        Next
        Return bounds
    End Function

    ''' <summary>
    ''' Exact comparison: same number of entries, same keys, and equal location, size and radius for
    ''' each. Any difference at all counts as a change.
    ''' </summary>
    Private Function TransformStatesEqual(before As Dictionary(Of DesignerObject, TransformState), after As Dictionary(Of DesignerObject, TransformState)) As Boolean
        If Not before.Count = after.Count Then Return False
        For Each pair As KeyValuePair(Of DesignerObject, TransformState) In before
            If Not after.ContainsKey(pair.Key) Then Return False
            Dim beforeState As TransformState = pair.Value
            Dim afterState As TransformState = after(pair.Key)
            If beforeState.Location <> afterState.Location Then Return False
            If beforeState.Size <> afterState.Size Then Return False
            If beforeState.Radius <> afterState.Radius Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Each UpdateParent helper only raises its event. They are called at the end of a gesture or
    ''' keyboard move.
    ''' </summary>
    Private Sub UpdateParent_Locations()
        RaiseEvent Objects_ParentChanged_Location()
    End Sub

    Private Sub UpdateParent_Sizes()
        RaiseEvent Objects_ParentChanged_Size()
    End Sub

    Private Sub UpdateParent_CornerRadiuses()
        RaiseEvent Objects_ParentChanged_CornerRadius()
    End Sub

    ''' <summary>
    ''' Replaces all four layers with new empty ones. Calling it again drops whatever the old layers
    ''' held.
    ''' </summary>
    Public Sub InitializeLayers()
        Layers(DesignerLayerType.Shapes) = New DesignerLayer(DesignerLayerType.Shapes)
        Layers(DesignerLayerType.Lines) = New DesignerLayer(DesignerLayerType.Lines)
        Layers(DesignerLayerType.Images) = New DesignerLayer(DesignerLayerType.Images)
        Layers(DesignerLayerType.Text) = New DesignerLayer(DesignerLayerType.Text)
    End Sub
    ''' <summary>
    ''' Multiplies by 1.1 with no clamp, unlike the wheel: 1 becomes 1.1, then 1.21. ZoomOut divides
    ''' by the same factor.
    ''' </summary>
    Public Sub ZoomIn()
        ZoomFactor *= 1.1F
        Invalidate()
    End Sub
    Public Sub ZoomOut()
        ZoomFactor /= 1.1F
        Invalidate()
    End Sub

    ''' <summary>
    ''' Keeps the view centre on the same logical point while zooming, assuming screen = logical ×
    ''' zoom + PanOffset. Example: width 800, zoom from 1 to 2, PanOffset 0. The logical centre goes
    ''' from 400 to 200, so PanOffset.X += (200 − 400) × 2 = −400, and logical 400 lands at 400 × 2
    ''' − 400 = 400 again.
    ''' </summary>
    Private Sub ApplyZoom(factor As Single)
        Dim oldZoom As Single = ZoomFactor
        ZoomFactor *= factor
        ZoomFactor = Math.Max(0.2F, Math.Min(5.0F, ZoomFactor))

        ' Calculate the center point of the current view.
        Dim centerScreen As New PointF(Width / 2, Height / 2)
        ' Convert center screen position to logical coordinates using the old zoom.
        Dim logicalCenter As New PointF((centerScreen.X - PanOffset.X) / oldZoom, (centerScreen.Y - PanOffset.Y) / oldZoom)
        ' Calculate what the logical center would be with the new zoom.
        Dim logicalCenterNew As New PointF((centerScreen.X - PanOffset.X) / ZoomFactor, (centerScreen.Y - PanOffset.Y) / ZoomFactor)
        ' Adjust PanOffset to keep logicalCenter at centerScreen.
        PanOffset.X += (logicalCenterNew.X - logicalCenter.X) * ZoomFactor
        PanOffset.Y += (logicalCenterNew.Y - logicalCenter.Y) * ZoomFactor
        Invalidate()
    End Sub

    ''' <summary>
    ''' Needs at least two top-level selected items. Groups are flattened one level into their
    ''' children, so the action aligns the children individually.
    ''' </summary>
    Public Sub AlignSelectedWithUndo(alignment As String)
        If SelectedObjects.Count < 2 Then Return

        Dim nested_Selected_Objects As New List(Of DesignerObject)
        For Each o As DesignerObject In SelectedObjects
            If TypeOf o Is DesignerGroup Then
                Dim group As DesignerGroup = CType(o, DesignerGroup)
                nested_Selected_Objects.AddRange(group.Children)
            Else
                nested_Selected_Objects.Add(o)
            End If
        Next


        Dim cmd As New AlignObjectsAction(Me, nested_Selected_Objects, alignment)
        UndoManager.ExecuteAction(cmd)
    End Sub

    ''' <summary>
    ''' Needs at least three items. ToList hands the action its own list, independent of later
    ''' selection changes.
    ''' </summary>
    Public Sub DistributeSelected(distType As Distribution)
        If SelectedObjects.Count < 3 Then Return
        Dim cmd As New DistributeObjectsAction(Me, SelectedObjects.ToList(), distType)
        UndoManager.ExecuteAction(cmd)
    End Sub

    ''' <summary>
    ''' Aligns in place without recording undo. Each case finds the extreme edge or centre from
    ''' normalised bounds. Groups shift all children by one delta, other objects move their
    ''' Location. Example for Right: with maxRight 300, an object whose right edge is 250 shifts
    ''' +50.
    ''' </summary>
    Public Sub AlignSelected(alignment As String)
        If SelectedObjects.Count < 2 Then Return
        Select Case alignment
            Case "Left"
                Dim minLeft As Single = SelectedObjects.Min(Function(o) GetObjectBounds(o).Left)
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        Dim deltaX = minLeft - bounds.Left
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X + deltaX, child.Location.Y), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X + deltaX, child.Location.Y)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(minLeft, o.Location.Y), o.Size)
                        Else
                            o.Location = New PointF(minLeft, o.Location.Y)
                        End If
                    End If
                Next
            Case "Right"
                Dim maxRight As Single = SelectedObjects.Max(Function(o) GetObjectBounds(o).Right)
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        Dim deltaX = maxRight - bounds.Right
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X + deltaX, child.Location.Y), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X + deltaX, child.Location.Y)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(o.Location.X + (maxRight - bounds.Right), o.Location.Y), o.Size)
                        Else
                            o.Location = New PointF(o.Location.X + (maxRight - bounds.Right), o.Location.Y)
                        End If
                    End If
                Next
            Case "Top"
                Dim minTop As Single = SelectedObjects.Min(Function(o) GetObjectBounds(o).Top)
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        Dim deltaY = minTop - bounds.Top
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X, child.Location.Y + deltaY), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X, child.Location.Y + deltaY)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(o.Location.X, minTop), o.Size)
                        Else
                            o.Location = New PointF(o.Location.X, minTop)
                        End If
                    End If
                Next
            Case "Bottom"
                Dim maxBottom As Single = SelectedObjects.Max(Function(o) GetObjectBounds(o).Bottom)
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        Dim deltaY = maxBottom - bounds.Bottom
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X, child.Location.Y + deltaY), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X, child.Location.Y + deltaY)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(o.Location.X, o.Location.Y + (maxBottom - bounds.Bottom)), o.Size)
                        Else
                            o.Location = New PointF(o.Location.X, o.Location.Y + (maxBottom - bounds.Bottom))
                        End If
                    End If
                Next
            ' Centres on the middle of the overall span. Example: left 100 and right 300 give
            ' centre 200, and an object at left 120 with width 40 (centre 140) shifts +60.
            Case "CenterH"
                Dim minLeft As Single = SelectedObjects.Min(Function(o) GetObjectBounds(o).Left)
                Dim maxRight As Single = SelectedObjects.Max(Function(o) GetObjectBounds(o).Right)
                Dim center As Single = (minLeft + maxRight) / 2
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    Dim objCenter As Single = bounds.Left + bounds.Width / 2
                    Dim deltaX = center - objCenter

                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X + deltaX, child.Location.Y), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X + deltaX, child.Location.Y)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(o.Location.X + deltaX, o.Location.Y), o.Size)
                        Else
                            o.Location = New PointF(o.Location.X + deltaX, o.Location.Y)
                        End If
                    End If
                Next
            Case "CenterV"
                Dim minTop As Single = SelectedObjects.Min(Function(o) GetObjectBounds(o).Top)
                Dim maxBottom As Single = SelectedObjects.Max(Function(o) GetObjectBounds(o).Bottom)
                Dim center As Single = (minTop + maxBottom) / 2
                For Each o In SelectedObjects
                    Dim bounds = GetObjectBounds(o)
                    Dim objCenter As Single = bounds.Top + bounds.Height / 2
                    Dim deltaY = center - objCenter

                    If TypeOf o Is DesignerGroup Then
                        Dim group = CType(o, DesignerGroup)
                        For Each child In group.Children
                            If SnapEnabled_Internal_Move Then
                                child.Location = Snap(New PointF(child.Location.X, child.Location.Y + deltaY), child.Size)
                            Else
                                child.Location = New PointF(child.Location.X, child.Location.Y + deltaY)
                            End If
                        Next
                    Else
                        If SnapEnabled_Internal_Move Then
                            o.Location = Snap(New PointF(o.Location.X, o.Location.Y + deltaY), o.Size)
                        Else
                            o.Location = New PointF(o.Location.X, o.Location.Y + deltaY)
                        End If
                    End If
                Next
        End Select
        Invalidate()
    End Sub

    ''' <summary>
    ''' Moves selected members to the end of Objects in selection order, not document order.
    ''' Example: [A,B,C,D] with selection [C,A] becomes [B,D,C,A]. Items not in Objects are filtered
    ''' out first.
    ''' </summary>
    Public Sub BringSelectedToFront()
        If SelectedObjects.Count = 0 Then Return
        Dim orderList As List(Of DesignerObject) = SelectedObjects.Where(Function(o) Objects.Contains(o)).ToList()
        For Each o In orderList
            Objects.Remove(o)
        Next
        For Each o In orderList
            Objects.Add(o)
        Next
        Invalidate()
    End Sub

    ''' <summary>
    ''' Inserting in reverse at index 0 keeps selection order at the front. Example: [A,B,C,D] with
    ''' selection [C,A] becomes [C,A,B,D].
    ''' </summary>
    Public Sub SendSelectedToBack()
        If SelectedObjects.Count = 0 Then Return
        Dim orderList As List(Of DesignerObject) = SelectedObjects.Where(Function(o) Objects.Contains(o)).ToList()
        For Each o In orderList
            Objects.Remove(o)
        Next
        For i As Integer = orderList.Count - 1 To 0 Step -1
            Objects.Insert(0, orderList(i))
        Next
        Invalidate()
    End Sub
    ''' <summary>
    ''' The order is captured before and after the change, and the reorder is already applied when
    ''' the action receives both lists.
    ''' </summary>
    Public Sub BringSelectedToFrontWithUndo()
        If SelectedObjects.Count = 0 Then Return

        ' Capture the old order.
        Dim oldOrder As List(Of DesignerObject) = Objects.ToList()

        ' Execute the change: bring selected objects to front.
        BringSelectedToFront()

        ' Capture the new order.
        Dim newOrder As List(Of DesignerObject) = Objects.ToList()

        ' Create and execute the undo action.
        Dim action As New ReorderObjectsAction(Me, oldOrder, newOrder)
        UndoManager.ExecuteAction(action)
    End Sub

    Public Sub SendSelectedToBackWithUndo()
        If SelectedObjects.Count = 0 Then Return

        Dim oldOrder As List(Of DesignerObject) = Objects.ToList()
        SendSelectedToBack()
        Dim newOrder As List(Of DesignerObject) = Objects.ToList()

        Dim action As New ReorderObjectsAction(Me, oldOrder, newOrder)
        UndoManager.ExecuteAction(action)
    End Sub

    ''' <summary>
    ''' Indices are processed from highest to lowest so a move does not shift an index still
    ''' waiting. An item already last stays put. Example: [A,B,C,D] with B and C selected becomes
    ''' [A,B,D,C], then [A,D,B,C].
    ''' </summary>
    Public Sub BringForwardSelected()
        If SelectedObjects.Count = 0 Then Return
        Dim indices As List(Of Integer) = SelectedObjects.Select(Function(o) Objects.IndexOf(o)).OrderByDescending(Function(i) i).ToList()
        For Each idx In indices
            If idx < Objects.Count - 1 Then
                Dim obj = Objects(idx)
                Objects.RemoveAt(idx)
                Objects.Insert(idx + 1, obj)
            End If
        Next
        Invalidate()
    End Sub

    ''' <summary>
    ''' Indices are processed from lowest to highest, and an item at index 0 stays put. Example:
    ''' [A,B,C,D] with C and D selected becomes [A,C,B,D], then [A,C,D,B].
    ''' </summary>
    Public Sub SendBackwardSelected()
        If SelectedObjects.Count = 0 Then Return
        Dim indices As List(Of Integer) = SelectedObjects.Select(Function(o) Objects.IndexOf(o)).OrderBy(Function(i) i).ToList()
        For Each idx In indices
            If idx > 0 Then
                Dim obj = Objects(idx)
                Objects.RemoveAt(idx)
                Objects.Insert(idx - 1, obj)
            End If
        Next
        Invalidate()
    End Sub


    Public Sub BringSelectedForwardWithUndo()
        If SelectedObjects.Count = 0 Then Return
        Dim oldOrder As List(Of DesignerObject) = Objects.ToList()
        BringForwardSelected() ' Change the order
        Dim newOrder As List(Of DesignerObject) = Objects.ToList()
        Dim action As New ReorderObjectsAction(Me, oldOrder, newOrder)
        UndoManager.ExecuteAction(action)
    End Sub

    Public Sub SendBackwardSelectedWithUndo()
        If SelectedObjects.Count = 0 Then Return
        Dim oldOrder As List(Of DesignerObject) = Objects.ToList()
        SendBackwardSelected() ' Change the order
        Dim newOrder As List(Of DesignerObject) = Objects.ToList()
        Dim action As New ReorderObjectsAction(Me, oldOrder, newOrder)
        UndoManager.ExecuteAction(action)
    End Sub

    ''' <summary>
    ''' Uses the smaller of the two axis ratios after subtracting four paddings from each view
    ''' dimension. Example: view 1000x800, page 793.7x1122.5, padding 20 gives 920/793.7 ≈ 1.16 and
    ''' 720/1122.5 ≈ 0.64, so 0.64.
    ''' </summary>
    Private Function ComputeFitZoom(viewSize As SizeF, pageSize As SizeF, padding As Single) As Single
        ' pageSize: logical (canvas) size in pixels (i.e. canvas.Width * mmmToPixels, canvas.Height * mmmToPixels)
        Dim zoomX As Single = (viewSize.Width - padding * 4) / pageSize.Width
        Dim zoomY As Single = (viewSize.Height - padding * 4) / pageSize.Height
        Return Math.Min(zoomX, zoomY)
    End Function

    ''' <summary>
    ''' The view size is read from the ancestor four levels up, so the control must sit in a
    ''' hierarchy at least that deep when this is called.
    ''' </summary>
    Public Sub ZoomFitToWindow()
        ' Choose a padding value (in pixels) to leave a margin
        Dim padding As Single = 20.0F
        Dim viewSize As SizeF = New SizeF(
            CType(Parent.Parent.Parent.Parent.Width, Single),
            CType(Parent.Parent.Parent.Parent.Height, Single))
        Dim fitZoom As Single = ComputeFitZoom(viewSize, New SizeF(CanvasSize.Width * mmmToPixels, CanvasSize.Height * mmmToPixels), padding)
        ZoomFactor = fitZoom
        Invalidate()
    End Sub

    ''' <summary>
    ''' Only the horizontal ratio is returned, after subtracting five paddings. Example: (1000 −
    ''' 100) / 793.7 ≈ 1.13.
    ''' </summary>
    Private Function ComputeWidthZoom(viewSize As SizeF, pageSize As SizeF, padding As Single) As Single
        ' Compute horizontal zoom factor: available width divided by logical page width.
        Dim zoomX As Single = (viewSize.Width - padding * 5) / pageSize.Width
        Dim zoomY As Single = (viewSize.Height - padding * 5) / pageSize.Height
        Return zoomX
    End Function

    Public Sub ZoomToWindowWidth()
        Dim padding As Single = 20.0F
        Dim viewSize As SizeF = New SizeF(
            CType(Parent.Parent.Parent.Parent.Width, Single),
            CType(Parent.Parent.Parent.Parent.Height, Single))
        Dim widthZoom As Single = ComputeWidthZoom(viewSize, New SizeF(CanvasSize.Width * mmmToPixels, CanvasSize.Height * mmmToPixels), padding)
        ZoomFactor = widthZoom
        Invalidate()
    End Sub

    ' --------------- Object Movement ---------------
    Public Sub MoveSelected(Direction As MoveDirections)
        If SelectedObjects.Count = 0 Then Return

        Dim MoveFactor As Integer = 1
        If My.Computer.Keyboard.AltKeyDown Then
            MoveFactor = 2
        End If
        If My.Computer.Keyboard.CtrlKeyDown Then
            MoveFactor = 5
        End If
        If My.Computer.Keyboard.ShiftKeyDown Then
            MoveFactor = 10
        End If

        Dim deltaX As Single = 0
        Dim deltaY As Single = 0
        Select Case Direction
            Case MoveDirections.Left
                deltaX = MoveFactor * -1
            Case MoveDirections.Right
                deltaX = MoveFactor
            Case MoveDirections.Up
                deltaY = MoveFactor * -1
            Case MoveDirections.Down
                deltaY = MoveFactor
            Case MoveDirections.UpLeft
                deltaX = MoveFactor * -1
                deltaY = MoveFactor * -1
            Case MoveDirections.UpRight
                deltaX = MoveFactor
                deltaY = MoveFactor * -1
            Case MoveDirections.DownLeft
                deltaX = MoveFactor * -1
                deltaY = MoveFactor
            Case MoveDirections.DownRight
                deltaX = MoveFactor
                deltaY = MoveFactor
        End Select

        ' The step is in millimetres, converted to logical pixels and multiplied by zoom. Example:
        ' 1 mm at zoom 2 moves about 7.56 logical units. Lines are moved through Location like
        ' every other object.
        For Each o As DesignerObject In SelectedObjects
            ' Apply zoom
            Dim newLocation As New PointF(
            o.Location.X + deltaX * mmToPixels * ZoomFactor,
            o.Location.Y + deltaY * mmToPixels * ZoomFactor)
            o.Location = newLocation
        Next
        Invalidate()
        UpdateParent_Locations()
    End Sub
End Class
