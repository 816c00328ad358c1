Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D

''' <summary>
''' An image stretched into Location/Size. Without an image, a dashed frame with a cross marks
''' its place.
''' </summary>
<Serializable>
Public Class ImageObject
    Inherits DesignerObject
    Private mImage As Image

    Public Property Image As Image
        Get
            Return mImage
        End Get
        Set(value As Image)
            mImage = value
        End Set
    End Property

    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        If Not Me.Visible Then Exit Sub
        ' The bounds are scaled by zoom exactly as in EllipseObject.
        Dim rect As New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)
        If Me.Image IsNot Nothing Then
            ' DrawImage stretches the image to the rectangle without keeping its aspect ratio.
            g.DrawImage(Me.Image, rect)
        Else
            ' The placeholder is a dashed gray frame with both diagonals drawn across it.
            Using pen As New Pen(Color.Gray) With {.DashStyle = DashStyle.Dash}
                g.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height)
                g.DrawLine(pen, rect.Left, rect.Top, rect.Right, rect.Bottom)
                g.DrawLine(pen, rect.Left, rect.Bottom, rect.Right, rect.Top)
            End Using
        End If
        ' The padlock and handles come after the image so the image does not cover them.
        If Me.Locked Then DrawLockIcon(g, zoom)
        If selected And Not MultiSelection Then DrawSelectionHandles(g, rect, zoom)
    End Sub

    ''' <summary>
    ''' Shallow: the copy shares the Image instance.
    ''' </summary>
    Public Overrides Function Clone() As DesignerObject
        ' Because the Image instance is shared, a change made to the bitmap through one object
        ' shows in both.
        Return MyBase.MemberwiseClone()
    End Function

End Class
