' Represents a rectangle on the designer canvas, drawn as a translucent fill with an outline, both
' in the border colour. Its area comes entirely from the inherited Location and Size, scaled by
' the zoom factor. The fill's opacity comes from FillAlpha, whose setter keeps it within the 0 to
' 255 range that Color.FromArgb accepts for alpha.
Option Strict Off
Option Explicit On

<Serializable>
Public Class TransparentRectangleObject
    Inherits DesignerObject
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mBorderColor As Color = Color.Black
    Private mBorderWidth As Single = 1.0F
    ''' <summary>
    ''' Alpha of the fill, from 0 (fully transparent) to 255 (opaque). The default of 50 lets
    ''' content beneath the rectangle show through.
    ''' </summary>
    Private mFillAlpha As Integer = 50

    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Key As String
        Get
            Return mKey
        End Get
        Set(ByVal value As String)
            mKey = value
        End Set
    End Property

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

    Public Property FillAlpha As Integer
        Get
            Return mFillAlpha
        End Get
        Set(value As Integer)
            ' Clamps rather than rejects: 300 becomes 255, -20 becomes 0, and 128 is kept as is.
            mFillAlpha = Math.Max(0, Math.Min(255, value))
        End Set
    End Property

    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally

        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try

            Return 0
        Catch ex As Exception
            'FEHLER IM PROGRAMM:Fehler bei der Lokalisierung
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally

        End Try
    End Function

    Public Overrides Function ToString() As String
        Return "TR:" & mName
    End Function


    ''' <summary>
    ''' Shallow copy made via MemberwiseClone. If it fails, the original is flagged not OK and
    ''' Nothing is returned.
    ''' </summary>
    Public Function Copy() As TransparentRectangleObject
        Try
            Copy = MyBase.MemberwiseClone
            Exit Function
        Catch ex As Exception
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Copy = Nothing
            Exit Function
        Finally

        End Try
    End Function
    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("TransparentRectangleObject.vb")
            Return 0
        Catch ex As Exception
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally
        End Try
    End Function

    Public Sub New()
        Initialize()

    End Sub

    ''' <summary>
    ''' The fill colour is BorderColor with its alpha replaced by FillAlpha, so the default 50 gives
    ''' a fill about one fifth opaque (50 of 255) in the outline's hue. The pen width is BorderWidth
    ''' multiplied by mmToPixels, and the outline thickness does not change with zoom, while the
    ''' rectangle itself does. Hidden objects draw nothing, and selection handles appear only when a
    ''' single object is selected.
    ''' </summary>
    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        If Not Me.Visible Then Exit Sub
        Dim rect As New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)
        Using transparentBrush As New SolidBrush(Color.FromArgb(Me.FillAlpha, Me.BorderColor))
            g.FillRectangle(transparentBrush, rect.X, rect.Y, rect.Width, rect.Height)
        End Using
        Using borderPen As New Pen(Me.BorderColor, Me.BorderWidth * mmToPixels)
            g.DrawRectangle(borderPen, rect.X, rect.Y, rect.Width, rect.Height)
        End Using
        If Me.Locked Then DrawLockIcon(g, zoom)
        If selected And Not MultiSelection Then DrawSelectionHandles(g, rect, zoom)
    End Sub

    ''' <summary>
    ''' Returns a field-by-field shallow copy, so any reference members are shared with the
    ''' original.
    ''' </summary>
    Public Overrides Function Clone() As DesignerObject
        Return MyBase.MemberwiseClone()
    End Function

End Class
