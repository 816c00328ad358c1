' Four designer shapes are defined here: a line, a polygon, a rectangle and a rounded rectangle,
' each derived from DesignerObject and drawing itself on a GDI+ Graphics at a zoom factor. The
' line keeps its two endpoints and the inherited Location/Size box in step in both directions:
' UpdateEndpoints derives the box from the points, and SyncPointsFromBounds maps the points
' proportionally into a box that was changed elsewhere, using the last synced box as its
' reference. The rectangle and rounded rectangle scale Location and Size by zoom, fill, then draw
' either a dashed gray frame or a styled border, followed by the lock icon and handles. The
' rounded rectangle adds corner-radius handles whose positions are computed in unzoomed
' coordinates, scaled for drawing and hit-tested unscaled. Clones are member-wise copies, except
' the polygon, which builds a new object and copies its point list.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D

#Region "DesignerObject class hierarchy"



''' <summary> A 2D line. 
''' </summary>
<Serializable()>
Public Class LineObject : Inherits DesignerObject

    ''' <summary>
    ''' The shown code sets mOk only to False (in catch blocks) or through the OK setter; nothing
    ''' here sets it True.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    '
    Private mKey As String = ""
    Private mName As String = ""
    '
    Private mStartPoint As PointF
    Private mEndPoint As PointF
    Private mColor As Color = Drawing.Color.Black
    Private mWidth As Single = 1
    ''' <summary>
    ''' The box as it stood after the last sync; SyncPointsFromBounds uses it as the reference frame
    ''' for where each endpoint sat before the inherited Location/Size changed.
    ''' </summary>
    <XmlIgnore()> Private lastSyncedLocation As PointF
    <XmlIgnore()> Private lastSyncedSize As SizeF

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal Value As String)
            mKey = Value
        End Set
    End Property

    Public Property StartPoint() As PointF
        Get
            Return mStartPoint
        End Get
        Set(ByVal Value As PointF)
            mStartPoint = Value
        End Set
    End Property

    Public Property EndPoint() As PointF
        Get
            Return mEndPoint
        End Get
        Set(ByVal Value As PointF)
            mEndPoint = Value
        End Set
    End Property

    Public Property Color() As Color
        Get
            Return mColor
        End Get
        Set(ByVal Value As Color)
            mColor = Value
        End Set
    End Property

    Public Property Width() As Single
        Get
            Return mWidth
        End Get
        Set(ByVal Value As Single)
            mWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Called from the constructor: puts both endpoints at the origin and syncs, so Location, Size
    ''' and the baseline all start at zero. Returns 0 on success, or -1 with mOk cleared on an
    ''' exception; the constructor ignores the result.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()
            '
            StartPoint = New PointF(0, 0)
            EndPoint = New PointF(0, 0)
            SyncBoundsFromPoints()
            '
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Has no effect beyond returning 0; the catch path returns -1 and clears mOk.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' A line named "A" shows as "L:A".
    ''' </summary>
    Public Overrides Function [ToString]() As String
        Return "L:" & mName
    End Function

    ''' <summary>
    ''' Shallow member-wise copy: PointF and Color fields are structures and are copied by value,
    ''' while strings are shared. On an exception it returns Nothing and clears mOk on the source
    ''' object.
    ''' </summary>
    Public Overloads Function Copy() As LineObject
        Try
            Return DirectCast(MyBase.MemberwiseClone(), LineObject)
        Catch ex As Exception
            mOk = False
            '
            Return Nothing
        End Try
    End Function

    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("LineObject.vb")
            '
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    ' Returns bounding rectangle in PointF
    Public Overrides Function GetBounds() As RectangleF
        ' Min/max ordering gives a non-negative size whichever way the line was drawn: start
        ' (10,40) and end (30,20) give left 10, top 20, right 30, bottom 40. A horizontal line
        ' yields height 0.
        Dim x1 = Math.Min(StartPoint.X, EndPoint.X)
        Dim y1 = Math.Min(StartPoint.Y, EndPoint.Y)
        Dim x2 = Math.Max(StartPoint.X, EndPoint.X)
        Dim y2 = Math.Max(StartPoint.Y, EndPoint.Y)
        Return RectangleF.FromLTRB(x1, y1, x2, y2)
    End Function

    ' Accurate distance check for line click
    Public Overrides Function HitTest(pt As PointF, Zoomfactor As Single) As Boolean
        ' Use a fixed pixel threshold (e.g. 4 pixels) regardless of zoom
        Dim thresholdPx As Single = 4.0F  ' Fixed number of pixels
        ' Projects pt onto the segment; t is the fractional position along it, 0 at StartPoint and
        ' 1 at EndPoint.
        Dim x1 = StartPoint.X, y1 = StartPoint.Y
        Dim x2 = EndPoint.X, y2 = EndPoint.Y
        Dim dx = x2 - x1, dy = y2 - y1
        Dim lenSq = dx * dx + dy * dy
        ' A zero-length line (start equals end) can never be hit, and this check also avoids
        ' dividing by zero.
        If lenSq = 0 Then Return False

        ' Example: start (0,0), end (10,0), pt (5,3) gives t = 50/100 = 0.5, projection (5,0),
        ' distSq 9 ≤ 16, so it is a hit. For pt (5,5), distSq is 25, so it misses.
        Dim t = ((pt.X - x1) * dx + (pt.Y - y1) * dy) / lenSq
        ' Points whose projection falls beyond either end are rejected outright rather than
        ' measured against the nearest end, so a click just past an endpoint misses even within 4
        ' units.
        If t < 0 Or t > 1 Then Return False

        Dim projX = x1 + t * dx
        Dim projY = y1 + t * dy
        Dim distSq = (pt.X - projX) ^ 2 + (pt.Y - projY) ^ 2
        ' Squared distances are compared to avoid a square root: a threshold of 4 becomes 16. pt
        ' must be in the same coordinate space as StartPoint and EndPoint.
        Return distSq <= thresholdPx * thresholdPx
    End Function

    ' Compute and set Location & Size so hit-testing and selection work.
    Private Sub SyncBoundsFromPoints()
        ' Normalize so rectangle always orders from smaller to larger
        Dim x1 = Math.Min(StartPoint.X, EndPoint.X)
        Dim y1 = Math.Min(StartPoint.Y, EndPoint.Y)
        Dim x2 = Math.Max(StartPoint.X, EndPoint.X)
        Dim y2 = Math.Max(StartPoint.Y, EndPoint.Y)
        ' Writes the inherited box. For example, start (30,20) and end (10,40) give Location
        ' (10,20) and Size (20,20).
        Location = New PointF(x1, y1)
        Size = New SizeF(x2 - x1, y2 - y1)
        ' Update backup values for later sync
        lastSyncedLocation = Location
        lastSyncedSize = Size
    End Sub

    Public Sub New()
        Initialize()
    End Sub

    ''' <summary>
    ''' Use this to set endpoints: assigning StartPoint or EndPoint directly leaves Location, Size
    ''' and the baseline unchanged.
    ''' </summary>
    Public Sub UpdateEndpoints(s As PointF, e As PointF)
        StartPoint = s
        EndPoint = e
        SyncBoundsFromPoints()
    End Sub


    ''' <summary>
    ''' Works in the reverse direction of SyncBoundsFromPoints: after the inherited Location/Size
    ''' change, each endpoint coordinate is expressed as a fraction of the old box and re-applied to
    ''' the new box.
    ''' </summary>
    Public Sub SyncPointsFromBounds()
        ' Save current start/end as normalized values in bounds
        ' (relative to last synced location/size!)
        Dim newPtStart = StartPoint
        Dim newPtEnd = EndPoint

        ' Current endpoint coordinates
        Dim left = newPtStart.X
        Dim top = newPtStart.Y
        Dim right = newPtEnd.X
        Dim bottom = newPtEnd.Y

        Dim oldLoc = lastSyncedLocation
        Dim oldSize = lastSyncedSize

        ' Map endpoints to normalized values based on OLD bounds
        Dim leftPct As Single = 0
        Dim topPct As Single = 0
        Dim rightPct As Single = 1
        Dim bottomPct As Single = 1

        ' Example: baseline Location (10,20) and Size (20,20), start (10,40), end (30,20) give
        ' fractions left 0, top 1, right 1, bottom 0. If the new box is (0,0) with size 40×10,
        ' start becomes (0,10) and end (40,0). With a zero old width or height, start goes to the
        ' left/top edge and end to the right/bottom edge.
        If oldSize.Width <> 0 Then leftPct = (left - oldLoc.X) / oldSize.Width Else leftPct = 0
        If oldSize.Height <> 0 Then topPct = (top - oldLoc.Y) / oldSize.Height Else topPct = 0
        If oldSize.Width <> 0 Then rightPct = (right - oldLoc.X) / oldSize.Width Else rightPct = 1
        If oldSize.Height <> 0 Then bottomPct = (bottom - oldLoc.Y) / oldSize.Height Else bottomPct = 1

        ' Clamp normalized points to [0,1] (in case off-bbox)
        leftPct = Math.Max(0.0!, Math.Min(1.0!, leftPct))
        topPct = Math.Max(0.0!, Math.Min(1.0!, topPct))
        rightPct = Math.Max(0.0!, Math.Min(1.0!, rightPct))
        bottomPct = Math.Max(0.0!, Math.Min(1.0!, bottomPct))

        ' Set new points relative to NEW bounds
        Dim newLoc = Me.Location
        Dim newSize = Me.Size

        Dim newLeft = newLoc.X + leftPct * newSize.Width
        Dim newTop = newLoc.Y + topPct * newSize.Height
        Dim newRight = newLoc.X + rightPct * newSize.Width
        Dim newBottom = newLoc.Y + bottomPct * newSize.Height

        StartPoint = New PointF(newLeft, newTop)
        EndPoint = New PointF(newRight, newBottom)

        ' Update sync baseline
        lastSyncedLocation = Me.Location
        lastSyncedSize = Me.Size
    End Sub

    ''' <summary>
    ''' Endpoints are multiplied by zoom into screen coordinates. Stroke width is Width times the
    ''' inherited mmToPixels and does not change with zoom.
    ''' </summary>
    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)

        Dim ptStart As PointF, ptEnd As PointF
        Dim pen As Pen

        'If the object is hidden, don't draw it!
        If Me.Visible = False Then Return

        ' Line
        '
        ptStart = New PointF(StartPoint.X * zoom, StartPoint.Y * zoom)
        ptEnd = New PointF(EndPoint.X * zoom, EndPoint.Y * zoom)
        '
        pen = New Pen(Color, Width * mmToPixels)
        ' Dash, cap and join come from inherited properties; LineCap is applied to both ends.
        pen.DashStyle = Me.LineStyle
        pen.DashCap = Me.DashCap
        pen.LineJoin = Me.LineJoin
        pen.StartCap = Me.LineCap
        pen.EndCap = Me.LineCap

        'Draw the object and release the resources
        Using pen
            g.DrawLine(pen, ptStart, ptEnd)
        End Using

        'Draw a "locked object" icon if the user locked the object
        If Me.Locked = True Then DrawLockIcon(g, zoom)

        ' Handles
        '
        If selected = True And Not MultiSelection Then
            Using handlebrush = New SolidBrush(Color.White), handlepen = New Pen(Color.Black)
                g.FillRectangle(handlebrush, ptStart.X - 3, ptStart.Y - 3, 6, 6)
                g.DrawRectangle(handlepen, ptStart.X - 3, ptStart.Y - 3, 6, 6)
                '
                g.FillRectangle(handlebrush, ptEnd.X - 3, ptEnd.Y - 3, 6, 6)
                g.DrawRectangle(handlepen, ptEnd.X - 3, ptEnd.Y - 3, 6, 6)
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Drag preview: the shift is the current mouse position minus the drag start, added to the
    ''' stored endpoints without zoom. For example, ghostStart (100,100) and mouse (110,95) shift
    ''' the line by (+10,-5).
    ''' </summary>
    Public Overrides Sub DrawGhost(g As Graphics, mouseOffset As PointF, ghostStart As PointF)
        Dim dx = mouseOffset.X - ghostStart.X
        Dim dy = mouseOffset.Y - ghostStart.Y
        ' Compute transformed points
        Dim p1 As New PointF(StartPoint.X + dx, StartPoint.Y + dy)
        Dim p2 As New PointF(EndPoint.X + dx, EndPoint.Y + dy)
        ' Draw a translucent line for semi-transparent effect
        Using pen = New Pen(Color.FromArgb(160, Color), Width)
            pen.DashStyle = Drawing2D.DashStyle.Dash
            g.DrawLine(pen, p1, p2)
        End Using
        ' Draw corner handles, semi-transparent
        Using handleBrush = New SolidBrush(Color.FromArgb(180, Color.White)), handlePen = New Pen(Color.FromArgb(180, Color.Black))
            g.FillRectangle(handleBrush, p1.X - 3, p1.Y - 3, 6, 6)
            g.DrawRectangle(handlePen, p1.X - 3, p1.Y - 3, 6, 6)
            g.FillRectangle(handleBrush, p2.X - 3, p2.Y - 3, 6, 6)
            g.DrawRectangle(handlePen, p2.X - 3, p2.Y - 3, 6, 6)
        End Using
    End Sub

    ''' <summary>
    ''' The returned object is the member-wise copy. Its bounds and baseline are then recomputed
    ''' from the copied endpoints, so the copy's Location/Size match its points.
    ''' </summary>
    Public Overrides Function Clone() As DesignerObject
        Dim newObject As New LineObject()
        newObject = DirectCast(DirectCast(MyBase.MemberwiseClone(), DesignerObject), LineObject)
        newObject.SyncBoundsFromPoints()
        Return newObject
    End Function

    ' Draws handles at the start and end points of the line.
    Public Overrides Sub DrawSelectionHandles(g As Graphics, bounds As RectangleF, zoom As Single)
        ' Handles go at StartPoint and EndPoint as stored, independent of the bounds and zoom
        ' arguments. The integer size 6 gives a half of 3.
        Dim handleSize = 6
        Dim [handles]() As PointF = {StartPoint, EndPoint}
        Using brush = New SolidBrush(Color.White), pen = New Pen(Color.Black)
            For Each p In [handles]
                g.FillRectangle(brush, CSng(p.X - handleSize / 2), CSng(p.Y - handleSize / 2), CSng(handleSize), CSng(handleSize))
                g.DrawRectangle(pen, CSng(p.X - handleSize / 2), CSng(p.Y - handleSize / 2), CSng(handleSize), CSng(handleSize))
            Next
        End Using
    End Sub

End Class


<Serializable()>
Public Class PolygonObject
    Inherits DesignerObject

    ''' <summary>
    ''' The auto-property initializer gives each instance its own list; points are kept in drawing
    ''' order.
    ''' </summary>
    Public Property Points As New List(Of PointF)
    Public Property FillColor As Color = Color.LightYellow

    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        ' At least two points are needed for fill and outline; with fewer, only handles can
        ' appear. Points are drawn at their stored coordinates without applying zoom.
        If Points.Count > 1 Then
            Using brush As New SolidBrush(FillColor)
                g.FillPolygon(brush, Points.ToArray())
            End Using
            Using pen As New Pen(Color.Black, 1)
                g.DrawPolygon(pen, Points.ToArray())
            End Using
        End If
        ' Handles are drawn whenever the polygon is selected, including in multi-selection, unlike
        ' the other shapes here.
        If selected Then
            Using brush = New SolidBrush(Color.White), pen = New Pen(Color.Black)
                For Each p In Points
                    g.FillRectangle(brush, p.X - 3, p.Y - 3, 6, 6)
                    g.DrawRectangle(pen, p.X - 3, p.Y - 3, 6, 6)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh object and copies Location, Size, FillColor and the points into its own list,
    ''' so editing the copy's points leaves the original's untouched. Any other property keeps the
    ''' value a new PolygonObject starts with.
    ''' </summary>
    Public Overrides Function Clone() As DesignerObject
        Dim obj As New PolygonObject() With {
        .Location = Me.Location,
        .Size = Me.Size,
        .FillColor = Me.FillColor
    }
        obj.Points.AddRange(Me.Points)
        Return obj
    End Function
End Class

#End Region

#Region "DesignerObject class hierarchy"

''' <summary> A rectangle. 
''' </summary>
<Serializable()>
Public Class RectangleObject : Inherits DesignerObject

    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    '
    Private mKey As String = ""
    Private mName As String = ""
    ''' <summary>
    ''' When set, the solid border is replaced by a dashed gray outline inset from the edges.
    ''' </summary>
    Private mDontShowFrame As Boolean = False

    Private mOption_01 As Boolean = False
    Private mOption_02 As Boolean = False

    Public Property Option_01() As Boolean
        Get
            Return mOption_01
        End Get
        Set(ByVal Value As Boolean)
            mOption_01 = Value
        End Set
    End Property

    Public Property Option_02() As Boolean
        Get
            Return mOption_02
        End Get
        Set(ByVal Value As Boolean)
            mOption_02 = Value
        End Set
    End Property

    Public Property DontShowFrame() As Boolean
        Get
            Return mDontShowFrame
        End Get
        Set(ByVal Value As Boolean)
            mDontShowFrame = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey
        End Get
        Set(ByVal Value As String)
            mKey = Value
        End Set
    End Property

    '
    Private mBorderColor As Color = Color.Black
    Private mBorderWidth As Single = 1
    Private mFillColor As Color = Color.Transparent

    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal Value As Color)
            mBorderColor = Value
        End Set
    End Property

    Public Property BorderWidth() As Single
        Get
            Return mBorderWidth
        End Get
        Set(ByVal Value As Single)
            mBorderWidth = Value
        End Set
    End Property

    Public Property FillColor() As Color
        Get
            Return mFillColor
        End Get
        Set(ByVal Value As Color)
            mFillColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Only calls PerformLocalization; the constructor ignores the return value.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()
            '
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' A rectangle named "A" shows as "R:A".
    ''' </summary>
    Public Overrides Function [ToString]() As String
        Return "R:" & mName
    End Function


    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("RectangleObject.vb")
            '
            Return 0
        Catch ex As Exception
            mOk = False
            '
            Return -1
        Finally
        End Try
    End Function

    Public Sub New()
        Initialize()
    End Sub

    Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        ' Example: Location (10,20), Size (50,30) at zoom 2 give a screen rectangle of (20,40)
        ' with size 100×60.
        Dim scaledRect As RectangleF = New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)

        'If the object is hidden, don't draw it!
        If Me.Visible = False Then Return
        '
        Using fillBrush = New SolidBrush(FillColor)
            g.FillRectangle(fillBrush,
                            scaledRect.X,
                            scaledRect.Y,
                            scaledRect.Width,
                            scaledRect.Height)
        End Using

        If mDontShowFrame Then
            ' Draw selection in drag operations
            Dim penwidth As Single = 0.5F
            Using pen As New Pen(Color.DimGray, penwidth * mmToPixels)
                pen.DashStyle = Drawing2D.DashStyle.DashDotDot
                ' The outline sits 5 pixels inside each edge, independent of zoom: (20,40,100,60)
                ' becomes (25,45,90,50).
                g.DrawRectangle(pen, scaledRect.X + 5, scaledRect.Y + 5, scaledRect.Width - 10, scaledRect.Height - 10)
            End Using
        Else
            ' Draw a solid border
            Using pen As New Pen(BorderColor, BorderWidth * mmToPixels)
                pen.DashStyle = Me.LineStyle
                pen.DashCap = Me.DashCap
                pen.LineJoin = Me.LineJoin
                g.DrawRectangle(pen,
                                scaledRect.X,
                                scaledRect.Y,
                                scaledRect.Width,
                                scaledRect.Height)
            End Using
        End If

        ' The dashed blue line sits 2×mmToPixels in from the left, right and bottom edges; that
        ' offset is not scaled by zoom.
        If Me.Option_01 = True Then
            ' Draw a line from bottom-left to bottom-right
            Dim penwidth As Single = 0.5F
            Dim offset As Single = 2F * mmToPixels                                    ' Pixel offset from edge
            Dim startPt As New PointF(scaledRect.X + offset,
                              scaledRect.Y + scaledRect.Height - offset)
            Dim endPt As New PointF(scaledRect.X + scaledRect.Width - offset,
                            scaledRect.Y + scaledRect.Height - offset)
            Using pen As New Pen(Color.Blue, penwidth * mmToPixels)
                pen.DashStyle = Drawing2D.DashStyle.Dash
                g.DrawLine(pen, startPt, endPt)
            End Using
        End If

        ' Same inset as Option_01, measured from the top edge, in red.
        If Me.Option_02 = True Then
            ' Draw a line from top-left to top-right
            Dim penwidth As Single = 0.5F
            Dim offset As Single = 2F * mmToPixels                                    ' Pixel offset from edge
            Dim startPt As New PointF(scaledRect.X + offset,
                              scaledRect.Y + offset)
            Dim endPt As New PointF(scaledRect.X + scaledRect.Width - offset,
                            scaledRect.Y + offset)
            Using pen As New Pen(Color.Red, penwidth * mmToPixels)
                pen.DashStyle = Drawing2D.DashStyle.Dash
                g.DrawLine(pen, startPt, endPt)
            End Using
        End If

        'Draw a "locked object" icon if the user locked the object
        If Me.Locked = True Then Me.DrawLockIcon(g, zoom)

        ' Draw scaled handles if selected
        If selected = True And Not MultiSelection Then
            ' Uses the inherited handle drawing with the zoomed rectangle; there are no handles in
            ' multi-selection.
            DrawSelectionHandles(g, scaledRect, zoom)
        End If
    End Sub

    ''' <summary>
    ''' Member-wise copy; every field declared in this class is a value type or a string.
    ''' </summary>
    Public Overrides Function Clone() As DesignerObject
        Return DirectCast(MyBase.MemberwiseClone(), DesignerObject)
    End Function
End Class

#End Region

#Region "RoundedRectangleObject"

<Serializable()>
Public Class RoundedRectangleObject
    Inherits DesignerObject

    Public Property FillColor As Color
    Public Property BorderColor As Color
    Public Property BorderWidth As Single

    ''' <summary>
    ''' Given in unzoomed units; Draw multiplies it by zoom.
    ''' </summary>
    <Category("Appearance"), Description("Corner radius in pixels")>
    Public Property CornerRadius As Single

    ' Visual parameters
    Private Const RadiusHandleSize As Single = 6.0F

    ' Private storage variables
    Private mDontShowFrame As Boolean
    Public Property DontShowFrame() As Boolean
        Get
            Return mDontShowFrame
        End Get
        Set(ByVal Value As Boolean)
            mDontShowFrame = Value
        End Set
    End Property

    Public Sub New()
        Me.FillColor = Color.Transparent
        Me.BorderColor = Color.Black
        Me.BorderWidth = 1.0F
        Me.CornerRadius = 12.0F
        Me.mDontShowFrame = False
    End Sub

    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        If Not Visible Then Return

        ' Scale rectangle and corner radius
        Dim zoomedRect As RectangleF = New RectangleF(Location.X * zoom, Location.Y * zoom, Size.Width * zoom, Size.Height * zoom)
        ' Clamped to half the shorter side so opposite arcs never overlap: a 100×40 zoomed
        ' rectangle with radius 12 at zoom 2 gives min(24, 20) = 20, making fully round ends.
        Dim scaledRadius As Single = Math.Min(CornerRadius * zoom, Math.Min(zoomedRect.Width, zoomedRect.Height) / 2)

        ' The path is shared by fill and border and disposed after both.
        Using path As GraphicsPath = CreateRoundedRectPath(zoomedRect, scaledRadius)
            ' Fill background
            Using fillBrush = New SolidBrush(FillColor)
                g.FillPath(fillBrush, path)
            End Using

            ' Unlike RectangleObject, the dashed gray frame follows the same rounded path with no
            ' inset.
            If mDontShowFrame Then
                ' Draw selection in drag operations
                Dim penwidth As Single = 0.5F
                Using pen As New Pen(Color.DimGray, penwidth * mmToPixels)
                    pen.DashStyle = Drawing2D.DashStyle.DashDotDot
                    g.DrawPath(pen, path)
                End Using
            Else
                ' Draw a solid border
                Using pen As New Pen(BorderColor, BorderWidth * mmToPixels)
                    pen.DashStyle = Me.LineStyle
                    pen.DashCap = Me.DashCap
                    pen.LineJoin = Me.LineJoin
                    g.DrawPath(pen, path)
                End Using
            End If

        End Using

        If Me.Locked = True Then DrawLockIcon(g, zoom)

        ' Draw standard handles + radius handles if selected
        If selected = True And Not MultiSelection Then
            DrawSelectionHandles(g, zoomedRect, zoom)
            ' Radius handles are drawn after the standard handles, so they sit on top.
            DrawRadiusHandles(g, zoom)
        End If
    End Sub

    Public Overrides Function Clone() As DesignerObject
        Return DirectCast(MyBase.MemberwiseClone(), DesignerObject)
    End Function

    ' Creates a path for the rounded rectangle.
    Public Function CreateRoundedRectPath(rect As RectangleF, radius As Single) As GraphicsPath
        ' Adds four arcs of diameter 2r clockwise starting at the top-left (180°). GraphicsPath
        ' joins consecutive arcs with straight edges, and CloseFigure closes the left edge.
        ' Callers must keep radius at or below half the shorter side, as Draw does.
        Dim path As New GraphicsPath()
        Dim d = radius * 2F
        ' A zero or negative radius yields a plain rectangle.
        If radius <= 0 Then
            path.AddRectangle(rect)
            Return path
        End If
        ' Top-left arc
        path.AddArc(rect.X, rect.Y, d, d, 180, 90)
        ' Top-right arc
        path.AddArc(rect.Right - d, rect.Y, d, d, 270, 90)
        ' Bottom-right arc
        path.AddArc(rect.Right - d, rect.Bottom - d, d, d, 0, 90)
        ' Bottom-left arc
        path.AddArc(rect.X, rect.Bottom - d, d, d, 90, 90)
        path.CloseFigure()
        Return path
    End Function

    ' Returns the locations of corner radius handles.
    Public Function GetRadiusHandlePoints() As PointF()
        ' Uses the raw CornerRadius in unzoomed coordinates. Location (0,0), Size 100×40, r 12
        ' give (12,12), (88,12), (88,28), (12,28), in the same order HitTestRadiusHandle indexes
        ' them.
        Dim r = Me.CornerRadius
        Dim rect = New RectangleF(Me.Location, Me.Size)
        ' Place handles at offset from corners (inside rectangle)
        Return {
    New PointF(rect.Left + r, rect.Top + r),      ' TopLeft
    New PointF(rect.Right - r, rect.Top + r),     ' TopRight
    New PointF(rect.Right - r, rect.Bottom - r),  ' BottomRight
    New PointF(rect.Left + r, rect.Bottom - r)    ' BottomLeft
}
    End Function

    ' Draws corner radius handles on the rectangle, using zoom scaling.
    Public Sub DrawRadiusHandles(g As Graphics, zoom As Single)
        Dim handleSize = RadiusHandleSize
        Dim half = handleSize / 2F
        Dim points = GetRadiusHandlePoints()
        Using brush = New SolidBrush(Color.DeepSkyBlue), pen = New Pen(Color.DodgerBlue)
            For Each pt In points
                ' Scale handle position
                Dim handleRect = New RectangleF(pt.X * zoom - half, pt.Y * zoom - half, handleSize, handleSize)
                g.FillEllipse(brush, handleRect)
                g.DrawEllipse(pen, handleRect)
            Next
        End Using
    End Sub

    ' Hit test for radius handles. Returns the corner enum of handle under point, or None.
    Public Function HitTestRadiusHandle(pt As PointF) As RadiusHandleType
        ' pt must be in unzoomed coordinates, because the handle points are not scaled. Each
        ' handle is a 6-unit square, and when squares overlap on a small shape the first match in
        ' the order TopLeft, TopRight, BottomRight, BottomLeft wins.
        Dim handleSize = RadiusHandleSize
        Dim half = handleSize / 2F
        Dim points = GetRadiusHandlePoints()
        ' 0=TopLeft, 1=TopRight, 2=BottomRight, 3=BottomLeft
        Dim rect0 = New RectangleF(points(0).X - half, points(0).Y - half, handleSize, handleSize)
        Dim rect1 = New RectangleF(points(1).X - half, points(1).Y - half, handleSize, handleSize)
        Dim rect2 = New RectangleF(points(2).X - half, points(2).Y - half, handleSize, handleSize)
        Dim rect3 = New RectangleF(points(3).X - half, points(3).Y - half, handleSize, handleSize)
        If rect0.Contains(pt) Then Return RadiusHandleType.TopLeft
        If rect1.Contains(pt) Then Return RadiusHandleType.TopRight
        If rect2.Contains(pt) Then Return RadiusHandleType.BottomRight
        If rect3.Contains(pt) Then Return RadiusHandleType.BottomLeft
        Return RadiusHandleType.None
    End Function

    ' Enumerates possible radius handle types.
    Public Enum RadiusHandleType
        ''' <summary>
        ''' Returned when pt lies in none of the four handle squares.
        ''' </summary>
        None
        TopLeft
        TopRight
        BottomRight
        BottomLeft
    End Enum

End Class

#End Region
