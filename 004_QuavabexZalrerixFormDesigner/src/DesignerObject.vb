Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

''' <summary>
''' Base of every shape on the canvas. Location and Size are in logical units (pixels at zoom 1);
''' Draw and the handles multiply them by the zoom.
''' </summary>
<Serializable>
Public MustInherit Class DesignerObject
    Private mId As Long
    Private mLocation As PointF
    Private mSize As SizeF
    Private mVisible As Boolean = True
    Private mLocked As Boolean = False
    <NonSerialized> Private mParent As Object
    Private mLineStyle As DashStyle = DashStyle.Solid
    Private mDashCap As DashCap = DashCap.Flat
    Private mLineJoin As LineJoin = LineJoin.Miter
    Private mLineCap As LineCap = LineCap.Flat
    Private mmmToPixels As Single = 96.0F / 25.4F

#Region " Properties "
    Public Property Id As Long
        Get
            Return mId
        End Get
        Set(value As Long)
            mId = value
        End Set
    End Property

    Public Property Location As PointF
        Get
            Return mLocation
        End Get
        Set(value As PointF)
            mLocation = value
        End Set
    End Property

    Public Property Size As SizeF
        Get
            Return mSize
        End Get
        Set(value As SizeF)
            mSize = value
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return mVisible
        End Get
        Set(value As Boolean)
            mVisible = value
        End Set
    End Property

    ''' <summary>
    ''' A locked object is not dragged or resized, and is drawn with a padlock.
    ''' </summary>
    Public Property Locked As Boolean
        Get
            Return mLocked
        End Get
        Set(value As Boolean)
            mLocked = value
        End Set
    End Property

    ''' <summary>
    ''' The host's link for this object, copied from the canvas's Temporary_* templates.
    ''' </summary>
    <XmlIgnore>
    Public Property Parent As Object
        Get
            Return mParent
        End Get
        Set(value As Object)
            mParent = value
        End Set
    End Property

    Public Property LineStyle As DashStyle
        Get
            Return mLineStyle
        End Get
        Set(value As DashStyle)
            mLineStyle = value
        End Set
    End Property

    Public Property DashCap As DashCap
        Get
            Return mDashCap
        End Get
        Set(value As DashCap)
            mDashCap = value
        End Set
    End Property

    Public Property LineJoin As LineJoin
        Get
            Return mLineJoin
        End Get
        Set(value As LineJoin)
            mLineJoin = value
        End Set
    End Property

    Public Property LineCap As LineCap
        Get
            Return mLineCap
        End Get
        Set(value As LineCap)
            mLineCap = value
        End Set
    End Property

    ''' <summary>
    ''' Pixels per millimetre at 96 DPI, for pen widths given in millimetres.
    ''' </summary>
    Public Property mmToPixels As Single
        Get
            Return mmmToPixels
        End Get
        Set(value As Single)
            mmmToPixels = value
        End Set
    End Property
#End Region

#Region " Methods "
    Public MustOverride Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)

    Public MustOverride Function Clone() As DesignerObject

    ''' <summary>
    ''' pt is in logical units, like Location and Size.
    ''' </summary>
    Public Overridable Function HitTest(pt As PointF, Zoomfactor As Single) As Boolean
        Return New RectangleF(Location, Size).Contains(pt)
    End Function

    Public Overridable Function GetBounds() As RectangleF
        Return New RectangleF(Location, Size)
    End Function

    ''' <summary>
    ''' Eight 6-pixel handles: the corners and the middles of the sides. Bounds arrive already
    ''' zoomed.
    ''' </summary>
    Public Overridable Sub DrawSelectionHandles(g As Graphics, bounds As RectangleF, zoom As Single)
        Dim handleSize As Single = 6.0F
        Dim midX As Single = bounds.Left + bounds.Width / 2
        Dim midY As Single = bounds.Top + bounds.Height / 2
        Dim [handles]() As PointF = {
            New PointF(bounds.Left, bounds.Top), New PointF(midX, bounds.Top), New PointF(bounds.Right, bounds.Top),
            New PointF(bounds.Right, midY), New PointF(bounds.Right, bounds.Bottom), New PointF(midX, bounds.Bottom),
            New PointF(bounds.Left, bounds.Bottom), New PointF(bounds.Left, midY)}
        Using brush As New SolidBrush(Color.White), pen As New Pen(Color.Black)
            For Each pt In [handles]
                g.FillRectangle(brush, pt.X - handleSize / 2, pt.Y - handleSize / 2, handleSize, handleSize)
                g.DrawRectangle(pen, pt.X - handleSize / 2, pt.Y - handleSize / 2, handleSize, handleSize)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A translucent outline of the object, shifted by the mouse movement since ghostStart.
    ''' </summary>
    Public Overridable Sub DrawGhost(g As Graphics, mouseOffset As PointF, ghostStart As PointF)
        Dim rect As RectangleF = GetBounds()
        Using pen As New Pen(Color.FromArgb(160, Color.Black)) With {.DashStyle = DashStyle.Dash}
            g.DrawRectangle(pen, rect.X + mouseOffset.X - ghostStart.X, rect.Y + mouseOffset.Y - ghostStart.Y, rect.Width, rect.Height)
        End Using
    End Sub

    ''' <summary>
    ''' A small padlock, a fixed 8 × 10 pixels, just inside the top-right corner of the zoomed
    ''' bounds.
    ''' </summary>
    Protected Sub DrawLockIcon(g As Graphics, zoom As Single)
        Dim rect As RectangleF = GetBounds()
        Dim x As Single = rect.Right * zoom - 10
        Dim y As Single = rect.Top * zoom + 2
        Using brush As New SolidBrush(Color.DarkGoldenrod), pen As New Pen(Color.DarkGoldenrod, 1.5F)
            g.DrawArc(pen, x + 1.5F, y, 5, 6, 180, 180)
            g.FillRectangle(brush, x, y + 4, 8, 6)
        End Using
    End Sub
#End Region

End Class
