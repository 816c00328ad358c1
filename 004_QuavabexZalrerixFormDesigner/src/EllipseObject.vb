Option Strict Off
Option Explicit On

''' <summary>
''' An ellipse inside Location/Size. BorderWidth is in millimetres.
''' </summary>
<Serializable>
Public Class EllipseObject
    Inherits DesignerObject
    ''' <summary>
    ''' With these defaults a new ellipse has a 1 mm black outline and no visible fill.
    ''' </summary>
    Private mBorderColor As Color = Color.Black
    Private mBorderWidth As Single = 1.0F
    Private mFillColor As Color = Color.Transparent

    Public Property BorderColor As Color
        Get
            Return mBorderColor
        End Get
        Set(value As Color)
            mBorderColor = value
        End Set
    End Property

    Public Property BorderWidth As Single
        Get
            Return mBorderWidth
        End Get
        Set(value As Single)
            mBorderWidth = value
        End Set
    End Property

    Public Property FillColor As Color
        Get
            Return mFillColor
        End Get
        Set(value As Color)
            mFillColor = value
        End Set
    End Property

    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        If Not Me.Visible Then Exit Sub
        ' The logical bounds are scaled by zoom. For example, Location (10, 20) and Size (40, 30)
        ' at zoom 2 give the rectangle (20, 40, 80, 60).
        Dim rect As New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)
        Using fillBrush As New SolidBrush(Me.FillColor)
            g.FillEllipse(fillBrush, rect)
        End Using
        ' The pen width is BorderWidth × mmToPixels and is not multiplied by zoom. At the default
        ' factor, 1 mm is about 3.78 pixels at every zoom level.
        Using pen As New Pen(Me.BorderColor, Me.BorderWidth * mmToPixels)
            pen.DashStyle = Me.LineStyle
            pen.DashCap = Me.DashCap
            pen.LineJoin = Me.LineJoin
            g.DrawEllipse(pen, rect)
        End Using
        ' The padlock and handles are drawn after the fill and border so they are not covered.
        If Me.Locked Then DrawLockIcon(g, zoom)
        If selected And Not MultiSelection Then DrawSelectionHandles(g, rect, zoom)
    End Sub

    ''' <summary>
    ''' Inside the ellipse only, not in the corners of its bounds.
    ''' </summary>
    Public Overrides Function HitTest(pt As PointF, Zoomfactor As Single) As Boolean
        ' Radii of zero or less would divide by zero below, so such an ellipse never reports a
        ' hit.
        If Me.Size.Width <= 0 OrElse Me.Size.Height <= 0 Then Return False
        Dim rx As Single = Me.Size.Width / 2
        Dim ry As Single = Me.Size.Height / 2
        ' The point is scaled so the ellipse becomes a unit circle. With Size (40, 20) at (0, 0),
        ' rx = 20 and ry = 10. Point (30, 10) gives 0.25 and hits; point (2, 2) gives 1.45 and
        ' misses, although it lies inside the bounds.
        Dim dx As Single = (pt.X - (Me.Location.X + rx)) / rx
        Dim dy As Single = (pt.Y - (Me.Location.Y + ry)) / ry
        Return dx * dx + dy * dy <= 1
    End Function

    Public Overrides Function Clone() As DesignerObject
        ' MemberwiseClone copies the colours and width as values, while the copy shares the base
        ' class's Parent reference.
        Return MyBase.MemberwiseClone()
    End Function

End Class
